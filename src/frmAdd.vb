Public Class frmAdd
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim textm As String = Me.TextBox1.Text
        If textm = "" Then Me.Close()
        ' Splits on both CR and LF, so CRLF and LF-only line ends give one piece a line; empty pieces are skipped.
        Dim words As String() = textm.Split(New [Char]() {Chr(13), Chr(10)})
        For Each word As String In words
            If word.Trim = "" Then Continue For
            Form1.Grid1.Rows.Add()
            Form1.Grid1.Rows(Form1.Grid1.RowCount - 1).Cells(0).Value = word.Trim
        Next

        Me.Close()
    End Sub

    Private Sub frmAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TextBox1.Text = ""
    End Sub
End Class
