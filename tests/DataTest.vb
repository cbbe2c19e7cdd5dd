''' <summary>
''' Tests the past-data window, the update check, the NTA page button and the version message. Each
''' test drives the program's default Form1 through menu clicks and answers its modal windows
''' through Host.OnModal, which must be set up before the click that opens them. The stored folders
''' and settings come from Host and are removed after each test.
''' </summary>
Public Class DataTest
    Inherits Host

    <Fact>
    Public Sub Past_data_shows_the_chosen_date_and_keeps_it()
        Dim main As Form1 = Start()
        Stored("所得税", "20230101")
        Stored("所得税", "20240401")
        Dim dates As String() = Nothing
        Dim waited As Boolean

        OnModal(Sub(dialog)
                    Dim past As Form2 = CType(dialog, Form2)
                    past.ListBox1.SelectedItem = "所得税"
                    dates = past.ListBox2.Items.Cast(Of String)().ToArray()
                    ' This first click comes with no date chosen, so the window must stay visible;
                    ' the second click, with 20230101 chosen, closes it and shows 所得税 at that
                    ' date.
                    past.Button1.PerformClick()
                    waited = past.Visible
                    past.ListBox2.SelectedItem = "20230101"
                    past.Button1.PerformClick()
                End Sub)
        main.過去データの閲覧ToolStripMenuItem.PerformClick()

        Assert.Equal({"20230101", "20240401"}, dates)
        Assert.True(waited)
        ' The root node's title carries the chosen 20230101, not the later 20240401, and the
        ' setting keeps it for the next start.
        Assert.Equal("所得税質疑応答事例【平成35(2023)年01月01日】", main.TreeView1.Nodes(0).Text)
        Assert.Equal("20230101", GetSetting("nta", "syotoku", "pass"))
    End Sub

    <Fact>
    Public Sub Update_check_ends_in_a_message_and_keeps_the_shown_category()
        Dim main As Form1 = Opened()
        Trial(main)
        Dim shown As New List(Of String)
        ' The navigated URLs are unescaped so that the ★ anchors compare as they are written.
        AddHandler main.WebBrowser1.Navigated, Sub(sender, e) shown.Add(Uri.UnescapeDataString(e.Url.ToString()))

        Dim title As String = Nothing
        OnModal(Sub(box)
                    title = box.Text
                    box.DialogResult = DialogResult.OK
                End Sub)
        main.最新データの確認ToolStripMenuItem.PerformClick()

        ' The check is expected to end in the error box, which OnModal answers with OK; the
        ' getting window must be closed by then.
        Assert.Equal("エラーが発生しました。", title)
        Assert.False(Global.ntaQA.My.MyProject.Forms.getting.Visible)
        ' Selecting 住所の意義 still navigates into the 20230101 fetch of 所得税, so the check leaves the
        ' shown category as it was.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(0).Nodes(1)
        Assert.EndsWith("所得税/20230101/Text/qa.html#★01-02★", shown.Last())
    End Sub

    <Fact>
    Public Sub NTA_page_opens_the_chosen_category_index()
        Dim main As Form1 = Start()
        Trial(main)
        Dim shown As New List(Of String)
        AddHandler main.WebBrowser1.Navigated, Sub(sender, e) shown.Add(e.Url.ToString())

        main.ToolStripButton5.PerformClick()
        ' Before any category is chosen the button navigates nowhere; shown.Clear then drops
        ' whatever the 法人税 menu click navigated to.
        Assert.Empty(shown)
        main.法人税ToolStripMenuItem.PerformClick()
        shown.Clear()
        main.ToolStripButton5.PerformClick()
        Assert.Equal({"http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hojin/01.htm"}, shown)
    End Sub

    <Fact>
    Public Sub Version_message_names_the_version()
        Dim main As Form1 = Start()

        Assert.Equal("ntaQAのバージョンは、1.05 です。", Answer(DialogResult.OK, AddressOf main.バージョン情報ToolStripMenuItem.PerformClick))
    End Sub
End Class
