Imports Xunit

''' <summary>
''' These tests share the program's registry key (HKEY_CURRENT_USER\Form2.cnsSubKey) and run one at a time.
''' </summary>
<Collection("Registry")>
Public Class SettingsTests

    ''' <summary>
    ''' Writes the three values that Form1_Load reads.
    ''' </summary>
    Private Shared Sub SaveSettings(ByVal name As String, ByVal title As String, ByVal iniPath As String)
        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(NotesBranotix.Form2.cnsSubKey)
        rk.SetValue("name", name)
        rk.SetValue("title", title)
        rk.SetValue("NotesIniPath", iniPath)
        rk.Close()
    End Sub

    <Fact>
    Public Sub Form1ReadsTheSavedSettingsWhenItLoads()
        SaveSettings("山田", "至急", "/home/yamada/notes.ini")
        Using f As New NotesBranotix.Form1
            ' Show raises Load, which reads the settings back; Shown then hides the form.
            f.Show()
            Assert.Equal("山田", f.Pub_Name)
            Assert.Equal("至急", f.Pub_Title)
            Assert.Equal("/home/yamada/notes.ini", f.INIPath)
            ' Exit hides the tray icon and closes the form before Using disposes it.
            f.mnuSyuryo.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub SaveStoresTheSettingsAndHandsThemToForm1()
        ' Clearing the values first means the assertions can pass only from what Button1 stores.
        SaveSettings("", "", "")
        Using frm As New NotesBranotix.Form2
            frm.Show()
            frm.TxtName.Text = "鈴木"
            frm.TxtTitle.Text = "見積"
            frm.txtIniDir.Text = "C:\Notes\notes.ini"
            ' Button1 saves the settings; the check below also expects lastReadDate to be reset to
            ' "AAA", so the next check treats all mail as new.
            frm.Button1.PerformClick()
        End Using

        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(NotesBranotix.Form2.cnsSubKey)
        Assert.Equal("鈴木", rk.GetValue("name"))
        Assert.Equal("見積", rk.GetValue("title"))
        Assert.Equal("C:\Notes\notes.ini", rk.GetValue("NotesIniPath"))
        Assert.Equal("AAA", rk.GetValue("lastReadDate"))
        rk.Close()
        ' The values land on Form1's default instance, which is never shown here, so it is closed
        ' the same way as the others.
        Dim main As NotesBranotix.Form1 = NotesBranotix.My.MyProject.Forms.Form1
        Assert.Equal("鈴木", main.Pub_Name)
        Assert.Equal("見積", main.Pub_Title)
        Assert.Equal("C:\Notes\notes.ini", main.INIPath)
        main.mnuSyuryo.PerformClick()
    End Sub
End Class
