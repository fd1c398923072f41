''' <summary>
''' Borderless, hidden from the taskbar: lists the matched mails at the bottom right of the screen
''' until it is clicked.
''' </summary>
Public Class frmMailLog

    Private Sub frmMailLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '画面の作業領域の右下に表示
        Dim area As System.Drawing.Rectangle = Windows.Forms.Screen.PrimaryScreen.WorkingArea
        Me.Location = New System.Drawing.Point(area.Right - Me.Width, area.Bottom - Me.Height)
    End Sub

    Private Sub lblLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLog.Click, MyBase.Click
        'クリックされたら閉じる
        Me.Close()
    End Sub
End Class
