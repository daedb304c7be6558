Public Class WebTests
    Inherits PlayerTest

    Private Shared Function MD5(ByVal data As Byte()) As String
        Using m As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            ' BitConverter gives pairs such as "0A-FF"; removing the dashes yields uppercase hex
            ' in the same form as the hashes written into the site file.
            Return BitConverter.ToString(m.ComputeHash(data)).Replace("-", "")
        End Using
    End Function

    <Fact>
    Public Sub Update_check_fails_when_the_site_is_down_and_says_when_the_version_is_the_latest()
        Answer(DialogResult.OK)
        ' With no site files set up, the check fails after showing one dialog.
        Assert.False(WEB_CheckUpdate(False, Nothing))
        Assert.Equal(1, Dialogs)
        Site(New Dictionary(Of String, Byte()) From {{"shufflemusicplayer.txt", Bytes("#shufflemusicplayer.ver:1.82#")}})
        Assert.True(WEB_CheckUpdate(False, Nothing))
        Assert.Equal(2, Dialogs)
        ' Passing True shows no further dialog, as the count stays at 2.
        Assert.True(WEB_CheckUpdate(True, Nothing))
        Assert.Equal(2, Dialogs)
    End Sub

    <Fact>
    Public Sub A_newer_version_is_downloaded_and_kept_only_when_its_MD5_matches_then_started()
        ' The tests' own exe stands in for the new version's setup: its Main ends at once.
        Dim setup As Byte() = IO.File.ReadAllBytes(GetType(WebTests).Assembly.Location)
        Dim files As New Dictionary(Of String, Byte()) From {{"setup.exe", setup}}
        Site(files)
        Dim data As String = "#shufflemusicplayer.ver:1.83##shufflemusicplayer.upd:" & WEB_Site_URL & "setup.exe#"
        ' A deliberately wrong MD5 is published first, so the downloaded installer must be
        ' discarded and the close timer left off.
        files("shufflemusicplayer.txt") = Bytes(data & "#shufflemusicplayer.upd.md5:0123#")
        Answer(DialogResult.Yes)
        Assert.True(WEB_CheckUpdate(True, Nothing))
        Assert.False(IO.File.Exists(DAT_Path & "setup.exe"))
        Assert.False(Main.Timer_Close.Enabled)

        files("shufflemusicplayer.txt") = Bytes(data & "#shufflemusicplayer.upd.md5:" & MD5(setup) & "#")
        Assert.True(WEB_CheckUpdate(True, Nothing))
        Assert.Equal(setup, IO.File.ReadAllBytes(DAT_Path & "setup.exe"))
        ' Timer_Close is started once the installer is saved and launched.
        Assert.True(Main.Timer_Close.Enabled)
        ' The timer is stopped again so it cannot fire after the test ends.
        Main.Timer_Close.Enabled = False
    End Sub

    <Fact>
    Public Sub Extra_files_that_are_missing_or_differ_are_fetched_when_their_MD5_matches()
        Dim good As Byte() = Bytes("new")
        Site(New Dictionary(Of String, Byte()) From {
            {"shufflemusicplayer.txt", Bytes("#shufflemusicplayer.md5_extra.dll:" & MD5(good) & "##shufflemusicplayer.md5_other.dll:" & MD5(good) & "#")},
            {"extra.dll", good}, {"other.dll", Bytes("corrupt")}})
        IO.File.WriteAllText(DAT_Path & "extra.dll", "old")
        WEB_Verify_MD5_EXE()
        Assert.Equal(good, IO.File.ReadAllBytes(DAT_Path & "extra.dll"))
        ' other.dll is missing locally, yet its served copy fails the hash check, so nothing is
        ' written.
        Assert.False(IO.File.Exists(DAT_Path & "other.dll"))
    End Sub

    <Fact>
    Public Sub Donation_check_asks_the_site_for_the_saved_mail_at_most_once_in_the_given_days()
        ' With no saved mail, the check makes no request and leaves PRG_Donate False.
        Donate_Check(1)
        Assert.False(PRG_Donate)
        Config_Save("donateMail", "a b@x.org")
        Donate_Check(1)
        ' With a mail saved but no site, the state becomes "E".
        Assert.Equal("E", PRG_Donate_Last_State)
        Site(New Dictionary(Of String, Byte()) From {{"donate.php", Bytes("N")}})
        Donate_Check(1)
        Donate_Check(1)
        ' The second call within one day sends no request; the mail is URL-encoded, so the space
        ' becomes "+" and "@" becomes "%40".
        Assert.Equal({"N", "/donate.php?ID=a+b%40x.org"}, {PRG_Donate_Last_State, Requests.Single})
        ' A zero-day window skips the wait and asks the site again.
        Donate_Check(0)
        Assert.Equal(2, Requests.Count)
        Assert.False(PRG_Donate)
    End Sub

    <Fact>
    Public Sub Register_asks_for_the_mail_then_saves_it_and_says_no_donation_was_found()
        Site(New Dictionary(Of String, Byte()) From {{"donate.php", Bytes("N")}})
        Main.ToolStripMenuItem_Donate.PerformClick()
        Dim donate As Form_Donate = Forms.Form_Donate
        Answer(DialogResult.OK)
        ' Registering with an empty mail box shows one dialog and saves no mail.
        donate.Button_Register.PerformClick()
        Assert.Equal({"1", ""}, {Dialogs.ToString, Config_Read("donateMail")})
        donate.TextBox_Mail.Text = "me@x.org"
        donate.Button_Register.PerformClick()
        Assert.Equal("me@x.org", Config_Read("donateMail"))
        Assert.Equal("No donation was found for this e-mail.", donate.Label_State.Text)
        Assert.False(PRG_Donate)
    End Sub
End Class
