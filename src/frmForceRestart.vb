Public Class frmForceRestart

    Private Sub frmForceRestart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        ' Wait is False, so End runs at once; -f discards unsaved work.
        Shell("shutdown -r -f -t 00", AppWinStyle.MinimizedFocus, False, -1)
        End
    End Sub

End Class
