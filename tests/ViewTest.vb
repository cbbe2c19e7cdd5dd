Imports System.Reflection
Imports System.Xml.Xsl

Public Class ViewTest
    Inherits Host

    <Fact>
    Public Sub Category_shows_its_table_of_contents_and_an_empty_one_none()
        Dim main As Form1 = Opened()

        ' The tree mirrors the mokuji.txt that Host.Stored writes: lines with a blank file column
        ' become the headings, 01-01 and 01-02 fall under （総則） and 02-01 under （給与所得）.
        Dim root As TreeNode = main.TreeView1.Nodes(0)
        Assert.Equal("所得税質疑応答事例【平成35(2023)年01月01日】", root.Text)
        Assert.Equal({"（総則）", "（給与所得）"}, root.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.Equal({"居住者の判定", "住所の意義"}, root.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.Equal("通勤手当", root.Nodes(1).Nodes(0).Text)

        main.源泉所得税ToolStripMenuItem.PerformClick()
        ' 源泉所得税 has no stored date, so choosing it empties the tree.
        Assert.Empty(main.TreeView1.Nodes)
    End Sub

    <Fact>
    Public Sub Tree_items_carry_their_anchor_and_the_buttons_expand_and_collapse()
        Dim main As Form1 = Opened()
        Dim root As TreeNode = main.TreeView1.Nodes(0)

        ' An item carries its anchor as its Tag, so 01-02.htm becomes #★01-02★, while a heading
        ' node carries no Tag.
        Assert.Equal("#★01-02★", root.Nodes(0).Nodes(1).Tag)
        Assert.Null(root.Nodes(1).Tag)
        main.TreeView1.SelectedNode = root.Nodes(1)

        ' ToolStripButton13 must expand both headings; ToolStripButton14 must collapse them again
        ' while the root stays expanded.
        main.ToolStripButton13.PerformClick()
        Assert.True(root.Nodes(0).IsExpanded AndAlso root.Nodes(1).IsExpanded)
        main.ToolStripButton14.PerformClick()
        Assert.True(root.IsExpanded)
        Assert.False(root.Nodes(0).IsExpanded OrElse root.Nodes(1).IsExpanded)
    End Sub

    <Fact>
    Public Sub Extraction_search_keeps_the_Q_and_As_with_the_keyword()
        SaveSetting("nta", "syotoku", "pass", "20230101")
        Dim main As Form1 = Start()
        Dim text As String = Path.Combine(Stored("所得税", "20230101"), "Text")
        ' OnDoubleClick is protected, so reflection calls it to act as a user's double-click on
        ' ToolStrip2; before registration the double-click leaves the search button hidden.
        Dim doubleClick As MethodInfo = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)

        doubleClick.Invoke(main.ToolStrip2, {EventArgs.Empty})
        Assert.False(main.ToolStripButton4.Visible)
        Trial(main)
        doubleClick.Invoke(main.ToolStrip2, {EventArgs.Empty})
        Assert.True(main.ToolStripButton4.Visible)
        ' Before a category is chosen there is nothing to search, and the click does nothing.
        main.ToolStripButton4.PerformClick()
        main.所得税ToolStripMenuItem.PerformClick()

        ' An empty keyword gives contains(.,''), which XPath treats as true for every node, so all
        ' three Q&As are kept.
        For Each search In {New With {.Keyword = "本拠", .Kept = {"住所の意義"}},
                            New With {.Keyword = "", .Kept = {"居住者の判定", "住所の意義", "通勤手当"}}}
            main.ToolStripTextBox1.Text = search.Keyword
            main.ToolStripButton4.PerformClick()

            ' The search writes the keyword into kensaku.xsl in the date folder's Text folder; the
            ' test then runs that stylesheet on qa.xml itself to see which titles remain.
            Assert.Contains("contains(.,'" & search.Keyword & "')", File.ReadAllText(Path.Combine(text, "kensaku.xsl")))
            Dim xslt As New XslCompiledTransform()
            xslt.Load(Path.Combine(text, "kensaku.xsl"))
            Dim html As New StringWriter()
            xslt.Transform(Path.Combine(text, "qa.xml"), Nothing, html)
            For Each title As String In {"居住者の判定", "住所の意義", "通勤手当"}
                Assert.Equal(search.Kept.Contains(title), html.ToString().Contains(title))
            Next
        Next
    End Sub

    <Fact>
    Public Sub Style_copy_puts_the_Master_stylesheet_over_every_stored_one()
        Dim main As Form1 = Start()
        ' DataFolderPM gets the Master stylesheet first. After the menu click, every stored date
        ' folder's Styles\stylexml.css must equal it, replacing the h1 rule that Stored wrote.
        File.Copy(Path.Combine(Master, "stylexml.css"), Path.Combine(DataFolderPM, "stylexml.css"), True)
        Dim copies As String() = {Stored("所得税", "20230101"), Stored("法人税", "20240401")}

        main.書式のコピーToolStripMenuItem.PerformClick()

        Dim style As String = File.ReadAllText(Path.Combine(Master, "stylexml.css"))
        For Each folder As String In copies
            Assert.Equal(style, File.ReadAllText(Path.Combine(folder, "Styles", "stylexml.css")))
        Next
    End Sub

    <Fact>
    Public Sub History_shows_rireki_txt_and_closes()
        Dim main As Form1 = Start()
        Dim history As String = Path.Combine(DataFolderP, "rireki.txt")
        ' rireki.txt is the program's real history file, so its text is kept and written back in
        ' Finally even if the dialog code throws.
        Dim kept As String = File.ReadAllText(history)
        File.WriteAllText(history, "所得税 の 20230101 データを取り込みました。")
        Dim shown As rireki = Nothing
        Dim text As String = Nothing

        Try
            OnModal(Sub(dialog)
                        shown = CType(dialog, rireki)
                        text = shown.RichTextBox1.Text
                        ' Clicking ToolStripButton1 must close the dialog; that lets the menu
                        ' click return and leaves shown hidden.
                        shown.ToolStripButton1.PerformClick()
                    End Sub)
            main.データの取得履歴を表示ToolStripMenuItem.PerformClick()
        Finally
            File.WriteAllText(history, kept)
        End Try

        Assert.Equal("所得税 の 20230101 データを取り込みました。", text)
        Assert.False(shown.Visible)
    End Sub

    <Fact>
    Public Sub Keyword_box_clears_its_placeholder_once_and_an_empty_search_does_nothing()
        Dim main As Form1 = Start()

        ' The first click empties the placeholder text, and a search with the box empty does
        ' nothing; a later click keeps the typed text.
        main.ToolStripTextBox2.PerformClick()
        Assert.Equal("", main.ToolStripTextBox2.Text)
        main.ToolStripButton6.PerformClick()
        main.ToolStripTextBox2.Text = "住所"
        main.ToolStripTextBox2.PerformClick()
        Assert.Equal("住所", main.ToolStripTextBox2.Text)
    End Sub
End Class
