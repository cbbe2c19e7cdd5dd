''' <summary>
''' Module-scope String variables shared by every form: folder paths, addresses and flags, then a
''' group of per-category settings and a D_-prefixed group with the same names. None has an initial
''' value, so each stays Nothing until some other code assigns it.
''' </summary>
Module Module1
    Public datacheck As String
    Public chouri As String
    Public DataFolder As String
    Public DataFolderPM As String
    Public DataFolderP As String
    Public DataFolderTemp As String
    Public DataFolderPT As String
    Public SiteAdd As String
    Public RootAdd As String
    Public RecFolder As String
    Public DF As String
    Public Kubun As String
    Public regdata As String

    '設定保持
    Public Syotoku As String
    Public Gensen As String
    Public Jouto As String
    Public Souzoku As String
    Public Zaisan As String
    Public Houjin As String
    Public Syouhi As String
    Public Inshi As String
    Public Houtei As String
    '集約保持
    Public D_Syotoku As String
    Public D_Gensen As String
    Public D_Jouto As String
    Public D_Souzoku As String
    Public D_Zaisan As String
    Public D_Houjin As String
    Public D_Syouhi As String
    Public D_Inshi As String
    Public D_Houtei As String
End Module
