''' <summary>
''' Lets the user reopen a stored fetch of a category. Choosing a category in ListBox1 lists the
''' date folders stored under it. Button1 writes the chosen date to that category's shared field and
''' to the setting nta/&lt;kubun&gt;/pass. It then closes the window and clicks Form1's menu item
''' for the category, so the category is shown again with that date. The ListBox1 index must line up
''' with both kubuns and the Select Case order.
''' </summary>
Public Class Form2
    ' ListBox1 の並び順の区分（設定保持の nta/<区分>/pass）
    Dim kubuns() As String = {"syotoku", "gensen", "jouto", "souzoku", "zaisan", "houjin", "syouhi", "inshi", "houtei"}

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' 選んだ税目の保存済みの日付フォルダを一覧にする
        Me.ListBox2.Items.Clear()
        ' The category's item text must equal its folder name under DataFolderP, and each
        ' subfolder name becomes one date entry, e.g. 20230101 and 20240401.
        For Each hi As String In System.IO.Directory.GetDirectories(DataFolderP & "\" & Me.ListBox1.SelectedItem.ToString)
            Me.ListBox2.Items.Add(System.IO.Path.GetFileName(hi))
        Next
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' With no date chosen the click does nothing and the window stays open.
        If Me.ListBox2.SelectedItem Is Nothing Then Exit Sub
        Dim hi As String = Me.ListBox2.SelectedItem.ToString
        Dim menu As ToolStripMenuItem = Nothing

        Select Case Me.ListBox1.SelectedIndex
            Case 0 : Syotoku = hi : menu = Form1.所得税ToolStripMenuItem
            Case 1 : Gensen = hi : menu = Form1.源泉所得税ToolStripMenuItem
            Case 2 : Jouto = hi : menu = Form1.譲渡所得ToolStripMenuItem
            Case 3 : Souzoku = hi : menu = Form1.相続税贈与税ToolStripMenuItem
            Case 4 : Zaisan = hi : menu = Form1.財産の評価ToolStripMenuItem
            Case 5 : Houjin = hi : menu = Form1.法人税ToolStripMenuItem
            Case 6 : Syouhi = hi : menu = Form1.消費税ToolStripMenuItem
            Case 7 : Inshi = hi : menu = Form1.印紙税ToolStripMenuItem
            Case 8 : Houtei = hi : menu = Form1.法定調書ToolStripMenuItem
        End Select
        SaveSetting("nta", kubuns(Me.ListBox1.SelectedIndex), "pass", hi)

        Me.Close()
        menu.PerformClick()
    End Sub
End Class
