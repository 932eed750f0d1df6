''' <summary>
''' Runs the regedit command in frmMain.regback, waits for it to end, and closes.
''' </summary>
Public Class waiting

    Private Sub waiting_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Refresh()
        Try
            Shell(frmMain.regback, AppWinStyle.Hide, True)
        Catch ex As Exception
            MsgBox("The registry editor could not be started.", MsgBoxStyle.Exclamation)
        End Try
        Me.Close()
    End Sub
End Class
