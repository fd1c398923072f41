''' <summary>
''' Edits the name, title and INI file path held in Form1's shared fields, and stores them under a
''' per-user registry key. On load, the text boxes are filled from Form1. Saving writes all four
''' registry values, closes the key, copies the boxes back to Form1 and closes the form. Cancelling
''' closes without touching the registry or Form1.
''' </summary>
Public Class Form2
    Public Const cnsSubKey As String = "Software\NotesBranotix\Prefs"

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TxtName.Text = Form1.Pub_Name
        Me.TxtTitle.Text = Form1.Pub_Title
        Me.txtIniDir.Text = Form1.INIPath
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'キャンセルボタンをクリックされた時の処理
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '保存ボタンをクリックされた時の処理

        '基本情報をレジストリに保存

        Dim rkNotesBranotix As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey(cnsSubKey)

        ' CreateSubKey opens the key if it already exists, so each save overwrites the earlier
        ' values.
        If Me.TxtName.Text <> "" Then
            rkNotesBranotix.SetValue("name", Me.TxtName.Text)
        Else
            rkNotesBranotix.SetValue("name", "")
        End If
        If Me.TxtTitle.Text <> "" Then
            rkNotesBranotix.SetValue("title", Me.TxtTitle.Text)
        Else
            rkNotesBranotix.SetValue("title", "")
        End If

        ' lastReadDate gets the same fixed text on every save, whatever was stored before.
        rkNotesBranotix.SetValue("lastReadDate", "AAA")
        If Me.txtIniDir.Text <> "" Then
            rkNotesBranotix.SetValue("NotesIniPath", Me.txtIniDir.Text)
        Else
            rkNotesBranotix.SetValue("NotesIniPath", "")
        End If

        rkNotesBranotix.Close()

        ' Form1 is updated only after the registry values are written, so both hold the same text.
        Form1.Pub_Name = Me.TxtName.Text
        Form1.Pub_Title = Me.TxtTitle.Text
        Form1.INIPath = Me.txtIniDir.Text

        Me.Close()
    End Sub

    Private Sub btnSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSansho.Click
        ' Only OK replaces the path; cancelling the dialog keeps the previous text.
        If Me.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtIniDir.Text = Me.OpenFileDialog1.FileName
        End If
    End Sub
End Class
