Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: a fresh data folder and start, saved data, WAV files, dialogs and the forms' private members.</summary>
Friend Module Helpers

    ''' <summary>Empties the data folder, turns off the start's two dialogs and points the version check at a PAD file of this version.</summary>
    Friend Sub PrepareStart()
        If Directory.Exists(MyInfo.DataPath) Then Directory.Delete(MyInfo.DataPath, True)
        Directory.CreateDirectory(MyInfo.DataPath)
        SetRegistryKeyValue(StartupMessageKeyName, StartupMessageKeyValue, "False")
        SetRegistryKeyValue(DonationKeyName, DonationKeyValue, "False")
        SetPadFile("<XML_DIZ_INFO><Program_Version>" & MyInfo.Version & "</Program_Version></XML_DIZ_INFO>")
    End Sub

    ''' <summary>Writes a PAD file and points the PADfileURL setting at it.</summary>
    Friend Sub SetPadFile(Text As String)
        Dim FileName As String = Path.GetTempFileName()
        File.WriteAllText(FileName, Text)
        Global.VoiceKeyer.My.MySettings.Default("PADfileURL") = New Uri(FileName).AbsoluteUri
    End Sub

    ''' <summary>Creates and loads the setup file, as the start does.</summary>
    Friend Sub CreateAndLoadSetup()
        strSetupFile = MyInfo.DataPath & MyInfo.Name & ".xml"
        Assert.True(CreateSetupFile())
        Assert.True(LoadXMLdata(strSetupFile, dsSetup))
    End Sub

    ''' <summary>Creates and loads the profiles file, as the start does.</summary>
    Friend Sub CreateAndLoadProfiles()
        strProfilesFile = MyInfo.DataPath & "Profiles.xml"
        Assert.True(CreateProfilesFile())
        Assert.True(LoadProfiles(strProfilesFile, ProfileList))
    End Sub

    ''' <summary>Saves the setup file with the primary sound driver as transmit card, and the profile "Test" whose messages 1 and 3 play the given files.</summary>
    Friend Sub SaveSetupAndProfile(Message1 As String, Message3 As String)
        CreateAndLoadSetup()
        TXAudioDeviceName = "Primary Sound Driver"
        Assert.True(SaveXMLdata(strSetupFile, dsSetup))

        CreateAndLoadProfiles()
        Dim Profile As strucProfile
        Profile.Initialize()
        Profile.Name = "Test"
        Profile.Messages(0).ButtonLabel = "CQ"
        Profile.Messages(0).WAVfile = Message1
        Profile.Messages(2).ButtonLabel = "QRZ"
        Profile.Messages(2).WAVfile = Message3
        Assert.True(SaveProfile(Profile))
    End Sub

    ''' <summary>Starts the main form as the program does, its Load running the whole start, and chooses the profile when one is named.</summary>
    Friend Function StartMainForm(Optional ProfileName As String = Nothing) As frmVoiceKeyer
        Dim Main As New frmVoiceKeyer
        Assert.Empty(ClosingDialogs(Sub() Main.Show()))
        If ProfileName IsNot Nothing Then
            Dim Combo As ToolStripComboBox = Member(Main, "tscomboProfile")
            Combo.SelectedIndex = Combo.Items.IndexOf(ProfileName)
        End If
        Return Main
    End Function

    ''' <summary>Writes a silent 8 kHz 16-bit mono PCM WAV file of the given length into the data folder.</summary>
    Friend Function WriteWav(Name As String, Seconds As Double) As String
        Dim FileName As String = MyInfo.DataPath & Name
        Dim DataBytes As Integer = CInt(16000 * Seconds)
        Using Writer As New BinaryWriter(File.Create(FileName))
            Writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            Writer.Write(36 + DataBytes)
            Writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            Writer.Write(16)
            Writer.Write(CShort(1))
            Writer.Write(CShort(1))
            Writer.Write(8000)
            Writer.Write(16000)
            Writer.Write(CShort(2))
            Writer.Write(CShort(16))
            Writer.Write(Text.Encoding.ASCII.GetBytes("data"))
            Writer.Write(DataBytes)
            Writer.Write(New Byte(DataBytes - 1) {})
        End Using
        Return FileName
    End Function

    ''' <summary>Runs Action; every dialog that opens meanwhile is handed to Handle, then closed. Gives the dialogs' type names.</summary>
    Friend Function ClosingDialogs(Action As Action, Optional Handle As Action(Of Form) = Nothing) As List(Of String)
        Dim Seen As New List(Of String)
        Dim Watch As New Timer With {.Interval = 200}
        AddHandler Watch.Tick, Sub()
                                   For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList
                                       Seen.Add(Dialog.GetType.Name)
                                       If Handle IsNot Nothing Then Handle(Dialog)
                                       Dialog.Close()
                                   Next
                               End Sub
        Watch.Start()
        Try
            Action()
        Finally
            Watch.Dispose()
        End Try
        Return Seen
    End Function

    ''' <summary>What the sound device stand-in printed while Action ran.</summary>
    Friend Function SoundLines(Action As Action) As String
        Dim Output As New StringWriter
        Dim Previous As TextWriter = Console.Out
        Console.SetOut(Output)
        Try
            Action()
        Finally
            Console.SetOut(Previous)
        End Try
        Return Output.ToString
    End Function

    ''' <summary>A mouse button released over a control, as a click raises it.</summary>
    Friend Sub MouseUp(Target As Control, Which As MouseButtons)
        CallPrivate(Target, "OnMouseUp", New MouseEventArgs(Which, 1, 5, 5, 0))
    End Sub

    Friend Function Member(Target As Object, Name As String) As Object
        Return Target.GetType.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Target)
    End Function

    Friend Function CallPrivate(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, Args)
    End Function

End Module
