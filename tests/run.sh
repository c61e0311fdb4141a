# Builds all, starts the stand-in for Google as the HTTP proxy, runs the tests. Under xvfb-run -a.
set -e
dotnet build stubs
mono stubs/bin/Debug/net48/GoogleImages.exe 8089 stubs/pictures &
trap "kill $!" EXIT
dotnet build tests
http_proxy=http://localhost:8089 mono ${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/bin/Debug/net48/Tests.dll
