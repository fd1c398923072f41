''' <summary>
''' Borderless, hidden from the taskbar, with no controls and no load logic.
''' </summary>
Public Class frmMailLog

    Private Sub frmMailLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
