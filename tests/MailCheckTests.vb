Imports Xunit

''' <summary>
''' Form1's check on a notes.ini and a mail folder written here, read through the stand-in in stubs/.
''' </summary>
<Collection("Registry")>
Public Class MailCheckTests
    Implements System.IDisposable

    Private ReadOnly dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.Guid.NewGuid().ToString())
    Private ReadOnly f As New NotesBranotix.Form1

    Public Sub New()
        System.IO.Directory.CreateDirectory(System.IO.Path.Combine(dir, "mail"))
        ' MailFile is the absolute path of the mail folder, which the stub opens as the database.
        System.IO.File.WriteAllText(System.IO.Path.Combine(dir, "notes.ini"), "[Notes]" & vbCrLf & "MailServer=" & vbCrLf & "MailFile=" & System.IO.Path.Combine(dir, "mail") & vbCrLf)
        ' Mail 1 matches by the keyword in its subject, mail 2 by the name at the top of its body,
        ' and mail 3 never matches because its name starts at character 101.
        WriteMail("1.txt", "【至急】会議室の変更", "2026/12/01 09:00", "本日の会議は 3F です。")
        WriteMail("2.txt", "見積もりの件", "2026/12/01 09:30", "山田様" & vbCrLf & "お世話になっております。")
        WriteMail("3.txt", "社内報", "2026/12/01 10:00", New String("あ"c, 100) & "山田")
        f.INIPath = System.IO.Path.Combine(dir, "notes.ini")
        f.Pub_Name = "山田"
        f.Pub_Title = "至急"
    End Sub

    Private Sub WriteMail(ByVal file As String, ByVal subject As String, ByVal posted As String, ByVal body As String)
        ' Headers, then a blank line, then the body.
        System.IO.File.WriteAllText(System.IO.Path.Combine(dir, "mail", file),
            "Subject: " & subject & vbLf & "From: 佐藤" & vbLf & "PostedDate: " & posted & vbLf & vbLf & body & vbLf)
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Clicking exit removes the form's tray icon.
        f.mnuSyuryo.PerformClick()
        System.IO.Directory.Delete(dir, True)
    End Sub

    Private Shared Property LastReadDate() As String
        Get
            Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey(NotesBranotix.Form2.cnsSubKey).GetValue("lastReadDate")
        End Get
        Set(ByVal value As String)
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey(NotesBranotix.Form2.cnsSubKey).SetValue("lastReadDate", value)
        End Set
    End Property

    ''' <summary>
    ''' The popup's lines; reading it closes the popup, as a click does.
    ''' </summary>
    Private Shared Function Popup() As String()
        Dim log As NotesBranotix.frmMailLog = NotesBranotix.My.MyProject.Forms.frmMailLog
        ' RemoveEmptyEntries drops the piece after the final vbCrLf, so an empty label gives zero
        ' lines.
        Dim lines As String() = log.lblLog.Text.Split(New String() {vbCrLf}, System.StringSplitOptions.RemoveEmptyEntries)
        ' Closing lets the next access create a fresh instance with an empty label.
        log.Close()
        Return lines
    End Function

    <Fact>
    Public Sub ReportsOnlyNewMatchingMailsOnceUntilASaveResetsLastReadDate()
        ' 09:15 falls between mail 1 (09:00) and mail 2 (09:30): only mail 2 matches, while mail 3
        ' moves lastReadDate to 10:00.
        LastReadDate = New Date(2026, 12, 1, 9, 15, 0).ToString("o")
        f.MailCheck()
        Dim lines As String() = Popup()
        Assert.Equal(1, lines.Length)
        Assert.Contains("佐藤 見積もりの件", lines(0))
        Assert.Equal(New Date(2026, 12, 1, 10, 0, 0), Date.Parse(LastReadDate))

        ' Nothing is newer than 10:00, so nothing is reported.
        f.MailCheck()
        Assert.Empty(Popup())

        ' "AAA" does not parse, so all three mails are new again, and they are reported in
        ' file-name order.
        LastReadDate = "AAA"
        f.MailCheck()
        lines = Popup()
        Assert.Equal(2, lines.Length)
        Assert.Contains("【至急】会議室の変更", lines(0))
        Assert.Contains("見積もりの件", lines(1))
    End Sub

    <Fact>
    Public Sub EmptyNameAndKeywordMatchNothing()
        ' With both fields empty, the guards in MailCheck match nothing.
        LastReadDate = "AAA"
        f.Pub_Name = ""
        f.Pub_Title = ""
        f.MailCheck()
        Assert.Empty(Popup())
    End Sub
End Class
