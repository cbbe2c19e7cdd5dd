''' <summary>
''' Tests the 登録 dialog and the lock on the paid parts. Enter opens the dialog from the menu, types
''' a key, clicks 登録 and closes the dialog, then returns it so Label1 can be read. The tests check
''' regOK, the enabled state of the paid items and the setting nta/reg/pass3, which counts trial
''' registrations.
''' </summary>
Public Class RegistTest
    Inherits Host

    ''' <summary>Opens 登録, enters key, clicks 登録 and closes the dialog.</summary>
    Private Function Enter(ByVal main As Form1, ByVal key As String) As regist
        Dim reg As regist = Nothing
        ' The handler is set up before the menu click because the dialog is modal: the click
        ' returns only after reg.Close runs inside the handler.
        OnModal(Sub(dialog)
                    reg = CType(dialog, regist)
                    reg.TextBox1.Text = key
                    reg.Button1.PerformClick()
                    reg.Close()
                End Sub)
        main.登録ToolStripMenuItem.PerformClick()
        Return reg
    End Function

    <Fact>
    Public Sub Wrong_or_empty_key_leaves_the_gate_closed()
        Dim main As Form1 = Start()

        ' A wrong key and an empty key give the same message and leave regOK at 0.
        For Each key As String In {"nt0000000", ""}
            Assert.Equal("登録キーが正しくありません。", Enter(main, key).Label1.Text)
            Assert.Equal(0, main.regOK)
            Assert.False(main.ToolStripDropDownButton10.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub Trial_opens_the_gate_counts_a_use_and_then_shows_the_purchaser_message()
        Dim main As Form1 = Start()

        Assert.StartsWith("試用登録しました。", Trial(main))

        Assert.Equal(1, main.regOK)
        ' One trial registration from a clean start leaves the count at "1".
        Assert.Equal("1", GetSetting("nta", "reg", "pass3"))
        For Each opened As ToolStripItem In {main.ToolStripDropDownButton10, main.ToolStripDropDownButton3, main.ToolStripButton5, main.最新データの確認ToolStripMenuItem}
            Assert.True(opened.Enabled, opened.Text)
        Next
        ' Opening the dialog again after registering shows the purchaser text with key entry
        ' disabled, so Enter's click has no effect.
        Dim again As regist = Enter(main, "")
        Assert.Contains("ご購入者", again.Label1.Text)
        Assert.False(again.TextBox1.Enabled)
        Assert.False(again.Button1.Enabled)
    End Sub

    <Fact>
    Public Sub Trial_past_its_count_is_refused()
        ' A count of "6" is past the limit of five, so the trial key is refused and the count is
        ' not raised.
        SaveSetting("nta", "reg", "pass3", "6")
        Dim main As Form1 = Start()

        Assert.StartsWith("試用登録の回数が５を超えました。", Enter(main, "shiyou12345").Label1.Text)
        Assert.Equal(0, main.regOK)
        Assert.Equal("6", GetSetting("nta", "reg", "pass3"))
    End Sub

    <Fact>
    Public Sub Declining_the_first_import_keeps_the_lock()
        DeleteSetting("nta", "base")
        Dim main As Form1 = Nothing

        ' Host's constructor marks the first-run prompt as answered; deleting nta/base brings the
        ' prompt back, and answering No leaves the data setting unset and the paid items locked.
        Dim prompt As String = Answer(DialogResult.No, Sub() main = Start())

        Assert.StartsWith("これから質疑応答事例を取り込みます。", prompt)
        Assert.Equal("", GetSetting("nta", "base", "data", ""))
        Assert.False(main.ToolStripDropDownButton10.Enabled)
        Assert.False(main.ToolStripButton5.Enabled)
        Assert.False(main.最新データの確認ToolStripMenuItem.Enabled)
    End Sub
End Class
