' Stand-in for Google's image search and thumbnail host (not Google), used as the HTTP proxy:
' mono GoogleImages.exe PORT FOLDER. /images?q=WORDS finds the pictures in FOLDER, /images?q=tbn:FILE sends one.
Module GoogleImages
    Sub Main(args As String())
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim q As String = context.Request.QueryString("q")
            Dim bytes As Byte()
            If q.StartsWith("tbn:") Then
                bytes = IO.File.ReadAllBytes(IO.Path.Combine(args(1), q.Substring(4)))
            Else
                Dim words As String() = q.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim bold As String = String.Join("|", words.Select(Function(w) Regex.Escape(w)))
                Dim html As String = "<html><body><table><tr>"
                For Each file As String In IO.Directory.GetFiles(args(1))
                    Dim name As String = IO.Path.GetFileName(file)
                    ' A file is listed only when its name holds every search word, ignoring case.
                    ' The real search does not match on file names this way.
                    If Not words.All(Function(w) name.ToLower.Contains(w.ToLower)) Then Continue For
                    html &= "<td><img src=""http://t0.gstatic.com/images?q=tbn:" & Uri.EscapeDataString(name) & """>" &
                        Regex.Replace(name, bold, "<b>$0</b>", RegexOptions.IgnoreCase) & "<br>" & (New IO.FileInfo(file).Length \ 1024) & "k</td>"
                Next
                bytes = Text.Encoding.UTF8.GetBytes(html & "</tr></table></body></html>")
            End If
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
