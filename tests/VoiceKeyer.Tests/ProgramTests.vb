Imports Microsoft.Win32

''' <summary>The start's notices, the About/Donate dialog and the version check.</summary>
Public Class ProgramTests

    ''' <summary>
    ''' True is passed as text so that a value missing from the registry reads as on, which is the
    ''' state ClearFlag puts back.
    ''' </summary>
    Private Shared Function Flag(KeyName As String, ValueName As String) As Boolean
        Dim Value As String = ""
        GetRegistryKeyValue(KeyName, ValueName, Value, CStr(True), "")
        Return IsTrue(Value)
    End Function

    ''' <summary>
    ''' Passing False makes DeleteValue raise no error when the value is absent, and a missing key
    ''' is skipped.
    ''' </summary>
    Private Shared Sub ClearFlag(ValueName As String)
        Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\RNA Software\" & MyInfo.Name, True)
        If Key IsNot Nothing Then Key.DeleteValue(ValueName, False)
    End Sub

    <Fact>
    Public Sub DoNotShowAgainTurnsTheStartupNoticeOff()
        ' Registry values outlive a test run, so the test starts from the cleared default.
        ClearFlag(StartupMessageKeyValue)
        Assert.True(Flag(StartupMessageKeyName, StartupMessageKeyValue))

        Dim Notice As New frmStartupMessage
        ' The form is shown first because PerformClick does nothing on a button that cannot be
        ' selected.
        Notice.Show()
        Notice.chkDoNotShow.Checked = True
        Notice.btnClose.PerformClick()
        Assert.False(Flag(StartupMessageKeyName, StartupMessageKeyValue))
    End Sub

    <Fact>
    Public Sub DonationScreenShowsAtStartUntilDoNotShowAgainButAlwaysFromAbout()
        ClearFlag(DonationKeyValue)
        ' Ticking the box on the first start-up showing stops the next one, while the call with
        ' False shows the screen regardless.
        Assert.Equal({"frmDonate"}, ClosingDialogs(Sub() DisplayDonationScreen(True, True), Sub(Dialog) DirectCast(Dialog, frmDonate).chkDoNotShow.Checked = True))
        Assert.Empty(ClosingDialogs(Sub() DisplayDonationScreen(True, True)))
        Assert.Equal({"frmDonate"}, ClosingDialogs(Sub() DisplayDonationScreen(False, True)))
    End Sub

    <Fact>
    Public Sub VersionCheckComparesThePadFilesProgramVersion()
        PrepareStart()
        Dim ErrMsg As String = ""
        Assert.Empty(ClosingDialogs(Sub() Assert.True(CheckForNewVersion(False, ErrMsg))))

        ' A version far above the current one brings up a message box.
        SetPadFile("<XML_DIZ_INFO><Program_Version>99.0</Program_Version></XML_DIZ_INFO>")
        Assert.Equal({"MessageBoxForm"}, ClosingDialogs(Sub() Assert.True(CheckForNewVersion(False, ErrMsg))))

        ' Without Program_Version the check fails, and the error names the tag.
        SetPadFile("<XML_DIZ_INFO><Program_Name>VoiceKeyer</Program_Name></XML_DIZ_INFO>")
        Assert.False(CheckForNewVersion(False, ErrMsg))
        Assert.Contains("Program_Version", ErrMsg)

        ' Points the URL at a file that does not exist, and that file's name must appear in the
        ' error.
        Global.VoiceKeyer.My.MySettings.Default("PADfileURL") = New Uri(MyInfo.DataPath & "missing.xml").AbsoluteUri
        Assert.False(CheckForNewVersion(False, ErrMsg))
        Assert.Contains("missing.xml", ErrMsg)
    End Sub

End Class
