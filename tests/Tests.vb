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
        AddList("cat" & vbCrLf & "red dog" & vbLf & vbLf & "  sun ")
        Assert.Equal({"cat", "red dog", "sun"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        AddList("")
        Assert.Equal(3, grid.RowCount)
    End Sub
End Class
