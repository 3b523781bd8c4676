''' <summary>One test a job of the program, through its own forms and modules.</summary>
Public Class JobTests

    <Fact>
    Public Sub StartCreatesDataFilesListsProfilesAndNamesWhatToSetUp()
        ' PrepareStart empties the data folder, so the start has to create both data files itself.
        ' It also turns off the start's dialogs, so StartMainForm's empty-dialog assertion holds.
        PrepareStart()
        Dim Main As frmVoiceKeyer = StartMainForm()
        Assert.True(File.Exists(MyInfo.DataPath & "VoiceKeyer.xml"))
        Assert.True(File.Exists(MyInfo.DataPath & "Profiles.xml"))
        Assert.Equal("FENVEVIK VoiceKeyer (v" & MyInfo.Version & ")", Main.Text)
        ' The timer handler is invoked directly so the status check runs at once instead of
        ' waiting for the timer. With a freshly created setup file, the bar is expected to turn
        ' red and name the transmit device to set up.
        CallPrivate(Main, "tmrMain_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(Color.Red, Main.tsMain.BackColor)
        Assert.Contains("Set up TX Audio Device!", DirectCast(Member(Main, "tslblStatus"), ToolStripLabel).Text)
        Main.Dispose()

        ' A profile saved straight into the file that the first start created must appear as the
        ' only item in the profile box on the next start.
        Dim Profile As strucProfile
        Profile.Initialize()
        Profile.Name = "Test"
        Assert.True(SaveProfile(Profile))
        Main = StartMainForm()
        Assert.Equal({"Test"}, DirectCast(Member(Main, "tscomboProfile"), ToolStripComboBox).Items.Cast(Of String))
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub StartMovesTheOldDataFolderOrDeletesItWhenBothExist()
        PrepareStart()
        CreateAndLoadProfiles()
        Dim Profile As strucProfile
        Profile.Initialize()
        Profile.Name = "Old"
        Assert.True(SaveProfile(Profile))
        ' The path is the old folder that the start is expected to move from: application data,
        ' then GaldaRo, then the program name.
        Dim OldDataPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "GaldaRo", MyInfo.Name)
        Directory.CreateDirectory(Path.GetDirectoryName(OldDataPath))
        ' DataPath ends with a separator, so GetDirectoryName drops only that separator and
        ' GetParent gives the company folder. For "...\Company\VoiceKeyer\", that is
        ' "...\Company". Deleting the now empty company folder leaves only the old layout on disk.
        Directory.Move(MyInfo.DataPath, OldDataPath)
        Directory.GetParent(Path.GetDirectoryName(MyInfo.DataPath)).Delete()

        Dim Main As frmVoiceKeyer = StartMainForm()
        Assert.True(File.Exists(MyInfo.DataPath & "Profiles.xml"))
        Assert.False(Directory.Exists(OldDataPath))
        Assert.Equal({"Old"}, DirectCast(Member(Main, "tscomboProfile"), ToolStripComboBox).Items.Cast(Of String))
        Main.Dispose()

        ' Second pass: the new folder exists and the old one reappears holding a file, so both
        ' exist. The test expects the old one deleted and the new profiles file kept.
        Directory.CreateDirectory(Path.Combine(OldDataPath, "WAV"))
        File.WriteAllText(Path.Combine(OldDataPath, "WAV", "cq.wav"), "")
        Main = StartMainForm()
        Assert.False(Directory.Exists(OldDataPath))
        Assert.True(File.Exists(MyInfo.DataPath & "Profiles.xml"))
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub SetupValuesSurviveSaveAndReload()
        PrepareStart()
        CreateAndLoadSetup()
        PTTport = "COM3"
        UseRTSforPTT = True
        PTTDropDelay = 250
        TxAudioVolume = -12
        MainWindowPosition = New Point(40, 60)
        Assert.True(SaveXMLdata(strSetupFile, dsSetup))
        ' Clearing dsSetup makes the assertions below read what LoadXMLdata put back from the
        ' file, not what is still in memory.
        dsSetup = Nothing

        Assert.True(LoadXMLdata(strSetupFile, dsSetup))
        Assert.Equal("COM3", PTTport)
        Assert.True(UseRTSforPTT)
        Assert.False(UseDTRforPTT)
        Assert.Equal(250, PTTDropDelay)
        Assert.Equal(-12, TxAudioVolume)
        Assert.Equal(New Point(40, 60), MainWindowPosition)
    End Sub

    <Fact>
    Public Sub SetupDialogKeepsTheFirstSoundDeviceAndPortsThatAreNotPresent()
        PrepareStart()
        CreateAndLoadSetup()
        DeviceList = New Microsoft.DirectX.DirectSound.DevicesCollection
        TXAudioDeviceName = DeviceList(0).Description
        PTTport = "COM7"
        TriggerPort = "COM8"

        ' Show runs inside ClosingDialogs, so any message box the dialog raises on loading or
        ' saving would be caught and fail Assert.Empty.
        Dim Dialog As New frmSetup
        Assert.Empty(ClosingDialogs(Sub()
                                        Dialog.Show()
                                        Assert.Equal(DeviceList(0).Description, Dialog.cboTxAudioSoundCard.Text)
                                        Dialog.btnSave.PerformClick()
                                    End Sub))
        Assert.Equal(DeviceList(0).Description, TXAudioDeviceName)
        Assert.Equal("COM7", PTTport)
        Assert.Equal("COM8", TriggerPort)
    End Sub

    <Fact>
    Public Sub ProfileSurvivesSaveAndReloadUntilDeleted()
        PrepareStart()
        CreateAndLoadProfiles()
        Dim Profile As strucProfile
        Profile.Initialize()
        Profile.Name = "Jim's contest"
        Profile.Messages(4).ButtonLabel = "73"
        Profile.Messages(4).WAVfile = "c:\wav\73.wav"
        ' Only message 5 (index 4) gets a trigger. Message 1 is left untouched and is expected to
        ' read back as HARDWARE_TRIGGER_NONE.
        Profile.Messages(4).HardwareTrigger = HARDWARE_TRIGGER_DSR
        Assert.True(SaveProfile(Profile))
        ' Saving again replaces the profile.
        Assert.True(SaveProfile(Profile))

        Assert.True(LoadProfiles(strProfilesFile, ProfileList))
        ' The two saves of the same name leave one entry, so the list holds the name once.
        Assert.Equal({"Jim's contest"}, ProfileList)
        Dim ReadBack As strucProfile
        Assert.True(GetProfile("Jim's contest", ReadBack))
        Assert.Equal("73", ReadBack.Messages(4).ButtonLabel)
        Assert.Equal("c:\wav\73.wav", ReadBack.Messages(4).WAVfile)
        Assert.Equal(HARDWARE_TRIGGER_DSR, ReadBack.Messages(4).HardwareTrigger)
        Assert.Equal(HARDWARE_TRIGGER_NONE, ReadBack.Messages(0).HardwareTrigger)

        Assert.True(DeleteProfile("Jim's contest"))
        Assert.True(LoadProfiles(strProfilesFile, ProfileList))
        ' Once the only profile is deleted, LoadProfiles is expected to give Nothing, not an empty
        ' array.
        Assert.Null(ProfileList)
        Assert.False(GetProfile("Jim's contest", ReadBack))

        ' Through the editor: a failed save keeps the edits, a save lists the profile, a delete unlists it.
        Dim Editor As New frmEditProfiles
        Editor.Show()
        Editor.cboSelectProfile.SelectedIndex = 0
        Editor.txtProfileName.Text = "Field day"
        Dim ProfilesFile As String = strProfilesFile
        ' A path in a folder that does not exist makes the save fail with one message box, while
        ' the typed name stays in the editor. The real path is restored before the second save.
        strProfilesFile = MyInfo.DataPath & "missing\Profiles.xml"
        Assert.Contains("MessageBoxForm", ClosingDialogs(Sub() Editor.btnSaveProfile.PerformClick()))
        strProfilesFile = ProfilesFile
        Assert.Equal("Field day", Editor.txtProfileName.Text)
        Editor.btnSaveProfile.PerformClick()
        Assert.Equal({"<Add New Profile>", "Field day"}, Editor.cboSelectProfile.Items.Cast(Of String))
        Editor.cboSelectProfile.SelectedIndex = 1
        ' The delete asks for confirmation. The handler sets Yes before ClosingDialogs closes the
        ' box, so the profile is removed from the list.
        Assert.Equal({"MessageBoxForm"}, ClosingDialogs(Sub() Editor.btnDeleteProfile.PerformClick(), Sub(Dialog) Dialog.DialogResult = DialogResult.Yes))
        Assert.Equal({"<Add New Profile>"}, Editor.cboSelectProfile.Items.Cast(Of String))
        Editor.Dispose()
    End Sub

    <Fact>
    Public Sub LeftClickSendsTheMessageOnTheTransmitCardThenIdles()
        PrepareStart()
        Dim CQ As String = WriteWav("cq.wav", 0.3)
        SaveSetupAndProfile(CQ, WriteWav("qrz.wav", 0.3))
        Dim Main As frmVoiceKeyer = StartMainForm("Test")
        Assert.Equal("CQ", Main.btnMessage0.Text)
        ' SaveSetupAndProfile fills only messages 1 and 3, so message 2 has no file and its button
        ' is expected to be disabled.
        Assert.False(Main.btnMessage1.Enabled)

        ' By the time the mouse-up returns, the send is expected to be over: Play was printed for
        ' the transmit card, no message is current and PTT is released.
        Dim Lines As String = SoundLines(Sub() Assert.Empty(ClosingDialogs(Sub() MouseUp(Main.btnMessage0, MouseButtons.Left))))
        Assert.Contains("Play """ & CQ & """ on ""Primary Sound Driver""", Lines)
        Assert.Equal(NO_MESSAGE, CurrentMessage)
        Assert.False(PTTactive)
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub SendWarnsWithoutProfileOrFileAndKeysNothing()
        PrepareStart()
        Dim Main As frmVoiceKeyer = StartMainForm()
        Dim Lines As String = SoundLines(Sub() Assert.Equal({"MessageBoxForm"}, ClosingDialogs(Sub() MouseUp(Main.btnMessage0, MouseButtons.Left))))
        Main.Dispose()

        ' The second pass names a file that was never written. Lines collects both passes and must
        ' stay empty, since nothing was played.
        SaveSetupAndProfile(MyInfo.DataPath & "missing.wav", "")
        Main = StartMainForm("Test")
        Lines &= SoundLines(Sub() Assert.Equal({"MessageBoxForm"}, ClosingDialogs(Sub() MouseUp(Main.btnMessage0, MouseButtons.Left))))
        Assert.Equal("", Lines)
        Assert.False(PTTactive)
        Assert.Equal(NO_MESSAGE, CurrentMessage)
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub MonitorTurnsOnOnlyWithAMonitorCardAndPlaysThere()
        PrepareStart()
        Dim CQ As String = WriteWav("cq.wav", 0.2)
        SaveSetupAndProfile(CQ, CQ)
        Dim Main As frmVoiceKeyer = StartMainForm("Test")
        ' The click goes through the tool strip's protected OnItemClicked, the path a real click
        ' takes. With no monitor card set up, the first click is expected to warn and leave
        ' MonitorOn False.
        Dim ClickMonitor As Action = Sub() CallPrivate(Main.tsMain, "OnItemClicked", New ToolStripItemClickedEventArgs(Member(Main, "tsbtnMonitor")))
        Assert.Equal({"MessageBoxForm"}, ClosingDialogs(ClickMonitor))
        Assert.False(MonitorOn)
        Main.Dispose()

        MonitorDeviceName = "Stand-in Sound Card"
        Assert.True(SaveXMLdata(strSetupFile, dsSetup))
        Main = StartMainForm("Test")
        ClickMonitor()
        Assert.True(MonitorOn)
        Assert.Contains("Play """ & CQ & """ on ""Stand-in Sound Card""", SoundLines(Sub() Assert.Empty(ClosingDialogs(Sub() MouseUp(Main.btnMessage0, MouseButtons.Left)))))
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub SerialCommandsSendRepeatAndStop()
        PrepareStart()
        ' CQ lasts 1 s, longer than the 400 ms stopper below, so STOP arrives while it is still
        ' playing.
        Dim CQ As String = WriteWav("cq.wav", 1)
        Dim QRZ As String = WriteWav("qrz.wav", 0.2)
        SaveSetupAndProfile(CQ, QRZ)
        Dim Main As frmVoiceKeyer = StartMainForm("Test")
        Dim Command As Action(Of String) = Sub(Text) Assert.Empty(ClosingDialogs(Sub() CallPrivate(Main, "ProcessSerialCommand", Text)))

        ' The command goes straight to ProcessSerialCommand. Lower-case s03 is expected to send
        ' message 3, which plays QRZ.
        Assert.Contains("Play """ & QRZ & """", SoundLines(Sub() Command("s03;")))
        ' Out of range, and R while repeat is off: used up, nothing played.
        Assert.Equal("", SoundLines(Sub()
                                        Command("S00;")
                                        Command("S11;")
                                        Command("R01;")
                                    End Sub))

        RepeatEnabled = True
        RepeatDelay = 1
        ' A Windows Forms timer ticks only while window messages are processed, so STOP can arrive
        ' only if R01's repeat keeps processing them while it runs.
        Dim Stopper As New Timer With {.Interval = 400}
        AddHandler Stopper.Tick, Sub()
                                     Stopper.Stop()
                                     Command("STOP;")
                                 End Sub
        Stopper.Start()
        ' With repeat on and a 1 s delay, R01 is expected to play CQ, stop it when STOP arrives,
        ' and leave repeat off with no message current.
        Dim Lines As String = SoundLines(Sub() Command("R01;"))
        Assert.Contains("Play """ & CQ & """", Lines)
        Assert.Contains("Stop """ & CQ & """", Lines)
        Assert.False(RepeatActive)
        Assert.Equal(NO_MESSAGE, CurrentMessage)
        Main.Dispose()
    End Sub

End Class
