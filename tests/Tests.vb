''' <summary>
''' Drives the default form instances as a user would, typing into frmAdd and clicking Form1's grab
''' button. Then it checks the grid, the saved picture and DeleteHtml's output.
''' </summary>
Public Class Tests
    Sub AddList(text As String)
        Dim dialog = PictureGoogleGraber.My.MyProject.Forms.frmAdd
        dialog.Show()
        dialog.TextBox1.Text = text
        dialog.Button1.PerformClick()
        Assert.False(dialog.Visible)
    End Sub

    <Fact>
    Sub AddListGivesOneTrimmedRowPerPhraseAndNoneForEmptyText()
        Dim grid = PictureGoogleGraber.My.MyProject.Forms.Form1.Grid1
        grid.Rows.Clear()
        ' Mixes CRLF and bare LF line ends with an empty line and padded spaces, and expects three
        ' trimmed rows.
        AddList("cat" & vbCrLf & "red dog" & vbLf & vbLf & "  sun ")
        Assert.Equal({"cat", "red dog", "sun"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        AddList("")
        Assert.Equal(3, grid.RowCount)
    End Sub

    <Fact>
    Sub GrabSavesPictureAndCaptionOnlyForPhrasesThatFindOne()
        Dim form = PictureGoogleGraber.My.MyProject.Forms.Form1
        ' The expected name for the phrase red cat is deleted first, so a file left by an earlier
        ' run cannot pass the check.
        Dim file As String = "11c474eb2fc765a2460e874aa21a4937.jpg"
        IO.File.Delete("images/" & file)
        form.Grid1.Rows.Clear()
        form.Grid1.Rows.Add("red cat")
        form.Grid1.Rows.Add("green fish")
        form.Show()
        form.Button2.PerformClick()
        Using picture As Drawing.Image = Drawing.Image.FromFile("images/" & file)
            Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, picture.RawFormat.Guid)
            Assert.Equal(New Drawing.Size(300, 225), picture.Size)
        End Using
        Assert.Equal(file, form.Grid1.Rows(0).Cells(1).Value)
        ' The bold tags are expected to be gone, while the line break stays in the caption.
        Assert.Matches("^red cat\.png<br>\d+k$", form.Grid1.Rows(0).Cells(2).Value)
        ' The second phrase is expected to find no picture, so its cells stay Nothing.
        Assert.Null(form.Grid1.Rows(1).Cells(1).Value)
        Assert.Null(form.Grid1.Rows(1).Cells(2).Value)
    End Sub

    <Fact>
    Sub DeleteHtmlEscapesOnlyWhenAsked()
        ' Both results are expected to lose the leading tag and the outer spaces. Only the escaped
        ' form rewrites the angle brackets, ampersand, quotes and slash.
        Dim html As String = " <i>1 > 0 & 'a' ""b"" c/d < e "
        Assert.Equal("1 &gt; 0 &amp; &#39;a&#39; &quot;b&quot; c&#47;d &lt; e", DeleteHtml(html, True))
        Assert.Equal("1 > 0 & 'a' ""b"" c/d < e", DeleteHtml(html))
    End Sub
End Class
