Public Class getting

    ' Closes the window once the fetch has ended (t = 1).
    Public Sub fc(ByVal t As Byte)
        If t = 1 Then
            Me.Close()
        End If
    End Sub
End Class
