''' <summary>
''' A tray-resident watcher that, on each timer tick, looks through a Notes mail database for new
''' mail meant for the user and lists it in a popup. On load it copies the name, title keyword and
''' notes.ini path from the registry key Form2.cnsSubKey into the three public fields, which
''' MailCheck later reads. MailCheck finds the server and mail file in notes.ini and walks the
''' documents through late-bound COM. It keeps the newest posted date it has seen in the registry
''' value lastReadDate, so each tick reports only mail that arrived since the previous one.
''' </summary>
Public Class Form1
    Public Pub_Name As String = ""
    Public Pub_Title As String = ""
    Public INIPath As String = ""

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'レジストリから設定を読み込む(初回起動時はキーが無いので空のまま)
        Dim rkNotesBranotix As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Form2.cnsSubKey)
        If rkNotesBranotix IsNot Nothing Then
            ' GetValue returns an Object, and the "" default leaves a field empty when its value
            ' is absent; MailCheck then skips that test.
            Me.Pub_Name = rkNotesBranotix.GetValue("name", "")
            Me.Pub_Title = rkNotesBranotix.GetValue("title", "")
            Me.INIPath = rkNotesBranotix.GetValue("NotesIniPath", "")
            rkNotesBranotix.Close()
        End If

        'メールの監視を始める
        Me.Timer1.Start()
    End Sub

    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'タスクトレイに常駐するので、フォーム自体は隠す
        Me.Hide()
    End Sub

    Private Sub mnuSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettei.Click
        '設定画面を表示
        Using frm As New Form2
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'チェックしている間は実行中のアイコンにする
        Me.NotifyIcon1.Icon = My.Resources.Jikkoutyu
        Me.MailCheck()
        ' The idle icon comes back only after MailCheck returns.
        Me.NotifyIcon1.Icon = My.Resources.CheckMailTimer
    End Sub

    ''' <summary>
    ''' lastReadDate より後に届いたメールのうち、タイトルにキーワードがあるもの、本文の上の方
    ''' (先頭 100 文字)に苗字があるものを frmMailLog に表示する。
    ''' </summary>
    Public Sub MailCheck()
        'notes.ini からメールサーバーとメールファイルを取得(未設定なら何もしない)
        Dim ini As New IniFile
        ini.FilePath = Me.INIPath
        Dim server As String = ini.ReadString("Notes", "MailServer", "")
        Dim mailFile As String = ini.ReadString("Notes", "MailFile", "")
        ' An empty INIPath or a notes.ini without MailFile ends up here, before any registry or
        ' Notes access.
        If mailFile = "" Then Exit Sub

        'lastReadDate が日付でない(初回起動時、設定保存後の "AAA")ときは全部のメールが新着
        Dim rkNotesBranotix As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Form2.cnsSubKey)
        Dim lastReadDate As Date = Date.MinValue
        ' TryParse sets lastReadDate to Date.MinValue on failure, so with "AAA" every mail that
        ' has a date counts as new.
        Date.TryParse(rkNotesBranotix.GetValue("lastReadDate", ""), lastReadDate)
        Dim newest As Date = lastReadDate
        Dim log As String = ""

        Dim session, db, docs, doc As Object
        session = CreateObject("Notes.NotesSession")
        db = session.GetDatabase(server, mailFile)
        docs = db.AllDocuments
        doc = docs.GetFirstDocument
        Do Until doc Is Nothing
            ' GetItemValue gives an array, and its first element is the value.
            Dim posted As Object = doc.GetItemValue("PostedDate")(0)
            ' The comparison is strict, so a mail posted exactly at the stored time (10:00 vs
            ' 10:00) is not reported again.
            If IsDate(posted) AndAlso posted > lastReadDate Then
                Dim subject As String = doc.GetItemValue("Subject")(0)
                Dim body As String = doc.GetItemValue("Body")(0)
                ' Each test is guarded because InStr returns 1 for an empty search string, which
                ' would match every mail; only the first 100 characters of the body are searched,
                ' so a name starting at character 101 is missed.
                If (Me.Pub_Title <> "" AndAlso InStr(subject, Me.Pub_Title) > 0) OrElse _
                   (Me.Pub_Name <> "" AndAlso InStr(Strings.Left(body, 100), Me.Pub_Name) > 0) Then
                    log = log & posted & " " & doc.GetItemValue("From")(0) & " " & subject & vbCrLf
                End If
                ' Non-matching new mail also advances newest, so it is never scanned as new again.
                If posted > newest Then newest = posted
            End If
            doc = docs.GetNextDocument(doc)
        Loop

        '次回は今回見た一番新しいメールより後だけを見る
        If newest > lastReadDate Then rkNotesBranotix.SetValue("lastReadDate", newest.ToString("o"))
        rkNotesBranotix.Close()

        If log <> "" Then
            ' New lines are appended, so entries still showing in the popup are kept.
            frmMailLog.lblLog.Text = frmMailLog.lblLog.Text & log
            frmMailLog.Show()
        End If
    End Sub

    Private Sub mnuSyuryo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSyuryo.Click
        '終了(トレイのアイコンも消す)
        Me.NotifyIcon1.Visible = False
        ' Hiding the icon first removes it from the tray at once.
        Me.Close()
    End Sub
End Class
