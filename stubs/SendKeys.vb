' Stand-in for System.Windows.Forms.SendKeys, compiled into the component: under Mono on X11
' SendKeys.Send delivers no keys. Only "{tab}" is served: it moves the focus to the next control
' of the active form (the one that holds the focus), as the Tab key would.
Public Class SendKeys
    Public Shared Sub Send(ByVal keys As String)
        If LCase(keys) <> "{tab}" Then Exit Sub
        For Each frm As Form In Application.OpenForms
            If frm.ContainsFocus Then
                frm.SelectNextControl(frm.ActiveControl, True, True, True, True)
                Exit Sub
            End If
        Next
    End Sub
End Class
