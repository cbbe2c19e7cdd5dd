''' <summary>
''' Shows the text of rireki.txt in the DataFolderP folder, read as UTF-8, in a rich text box, so
''' DataFolderP must be set before the form opens.
''' </summary>
Public Class rireki

    Private Sub rireki_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sr As New System.IO.StreamReader(DataFolderP & "\rireki.txt", System.Text.Encoding.GetEncoding("UTF-8"))
        Me.RichTextBox1.Text = sr.ReadToEnd()
        sr.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
End Class
