# Builds the program and its tests and runs the tests; from the project root, under xvfb-run -a.
set -e
dotnet build tests
mono ${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/bin/Debug/net48/Tests.dll
