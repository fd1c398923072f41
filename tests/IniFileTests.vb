Imports Xunit

Public Class IniFileTests
    Implements System.IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp folder, which Dispose deletes.
    ''' </summary>
    Private ReadOnly dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.Guid.NewGuid().ToString())
    Private ReadOnly ini As New NotesBranotix.IniFile

    Public Sub New()
        System.IO.Directory.CreateDirectory(dir)
        ' Cases covered: a space before "=", a tab before "=", a longer key MailFileX that must
        ' not match MailFile, and the same key in another section.
        System.IO.File.WriteAllText(System.IO.Path.Combine(dir, "notes.ini"), String.Join(vbCrLf, New String() {
            "[Notes]", "KeyFilename=user.id", "MailServer =CN=Mail01/O=Example", "MailFileX=wrong",
            "MailFile" & vbTab & "=mail\yamada.nsf", "", "[Other]", "MailFile=other.nsf", ""}))
        ini.FilePath = System.IO.Path.Combine(dir, "notes.ini")
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        System.IO.Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub ReadsTheValueOfTheKeyInItsSection()
        Assert.Equal("mail\yamada.nsf", ini.ReadString("Notes", "MailFile", ""))
        Assert.Equal("other.nsf", ini.ReadString("Other", "MailFile", ""))
        Assert.Equal("CN=Mail01/O=Example", ini.ReadString("Notes", "MailServer", ""))
        ' Section and key names match regardless of case.
        Assert.Equal("mail\yamada.nsf", ini.ReadString("NOTES", "mailfile", ""))
    End Sub

    <Fact>
    Public Sub GivesTheDefaultWhenSectionKeyOrFileIsAbsent()
        Assert.Equal("none", ini.ReadString("Missing", "MailFile", "none"))
        ' "Mail" is a prefix of MailServer and MailFile, yet it gives the default: keys must match
        ' whole.
        Assert.Equal("none", ini.ReadString("Notes", "Mail", "none"))
        ini.FilePath = System.IO.Path.Combine(dir, "absent.ini")
        ' A missing file gives the default instead of an error.
        Assert.Equal("none", ini.ReadString("Notes", "MailFile", "none"))
    End Sub
End Class
