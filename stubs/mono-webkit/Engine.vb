' Stand-in for a rendering engine of Mono's System.Windows.Forms.WebBrowser: the assembly
' "mono-webkit" that Mono.WebBrowser.Manager loads when MONO_BROWSER_ENGINE=webkit (Shim.vb writes
' it around this class). It draws no page. It shows the text of the document (an .xml file first
' transformed with the stylesheet that its xml-stylesheet instruction names) in a read-only text
' box and scrolls to the element whose id is the address's fragment. Document is Nothing; the
' other members do nothing.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit

    Public Class Engine
        Implements INavigation

        Private box As System.Windows.Forms.TextBox

        ''' <summary>
        ''' Load always returns True and only docks a read-only text box in the control behind
        ''' handle; width and height are ignored.
        ''' </summary>
        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            box = New System.Windows.Forms.TextBox() With {.ReadOnly = True, .Multiline = True,
                .ScrollBars = System.Windows.Forms.ScrollBars.Vertical, .Dock = System.Windows.Forms.DockStyle.Fill}
            System.Windows.Forms.Control.FromHandle(handle).Controls.Add(box)
            Return True
        End Function

        Public Sub Go(ByVal url As String) Implements INavigation.Go
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
            Dim address As String = url
            Dim fragment As String = ""
            Dim mark As Integer = url.LastIndexOf("#"c)
            If mark >= 0 Then
                address = url.Substring(0, mark)
                fragment = Uri.UnescapeDataString(url.Substring(mark + 1))
            End If
            Try
                Dim page As New HtmlAgilityPack.HtmlDocument()
                page.LoadHtml(Read(address))
                Dim text As New StringBuilder()
                Dim found As Integer = -1
                ' A real engine would render the page, but this stub only flattens its text. If
                ' reading or parsing fails, the box shows the exception message, and LoadCommited
                ' and LoadFinished are still raised afterwards.
                AppendText(page.DocumentNode, fragment, text, found)
                box.Text = text.ToString()
                ' From the end back to the fragment, so that it comes to the top of the box.
                box.SelectionStart = box.TextLength
                box.ScrollToCaret()
                box.SelectionStart = Math.Max(found, 0)
                box.ScrollToCaret()
            Catch ex As System.Exception
                box.Text = ex.Message
            End Try
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
        End Sub

        ' The document as HTML: an http page, or a local file (plain path with backslashes or file: URI).
        Private Function Read(ByVal address As String) As String
            If address.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
                Using wc As New System.Net.WebClient()
                    Return wc.DownloadString(address)
                End Using
            End If
            If address.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then address = New Uri(address).LocalPath
            address = address.Replace("\"c, Path.DirectorySeparatorChar)
            If Not address.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Then Return File.ReadAllText(address)

            Dim xml As New System.Xml.XmlDocument()
            xml.Load(address)
            For Each node As System.Xml.XmlNode In xml.ChildNodes
                If node.NodeType = System.Xml.XmlNodeType.ProcessingInstruction AndAlso node.Name = "xml-stylesheet" Then
                    Dim href As Match = Regex.Match(node.Value, "href\s*=\s*[""']([^""']+)")
                    If href.Success Then
                        Dim xslt As New System.Xml.Xsl.XslCompiledTransform()
                        xslt.Load(Path.Combine(Path.GetDirectoryName(address), href.Groups(1).Value))
                        Using sw As New StringWriter()
                            xslt.Transform(xml, Nothing, sw)
                            Return sw.ToString()
                        End Using
                    End If
                End If
            Next
            Return xml.OuterXml
        End Function

        ' Text of the nodes, one line for each block element; found is where the fragment's element begins.
        Private Shared Sub AppendText(ByVal node As HtmlAgilityPack.HtmlNode, ByVal fragment As String, ByVal text As StringBuilder, ByRef found As Integer)
            If node.NodeType = HtmlAgilityPack.HtmlNodeType.Text Then
                text.Append(HtmlAgilityPack.HtmlEntity.DeEntitize(node.InnerText).Trim())
                Return
            End If
            If node.Name = "script" OrElse node.Name = "style" OrElse node.Name = "head" Then Return
            If found < 0 AndAlso fragment <> "" AndAlso node.Id = fragment Then found = text.Length
            For Each child As HtmlAgilityPack.HtmlNode In node.ChildNodes
                AppendText(child, fragment, text, found)
            Next
            Select Case node.Name
                Case "h1", "h2", "h3", "p", "div", "tr", "li", "br", "table"
                    text.AppendLine()
                Case "td", "th"
                    text.Append(" ")
            End Select
        End Sub

        Public ReadOnly Property Document As IDocument
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Navigation As INavigation
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Initialized, Window, CanGoBack, CanGoForward and HistoryCount are never assigned, so
        ''' they stay False, Nothing or 0 even after Load and Go; Back and Forward likewise always
        ''' return False because no history is kept.
        ''' </summary>
        Public ReadOnly Property Initialized As Boolean
        Public Property Offline As Boolean
        Public ReadOnly Property Window As IWindow
        Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
        Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
        Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount

        Public Sub Activate()
        End Sub
        Public Sub Deactivate()
        End Sub
        Public Sub ExecuteScript(ByVal script As String)
        End Sub
        Public Sub FocusIn(ByVal focus As FocusOption)
        End Sub
        Public Sub FocusOut()
        End Sub
        Public Sub Render(ByVal data As Byte())
        End Sub
        Public Sub Render(ByVal html As String)
        End Sub
        Public Sub Render(ByVal html As String, ByVal uri As String, ByVal contentType As String)
        End Sub
        Public Sub Resize(ByVal width As Integer, ByVal height As Integer)
        End Sub
        Public Sub Shutdown()
        End Sub
        Public Function Back() As Boolean Implements INavigation.Back
            Return False
        End Function
        Public Function Forward() As Boolean Implements INavigation.Forward
            Return False
        End Function
        Public Sub Go(ByVal index As Integer) Implements INavigation.Go
        End Sub
        Public Sub Go(ByVal index As Integer, ByVal relative As Boolean) Implements INavigation.Go
        End Sub
        Public Sub Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
        End Sub
        Public Sub Home() Implements INavigation.Home
        End Sub
        Public Sub Reload() Implements INavigation.Reload
        End Sub
        Public Sub Reload(ByVal options As ReloadOption) Implements INavigation.Reload
        End Sub
        Public Sub [Stop]() Implements INavigation.Stop
        End Sub

        Public Event Alert As AlertEventHandler
        Public Event ContextMenuShown As ContextMenuEventHandler
        Public Event Focus As EventHandler
        Public Event KeyDown As NodeEventHandler
        Public Event KeyPress As NodeEventHandler
        Public Event KeyUp As NodeEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler
        Public Event LoadStarted As LoadStartedEventHandler
        Public Event MouseClick As NodeEventHandler
        Public Event MouseDoubleClick As NodeEventHandler
        Public Event MouseDown As NodeEventHandler
        Public Event MouseEnter As NodeEventHandler
        Public Event MouseLeave As NodeEventHandler
        Public Event MouseMove As NodeEventHandler
        Public Event MouseUp As NodeEventHandler
        Public Event NavigationRequested As NavigationRequestedEventHandler
        Public Event ProgressChanged As ProgressChangedEventHandler
        Public Event SecurityChanged As SecurityChangedEventHandler
        Public Event StatusChanged As StatusChangedEventHandler
    End Class

End Namespace
