' Keeps a local copy of the question-and-answer pages for nine tax categories from the national
' tax site and lets the user browse and search them offline. Form1_Load reads the registration and
' per-category settings and creates the folder tree under the common application data folder.
' Unless the user stops it there, it then runs Junkai, which compares each category's index page
' date with the stored date and calls GetData for any newer one. GetData downloads the index and
' every linked page into a temp folder, makes image sources local, and writes qa.html, qa.xml and
' a mokuji.txt outline into a folder named after the page date; mokuji1 builds that outline and
' MokujiTreeView loads it into TreeView1. The category handlers set the shared SiteAdd, RootAdd,
' TaxName, Kubun and DF fields, which the search, forced fetch and tree selection all read, so a
' category must be chosen before those are used.
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Text
Imports mshtml
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Net.WebRequestMethods



Public Class Form1

    ''' <summary>
    ''' TaxName is also the folder name under DataFolderP, so every value assigned here must match
    ''' one of the nine folders created in Form1_Load exactly.
    ''' </summary>
    Public TaxName As String '現在の状態　所得税といった現在見ている税目を表す
    ''' <summary>
    ''' Junkai and LastModify both set this from the document's lastModified text, so it holds
    ''' whichever page was read last.
    ''' </summary>
    Public LMDate As Date '質疑応答事例が改定されたかを確認する為の日付を入れる　調べた日と異なれば　再度読み取ることを表す
    ''' <summary>
    ''' Source pages are read as Shift-JIS, while every local file is written and read as UTF-8,
    ''' which matches the charset declared in the headers of the generated qa.html and qa.xml.
    ''' </summary>
    Dim enju8 As Encoding = Encoding.GetEncoding("UTF-8")
    Dim enjpc As Encoding = Encoding.GetEncoding("Shift-JIS")
    ''' <summary>
    ''' ToolStripButton4_Click writes kensaku.xsl as xsl1 + kw + xsl2, so the keyword in kw ends up
    ''' inside an XPath contains() string literal.
    ''' </summary>
    Dim xsl1 As String
    Dim xsl2 As String
    Dim kw As String
    ''' <summary>
    ''' Form1_Load sets this from the stored settings; 0 disables the update and category controls,
    ''' and ToolStrip2_DoubleClick reveals the XML search only when it is 1.
    ''' </summary>
    Public regOK As Byte = 0 'OKなら１
    ''' <summary>
    ''' In-memory copy of rireki.txt; Junkai and the forced fetch each append the same text here
    ''' that they add to the file.
    ''' </summary>
    Public KRireki As String
    ''' <summary>
    ''' Junkai adds one line here for each category it imports, and clears it after writing the
    ''' lines to the history file.
    ''' </summary>
    Dim NewData As String
    ''' <summary>
    ''' Becomes 1 when Junkai imports at least one category; only then does Junkai append to the
    ''' history file and show the summary box.
    ''' </summary>
    Dim Koushin As Byte = 0

    ''' <summary>
    ''' Startup, in order: registration state, data folders, history text, the stored folder name
    ''' and date for each category, then the first-run import, and finally either the lock for
    ''' unregistered users or the update check.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WebBrowser1.Navigate("http://www.qa-viewer.example/ntaqa/howtouse.html")

        ' A non-empty value under the nta key counts as registered. Otherwise a value stored under
        ' the chouri key is copied into the nta key, so the next start finds it there directly.
        regdata = GetSetting("nta", "reg", "pass", "")
        If regdata = "" Then

            chouri = GetSetting("chouri", "reg", "pass", "")
            If chouri <> "" Then

                regdata = "chouri" & chouri
                SaveSetting("nta", "reg", "pass", chouri)
                regOK = 1

            Else
                regOK = 0
            End If

        Else
            regOK = 1
        End If

        ' All data sits under the machine-wide common application data folder. CreateDirectory
        ' also creates missing parent folders and does nothing when a folder already exists, so
        ' these calls can run on every start.
        DataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        DataFolderP = DataFolder & "\ntaQA"
        DataFolderPM = DataFolder & "\ntaQA\Master"
        DataFolderTemp = DataFolderP & "\temp"
        Directory.CreateDirectory(DataFolderTemp)

        If System.IO.Directory.Exists(DataFolderP) = False Then
            System.IO.Directory.CreateDirectory(DataFolderP)
        End If

        Directory.CreateDirectory(DataFolderPM)
        ' Each category folder is named by its TaxName text. GetData and every category handler
        ' join DataFolderP, TaxName and a date folder name, so these names must stay identical to
        ' the TaxName strings.
        Directory.CreateDirectory(DataFolderP & "\所得税")
        Directory.CreateDirectory(DataFolderP & "\源泉所得税")
        Directory.CreateDirectory(DataFolderP & "\譲渡所得")
        Directory.CreateDirectory(DataFolderP & "\相続税・贈与税")
        Directory.CreateDirectory(DataFolderP & "\財産の評価")
        Directory.CreateDirectory(DataFolderP & "\法人税")
        Directory.CreateDirectory(DataFolderP & "\消費税")
        Directory.CreateDirectory(DataFolderP & "\印紙税")
        Directory.CreateDirectory(DataFolderP & "\法定調書")

        ' When there is no history file, an empty one is created and only the heading is kept in
        ' memory; the heading is not written to the file.
        If System.IO.File.Exists(DataFolderP & "\rireki.txt") = False Then

            System.IO.File.CreateText(DataFolderP & "\rireki.txt").Close()
            KRireki = "************更新履歴************"

        Else

            Dim sr As New IO.StreamReader(DataFolderP & "\rireki.txt", enju8)
            KRireki = sr.ReadToEnd
            sr.Close()

        End If

        ' Each pass value is the name of the category's newest date folder, which GetData saves as
        ' DF. The category handlers use it to find qa.html and mokuji.txt.
        Syotoku = GetSetting("nta", "syotoku", "pass", "")
        Gensen = GetSetting("nta", "gensen", "pass", "")
        Jouto = GetSetting("nta", "jouto", "pass", "")
        Souzoku = GetSetting("nta", "souzoku", "pass", "")
        Zaisan = GetSetting("nta", "zaisan", "pass", "")
        Houjin = GetSetting("nta", "houjin", "pass", "")
        Syouhi = GetSetting("nta", "syouhi", "pass", "")
        Inshi = GetSetting("nta", "inshi", "pass", "")
        Houtei = GetSetting("nta", "houtei", "pass", "")

        ' Junkai compares these date values numerically with the page's yyyyMMdd date. An empty
        ' value gives Val 0, which is below any such date, so a category with no stored date is
        ' always imported on its first check.
        D_Syotoku = GetSetting("nta", "syotoku", "date", "")
        D_Gensen = GetSetting("nta", "gensen", "date", "")
        D_Jouto = GetSetting("nta", "jouto", "date", "")
        D_Souzoku = GetSetting("nta", "souzoku", "date", "")
        D_Zaisan = GetSetting("nta", "zaisan", "date", "")
        D_Houjin = GetSetting("nta", "houjin", "date", "")
        D_Syouhi = GetSetting("nta", "syouhi", "date", "")
        D_Inshi = GetSetting("nta", "inshi", "date", "")
        D_Houtei = GetSetting("nta", "houtei", "date", "")

        ' An empty value means nothing has been fetched yet. Declining leaves it empty, so the
        ' prompt appears again on the next start. Declining skips the import and the update check;
        ' for an unregistered user the lock further down still applies.
        datacheck = GetSetting("nta", "base", "data", "")

        If datacheck = "" Then

            Dim kakunin As MsgBoxResult = MsgBox("これから質疑応答事例を取り込みます。この作業には高速通信下でも５分ほどかかります。よろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "確認")
            If kakunin = MsgBoxResult.No Then

                If regOK = 1 Then Exit Sub

            Else

                If IsInternetConnected() = True Then

                    Junkai()
                    ' The flag is saved only after Junkai returns. Errors inside Junkai's loop are
                    ' shown in a message box and not rethrown, so the flag is saved even when a
                    ' category failed.
                    SaveSetting("nta", "base", "data", "1")

                Else

                    MsgBox("インターネットに接続されていないか国税庁のサーバーがダウンしています。更新データのチェックはできません。")

                End If

            End If


        ElseIf datacheck = "1" Then


        End If


        ' Unregistered users lose the update and forced-fetch entries, ToolStripButton5,
        ' ToolStripDropDownButton1 and the category buttons 10, 9, 7, 5, 4 and 3. Category buttons
        ' 11, 8 and 6 stay enabled.
        If regOK = 0 Or regOK = 0 Then

            ToolStripDropDownButton1.Enabled = False
            ToolStripButton5.Enabled = False

            強制取得ToolStripMenuItem1.Enabled = False
            最新データの確認ToolStripMenuItem.Enabled = False
            ToolStripDropDownButton10.Enabled = False
            ToolStripDropDownButton9.Enabled = False
            ToolStripDropDownButton7.Enabled = False
            ToolStripDropDownButton5.Enabled = False
            ToolStripDropDownButton4.Enabled = False
            ToolStripDropDownButton3.Enabled = False


        Else
            ' A registered user gets the update check on every start. On a first run where the
            ' import was accepted, Junkai therefore runs a second time, and its date comparison
            ' finds nothing newer unless the pages changed in between.
            If IsInternetConnected() = True Then Junkai() Else MsgBox("インターネットに接続されていないか国税庁のサーバーがダウンしています。更新データのチェックはできません。")

        End If

    End Sub

    ''' <summary>
    ''' Checks all nine categories in a fixed order. For each, it loads the index page in
    ''' WebBrowser2, reduces its lastModified date to yyyyMMdd and compares it with the category's
    ''' stored D_ date; when the page is newer, it sets Kubun and calls GetData(1), which downloads
    ''' and saves without displaying anything. For example, a stored 20130301 against a page date of
    ''' 20130415 gives 20130301 &lt; 20130415, so the category is imported and its D_ field becomes
    ''' 20130415.
    ''' </summary>
    Sub Junkai()


        getting.Show()

        ToolStripStatusLabel1.Text = "一括取込処理を開始しました。しばらくお待ちください。"
        Dim i As Integer = 0
        ' The loop below reuses the shown category's fields; they are put back at the end.
        Dim Shown() As String = {SiteAdd, RootAdd, TaxName, Kubun, DF}

        ' A single exception ends the whole loop, so the categories after it are not checked until
        ' the next run; the Catch only shows the message.
        Try

            ' Each case sets the three fields GetData reads: SiteAdd for the index page, RootAdd
            ' as the prefix joined to the relative links, and TaxName for the folder.
            For i = 0 To 8

                Select Case i

                    Case 0

                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shotoku/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shotoku/"
                        TaxName = "所得税"

                    Case 1

                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/gensen/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/gensen/"
                        TaxName = "源泉所得税"

                    Case 2

                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/joto/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/joto/"
                        TaxName = "譲渡所得"

                    Case 3

                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/sozoku/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/sozoku/"
                        TaxName = "相続税・贈与税"

                    Case 4
                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hyoka/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hyoka/"
                        TaxName = "財産の評価"

                    Case 5

                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hojin/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hojin/"
                        TaxName = "法人税"

                    Case 6

                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shohi/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shohi/"
                        TaxName = "消費税"

                    Case 7
                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/inshi/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/inshi/"
                        TaxName = "印紙税"

                    Case 8
                        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hotei/01.htm"
                        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hotei/"
                        TaxName = "法定調書"

                End Select

                WebBrowser2.Navigate(SiteAdd)

                ' DoEvents keeps the form responsive while WebBrowser2 loads. The loop exits only
                ' once ReadyState reaches Complete, and only then is the DOM read.
                While WebBrowser2.ReadyState <> WebBrowserReadyState.Complete
                    Application.DoEvents()
                End While


                Dim d As mshtml.IHTMLDocument2 = CType(WebBrowser2.Document.DomDocument, IHTMLDocument2)
                ' CDate parses the lastModified text using the current culture. The result is
                ' reduced to a yyyyMMdd string so that Val can compare it as an eight-digit
                ' number.
                LMDate = CDate(d.lastModified)
                Dim CheckD As String = LMDate.ToString("yyyyMMdd")

                ' The nine cases differ only in which stored date they compare and which Kubun
                ' they set. Kubun names the settings section where GetData saves the new folder
                ' name.
                Select Case i
                    Case 0
                        ToolStripStatusLabel1.Text = "所得税の処理中"
                        ' GetData calls LastModify, which loads the same index page again, so the
                        ' folder name it saves comes from a second read of the date.
                        If Val(D_Syotoku) < Val(CheckD) Then
                            Kubun = "syotoku"
                            GetData(1)
                            ' Only the in-memory date changes here; the stored date comes from the
                            ' SaveSetting calls at the end of GetData.
                            D_Syotoku = CheckD
                            If Koushin = 0 Then Koushin = 1
                            ' Each line names the category, the page date and today's date; all of
                            ' the lines are written together after the loop.
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "所得税の処理終了"
                    Case 1
                        ToolStripStatusLabel1.Text = "源泉所得税の処理中"
                        ' Same steps as case 0 for the next category. Adding a category needs a
                        ' case in both Select blocks, a folder in Form1_Load, settings reads and a
                        ' selection handler.
                        If Val(D_Gensen) < Val(CheckD) Then
                            Kubun = "gensen"
                            GetData(1)
                            D_Gensen = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "源泉所得税の処理終了"
                    Case 2
                        ToolStripStatusLabel1.Text = "譲渡所得の処理中"
                        If Val(D_Jouto) < Val(CheckD) Then
                            Kubun = "jouto"
                            GetData(1)
                            D_Jouto = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "譲渡所得の処理終了"
                    Case 3
                        ToolStripStatusLabel1.Text = "相続税・贈与税の処理中"
                        If Val(D_Souzoku) < Val(CheckD) Then
                            Kubun = "souzoku"
                            GetData(1)
                            D_Souzoku = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "相続税・贈与税の処理終了"
                    Case 4
                        ToolStripStatusLabel1.Text = "財産の評価の処理中"
                        If Val(D_Zaisan) < Val(CheckD) Then
                            Kubun = "zaisan"
                            GetData(1)
                            D_Zaisan = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "財産の評価の処理終了"
                    Case 5
                        ToolStripStatusLabel1.Text = "法人税の処理中"
                        If Val(D_Houjin) < Val(CheckD) Then
                            Kubun = "houjin"
                            GetData(1)
                            D_Houjin = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "法人税の処理終了"
                    Case 6
                        ToolStripStatusLabel1.Text = "消費税の処理中"
                        If Val(D_Syouhi) < Val(CheckD) Then
                            Kubun = "syouhi"
                            GetData(1)
                            D_Syouhi = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "消費税の処理終了"
                    Case 7
                        ToolStripStatusLabel1.Text = "印紙税の処理中"
                        If Val(D_Inshi) < Val(CheckD) Then
                            Kubun = "inshi"
                            GetData(1)
                            D_Inshi = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "印紙税の処理終了"
                    Case 8
                        ToolStripStatusLabel1.Text = "法定調書の処理中"
                        If Val(D_Houtei) < Val(CheckD) Then
                            Kubun = "houtei"
                            GetData(1)
                            D_Houtei = CheckD
                            If Koushin = 0 Then Koushin = 1
                            NewData = NewData & TaxName & " の " & CheckD & " データを取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf

                        End If
                        ToolStripStatusLabel1.Text = "法定調書の処理終了"
                End Select
            Next

            ToolStripStatusLabel1.Text = "一括取込処理が終了しました。"

            ' The pass values are reloaded because GetData saved new folder names to the settings
            ' without touching these fields, and the category handlers read the fields.
            Syotoku = GetSetting("nta", "syotoku", "pass", "")
            Gensen = GetSetting("nta", "gensen", "pass", "")
            Jouto = GetSetting("nta", "jouto", "pass", "")
            Souzoku = GetSetting("nta", "souzoku", "pass", "")
            Zaisan = GetSetting("nta", "zaisan", "pass", "")
            Houjin = GetSetting("nta", "houjin", "pass", "")
            Syouhi = GetSetting("nta", "syouhi", "pass", "")
            Inshi = GetSetting("nta", "inshi", "pass", "")
            Houtei = GetSetting("nta", "houtei", "pass", "")

            ' The collected lines are appended as UTF-8 to the end of rireki.txt and to KRireki.
            ' Koushin and NewData are then reset, so a later run starts with an empty list.
            If Koushin = 1 Then
                Dim sw As New IO.StreamWriter(DataFolderP & "\rireki.txt", True, enju8)
                sw.Write(NewData)
                MsgBox(NewData, MsgBoxStyle.Information, "更新データを入手しました。")

                KRireki = KRireki & NewData
                Koushin = 0
                NewData = ""

                sw.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "エラーが発生しました。")

        End Try

        ' Putting back the shown category's fields keeps its tree, ToolStripButton5 and forced fetch
        ' on that category; with none chosen yet they stay empty.
        getting.fc(1)
        SiteAdd = Shown(0)
        RootAdd = Shown(1)
        TaxName = Shown(2)
        Kubun = Shown(3)
        DF = Shown(4)

    End Sub
    ''' <summary>
    ''' Rebuilds TreeView1 from a mokuji.txt written by mokuji1. Each line has fixed columns: 15
    ''' characters of page file name, a four-digit section index, a four-digit item number, then the
    ''' heading text. An item number of 0 adds a section under the root; any other number adds a
    ''' leaf under section gyou, whose Tag is the #★name★ anchor that GetData put on that page's h1.
    ''' The lm argument is the yyyyMMdd folder name, used only for the root label.
    ''' </summary>
    Sub MokujiTreeView(ByVal address As String, ByVal lm As String, ByVal tn As String)


        Dim mokujicontent As String

        Dim plist As String

        Dim gyou As Integer

        Dim syuu As Integer

        Dim titolm As String

        Dim ninendo As String
        Dim nennum As String
        Dim gatsu As String
        Dim nichi As String

        Dim midashi As String

        TreeView1.Nodes.Clear()
        ToolStripButton13.Enabled = True
        ToolStripButton14.Enabled = True
        TaxName = tn
        Dim swm As New IO.StreamReader(address, enju8)


        titolm = lm
        ' The year is shown in the Heisei era as year minus 2000 plus 12; lm 20130415 gives
        ' 平成25(2013)年04月15日 in the root label. lm needs at least eight characters or Substring
        ' throws.
        ninendo = titolm.Substring(0, 4)
        nennum = "平成" & CStr(Val(ninendo) - 2000 + 12) & "(" & ninendo & ")年"
        gatsu = titolm.Substring(4, 2) & "月"
        nichi = titolm.Substring(6, 2) & "日"
        TreeView1.Nodes.Add(TaxName & "質疑応答事例【" & nennum & gatsu & nichi & "】")

        Do Until swm.EndOfStream

            mokujicontent = swm.ReadLine()
            ' Blank lines, including the trailing line break mokuji1 writes, add no node.
            If mokujicontent = "" Or mokujicontent = Nothing Then

            Else

                ' For a line that starts with x-y.htm padded to 15 characters, the tag becomes
                ' #★x-y★; Trim removes the space padding left after .htm is taken out.
                plist = "#★" + Trim(mokujicontent.Substring(0, 15).Replace(".htm", "")) + "★"
                gyou = CInt(mokujicontent.Substring(15, 4))
                syuu = CInt(mokujicontent.Substring(19, 4))
                midashi = mokujicontent.Substring(23)


                ' Section lines carry 0000 as their item number, and mokuji1 numbers sections from
                ' 0 in file order. Nodes(gyou) therefore finds the section node added for that
                ' number, as long as the sections appear before their items.
                If syuu = 0 Then

                    TreeView1.Nodes(0).Nodes.Add(midashi)

                Else

                    TreeView1.Nodes(0).Nodes(gyou).Nodes.Add(midashi).Tag = plist

                End If

            End If

        Loop
        TreeView1.Nodes(0).Expand()


        swm.Close()

    End Sub


    ''' <summary>
    ''' Copies the current category (SiteAdd, RootAdd, TaxName) into DataFolderP\TaxName\yyyyMMdd.
    ''' It saves the index page, collects its local links, and has mokuji1 turn the index into the
    ''' outline. It then downloads every listed page to the temp folder, keeps each page's body from
    ''' its h1 to the InstanceEndEditable marker, makes the images local, and joins all the bodies
    ''' into Text\qa.html and Text\qa.xml. Last, it stores the folder name under the Kubun section.
    ''' </summary>
    Sub GetData(ByVal t As Byte) '０なら更新する　１なら更新無しの単純読み込み


        Dim ContentsList As String

        Directory.CreateDirectory(DataFolderTemp)
        ' LastModify loads the index page in WebBrowser2 again and returns yyyyMMdd. A refetch on
        ' the same page date therefore reuses the same folder and overwrites its files.
        Dim qsub As String = LastModify(SiteAdd)
        DF = qsub
        DataFolderPT = DataFolderP & "\" & TaxName
        RecFolder = DataFolderPT & "\" & qsub
        Directory.CreateDirectory(RecFolder)
        Directory.CreateDirectory(RecFolder & "\Images")
        Directory.CreateDirectory(RecFolder & "\Styles")
        Directory.CreateDirectory(RecFolder & "\Text")

        ' The master stylesheet and XSL are copied over any existing copies on each call;
        ' File.Copy throws if either file is absent from the Master folder.
        System.IO.File.Copy(DataFolderPM & "\kensaku.xsl", RecFolder & "\Text\kensaku.xsl", True)
        System.IO.File.Copy(DataFolderPM & "\stylexml.css", RecFolder & "\Styles\stylexml.css", True)

        Dim wc As New WebClient
        Dim lists As New StringBuilder

        Try

            ' The index is read as Shift-JIS and parsed by writing it into a COM object created
            ' from a class id and cast to mshtml.HTMLDocument. Its links collection then yields
            ' every anchor.
            Dim st As Stream = wc.OpenRead(SiteAdd)
            Dim sr As New StreamReader(st, enjpc)

            Dim Contents As String


            Dim clsid As New Guid("25336920-03F9-11CF-8FD0-00AA00686F13")
            Dim objType As Type = Type.GetTypeFromCLSID(clsid)
            Dim obj As Object = Activator.CreateInstance(objType)

            'HTMLDocumentへの参照を取得します。
            Dim doc2 As mshtml.IHTMLDocument2
            Dim docHTML As mshtml.HTMLDocument


            Contents = sr.ReadToEnd

            docHTML = CType(obj, mshtml.HTMLDocument)
            doc2 = CType(docHTML, IHTMLDocument2)
            doc2.write(Contents)

            For Each lnk As mshtml.IHTMLElement2 In doc2.links

                ' Links containing .. lead outside the category folder and are skipped, as are
                ' links without htm. The href can come back prefixed with about:, which is removed
                ' so that the relative part joins RootAdd; href x/y.htm gives the list line
                ' RootAdd & x/y.htm.
                If lnk.GetAttribute("href").ToString.Contains("..") = False Then

                    If lnk.GetAttribute("href").ToString.Contains("htm") = True Then

                        ContentsList = lnk.GetAttribute("href").ToString
                        ContentsList = ContentsList.Replace("about:", "")
                        lists.AppendLine(RootAdd & ContentsList)

                    End If

                End If

            Next


            ' The raw index HTML is stored as mokuji.txt first; mokuji1 reads it later and
            ' overwrites it with the outline lines.
            Dim sw2 As New StreamWriter(RecFolder & "\mokuji.txt", False, enju8)
            sw2.Write(Contents)
            sw2.Close()

            'Document、HTMLDocumentへの参照を解放します。
            Marshal.ReleaseComObject(doc2)
            doc2 = Nothing
            Marshal.ReleaseComObject(docHTML)
            docHTML = Nothing

            sr.Close()
            st.Close()
        Catch ex As Exception
            ' A download or parse failure is only shown in a message box; the steps below still
            ' run with whatever links were collected.
            MsgBox(ex.Message)

        Finally

            wc.Dispose()

        End Try


        ' The link list goes to temp\list.txt, which is read twice below: once to download the
        ' pages and once to assemble them.
        Dim sw3 As New StreamWriter(DataFolderTemp & "\list.txt", False, enju8)
        sw3.Write(lists.ToString())
        sw3.Close()

        mokuji1()


        Dim sr3 As New StreamReader(DataFolderTemp & "\list.txt", enju8)

        Do Until sr3.EndOfStream = True

            Dim address As String = sr3.ReadLine
            ' Each page is saved under its path relative to RootAdd with / turned into -, so
            ' x/y.htm becomes x-y.htm. The assembly loop below and mokuji1 derive the same name.
            Dim st As Stream = wc.OpenRead(address)
            Dim sr As New StreamReader(st, enjpc)

            Dim swn As String = address.Replace(RootAdd, "")
            swn = swn.Replace("/", "-")
            Dim sw2 As New StreamWriter(DataFolderTemp & "\" & swn, False, enju8)
            sw2.Write(sr.ReadToEnd)
            sw2.Close()
            sr.Close()

        Loop

        sr3.Close()

        Dim srh As New StreamReader(DataFolderTemp & "\list.txt", enju8)
        Dim htmls As New StringBuilder

        ' Both outputs start with a fixed header. qa.html links its stylesheet through ../Styles
        ' because it sits in Text, and qa.xml names kensaku.xsl, the file the search button
        ' rewrites.
        htmls.AppendLine("<!DOCTYPE HTML><html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title></title><link href=""../Styles/stylexml.css"" rel=""stylesheet"" type=""text/css""></head><body>")

        Dim xmls As New StringBuilder


        xmls.AppendLine("<?xml version=""1.0"" encoding=""UTF-8"" ?><?xml-stylesheet type=""text/xsl"" href=""kensaku.xsl"" ?><Joubun>")


        ' kai makes the first page open a Jou/Honbun pair and every later page close the previous
        ' pair before opening its own, so each page's body becomes one Honbun element.
        Dim kai As Byte = 0

        While srh.EndOfStream = False


            Dim add As String = srh.ReadLine
            Dim fname As String = add.Replace(RootAdd, "")
            fname = Replace(fname, "/", "-")
            ' DQA is the file name without .htm. It becomes the h1 id and has to equal the tag
            ' MokujiTreeView builds from mokuji.txt.
            Dim DQA As String = Regex.Replace(fname, ".htm", "", RegexOptions.IgnoreCase)

            fname = DataFolderTemp & "\" & fname

            Dim Reader As New StreamReader(fname, enju8)

            If kai = 0 Then
                kai = 1
                xmls.AppendLine("<Jou><Honbun>")
            Else
                xmls.AppendLine("</Honbun></Jou><Jou><Honbun>")

            End If

            ' head switches on at the first line containing h1, and copying stops at the first
            ' InstanceEndEditable after it, so lines before the h1 are dropped.
            Dim head As Byte = 0
            While Reader.EndOfStream = False

                Dim hon As String = Reader.ReadLine
                Dim honm As String = ""

                If Regex.IsMatch(hon, "<h1>", RegexOptions.IgnoreCase) Then

                    head = 1

                End If


                If head = 1 Then

                    If Regex.IsMatch(hon, "InstanceEndEditable", RegexOptions.IgnoreCase) Then

                        Exit While

                    End If
                    ' Each kept line is trimmed and normalised: ASCII parentheses become
                    ' full-width ones, nbsp and strong tags are removed, indented or space-led
                    ' paragraphs become plain p tags, a few entities become their characters, and
                    ' an img with alt text てん becomes 填.
                    hon = hon.Trim
                    hon = Regex.Replace(hon, "\(", "（", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "\)", "）", RegexOptions.IgnoreCase)

                    hon = Regex.Replace(hon, "&nbsp;", "", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "<p.+indent.+?>", "<p>", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "<p.*?>( |　){1,30}", "<p>", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "<strong>", "", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "</strong>", "", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "&times;", "×", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "&middot;", "・", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "&hellip;", "・・・", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "<img.+alt=""てん"".+?/>", "填", RegexOptions.IgnoreCase)
                    hon = hon.Trim

                    If TaxName = "源泉所得税" Then

                        hon = Regex.Replace(hon, "src=""/category/icon_img/no_img/", "src=""http://www.nta.go.jp/category/icon_img/no_img/", RegexOptions.IgnoreCase)

                    End If

                    ' The deep relative prefixes are made absolute before the general
                    ' root-relative icon rewrite below. That rewrite runs afterwards, so for
                    ' categories other than 源泉所得税 the icon path stays relative until the page
                    ' address resolves it further down.
                    hon = Regex.Replace(hon, "src=""../../../../../category/icon_img/no_img/", "src=""http://www.nta.go.jp/category/icon_img/no_img/", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "src=""../../../../../", "src=""http://www.nta.go.jp/", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "src=""../../../joho-zeikaishaku/shotoku/joto-sanrin/010625/img/", "src=""http://www.nta.go.jp/shiraberu/zeiho-kaishaku/joho-zeikaishaku/shotoku/joto-sanrin/010625/img/", RegexOptions.IgnoreCase)

                    hon = Regex.Replace(hon, "src=""/category/icon_img/no_img/", "src=""../../../../../category/icon_img/no_img/", RegexOptions.IgnoreCase)

                    ' These two categories keep some images in folders one level up, so ../img is
                    ' mapped to fixed absolute folders before the general rules below run.
                    If TaxName = "消費税" Then

                        hon = Regex.Replace(hon, "src=""../img/", "src=""http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shohi/img/", RegexOptions.IgnoreCase)
                        hon = Regex.Replace(hon, "src=""../09/img/", "src=""http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shohi/09/img/", RegexOptions.IgnoreCase)

                    End If

                    If TaxName = "法定調書" Then

                        hon = Regex.Replace(hon, "src=""../img/", "src=""http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hotei/img/", RegexOptions.IgnoreCase)

                    End If

                    ' pass is the page address up to its last slash, used as the base for images
                    ' and img prefixes; for RootAdd & x/y.htm it is RootAdd & x/.
                    Dim pass As String = Regex.Match(add, "http.+/").ToString
                    hon = Regex.Replace(hon, "src=""images", "src=""" + pass + "images", RegexOptions.IgnoreCase)
                    hon = Regex.Replace(hon, "src=""img", "src=""" + pass + "img", RegexOptions.IgnoreCase)
                    ' Any other relative source resolves against the page address, as a browser does,
                    ' so each source below has an absolute address and a file name to download.
                    hon = Regex.Replace(hon, "src=""(?!http)([^""]+)""", Function(m) "src=""" & New Uri(New Uri(add), m.Groups(1).Value).AbsoluteUri & """", RegexOptions.IgnoreCase)

                    honm = "★" & DQA & "★"
                    ' This id is the anchor that TreeView1_AfterSelect appends to the qa.html
                    ' path.
                    hon = Regex.Replace(hon, "<h1>", "<h1 id=""" & honm & """>", RegexOptions.IgnoreCase)

                    ' Each src is fetched into Images and its address replaced with
                    ' ../Images/name, which is relative to Text\qa.html. The loop runs once for
                    ' each src= occurrence and takes the quoted value at the same index from chk.
                    If Regex.IsMatch(hon, "src=", RegexOptions.IgnoreCase) Then

                        Dim cnt As Byte = CType(Regex.Matches(hon, "src=", RegexOptions.IgnoreCase).Count, Byte)
                        Dim chk As MatchCollection = Regex.Matches(hon, "src="".+?""", RegexOptions.IgnoreCase)

                        For h As Byte = 0 To cnt - 1

                            ' Gazou is the full quoted address, Gzname keeps only what follows its
                            ' last slash, and Gzhou keeps the text after the last dot; for an
                            ' address ending in img/a.gif they are a.gif and gif.
                            Dim Gazou As String = Regex.Match(chk.Item(h).ToString, """.+?""").ToString.Replace("""", "")

                            Dim WkImag As String = RecFolder & "\Images\"
                            ' The local name is the last path segment of the absolute address.
                            Dim Gzname As String = Regex.Match(chk.Item(h).ToString, "http.+?""").ToString.Replace("""", "")
                            Gzname = Regex.Replace(Gzname, "http.+/", "")
                            Dim Gzhou As String = Regex.Replace(Gzname, "^.+\.", "")

                            Dim wk As New WebClient

                            ' A name not yet in Images is downloaded directly. A name already
                            ' present is downloaded as temp.ext and compared by length: equal
                            ' lengths count as the same image and the temporary copy is deleted;
                            ' otherwise it is kept as name(n).ext with the first free n, giving
                            ' a.gif(0).gif when a.gif already exists with another size.
                            If System.IO.File.Exists(WkImag & Gzname) = False Then

                                wk.DownloadFile(Gazou, WkImag & Gzname)
                                hon = Regex.Replace(hon, Gazou, "../Images/" & Gzname)

                            Else

                                wk.DownloadFile(Gazou, WkImag & "temp." & Gzhou)

                                Dim FI1 As System.IO.FileInfo
                                Dim FI2 As System.IO.FileInfo

                                FI1 = New System.IO.FileInfo(WkImag & Gzname)
                                FI2 = New System.IO.FileInfo(WkImag & "temp." & Gzhou)

                                If FI1.Length = FI2.Length Then

                                    System.IO.File.Delete(WkImag & "temp." & Gzhou)
                                    hon = Regex.Replace(hon, Gazou, "../Images/" & Gzname)

                                Else
                                    Dim t2 As Byte = 0

                                    While System.IO.File.Exists(WkImag & Gzname & "(" & t2 & ")." & Gzhou) = True
                                        t2 = t2 + 1
                                    End While

                                    My.Computer.FileSystem.RenameFile(WkImag & "temp." & Gzhou, Gzname & "(" & t2 & ")." & Gzhou)
                                    hon = Regex.Replace(hon, Gazou, "../Images/" & Gzname & "(" & t2 & ")." & Gzhou)

                                End If
                            End If

                        Next

                    End If


                    ' The same rewritten line goes into both outputs, so qa.html and qa.xml carry
                    ' identical page bodies.
                    xmls.AppendLine(hon)

                    htmls.AppendLine(hon)

                End If

            End While

            Reader.Close()

        End While


        htmls.AppendLine("</body</html>")

        xmls.AppendLine("</Honbun></Jou></Joubun>")

        Dim sw As New StreamWriter(RecFolder & "\Text\qa.html", False, enju8)


        ' Write receives the builder that AppendLine returns, so the whole text is written with
        ' one extra line break at the end.
        sw.Write(htmls.AppendLine)
        sw.Close()


        Dim sw4 As New StreamWriter(RecFolder & "\Text\qa.xml", False, enju8)

        sw4.Write(xmls.AppendLine)
        sw4.Close()

        ' The temp folder, holding list.txt and the downloaded pages, is deleted recursively; the
        ' next call creates it again.
        Directory.Delete(DataFolderTemp, True)

        ' Both the pass and the date values receive DF, the yyyyMMdd folder name. Junkai reads
        ' date for its comparison, and the category handlers read pass to find the folder.
        SaveSetting("nta", Kubun, "pass", DF)
        SaveSetting("nta", Kubun, "date", DF)

        ' With t 0 the new copy is shown and the tree rebuilt here. Junkai and the forced fetch
        ' pass 1; the forced fetch then does the display itself.
        If t = 0 Then


            WebBrowser1.Navigate(RecFolder & "\Text\qa.html")


            MokujiTreeView(RecFolder & "\mokuji.txt", DF, TaxName)

        End If

    End Sub
    ''' <summary>
    ''' Turns the raw index HTML in RecFolder\mokuji.txt into the fixed-column lines that
    ''' MokujiTreeView reads, overwriting the file. Scanning starts after the bodyArea editable
    ''' marker and stops at pageNavi. A line with name= starts a section, and a line with htm adds
    ''' an item to it. For example, the second section gives 15 spaces then 00010000 and its
    ''' heading, and that section's first link x/y.htm gives x-y.htm padded to 15, then 00010001 and
    ''' the link text.
    ''' </summary>
    Private Sub mokuji1()


        Dim title1 As String = ""
        Dim title2 As String = ""
        Dim koushu As Integer = 0
        Dim koushu2 As Integer = 1
        Dim Kakuno As Byte = 0
        Dim fname As String
        Dim mokusb As New StringBuilder

        Dim sr2 As New StreamReader(RecFolder & "\mokuji.txt", enju8)
        Dim mids As String = ""
        fname = ""

        While sr2.EndOfStream = False

            Dim sline As String = sr2.ReadLine


            If Kakuno = 1 Then

                If Regex.IsMatch(sline, "pageNavi", RegexOptions.IgnoreCase) Then

                    Kakuno = 0
                    Exit While

                End If

                If sline.Contains("name=") Then

                    mids = Regex.Match(sline, "（.+）").ToString
                    ' title1 holds this section's number and stays set for the section's items;
                    ' koushu2 restarts at 1, so items count 0001, 0002 within each section.
                    title1 = koushu.ToString.PadLeft(4, "0")
                    fname = "".PadRight(15, " ")
                    mokusb.AppendLine(fname & title1.PadRight(8, "0") & mids)
                    koushu = koushu + 1
                    koushu2 = 1

                ElseIf sline.Contains("htm") Then

                    ' A double nbsp becomes a full-width space, and a star icon after a link
                    ' becomes a span with ★; the tags are then stripped to leave the heading text.
                    sline = Regex.Replace(sline, "&nbsp;&nbsp;", "　", RegexOptions.IgnoreCase)
                    sline = Regex.Replace(sline, "&nbsp;", " ", RegexOptions.IgnoreCase)
                    sline = Regex.Replace(sline, "  ", "　", RegexOptions.IgnoreCase)
                    sline = Regex.Replace(sline, "<img.+alt=""てん"".+?/>", "填", RegexOptions.IgnoreCase)
                    sline = Regex.Replace(sline, "</a><img src.+</p>", "<span class=""star"">★</span></a></p>")
                    fname = Regex.Match(sline, "href.+?htm", RegexOptions.IgnoreCase).ToString
                    fname = fname.Replace("href=""", "")
                    ' The file name column depends on the name fitting in 15 characters, because
                    ' MokujiTreeView reads the numbers from character 15 onward.
                    fname = fname.Replace("/", "-").PadRight(15, " ")

                    mids = Trim(Regex.Replace(sline, "<.+?>", "", RegexOptions.IgnoreCase))
                    title2 = koushu2.ToString.PadLeft(4, "0")
                    If fname = "" Then

                        mokusb.AppendLine(fname & title1 & title2 & "（" & mids & "）")

                    Else

                        mokusb.AppendLine(fname & title1 & title2 & mids)

                    End If
                    koushu2 = koushu2 + 1

                End If

            ElseIf sline.Contains("InstanceBeginEditable name=""bodyArea") Then

                Kakuno = 1

            End If


        End While

        sr2.Close()
        Dim SM As New StreamWriter(RecFolder & "\mokuji.txt", False, enju8)
        SM.Write(mokusb.AppendLine)
        SM.Close()

    End Sub

    ''' <summary>
    ''' Loads address in WebBrowser2, waits until it is Complete, and returns the document's
    ''' lastModified date as yyyyMMdd, also leaving it in LMDate. GetData uses the result as the
    ''' date folder name.
    ''' </summary>
    Private Function LastModify(ByVal address As String) As String


        WebBrowser2.Navigate(address)


        While WebBrowser2.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While


        Dim d As mshtml.IHTMLDocument2 = CType(WebBrowser2.Document.DomDocument, IHTMLDocument2)
        LMDate = CDate(d.lastModified)
        Return LMDate.ToString("yyyyMMdd")
    End Function

    ''' <summary>
    ''' Section nodes have no Tag and stop here. A leaf's #★name★ Tag is appended to the current
    ''' category's qa.html path so the browser jumps to that page's h1, which relies on TaxName and
    ''' DF still naming the category the tree was built from.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim searchaddress As String = TreeView1.SelectedNode.Tag

        If searchaddress = "" Then

            Exit Sub

        Else

            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & DF & "\Text\qa.html" + searchaddress)

        End If

    End Sub

    ''' <summary>
    ''' Expands every node, then scrolls back to the root.
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click

        TreeView1.BeginUpdate()
        TreeView1.ExpandAll()
        TreeView1.Nodes(0).EnsureVisible()
        TreeView1.EndUpdate()

    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click

        TreeView1.BeginUpdate()
        TreeView1.CollapseAll()
        TreeView1.Nodes(0).Expand()
        TreeView1.EndUpdate()

    End Sub

    ''' <summary>
    ''' Selects the category: sets the shared fields read by GetData, search and the forced fetch,
    ''' then opens the stored copy named by the pass value. When nothing is stored yet, mokuji.txt
    ''' does not exist, MokujiTreeView throws after clearing the tree, and the empty Catch swallows
    ''' the error.
    ''' </summary>
    Private Sub ToolStripDropDownButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton11.Click, 所得税ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shotoku/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shotoku/"
        TaxName = "所得税"
        Kubun = "syotoku"

        DF = Syotoku


        Try

            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Syotoku & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Syotoku & "\mokuji.txt", Syotoku, TaxName)


        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Same steps as the 所得税 handler; the category handlers below differ only in the fields they
    ''' set.
    ''' </summary>
    Private Sub ToolStripDropDownButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton10.Click, 源泉所得税ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/gensen/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/gensen/"
        TaxName = "源泉所得税"
        Kubun = "gensen"
        DF = Gensen

        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Gensen & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Gensen & "\mokuji.txt", Gensen, TaxName)


        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripDropDownButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton9.Click, 譲渡所得ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/joto/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/joto/"
        TaxName = "譲渡所得"
        Kubun = "jouto"

        DF = Jouto


        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Jouto & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Jouto & "\mokuji.txt", Jouto, TaxName)


        Catch ex As Exception

        End Try


    End Sub

    Private Sub ToolStripDropDownButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton8.Click, 相続税贈与税ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/sozoku/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/sozoku/"
        TaxName = "相続税・贈与税"
        Kubun = "souzoku"
        DF = Souzoku


        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Souzoku & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Souzoku & "\mokuji.txt", Souzoku, TaxName)


        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripDropDownButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton7.Click, 財産の評価ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hyoka/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hyoka/"
        TaxName = "財産の評価"
        Kubun = "zaisan"
        DF = Zaisan


        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Zaisan & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Zaisan & "\mokuji.txt", Zaisan, TaxName)


        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripDropDownButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton6.Click, 法人税ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hojin/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hojin/"
        TaxName = "法人税"
        Kubun = "houjin"
        DF = Houjin


        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Houjin & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Houjin & "\mokuji.txt", Houjin, TaxName)


        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripDropDownButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton5.Click, 消費税ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shohi/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/shohi/"
        Kubun = "syouhi"
        TaxName = "消費税"
        DF = Syouhi


        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Syouhi & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Syouhi & "\mokuji.txt", Syouhi, TaxName)


        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripDropDownButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton4.Click, 印紙税ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/inshi/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/inshi/"
        TaxName = "印紙税"
        Kubun = "inshi"
        DF = Inshi


        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Inshi & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Inshi & "\mokuji.txt", Inshi, TaxName)


        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripDropDownButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton3.Click, 法定調書ToolStripMenuItem.Click

        SiteAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hotei/01.htm"
        RootAdd = "http://www.nta.go.jp/shiraberu/zeiho-kaishaku/shitsugi/hotei/"
        TaxName = "法定調書"
        Kubun = "houtei"
        DF = Houtei


        Try


            WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & Houtei & "\Text\qa.html")
            MokujiTreeView(DataFolderP & "\" & TaxName & "\" & Houtei & "\mokuji.txt", Houtei, TaxName)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click, 過去データの閲覧ToolStripMenuItem.Click

        Form2.ShowDialog()

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' Until a category with stored data is chosen there is no folder to search.
        If TaxName = "" Or DF = "" Then Exit Sub
        ' Only Honbun elements whose text contains the keyword are rendered, with headings,
        ' paragraphs, tables, lists, links and images copied across; an empty keyword matches
        ' every page.
        xsl1 = "<?xml version=""1.0"" encoding=""UTF-8"" ?><xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:output method=""html"" version=""4.01"" encoding=""UTF-8"" indent=""yes"" /><xsl:template match=""/""><html><head><link rel=""stylesheet"" type=""text/css"" href=""../Styles/stylexml.css"" /><title>" + TaxName + "質疑応答事例</title></head><body><xsl:apply-templates select=""Joubun/Jou/Honbun[contains(.,'"
        kw = ToolStripTextBox1.Text
        xsl2 = "')]"" /></body></html></xsl:template><xsl:template match=""Honbun""><div><xsl:apply-templates /></div></xsl:template><xsl:template match=""h1""><h1><b><xsl:apply-templates /></b></h1></xsl:template><xsl:template match=""h2""><h2><xsl:apply-templates /></h2></xsl:template><xsl:template match=""p""><p><xsl:apply-templates /></p></xsl:template><xsl:template match=""table""><table><xsl:apply-templates /></table></xsl:template><xsl:template match=""th""><th><xsl:apply-templates /></th></xsl:template><xsl:template match=""td""><td><xsl:apply-templates /></td></xsl:template><xsl:template match=""tr""><tr><xsl:apply-templates /></tr></xsl:template><xsl:template match=""li""><li><xsl:apply-templates /></li></xsl:template><xsl:template match=""ul""><ul><xsl:apply-templates /></ul></xsl:template><xsl:template match=""href""><xsl:element name=""a""><xsl:attribute name=""href""><xsl:value-of select=""@url"" /></xsl:attribute><xsl:value-of select=""."" /></xsl:element></xsl:template><xsl:template match=""img""><span><xsl:element name=""img""><xsl:attribute name=""src""><xsl:value-of select=""@src"" /></xsl:attribute><xsl:attribute name=""border"">0</xsl:attribute><xsl:attribute name=""alt""><xsl:value-of select=""@alt"" /></xsl:attribute></xsl:element></span></xsl:template></xsl:stylesheet>"
        ' The stylesheet is overwritten in this category's Text folder, next to qa.xml, whose
        ' header names kensaku.xsl. Navigating to the XML makes the browser apply it.
        Dim sw As New StreamWriter(DataFolderP & "\" & TaxName & "\" & DF & "\Text\kensaku.xsl", False, enju8)
        sw.Write(xsl1 + kw + xsl2)
        sw.Close()

        WebBrowser1.Navigate(DataFolderP & "\" & TaxName & "\" & DF & "\Text\qa.xml")

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click

        ' SiteAdd stays empty until a category is chosen; after that, this opens the live index
        ' page.
        If SiteAdd = "" Then Exit Sub
        WebBrowser1.Navigate(SiteAdd)


    End Sub

    ''' <summary>
    ''' Finds the next match of the keyword in the page shown in WebBrowser1, or the previous one
    ''' when Shift is held, starting from the current selection. A forward search starts one
    ''' character past the selection, so repeated clicks move on to the next match; a backward
    ''' search ends one character before it.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim keyword As String = ToolStripTextBox2.Text
        If keyword = "" Then Return

        Dim FindFlg As Boolean

        Dim doc2 As IHTMLDocument2 = CType(WebBrowser1.Document.DomDocument, IHTMLDocument2)
        Dim body As mshtml.HTMLBody = doc2.body

        Dim range As IHTMLTxtRange = body.createTextRange()
        range = TryCast(doc2.selection.createRange(), IHTMLTxtRange)

        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then

            range.moveStart("textedit", -1)


            If Not range.text Is Nothing Then
                range.moveEnd("character", -1)

            Else
                range.moveEnd("textedit", 1)

            End If
            '前方検索
            FindFlg = range.findText(keyword, -1, &H2)


        Else
            If Not range.text Is Nothing Then
                range.moveStart("character", 1)

            End If
            range.moveEnd("textedit", 1)


            'マッチするテキスト範囲を見つける。
            '上向き検索 "-1"下向き検索"1"
            FindFlg = range.findText(keyword, 1, &H2)


        End If

        ' A match is scrolled into view and selected, which makes it the starting point for the
        ' next click.
        If FindFlg Then

            range.scrollIntoView(True)

            range.select()


        Else
            MessageBox.Show("「" & keyword & "」は見つかりませんでした。")


        End If


    End Sub

    ''' <summary>
    ''' Runs the full date check over all nine categories, the same as at startup.
    ''' </summary>
    Private Sub 最新データーに更新ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最新データーに更新ToolStripMenuItem.Click, 最新データの確認ToolStripMenuItem.Click


        Junkai()

    End Sub

    ''' <summary>
    ''' Refetches whichever category was last selected, without the date check. A category must have
    ''' been chosen first; Junkai puts its SiteAdd, TaxName and Kubun back.
    ''' </summary>
    Private Sub 強制取得ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 強制取得ToolStripMenuItem.Click, 強制取得ToolStripMenuItem1.Click

        getting.Show()
        ' GetData(1) does not display anything, so the page and tree are loaded here from the
        ' RecFolder that GetData has just set, using DF as the folder date.
        GetData(1)
        WebBrowser1.Navigate(RecFolder & "\Text\qa.html")

        MokujiTreeView(RecFolder & "\mokuji.txt", DF, TaxName)
        TreeView1.Nodes(0).Expand()

        getting.fc(1)

        ' WriteLine adds a line break after text that already ends in vbCrLf, so each forced fetch
        ' leaves an empty line after its entry in the file.
        Dim sw As New IO.StreamWriter(DataFolderP & "\rireki.txt", True, enju8)

        NewData = TaxName & " の最新データを強制取得で取り込みました。(" & Now.ToString("yyyy年MM月dd日") & ")" & vbCrLf
        sw.WriteLine(NewData)
        KRireki = KRireki & NewData
        NewData = ""
        sw.Close()

    End Sub

    ''' <summary>
    ''' Shows the lastModified date of whatever page WebBrowser1 is displaying, as parsed by CDate.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click


        Dim d As mshtml.IHTMLDocument2 = CType(WebBrowser1.Document.DomDocument, IHTMLDocument2)
        Dim fname1 As Date = CDate(d.lastModified)


        MsgBox(fname1)
    End Sub

    ''' <summary>
    ''' Double-clicking the second toolbar reveals the XML keyword search, but only for registered
    ''' users.
    ''' </summary>
    Private Sub ToolStrip2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip2.DoubleClick
        If regOK = 1 Then
            ToolStripTextBox1.Visible = True
            ToolStripButton4.Visible = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' Copies the master stylesheet over every stylexml.css under DataFolderP, skipping paths that
    ''' contain Master, so a style change reaches all stored copies without a refetch.
    ''' </summary>
    Private Sub 書式のコピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 書式のコピーToolStripMenuItem.Click
        Dim filename As String = DataFolderPM & "\stylexml.css"

        For Each files As String In My.Computer.FileSystem.GetFiles _
               (DataFolderP, FileIO.SearchOption.SearchAllSubDirectories, "stylexml.css")

            If files.Contains("Master") Then

            Else
                My.Computer.FileSystem.CopyFile(filename, files, True)

            End If

        Next

    End Sub

    Private Sub 登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録ToolStripMenuItem.Click
        regist.ShowDialog()
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        MsgBox("ntaQAのバージョンは、" + "1.05" + " です。", MsgBoxStyle.Information, "バージョン情報")

    End Sub


    ''' <summary>
    ''' The first click clears the placeholder text; later clicks select the entry so it can be
    ''' retyped.
    ''' </summary>
    Private Sub ToolStripTextBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Click
        If ToolStripTextBox2.Text = "検索キーワードを入力" Then
            ToolStripTextBox2.Text = Nothing
        Else
            ToolStripTextBox2.SelectAll()
        End If
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click
        ToolStripTextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Sends a HEAD request to the site root. A response without an exception counts as connected;
    ''' any exception, including the one GetResponse raises for an HTTP error status, returns False.
    ''' </summary>
    Public Shared Function IsInternetConnected() As Boolean
        'サイトの存在を確認するURL
        Dim url As String = "http://www.nta.go.jp/"
        Dim req As System.Net.WebRequest = Nothing
        Dim res As System.Net.WebResponse = Nothing

        Try
            req = System.Net.WebRequest.Create(url)
            'HEADメソッドを設定
            '（データを取得せず、ヘッダのみ取得することで高速化）
            req.Method = Http.Head
            res = req.GetResponse()
            Console.WriteLine(CType(res, System.Net.HttpWebResponse).StatusCode)
            Return True
        Catch

        Finally
            If Not (res Is Nothing) Then
                'リソースを解放する
                res.Close()
            End If
        End Try
        Return False
    End Function

    Private Sub 過去データの閲覧ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 過去データの閲覧ToolStripMenuItem.Click

    End Sub

    Private Sub 最新版の確認ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最新版の確認ToolStripMenuItem.Click

        System.Diagnostics.Process.Start("http://www.qa-viewer.example/ntaqa/ntaqa.html")


    End Sub

    ''' <summary>
    ''' Opens the data folder with the shell's default handler for folders.
    ''' </summary>
    Private Sub データフォルダを開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データフォルダを開くToolStripMenuItem.Click
        System.Diagnostics.Process.Start(DataFolderP)
    End Sub

    Private Sub データの取得履歴を表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles データの取得履歴を表示ToolStripMenuItem.Click
        rireki.ShowDialog()
    End Sub
End Class
