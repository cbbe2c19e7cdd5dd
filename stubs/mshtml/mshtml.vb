' Stand-in for the interop assembly of Internet Explorer's HTML engine (Microsoft.mshtml).
' No registry serves that assembly and the engine is a renderer, so this holds only the
' interfaces and members that Form1 calls, with no implementation behind them.
Namespace mshtml

    Public Interface IHTMLDocument2
        ReadOnly Property lastModified As String
        ReadOnly Property body As HTMLBody
        ReadOnly Property selection As IHTMLSelectionObject
        ReadOnly Property links As System.Collections.IEnumerable
        Sub write(ByVal ParamArray psarray As Object())
    End Interface

    Public Interface HTMLDocument
        Inherits IHTMLDocument2
    End Interface

    Public Interface IHTMLElement2
        Function getAttribute(ByVal strAttributeName As String, Optional ByVal lFlags As Integer = 0) As Object
    End Interface

    Public Interface IHTMLSelectionObject
        Function createRange() As Object
    End Interface

    Public Interface IHTMLTxtRange
        ReadOnly Property text As String
        Function moveStart(ByVal Unit As String, Optional ByVal Count As Integer = 1) As Integer
        Function moveEnd(ByVal Unit As String, Optional ByVal Count As Integer = 1) As Integer
        Function findText(ByVal String1 As String, Optional ByVal Count As Integer = 1073741823, Optional ByVal Flags As Integer = 0) As Boolean
        Sub scrollIntoView(Optional ByVal fStart As Boolean = True)
        Sub [select]()
    End Interface

    Public Interface IHTMLBodyElement
        Function createTextRange() As IHTMLTxtRange
    End Interface

    Public Interface HTMLBody
        Inherits IHTMLBodyElement
    End Interface

End Namespace
