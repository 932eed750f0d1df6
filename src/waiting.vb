''' <summary>
''' Runs the regedit command in frmMain.regback, waits for it to end, and closes. The command starts
''' once the dialog is up and its message loop runs.
''' </summary>
Public Class waiting

    Private Sub waiting_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Refresh()
        Me.BeginInvoke(New MethodInvoker(AddressOf RunRegedit))
    End Sub

    Private Sub RunRegedit()
        Try
            Shell(frmMain.regback, AppWinStyle.Hide, True)
        Catch ex As Exception
            MsgBox("The registry editor could not be started.", MsgBoxStyle.Exclamation)
        End Try
        Me.Close()
    End Sub
End Class
