''' <summary>
''' Lets the user open frmAdd as a modal dialog and fills the grid from a web image search. For each
''' row, the phrase in the first column is searched, and the first picture found is passed to
''' SaveImage with 300. The picture's file name goes into the second column and its caption into the
''' third.
''' </summary>
Public Class Form1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmAdd.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim folder As String = IO.Path.Combine(IO.Directory.GetCurrentDirectory(), "images") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(folder)
        Dim web As New System.Net.WebClient
        web.Encoding = System.Text.Encoding.UTF8
        For Each row As DataGridViewRow In Grid1.Rows
            Dim phrase As String = row.Cells(0).Value
            Dim html As String = web.DownloadString("http://images.google.com/images?q=" & Uri.EscapeDataString(phrase))
            ' The first picture with an absolute address, and its caption up to the end of its table cell.
            Dim found As Match = Regex.Match(html, "<img[^>]*src=""(https?://[^""]+)""[^>]*>(.*?)</td>", RegexOptions.Singleline)
            ' A page with no match leaves that row's cells untouched and moves on to the next
            ' phrase.
            If Not found.Success Then Continue For
            Dim tempFile As String = IO.Path.GetTempFileName()
            web.DownloadFile(found.Groups(1).Value, tempFile)
            ' The name depends only on the phrase, so a repeated phrase writes to the same file.
            Dim imgName As String = getMD5Hash(phrase) & ".jpg"
            SaveImage(300, tempFile, imgName, folder)
            IO.File.Delete(tempFile)
            row.Cells(1).Value = imgName
            row.Cells(2).Value = DeleteHtml(found.Groups(2).Value, True)
        Next
    End Sub
End Class
