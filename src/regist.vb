''' <summary>
''' Registration dialog that unlocks Form1's toolbar items through one of three paths, chosen by the
''' text typed in TextBox1: a full key, a limited provisional code or a limited trial code. Each
''' accepted path sets Form1.regOK to 1, enables the same ten Form1 items and closes the dialog. A
''' rejected entry only changes Label1. Use counts and the full key are kept per user with
''' GetSetting/SaveSetting under application "nta", section "reg", so the limits carry over between
''' runs.
''' </summary>
Public Class regist
    ''' <summary>
    ''' Holds the provisional-use count read from setting pass2; the stored string is converted to
    ''' Byte implicitly.
    ''' </summary>
    Dim kari As Byte
    Dim shiyou As Byte

    Private Sub regist_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' When regOK is already nonzero, input and the button are disabled, so the dialog only
        ' shows a message.
        If Form1.regOK = 0 Then
            Me.Label1.Text = "登録キーを入力してください。"
        Else
            Me.Label1.Text = "条文調理師のご購入者は無料でお使いになれます。"
            Me.TextBox1.Enabled = False
            Me.Button1.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim txt1 As String
        txt1 = Me.TextBox1.Text
        ' A full key must contain both lowercase n and t and have 4562 as its fifth to eighth
        ' characters; AndAlso stops Substring from throwing on input shorter than eight
        ' characters.
        If txt1.Contains("n") And txt1.Contains("t") Then
            If txt1.Length >= 8 AndAlso txt1.Substring(4, 4) = "4562" Then
                ' Only this path stores the typed key itself, under pass; the other two store just
                ' a counter.
                SaveSetting("nta", "reg", "pass", txt1)
                MsgBox("ご購入ありがとうございました。", vbInformation)
                Form1.regOK = 1
                Form1.ToolStripDropDownButton1.Enabled = True
                Form1.ToolStripButton5.Enabled = True
                Form1.強制取得ToolStripMenuItem1.Enabled = True
                Form1.最新データの確認ToolStripMenuItem.Enabled = True
                Form1.ToolStripDropDownButton10.Enabled = True
                Form1.ToolStripDropDownButton9.Enabled = True
                Form1.ToolStripDropDownButton7.Enabled = True
                Form1.ToolStripDropDownButton5.Enabled = True
                Form1.ToolStripDropDownButton4.Enabled = True
                Form1.ToolStripDropDownButton3.Enabled = True
                Me.Close()
            Else
                Me.Label1.Text = "登録キーが正しくありません。"
            End If
        ElseIf txt1 = "karitouroku" Then
            kari = GetSetting("nta", "reg", "pass2", "0")
            ' Counts 0 through 10 are accepted: a stored 0 is saved as 1 and the message shows 10
            ' remaining, a stored 10 is saved as 11 and shows 0, and 11 is refused.
            If kari < 11 Then
                ' The counter is written before anything is unlocked, so each accepted use is
                ' counted.
                SaveSetting("nta", "reg", "pass2", kari + 1)
                MsgBox("仮登録しました。この登録は起動の都度必要です。" & vbNewLine & _
                       "あと " & CInt(10 - kari) & "回の仮登録が可能です。" & vbNewLine & _
                       "後日正式のキーで登録をしてください。", vbInformation)
                Form1.regOK = 1
                Form1.ToolStripDropDownButton1.Enabled = True
                Form1.ToolStripButton5.Enabled = True
                Form1.強制取得ToolStripMenuItem1.Enabled = True
                Form1.最新データの確認ToolStripMenuItem.Enabled = True
                Form1.ToolStripDropDownButton10.Enabled = True
                Form1.ToolStripDropDownButton9.Enabled = True
                Form1.ToolStripDropDownButton7.Enabled = True
                Form1.ToolStripDropDownButton5.Enabled = True
                Form1.ToolStripDropDownButton4.Enabled = True
                Form1.ToolStripDropDownButton3.Enabled = True
                Me.Close()
            Else
                Me.Label1.Text = "仮登録の回数が10を超えました。" & vbNewLine & "登録キーを入力してください。"
            End If
        ElseIf txt1 = "shiyou12345" Then
            shiyou = GetSetting("nta", "reg", "pass3", "0")
            ' Same scheme with pass3: stored values 0 through 5 are accepted, 0 shows 5 remaining
            ' and 5 shows 0, and 6 is refused.
            If shiyou < 6 Then
                SaveSetting("nta", "reg", "pass3", shiyou + 1)
                MsgBox("試用登録しました。この登録は起動の都度必要です。" & vbNewLine & _
                       "あと " & CInt(5 - shiyou) & "回の試用登録が可能です。", vbInformation)
                Form1.regOK = 1
                Form1.ToolStripDropDownButton1.Enabled = True
                Form1.ToolStripButton5.Enabled = True
                Form1.強制取得ToolStripMenuItem1.Enabled = True
                Form1.最新データの確認ToolStripMenuItem.Enabled = True
                Form1.ToolStripDropDownButton10.Enabled = True
                Form1.ToolStripDropDownButton9.Enabled = True
                Form1.ToolStripDropDownButton7.Enabled = True
                Form1.ToolStripDropDownButton5.Enabled = True
                Form1.ToolStripDropDownButton4.Enabled = True
                Form1.ToolStripDropDownButton3.Enabled = True
                Me.Close()
            Else
                Me.Label1.Text = "試用登録の回数が５を超えました。" & vbNewLine & "登録キーを入力してください。"
            End If
        Else
            Me.Label1.Text = "登録キーが正しくありません。"
        End If
    End Sub

End Class
