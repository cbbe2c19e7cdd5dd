Imports System.Reflection

' One window at a time: the tests share the program's settings and data folder.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: the program's own default instances, its settings (cleaned up after each
''' test) and answers to the modal windows it opens.
''' </summary>
Public MustInherit Class Host
    Implements IDisposable

    Private ReadOnly written As New List(Of String)

    Protected Sub New()
        ' The first-run prompt already answered, and the viewer pane's engine as the start command sets it.
        SaveSetting("nta", "base", "data", "1")
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
    End Sub

    ''' <summary>The main window as the program starts it: its default instance, shown and loaded.</summary>
    Protected Function Start() As Form1
        Dim main As Form1 = Global.ntaQA.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Runs answer on the next modal window that opens (a MsgBox or a dialog).</summary>
    Protected Sub OnModal(ByVal answer As Action(Of Form))
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso Not before.Contains(f))
                                   If shown Is Nothing Then Return
                                   timer.Dispose()
                                   answer(shown)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next MsgBox with result and returns, once it has closed, its text.</summary>
    Protected Function Answer(ByVal result As DialogResult, ByVal opens As Action) As String
        Dim text As String = Nothing
        OnModal(Sub(box)
                    text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                    box.DialogResult = result
                End Sub)
        opens()
        Return text
    End Function

    ''' <summary>Registers with the trial key through the 登録 dialog, as a user does.</summary>
    Protected Function Trial(ByVal main As Form1) As String
        Dim text As String = Nothing
        OnModal(Sub(dialog)
                    Dim reg As regist = CType(dialog, regist)
                    reg.TextBox1.Text = "shiyou12345"
                    text = Answer(DialogResult.OK, AddressOf reg.Button1.PerformClick)
                End Sub)
        main.登録ToolStripMenuItem.PerformClick()
        Return text
    End Function

    ''' <summary>The main window with 所得税 stored on 2023-01-01 and chosen from its menu.</summary>
    Protected Function Opened() As Form1
        SaveSetting("nta", "syotoku", "pass", "20230101")
        Dim main As Form1 = Start()
        Stored("所得税", "20230101")
        main.所得税ToolStripMenuItem.PerformClick()
        Return main
    End Function

    ''' <summary>Writes a stored fetch of a category under the data folder, as GetData leaves it.</summary>
    Protected Function Stored(ByVal category As String, ByVal day As String) As String
        Dim folder As String = Path.Combine(DataFolderP, category, day)
        written.Add(folder)
        Directory.CreateDirectory(Path.Combine(folder, "Text"))
        Directory.CreateDirectory(Path.Combine(folder, "Styles"))
        File.WriteAllText(Path.Combine(folder, "mokuji.txt"),
            "".PadRight(15) & "00000000（総則）" & vbCrLf &
            "01-01.htm".PadRight(15) & "00000001居住者の判定" & vbCrLf &
            "01-02.htm".PadRight(15) & "00000002住所の意義" & vbCrLf &
            "".PadRight(15) & "00010000（給与所得）" & vbCrLf &
            "02-01.htm".PadRight(15) & "00010001通勤手当" & vbCrLf & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "Text", "qa.html"), "<html><body><h1 id=""★01-01★"">居住者の判定</h1></body</html>")
        File.WriteAllText(Path.Combine(folder, "Text", "qa.xml"), "<?xml version=""1.0"" encoding=""UTF-8"" ?><?xml-stylesheet type=""text/xsl"" href=""kensaku.xsl"" ?><Joubun>" &
            "<Jou><Honbun><h1>居住者の判定</h1><p>海外出張</p></Honbun></Jou>" &
            "<Jou><Honbun><h1>住所の意義</h1><p>生活の本拠</p></Honbun></Jou>" &
            "<Jou><Honbun><h1>通勤手当</h1><p>給与所得</p></Honbun></Jou></Joubun>")
        File.Copy(Path.Combine(Master, "kensaku.xsl"), Path.Combine(folder, "Text", "kensaku.xsl"), True)
        File.WriteAllText(Path.Combine(folder, "Styles", "stylexml.css"), "h1 { color: red; }")
        Return folder
    End Function

    ''' <summary>The program's Master files, which the build copies beside it.</summary>
    Protected ReadOnly Property Master As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Master")
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        With Global.ntaQA.My.MyProject.Forms
            .Form1 = Nothing
            .Form2 = Nothing
            .regist = Nothing
            .rireki = Nothing
            .getting = Nothing
        End With
        ' The chosen category's shared fields, empty again as at a new start.
        SiteAdd = Nothing : RootAdd = Nothing : Kubun = Nothing : DF = Nothing
        For Each folder As String In written
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Next
        Try
            DeleteSetting("nta")
        Catch ex As ArgumentException
        End Try
    End Sub
End Class
