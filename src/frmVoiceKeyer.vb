Option Explicit On

Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.VisualBasic
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports VoiceKeyer.modVoiceKeyer

Public Class frmVoiceKeyer

   ''' <summary>
   ''' Received serial text is held here between DataReceived events until a ';' completes a
   ''' command.
   ''' </summary>
   Private bfrPTT As String = ""
   Private bfrTrigger As String = ""

   Private tslblProfile As ToolStripLabel
   Private tscomboProfile As ToolStripComboBox
   Private tsbtnRepeat As ToolStripButton
   Private tsudRepeatDelay As ToolStripNumericUpDown
   Private tsbtnMonitor As ToolStripButton
   Private tsbtnSetupHardware As ToolStripButton
   Private tsbtnEditProfiles As ToolStripButton
   Private tsbtnHelp As ToolStripButton
   Private tsbtnAbout As ToolStripButton
   Private tsbtnMinimize As ToolStripButton
   Private tsbtnExit As ToolStripButton
   Private tsStatusSeparator As ToolStripSeparator
   Private tslblStatus As ToolStripLabel

   Private IsStartup As Boolean = False

   ''' <summary>
   ''' The window is restored to Normal first because a minimized window reports an off-screen
   ''' location, which would be saved as the next start position. Settings are saved before ports
   ''' and devices are released. ExitProgram is skipped when an exit is already in progress.
   ''' </summary>
   Private Sub frmVoiceKeyer_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.FormClosing
      Try
         'restore the window so its position can be saved
         Me.WindowState = FormWindowState.Normal

         'remember the position of the main form before exiting
         MainWindowPosition = Me.Location

         'save current settings
         SaveXMLdata(strSetupFile, dsSetup, "")

         'clean up COM ports
         comPTT.Close()

         'clean up sound card devices
         If Not IsNothing(TxAudioDevice) Then
            TxAudioDevice.Dispose()
            TxAudioDevice = Nothing
         End If
         If Not IsNothing(MonitorDevice) Then
            MonitorDevice.Dispose()
            MonitorDevice = Nothing
         End If

         'exit program
         If Not ExitInProgress Then ExitProgram(False)
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub


   ''' <summary>
   ''' Handles the form and every button, since the focused control receives the key events.
   ''' Releasing Alt on its own is ignored. F1 to F10 map to messages 0 to 9, and Alt with a
   ''' function key starts a repeat. Escape stops whatever is playing. The playing message's own key
   ''' stops it, and any other message key pressed while a message plays is ignored.
   ''' </summary>
   Private Sub frmVoiceKeyer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp, btnMessage9.KeyUp, btnMessage8.KeyUp, btnMessage7.KeyUp, btnMessage6.KeyUp, btnMessage5.KeyUp, btnMessage4.KeyUp, btnMessage3.KeyUp, btnMessage2.KeyUp, btnMessage1.KeyUp, btnMessage0.KeyUp
      Try
         'if we're not using function keys, ignore this interrupt
         If Not UseFunctionKeys Then GoTo DONE

         'set up to ignore all ALT sequences - most notably ALT-F4
         'which closes the application and this misfire can be VERY annoying
         If e.KeyCode = Keys.Menu Then GoTo DONE

         'check for our special characters
         'Do these FIRST so we can bug out of the whole procedure

         'quiet ANY message that's playing
         If e.KeyCode = Keys.Escape Then
            'kill any playing message
            AbortMessage()

            'quiet any repeating message
            RepeatActive = False

            'done with this event - DON'T process further
            GoTo DONE
         End If

         'declare our variable
         Dim Msg As Short

         'which button was pressed
         Select Case e.KeyCode
            Case Keys.F1
               Msg = 0
            Case Keys.F2
               Msg = 1
            Case Keys.F3
               Msg = 2
            Case Keys.F4
               Msg = 3
            Case Keys.F5
               Msg = 4
            Case Keys.F6
               Msg = 5
            Case Keys.F7
               Msg = 6
            Case Keys.F8
               Msg = 7
            Case Keys.F9
               Msg = 8
            Case Keys.F10
               Msg = 9
            Case Else
               Msg = NO_MESSAGE
         End Select

         'if it wasn't ANY message, ignore the keypress and bug out
         If Msg = NO_MESSAGE Then GoTo DONE

         'if there's no message playing, try to send this message
         If CurrentMessage = NO_MESSAGE Then
            'if the ALT key is used, set up to repeat this message
            If e.Alt Then
               'set up to repeatedly send this message
               RepeatMessage(Msg)
            Else
               'play the message
               SendMessage(Msg)
            End If
            GoTo DONE
         End If

         'if a message is playing, kill it if it's the one requested, otherwise, play nothing
         If Msg = CurrentMessage Then
            'cancel repeat on this message
            RepeatActive = False

            'abort message
            AbortMessage()

            GoTo DONE
         End If

DONE:
         'we've handled this event, don't let it bubble up
         e.Handled = True
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Order matters here. Settings must load before ports and sound devices are opened from them,
   ''' and the toolstrip must exist before the profile list and repeat delay are loaded into it.
   ''' IsStartup stays True for the whole handler.
   ''' </summary>
   Private Sub frmVoiceKeyer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
      Try
         Dim strMsg As String = ""

         IsStartup = True

         'create our ASCII array
         InitASCII()

         '------------------------------------------
         ' HANDLE CORRECT PLACEMENT OF DATA FOLDERS
         '------------------------------------------

         'build our old data path
         Dim oldDataPath As String = _
            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
            "\" & "GaldaRo\" & MyInfo.Name & "\"

         'if the new data path doesn't exist but the old one does,
         '  move it to the new location
         'otherwise just create the new data path
         If Not Directory.Exists(MyInfo.DataPath) Then
            ' Moves the old folder only when the new one does not exist yet.
            If Directory.Exists(oldDataPath) Then
               'the move needs the new folder's parent
               Directory.GetParent(Path.GetDirectoryName(MyInfo.DataPath)).Create()
               Directory.Move(oldDataPath, MyInfo.DataPath)
            Else
               Directory.CreateDirectory(MyInfo.DataPath)
            End If
         End If

         ' When both folders exist, the new one is kept and the old one is deleted with its
         ' files and subfolders.
         If Directory.Exists(oldDataPath) Then
            For Each sFiles As String In Directory.GetFiles(oldDataPath, "*.*", SearchOption.AllDirectories)
               File.Delete(sFiles)
            Next
            Directory.Delete(oldDataPath, True)
         End If


         '--------------------------------------------
         ' create about/donate & splash screen objects
         '--------------------------------------------
         Dim AboutDonateObj As AboutDonate = New AboutDonate(MyInfo.Name, MyInfo.Trademark, My.Resources.ProgramLogo, MyInfo.Version, MyInfo.ReleaseDate, MyInfo.Copyright, MyInfo.Company, MyInfo.Author, MyInfo.Website, True, True)
         Dim SplashScreenObj As SplashScreen = New SplashScreen(MyInfo.Name, "Version " & MyInfo.Version, MyInfo.Description, MyInfo.Copyright, 3, False, False)

         'check for new version
         If Not CheckForNewVersion(False, strMsg) Then
            MsgBox("Error checking for new version!" & vbCrLf & vbCrLf & _
               "ERROR:  " & strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, _
               "ERROR CHECKING VERSION!")
         End If

         'set up primary program configuration file
         strSetupFile = MyInfo.DataPath & MyInfo.Name & ".xml"

         'check to see if there is a setup file
         If Not My.Computer.FileSystem.FileExists(strSetupFile) Then
            'setup file was not found -- create new setup file
            If Not CreateSetupFile(strMsg) Then Throw New ApplicationException(strMsg)
         End If

         'if we got here either the setup file was found or a new one was created

         'try to load setup data
         If Not LoadXMLdata(strSetupFile, dsSetup, Nothing, strMsg) Then Throw New ApplicationException(strMsg)

         'get card card list
         DeviceList = New DirectSound.DevicesCollection

         '----------------------------
         ' LOAD/CREATE PROFILES OBJECT
         '----------------------------
         'primary profiles file name
         strProfilesFile = MyInfo.DataPath & "Profiles.xml"

         'check to see if there is a setup file
         If Not My.Computer.FileSystem.FileExists(strProfilesFile) Then
            'setup file was not found -- create new setup file
            If Not CreateProfilesFile(strMsg) Then Throw New ApplicationException(strMsg)
         End If

         'load the profiles data
         If Not LoadProfiles(strProfilesFile, ProfileList, strMsg) Then
            MsgBox("Error loading profile data!" & vbCrLf & vbCrLf & _
               strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, _
               "PROFILE DATA ERROR!")

            'problem with data file.  Hopefully, we fixed it.
            ExitProgram(False)
         End If


         'open serial ports if they are properly configured
         If PortOkay(PTTport, False) Then
            If Not OpenCOMport(comPTT, PTTport, False, False, strMsg) Then
               If MsgBox("Error opening serial port for PTT control!" & vbCrLf & vbCrLf & _
                  strMsg & vbCrLf & vbCrLf & "Reset serial port selection?", _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, _
                  "FATAL ERROR!") = MsgBoxResult.Yes Then
                  'reset port selection

                  'invalidate ALL PTT port selection
                  PTTport = ""
               Else
                  'exit program
                  ExitProgram(False)
               End If
            End If
         End If

         If PortOkay(TriggerPort, False) Then
            If Not OpenCOMport(comTrigger, TriggerPort, True, True, strMsg) Then
               If MsgBox("Error opening serial port for hardware trigger!" & vbCrLf & vbCrLf & _
                  strMsg & vbCrLf & vbCrLf & "Reset serial port selection?", _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, _
                  "FATAL ERROR!") = MsgBoxResult.Yes Then
                  'reset port selection

                  'invalidate ALL trigger port selection
                  TriggerPort = ""
               Else
                  'exit program
                  ExitProgram(False)
               End If
            End If
         End If

         'create transmit audio device as specified
         If TXAudioDeviceName = "" Then
            'there is no transmit audio device specified
         Else
            If Not CreateSoundDevice(TXAudioDeviceName, TxAudioDevice, strMsg) Then
               If MsgBox("Could not create transmit messages sound device." & vbCrLf & vbCrLf & _
                  strMsg & vbCrLf & vbCrLf & "Reset transmit sound device selection?", _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, _
                  "SOUND DEVICE ERROR!") = MsgBoxResult.Yes Then
                  'reset audio card devices to use primary (only) audio card
                  TXAudioDeviceName = ""
               Else
                  'quit program
                  ExitProgram(False)
               End If
            End If
         End If

         'create monitor device if necessary
         If MonitorDeviceName = "" Then
            'there is no monitor audio device specified
            'we will not notify users because it is possible 
            'to operate without a monitor device
         Else
            'try to initialize device
            If Not CreateSoundDevice(MonitorDeviceName, MonitorDevice, strMsg) Then
               'there was an error creating the soundcard device

               'notify user that below error message refers to monitor messages device
               MsgBox("Could not create monitor messages sound device." & vbCrLf & vbCrLf & _
                  strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "SOUND DEVICE ERROR!")

               If MsgBox("TXAudioDeviceName" & vbCrLf & vbCrLf & _
                  strMsg & vbCrLf & vbCrLf & _
                  "Reset monitor messages audio sound device selection?", _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, _
                  "SOUND DEVICE ERROR!") = MsgBoxResult.Yes Then
                  'if user says so, reset audio card devices to use primary (only) audio card
                  MonitorDeviceName = ""
               Else
                  'quit program
                  ExitProgram(False)
               End If
            End If
         End If

         'initialize ALL variables
         CurrentMessage = NO_MESSAGE
         CurrentProfile.Initialize()

         'set up our toolstrip
         SetupToolStrip()
         'setup our profile list
         tscomboProfile.Items.Clear()
         ' ProfileList holds profile names and is Nothing when no profiles exist.
         If Not IsNothing(ProfileList) Then tscomboProfile.Items.AddRange(ProfileList)

         'load up our repeat delay value
         tsudRepeatDelay.Value = RepeatDelay

         'close our splash screen
         SplashScreenObj.Close()

         'display startup message if necessary
         Dim prevState As String = ""
         ' Defaults to True, so the startup message shows unless a false value has been stored.
         GetRegistryKeyValue(StartupMessageKeyName, StartupMessageKeyValue, _
            prevState, CStr(True), "")
         If IsTrue(prevState) Then
            frmStartupMessage.ShowDialog()
         End If

         'start main timer
         tmrMain.Interval = 100
         tmrMain.Enabled = True

         'show main form
         Me.Show()

         'set caption text
         Me.Text = "FENVEVIK VoiceKeyer (v" & MyInfo.Version & ")"

         'load last main window position
         Me.Location = MainWindowPosition

         ' Fits the client area to the button row. With the designer layout, height is 27 + 25 + 7
         ' = 59 and width is 905 + 97 + 5 = 1007, so the right margin matches the left one.
         Dim FormHeight As Integer = btnMessage0.Top + btnMessage0.Height + 7
         Dim FormWidth As Integer = btnMessage9.Left + btnMessage9.Width + btnMessage0.Left
         Me.ClientSize = New Drawing.Size(FormWidth, FormHeight)

         'check to see if the main form should be always on top
         TopMost = AlwaysOnTop

         'load up saved monitor setting
         MonitorOn = MonitorOn

         'no repeat active by default
         RepeatActive = False

         'only get profile if there is a valid recently used profile
         If ProfilesOkay() Then
            ' With no recently used profile, start from an empty profile.
            If ActiveProfile.Length = 0 Then
               CurrentProfile.Initialize()
            Else
               If Not GetProfile(ActiveProfile, CurrentProfile, strMsg) Then Throw New ApplicationException(strMsg)
            End If

            'load form
            DisplayProfile(CurrentProfile)
         End If

         'done initializing
         IsStartup = False

      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Uses MouseUp rather than Click so the right button can be handled. Left sends once. Right
   ''' starts a repeat only when repeat is enabled with a delay above zero. Either button on the
   ''' playing message stops it and its repeat. Message numbers come from the control names.
   ''' </summary>
   Private Sub btnMessage_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMessage9.MouseUp, btnMessage8.MouseUp, btnMessage7.MouseUp, btnMessage6.MouseUp, btnMessage5.MouseUp, btnMessage4.MouseUp, btnMessage3.MouseUp, btnMessage2.MouseUp, btnMessage1.MouseUp, btnMessage0.MouseUp
      Try
         'set up message with requested number and determine if it is OK to play
         Dim Msg As Short
         Select Case sender.name
            Case "btnMessage0"
               Msg = 0
            Case "btnMessage1"
               Msg = 1
            Case "btnMessage2"
               Msg = 2
            Case "btnMessage3"
               Msg = 3
            Case "btnMessage4"
               Msg = 4
            Case "btnMessage5"
               Msg = 5
            Case "btnMessage6"
               Msg = 6
            Case "btnMessage7"
               Msg = 7
            Case "btnMessage8"
               Msg = 8
            Case "btnMessage9"
               Msg = 9
            Case Else
               'default - I don't expect to get here!
               MsgBox(sender.name, MsgBoxStyle.Information, "")
         End Select

         'determine the requested state of the button and process accordingly
         Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
               'determine if we can send or not

               'process "send message" if no message is sending
               If CurrentMessage = NO_MESSAGE Then
                  SendMessage(Msg)
               Else
                  If CurrentMessage = Msg Then
                     'abort message
                     AbortMessage()
                     'cancel repeat on this message
                     RepeatActive = False
                  End If
               End If

            Case System.Windows.Forms.MouseButtons.Right
               'only look at FIRST repeat attempt
               If RepeatEnabled And (RepeatDelay > 0) Then
                  If CurrentMessage = NO_MESSAGE Then
                     RepeatMessage(Msg)
                  Else
                     If CurrentMessage = Msg Then
                        'abort message
                        AbortMessage()

                        'cancel repeat on this message
                        RepeatActive = False
                     End If
                  End If
               End If
         End Select
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   
   ''' <summary>
   ''' Text from the PTT port is read as commands only when TriggerPort is "PTT Port"; otherwise it
   ''' is discarded so the buffer does not keep growing.
   ''' </summary>
   Private Sub comPTT_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles comPTT.DataReceived
      Try
         'the port raises this on its own thread: handle it on the form's thread, as clicks and keys are
         If Me.InvokeRequired Then
            Me.BeginInvoke(New SerialDataReceivedEventHandler(AddressOf comPTT_DataReceived), sender, e)
            Exit Sub
         End If

         'if data received on serial port, process accordingly
         If comPTT.BytesToRead > 0 Then
            bfrPTT &= comPTT.ReadExisting()
         End If

         'if there's data in the buffer, interpret if necessary
         If Len(bfrPTT) > 0 Then
            Select Case TriggerPort
               Case "None"
                  'if NOT interpreting serial data, clean out buffer!
                  bfrPTT = ""

               Case "PTT Port"
                  'process incoming command on serial port
                  ProcessSerialCommand(bfrPTT)

               Case Else
                  bfrPTT = ""
            End Select
         End If
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Mirror of comPTT_DataReceived: only a dedicated trigger port, neither "None" nor "PTT Port",
   ''' has its text read as commands.
   ''' </summary>
   Private Sub comTrigger_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles comTrigger.DataReceived
      Try
      'the port raises this on its own thread: handle it on the form's thread, as clicks and keys are
      If Me.InvokeRequired Then
         Me.BeginInvoke(New SerialDataReceivedEventHandler(AddressOf comTrigger_DataReceived), sender, e)
         Exit Sub
      End If

      'if data received on serial port, process accordingly
      If comTrigger.BytesToRead > 0 Then
         bfrTrigger &= comTrigger.ReadExisting()
      End If

      'if there's data in the buffer, interpret if necessary
      If Len(bfrTrigger) > 0 Then
         Select Case TriggerPort
            Case "None"
               'if NOT interpreting serial data, clean out buffer!
               bfrTrigger = ""

            Case "PTT Port"
               'if NOT interpreting serial data, clean out buffer!
               bfrTrigger = ""

            Case Else
               'process incoming command on serial port
               ProcessSerialCommand(bfrTrigger)
         End Select
      End If
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Disabled on entry and re-enabled at the end because SendMessage can block here for a whole
   ''' message. A disabled timer keeps ticks from re-entering this handler through its DoEvents
   ''' loop. The timer ticks every 100 ms.
   ''' </summary>
   Private Sub tmrMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
      Try
         tmrMain.Enabled = False

      ' Any missing setup item hides the operating controls, lists what still needs setting up,
      ' and skips trigger polling.
      If Not (TXAudioDeviceOkay() And PortOkay(PTTport, True) And PortOkay(TriggerPort, True) And ProfilesOkay()) Then
         'set status text
         Dim StatusTxt As String = ""
         If Not TXAudioDeviceOkay() Then StatusTxt &= "  Set up TX Audio Device!  "
         If Not PortOkay(PTTport, True) Then StatusTxt &= "  Set up PTT Serial Port!  "
         If Not PortOkay(TriggerPort, True) Then StatusTxt &= "  Set up Trigger Serial Port!  "
         If Not ProfilesOkay() Then StatusTxt &= "  Set up Profile!  "

         'set up status text
         tslblStatus.Text = StatusTxt

         'display status
         tslblProfile.Visible = False
         tscomboProfile.Visible = False
         tsbtnRepeat.Visible = False
         tsudRepeatDelay.Visible = False
            tsbtnMonitor.Visible = False
         tsStatusSeparator.Visible = True
         tslblStatus.Visible = True

         'turn tool strip red
         tsMain.BackColor = Color.Red

         'turn exit icon to grayscale
         tsbtnExit.Image = My.Resources.exit_gray
      Else
         'clear status text
         tslblStatus.Text = ""

         'hide status
         tslblProfile.Visible = True
         tscomboProfile.Visible = True
         tsbtnRepeat.Visible = True
         tsudRepeatDelay.Visible = True
            tsbtnMonitor.Visible = True
         tsStatusSeparator.Visible = False
         tslblStatus.Visible = False

         'back to gainsboro
         tsMain.BackColor = Color.Gainsboro

         'put red icon back on exit button
         tsbtnExit.Image = My.Resources.exit_red

         'check triggers to see if ok to send message
         Dim i As Short
         If ActiveProfile <> "" Then
            'check to see if trigger can be tested
            If TriggerPortOpen() Then
               ' Triggers are level-sensitive. A message is sent whenever its CTS or DSR line is
               ' asserted at a tick, so a line held on sends the message again after each play
               ' ends. If several lines are asserted, their messages play one after another in
               ' message order within the same tick.
               For i = 1 To 10
                  'only check if the trigger is not set to "none"
                  If CurrentProfile.Messages(i - 1).HardwareTrigger <> "None" Then
                     If HardwareTriggerOn(CurrentProfile.Messages(i - 1).HardwareTrigger) Then
                  SendMessage(i - 1)
               End If
                  End If
            Next i
         End If
         End If
      End If

         'make sure we have to monitor audio device if monitor is selected
         If MonitorOn And Not MonitorAudioDeviceOkay() Then
            ' Turns the monitor off if its device is no longer usable, so playback skips the
            ' monitor buffer.
            MonitorOn = False
            DisplayMonitorStatus()
         End If


         'make sure repeat and monitor status are okay
         If Not RepeatStatusOkay() Then
            'make sure the repeat button is in the proper state
            DisplayRepeatStatus()
         End If

         'set "monitor" button display accordingly
         If Not MonitorStatusOkay() Then
            ' Redraws only when the button has fallen out of step with the setting.
            DisplayMonitorStatus()
         End If

         SetMessageButtonColors()

         tmrMain.Enabled = True
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Profiles are chosen only from the list; typed keys are swallowed.
   ''' </summary>
   Private Sub tscomboProfile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      Try
         'prevent keyboard entry into combo box
         e.Handled = True
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' The combo holds profile name strings, so the selection is matched back to ProfileList by its
   ''' text.
   ''' </summary>
   Private Sub tscomboProfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         'load profile data
         If Not IsNothing(ProfileList) Then
            Dim i As Integer
            For i = 0 To ProfileList.Length - 1
               If tscomboProfile.Text = ProfileList(i) Then
                  ActiveProfile = ProfileList(i)

                  Dim strMsg As String = ""
                  If Not GetProfile(ActiveProfile, CurrentProfile, strMsg) Then
                     MsgBox("Error getting profile data!" & vbCrLf & vbCrLf & _
                        strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, _
                        "PROFILE DATA ERROR!")

                     'problem with data file.  Hopefully, we fixed it.
                     CurrentProfile.Initialize()
                  End If

                  'load form
                  DisplayProfile(CurrentProfile)

                  Exit For
               End If
            Next
         End If
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Ignored during startup because Load and SetupToolStrip set Value, and that must not write
   ''' back to RepeatDelay while it is loading. The control limits the value to 0 to 60 seconds.
   ''' </summary>
   Private Sub tsudRepeatDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Try
         'ignore ALL processing until startup is complete
         If IsStartup Then Exit Sub

         RepeatDelay = tsudRepeatDelay.Value
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Pauses the main timer so trigger polling and status redraws do not run while dialogs are open
   ''' or while devices and ports are rebuilt. The timer is restarted at the end.
   ''' </summary>
   Private Sub tsMain_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMain.ItemClicked
      Try
         'disable monitor timer
         tmrMain.Enabled = False

         Dim strMsg As String = ""

         Select Case e.ClickedItem.Name
            Case "tsbtnAbout"
               Dim AboutDonateObj As AboutDonate = New AboutDonate(MyInfo.Name, MyInfo.Trademark, My.Resources.ProgramLogo, MyInfo.Version, MyInfo.ReleaseDate, MyInfo.Copyright, MyInfo.Company, MyInfo.Author, MyInfo.Website, False, True)

            Case "tsbtnExit"

               ExitProgram(False)
            Case "tsbtnHelp"

               DisplayDocument(MyInfo.DataPath & MyInfo.Name & ".pdf", "program documentation")

            Case "tsbtnMinimize"

               Me.WindowState = FormWindowState.Minimized

            Case "tsbtnMonitor"

               'verify that we are not turning on the monitor function if there isn't a device selected
               If MonitorAudioDeviceOkay() Then
                  MonitorOn = Not MonitorOn
               Else
                  'set to off
                  MonitorOn = False

                  'don't let the function be turned on with no device defined
                  MsgBox("WARNING:  You cannot turn on the monitor function until you have selected a monitor audio device!", _
                     MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "NO MONITOR DEVICE SELECTED!")
               End If

            Case "tsbtnRepeat"

               'toggle repeat state
               RepeatEnabled = Not RepeatEnabled


            Case "tsbtnSetupHardware"

               'remember the position of the main form before opening setup dialog
               MainWindowPosition = Me.Location

               'show setup dialog
               frmSetup.ShowDialog()
               ' Disposing the default instance makes the next ShowDialog use a fresh form.
               frmSetup.Dispose()

               'clean up sound card devices
               If Not IsNothing(TxAudioDevice) Then
                  TxAudioDevice.Dispose()
                  TxAudioDevice = Nothing
               End If

               'create transmit audio device as specified
               If TXAudioDeviceName = "" Then
                  'there is no transmit audio device specified
               Else
                  If Not CreateSoundDevice(TXAudioDeviceName, TxAudioDevice, strMsg) Then
                     MsgBox("Could not create transmit audio DirectSound device." & vbCrLf & vbCrLf & _
                        strMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "SOUND DEVICE ERROR!")

                     'problem with audio card.  Hopefully, we fixed it.
                     ExitProgram(False)
                  End If
               End If

               ' Both sound devices are recreated because the setup dialog may have changed either
               ' selection.
               If Not IsNothing(MonitorDevice) Then
                  MonitorDevice.Dispose()
                  MonitorDevice = Nothing
               End If

               'create monitor device if necessary
               If MonitorDeviceName = "" Then
                  'there is no monitor audio device specified
               Else
                  'try to initialize device
                  If Not CreateSoundDevice(MonitorDeviceName, MonitorDevice, strMsg) Then
                     'there was an error creating the soundcard device
                     MsgBox("Could not create monitor messages DirectSound device." & vbCrLf & vbCrLf & _
                        strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "SOUND DEVICE ERROR!")

                     'quit program
                     ExitProgram(False)
                  End If
               End If

               'load form
               DisplayProfile(CurrentProfile)

            Case "tsbtnEditProfiles"
               frmEditProfiles.ShowDialog()
               frmEditProfiles.Dispose()

               'refresh profile list
               If Not LoadProfiles(strProfilesFile, ProfileList, strMsg) Then
                  MsgBox("Error loading profile data!" & vbCrLf & vbCrLf & _
                     strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, _
                     "PROFILE DATA ERROR!")
               End If
               'reload list of profile names
               tscomboProfile.Items.Clear()
               If Not IsNothing(ProfileList) Then tscomboProfile.Items.AddRange(ProfileList)
               'initialize current profile to null
               ActiveProfile = ""
               ' The edited list may no longer contain the active profile, so the selection is
               ' cleared and a blank profile is shown.
               CurrentProfile.Initialize()

               DisplayProfile(CurrentProfile)

         End Select

        
      tmrMain.Enabled = True
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   Private Sub tsMain_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.TextChanged
      'check for text change in the profile field
      Try
         Dim strMsg As String = ""

         Select Case sender.name
            Case "tscomboProfile"
               If IsNothing(ProfileList) Then
                  MsgBox("No profiles have been created to select from!", _
                  MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "NO PROFILES")
                  Exit Select
               End If

               If GetProfile(tscomboProfile.Text, CurrentProfile, strMsg) Then
                  'load form
                  DisplayProfile(CurrentProfile)
               Else
                  MsgBox("Profile '" & tscomboProfile.Text & "' not found!", _
                     MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, _
                     "PROFILE NOT FOUND!")
               End If
            Case "tsudRepeatDelay"
         End Select
      Catch ex As Exception
         'log error and end program
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Keys or unkeys the transmitter. The toolstrip is disabled while keyed, so profiles, devices
   ''' and ports cannot be changed mid-message.
   ''' </summary>
   Default Friend WriteOnly Property PTT(ByVal MsgNr As Short) As Boolean
      ' Turns the PTT line on or off.
      Set(ByVal value As Boolean)
         Try
            Dim strMsg As String = ""

            'set the state of PTT
            PTTactive = value

            'disable tool strip 
            tsMain.Enabled = Not value

            'open the PTT port if necessary
            If PortOkay(PTTport, False) And Not comPTT.IsOpen Then
               ' Reopens the port here if it is closed, for example after the setup dialog changed
               ' it.
               If Not OpenCOMport(comPTT, PTTport, False, False, strMsg) Then Throw New ApplicationException("Error opening serial port for PTT control!" & vbCrLf & vbCrLf & strMsg)
            End If

            'force a delay before dropping PTT if necessary
            If PTTDropDelayOn AndAlso (PTTDropDelay > 0) And Not value Then
               ' Holds the key for PTTDropDelay milliseconds after the audio ends, and only when
               ' unkeying. The sleep blocks the UI thread for that time.
               Thread.Sleep(PTTDropDelay)
            End If

            'check for valid PTT port
            If PortOkay(PTTport, False) Then
               'control PTT as specified
               If UseDTRforPTT Then comPTT.DtrEnable = value
               ' DTR and RTS are set separately; with both options on, both lines follow PTT.
               If UseRTSforPTT Then comPTT.RtsEnable = value
            End If

         Catch ex As Exception
            ' Undoes the toolstrip disable above before the error dialog.
            tsMain.Enabled = True
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "FATAL ERROR!")
            ExitProgram(False)
         End Try
      End Set
   End Property

   ''' <summary>
   ''' Finds the DirectSound device whose description equals DeviceName. An empty driver GUID marks
   ''' the primary device, which is created with the default constructor. Priority cooperative level
   ''' is set against this form's window. On any failure ErrMsg reports the device as not found.
   ''' </summary>
   Private Function CreateSoundDevice(ByVal DeviceName As String, ByRef DeviceObject As DirectSound.Device, Optional ByRef ErrMsg As String = "") As Boolean
      'sets up the PRIMARY sound card in the system if Transmit is True
      'sets up the USER designated sound card in the system if Transmit is False
      Try
         Dim i As Integer
         Dim MyDevice As Integer = -1

         'sets up the specified sound card for play
         For i = 0 To DeviceList.Count
            'find our card
            If DeviceList(i).Description = DeviceName Then
               MyDevice = i
               Exit For
            End If
         Next i

         'are found the required card
         If MyDevice = -1 Then
            Throw New ApplicationException("Sound card device """ & DeviceName & """ not found.")
         End If

         'set up primary sound card
         If Guid.Empty.Equals(DeviceList.Item(MyDevice).DriverGuid) Then
            'set primary devices for this application
            DeviceObject = New Microsoft.DirectX.DirectSound.Device
            DeviceObject.SetCooperativeLevel(Me, CooperativeLevel.Priority)
         Else
            'set user-requested devices for this application

            'set the device with the DirectX guid from above
            DeviceObject = New Microsoft.DirectX.DirectSound.Device(DeviceList.Item(MyDevice).DriverGuid)

            'set soundcard for this application
            DeviceObject.SetCooperativeLevel(Me, CooperativeLevel.Priority)
         End If

         'done
         Return True
      Catch ex As Exception
         ErrMsg = "FUNCTION:  CreateSoundDevice -- Sound card device """ & DeviceName & """ not found."
         Return False
      End Try
   End Function

   ''' <summary>
   ''' Reads CTS or DSR on the port triggers come from: the PTT port when TriggerPort is "PTT Port",
   ''' otherwise the dedicated trigger port. A closed port, or any value other than "CTS" or "DSR",
   ''' reads as off.
   ''' </summary>
   Private Function HardwareTriggerOn(ByVal HardwareTrigger As String) As Boolean
      'checks the state of a hardware trigger
      Try
         Select Case TriggerPort
            Case "None"
               'no trigger port selected, no trigger state

               Return False

            Case "PTT Port"
               'trigger port is PTT port, return state of PTT port
               'make sure port is open - if it's not, return with fail condition
               If comPTT.IsOpen Then
                  Select Case HardwareTrigger
                     Case "None"
                        Return False
                     Case "CTS"
                        Return comPTT.CtsHolding
                     Case "DSR"
                        Return comPTT.DsrHolding
                     Case Else
                        Return False
                  End Select

               Else
                  'there was an error, return with fail condition
                  Return False
               End If

            Case Else
               'trigger port is dedicated trigger port, return state of that port
               'make sure port is open - if it's not, return with fail condition
               If comTrigger.IsOpen Then
                  Select Case HardwareTrigger
                     Case "None"
                        Return False
                     Case "CTS"
                        Return comTrigger.CtsHolding
                     Case "DSR"
                        Return comTrigger.DsrHolding
                     Case Else
                        Return False
                  End Select

               Else
                  'there was an error, return with fail condition
                  Return False
               End If
         End Select
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Function

   ''' <summary>
   ''' comPort is late-bound. An open port is closed first, so a new name or new settings take
   ''' effect. The port is fixed at 9600 baud, 8 data bits, no parity and one stop bit, and serial
   ''' command senders must match this.
   ''' </summary>
   Private Function OpenCOMport(ByRef comPort As Object, ByVal PortName As String, ByVal RTSdefault As Boolean, ByVal DTRdefault As Boolean, Optional ByRef ErrMsg As String = "") As Boolean
      'Opens the indicated COM port.  If the port is already open, closes the port first.
      'Returns true if port was opened, false if not.
      Try
         If comPort.IsOpen Then comPort.Close()

         'set port attributes
         comPort.PortName = PortName
         comPort.BaudRate = 9600
         comPort.DataBits = 8
         comPort.StopBits = StopBits.One
         comPort.Parity = Parity.None

         comPort.Open()

         ' Sets the line states after opening. The PTT port is opened with both lines low so the
         ' transmitter is not keyed, and the trigger port is opened with both raised.
         comPort.DtrEnable = DTRdefault
         comPort.RtsEnable = RTSdefault

         Return comPort.IsOpen
      Catch ex As Exception
         ErrMsg = "FUNCTION:  OpenPTTport -- " & ex.Message
         Return False
      End Try
   End Function

   ''' <summary>
   ''' True only when the port that triggers come from is open.
   ''' </summary>
   Private Function TriggerPortOpen() As Boolean
      'checks the OPEN status of the trigger port
      Try
         Select Case TriggerPort
            Case "None"
               'no trigger port selected, no trigger state

               Return False

            Case "PTT Port"
               'trigger port is PTT port, return state of PTT port

               Return comPTT.IsOpen

            Case Else
               'trigger port is dedicated trigger port, return state of that port

               Return comTrigger.IsOpen
         End Select
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Function

   ''' <summary>
   ''' Stops both buffers and drops PTT. When this runs nested inside SendMessage or RepeatMessage,
   ''' stopping the TX buffer is what ends their wait loop. That loop then unkeys PTT again and
   ''' resets CurrentMessage. This does not end a repeat by itself, so callers also clear
   ''' RepeatActive.
   ''' </summary>
   Private Sub AbortMessage()
      'aborts the current message playing
      Try
         'kill any playing message
         If Not (TxAudioBuffer Is Nothing) Then
            If TxAudioBuffer.Status.Playing Then
               'stop the messages
               TxAudioBuffer.Stop()
            End If
         End If

         If Not (MonitorBuffer Is Nothing) Then
            If MonitorBuffer.Status.Playing Then
               'stop the messages
               MonitorBuffer.Stop()
            End If
         End If

         'make sure PTT is off
         PTT(CurrentMessage) = False
         ' NO_MESSAGE means no message is playing; every send path checks it before starting.
         CurrentMessage = NO_MESSAGE
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Writes the exact values MonitorStatusOkay checks for, so change both together.
   ''' </summary>
   Private Sub DisplayMonitorStatus()
      'sets up monitor button to display current monitor setting
      Try
         If MonitorOn Then
               tsbtnMonitor.Image = My.Resources.speaker_green
               tsbtnMonitor.Tag = "speaker_green"
               tsbtnMonitor.Text = "Monitor On"
               tsbtnMonitor.BackColor = Color.PaleGreen
               tsbtnMonitor.ToolTipText = "Turn off monitor messages."
            Else
               tsbtnMonitor.Image = My.Resources.speaker_red
               tsbtnMonitor.Tag = "speaker_red"
               tsbtnMonitor.Text = "Monitor Off"
               tsbtnMonitor.BackColor = Color.LightPink
               tsbtnMonitor.ToolTipText = "Turn on monitor messages."
            End If
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Needs Profile.Messages to hold at least 10 entries. Buttons are found by the names
   ''' "btnMessage0" to "btnMessage9", so renaming them breaks this and SetMessageButtonColors. A
   ''' null or blank label marks a message unused. Unused buttons are disabled, and they are hidden
   ''' only when HideButtons is set.
   ''' </summary>
   Private Sub DisplayProfile(ByVal Profile As strucProfile)
      'displays profile data on voice keyer screen
      Try
         'set caption text
         Me.Text = "FENVEVIK VoiceKeyer (v" & MyInfo.Version & ") -- " & Profile.Name

         'display name of profile in combo box
         tscomboProfile.Text = Profile.Name

         Dim btn As Button
         Dim i As Short

         For i = 0 To 9
            'find the proper button
            btn = CType(Me.Controls("btnMessage" & CStr(i)), Button)

            'make sure there's something interesting to display in the label
            If IsNothing(Profile.Messages(i).ButtonLabel) Then
               btn.Text = "<not used>"
               ToolTip1.SetToolTip(btn, "This message is not used in this profile.")
               btn.Enabled = False
               btn.Visible = Not HideButtons
            Else
               If Len(Trim(Profile.Messages(i).ButtonLabel)) = 0 Then
                  btn.Text = "<not used>"
                  ToolTip1.SetToolTip(btn, "This message is not used in this profile.")
                  btn.Enabled = False
                  btn.Visible = Not HideButtons
               Else
                  btn.Text = Profile.Messages(i).ButtonLabel
                  ToolTip1.SetToolTip(btn, Profile.Messages(i).Description)
                  btn.Enabled = True
                  btn.Visible = True
               End If
            End If
         Next
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Writes the exact values RepeatStatusOkay checks for, so change both together.
   ''' </summary>
   Private Sub DisplayRepeatStatus()
      'sets up repeat button to display current repeat setting
      Try
         If RepeatEnabled Then
               tsbtnRepeat.Image = My.Resources.repeat_green
               tsbtnRepeat.Tag = "repeat_green"
               tsbtnRepeat.Text = "Repeat On"
               tsbtnRepeat.BackColor = Color.PaleGreen
               tsbtnRepeat.ToolTipText = "Turn off message repeat."

         Else
               tsbtnRepeat.Image = My.Resources.repeat_red
               tsbtnRepeat.Tag = "repeat_red"
               tsbtnRepeat.Text = "Repeat Off"
               tsbtnRepeat.BackColor = Color.LightPink
               tsbtnRepeat.ToolTipText = "Turn on message repeat."

         End If
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Must compare exactly the Tag, Text, BackColor and ToolTipText that DisplayMonitorStatus
   ''' writes. Any mismatch makes the timer redraw the button on every tick. The button built in
   ''' SetupToolStrip uses different tooltip text, so the first tick replaces it.
   ''' </summary>
   Private Function MonitorStatusOkay() As Boolean
      'check to see if we are looking at current monitor button status
      If MonitorOn Then
         If tsbtnMonitor.Tag <> "speaker_green" Then Return False
         If tsbtnMonitor.Text <> "Monitor On" Then Return False
         If tsbtnMonitor.BackColor <> Color.PaleGreen Then Return False
         If tsbtnMonitor.ToolTipText <> "Turn off monitor messages." Then Return False
      Else
         If tsbtnMonitor.Tag <> "speaker_red" Then Return False
         If tsbtnMonitor.Text <> "Monitor Off" Then Return False
         If tsbtnMonitor.BackColor <> Color.LightPink Then Return False
         If tsbtnMonitor.ToolTipText <> "Turn on monitor messages." Then Return False
      End If

      'if we got here, then all was good
      Return True
   End Function

   ''' <summary>
   ''' Parses one ';'-terminated command from a port buffer, which fills across DataReceived events
   ''' until a ';' arrives. Only the text before the first ';' is read. The whole buffer is then
   ''' cleared, so anything after that ';' in the same buffer is dropped. Commands are upper-cased
   ''' first, so case does not matter. Example: "s03;" becomes "S03", matches "*S##", leaves "03",
   ''' and sends message index 2 (button "Message #3"). The S form is tested first, then R, then
   ''' STOP.
   ''' </summary>
   Private Sub ProcessSerialCommand(ByRef strBfr As String)
      Try
         Dim i As Integer
         Dim iPos As Integer

         'find that end of the next instruction
         i = InStr(strBfr, ";")

         'if an instruction has been received, process it.
         'otherwise, keep listening
         If i > 0 Then
               'get the instruction to process
               Dim strInstruction As String = UCase(Strings.Left(strBfr, i - 1))

               'clear the buffer
               strBfr = ""

               'Check the commands in order of SmallRepeat, then BigRepeat, then Stop.

               'make sure we have a well formed instruction
               'small repeat message
               If strInstruction Like "*S##" Then
                  'find the start of message number
                  iPos = InStr(strInstruction, "S")

                  'strip out the instruction letter designator and keep the message number
                  strInstruction = Mid(strInstruction, iPos + 1)

                  'make sure we have a message designator in proper format
                  If Len(strInstruction) = 2 Then
                     'convert the digits to a message index and make sure it is in range
                     i = CInt(Val(strInstruction) - 1)
                     ' Wire numbers are 1-based, 01 to 10, and only indexes 0 to 9 are sent. "S00"
                     ' gives -1 and "S11" gives 10; both are ignored but still use up the command.
                     ' The length check above drops an instruction with an earlier S: "SS01"
                     ' leaves "S01", which is three characters long.
                     Select Case i
                        Case 0 To 9
                           SendMessage(CShort(i))
                        Case Else
                     End Select
                  End If

                  Exit Sub
               End If


               'make sure we have a well formed instruction
               'large repeat message
               If strInstruction Like "*R##" Then
                     ' R commands are used up but do nothing while repeat is disabled.
                     If RepeatEnabled Then
                  'find the start of message number
                  iPos = InStr(strInstruction, "R")

                  'strip out the instruction letter designator and keep the message number
                  strInstruction = Mid(strInstruction, iPos + 1)

                  'make sure we have a message designator in proper format
                  If Len(strInstruction) = 2 Then
                     'convert the digits to a message index and make sure it is in range
                     i = CInt(Val(strInstruction) - 1)
                     Select Case i
                        Case 0 To 9
                                    RepeatMessage(CShort(i))
                        Case Else
                     End Select
                  End If
                     End If

                  Exit Sub
               End If

         ' STOP may appear anywhere in the instruction. It only acts while a message is playing,
         ' and it also ends any repeat loop.
         If strInstruction Like "*STOP*" Then
            If CurrentMessage <> NO_MESSAGE Then
               'kill this message
               AbortMessage()

               'cancel repeat on this message
               RepeatActive = False
            End If
         End If

         End If

      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Keys and plays one message over and over, waiting RepeatDelay between plays, until something
   ''' clears RepeatActive: Escape, the same button or function key, or a STOP command. Each pass
   ''' rebuilds the audio buffer from the WAV file.
   ''' </summary>
   Private Sub RepeatMessage(ByVal MsgNr As Short)
      'if requested, repeatedly sends message accounting for any PTT delay
      Try
         'make sure a profile is selected
         If ActiveProfile = "" Then
            MsgBox("You must select a profile before trying to send a message!", _
               MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "NO PROFILE")
            Exit Sub
         End If

         'only process if no message is playing
         If CurrentMessage <> NO_MESSAGE Then Exit Sub

         ' Claimed before the loop, so every other send request is turned away until the loop ends
         ' and resets this to NO_MESSAGE.
         CurrentMessage = MsgNr

         'set repeat state
         RepeatActive = True

         'loop sending the message until it's time to quit

         Do While RepeatActive
            '----------------------
            'play requested message
            '----------------------

            'set up PTT
            PTT(MsgNr) = True

            'make sure no other buffer is active
            If Not (TxAudioBuffer Is Nothing) Then TxAudioBuffer.Dispose()
            ' The previous buffer is released before a new one is built for each pass.
            TxAudioBuffer = Nothing

            'set up buffer description
            Dim BufferDesc As DirectSound.BufferDescription = New DirectSound.BufferDescription
            With BufferDesc
               .ControlFrequency = False
               .ControlPan = False
               .ControlVolume = True
               ' GlobalFocus keeps the buffer audible while another application has focus, so
               ' messages still go out when the keyer is in the background.
               .GlobalFocus = True
               .StickyFocus = False
            End With

            'set up for primary audio device
            'send message
            TxAudioBuffer = New DirectSound.SecondaryBuffer(CurrentProfile.Messages(MsgNr).WAVfile, BufferDesc, TxAudioDevice)
            ' DirectSound volume is in hundredths of a decibel, with 0 as full level and negative
            ' values attenuating. The setting is therefore in dB: -10 gives -1000, which is 10 dB
            ' down.
            TxAudioBuffer.Volume = 100 * TxAudioVolume

            'start playback
            TxAudioBuffer.Play(0, DirectSound.BufferPlayFlags.Default)

            If MonitorOn Then
               'clean up old buffer
               If Not (MonitorBuffer Is Nothing) Then MonitorBuffer.Dispose()
               MonitorBuffer = Nothing

               'send message
               BufferDesc = New DirectSound.BufferDescription
               With BufferDesc
                  .ControlFrequency = False
                  .ControlPan = False
                  .ControlVolume = True
                  .GlobalFocus = True
                  .StickyFocus = False
               End With

               'try to load and play requested wav file on the monitor audio buffers
               MonitorBuffer = New DirectSound.SecondaryBuffer(CurrentProfile.Messages(MsgNr).WAVfile, BufferDesc, MonitorDevice)
               MonitorBuffer.Volume = 100 * MonitorVolume

               'start playback
               MonitorBuffer.Play(0, DirectSound.BufferPlayFlags.Default)
            End If


            ' Same nested-event wait as in SendMessage. RepeatActive is checked only after
            ' playback and the repeat delay have both finished.
            Do While TxAudioBuffer.Status.Playing
               'let the Windows API get some CPU time
               Application.DoEvents()
            Loop

            '-------------------------------------------------
            ' clean up after playing an audible message
            '-------------------------------------------------
            'turn off PTT
            PTT(MsgNr) = False

            'process remaining repeat delay
            TimeDelay(RepeatDelay, True)

            'check to see if we want to keep playing this message
         Loop

         'clean up after playing a repeat message
         CurrentMessage = NO_MESSAGE

      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Same contract with DisplayRepeatStatus: the four values here must match what it writes.
   ''' </summary>
   Private Function RepeatStatusOkay() As Boolean
      'check to see if we are looking at current repeat button status
      If RepeatEnabled Then
         If tsbtnRepeat.Tag <> "repeat_green" Then Return False
         If tsbtnRepeat.Text <> "Repeat On" Then Return False
         If tsbtnRepeat.BackColor <> Color.PaleGreen Then Return False
         If tsbtnRepeat.ToolTipText <> "Turn off message repeat." Then Return False
      Else
         If tsbtnRepeat.Tag <> "repeat_red" Then Return False
         If tsbtnRepeat.Text <> "Repeat Off" Then Return False
         If tsbtnRepeat.BackColor <> Color.LightPink Then Return False
         If tsbtnRepeat.ToolTipText <> "Turn on message repeat." Then Return False
      End If

      'if we got here, then all was good
      Return True
   End Function

   ''' <summary>
   ''' Sends one message. The file is checked before PTT is keyed, so a missing file never keys the
   ''' transmitter. PTT goes on before the buffer is loaded and played.
   ''' </summary>
   Private Sub SendMessage(ByVal MsgNr As Short)
      'sends message accounting for any PTT delay
      Try

         'make sure a profile is selected
         If ActiveProfile = "" Then
            MsgBox("You must select a profile before trying to send a message!", _
               MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "NO PROFILE")
            Exit Sub
         End If

         'only process if no message is playing
         If CurrentMessage <> NO_MESSAGE Then Exit Sub

         'make sure message file exists before we continue
         If Not File.Exists(CurrentProfile.Messages(MsgNr).WAVfile) Then
            'display error and return
            MsgBox("The message file """ & CurrentProfile.Messages(MsgNr).WAVfile & """ cannot be found.", _
               MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "FILE NOT FOUND!")
            Exit Sub
         End If

         '-------------------------------------
         ' play requested message
         '-------------------------------------

         'set up PTT
         PTT(MsgNr) = True
         CurrentMessage = MsgNr

         'make sure no other buffer is active
         If Not (TxAudioBuffer Is Nothing) Then TxAudioBuffer.Dispose()
         TxAudioBuffer = Nothing

         'set up buffer description
         Dim BufferDesc As DirectSound.BufferDescription = New DirectSound.BufferDescription
         With BufferDesc
            .ControlFrequency = False
            .ControlPan = False
            .ControlVolume = True
            .GlobalFocus = True
            .StickyFocus = False
         End With

            'set up for primary audio device
            'send message
         TxAudioBuffer = New DirectSound.Buffer(CurrentProfile.Messages(MsgNr).WAVfile, BufferDesc, TxAudioDevice)
         ' Same scaling: the volume setting in dB times 100.
         TxAudioBuffer.Volume = 100 * TxAudioVolume

         'start playback
         TxAudioBuffer.Play(0, BufferPlayFlags.Default)

         If MonitorOn Then
            'clean up old buffer
            If Not (MonitorBuffer Is Nothing) Then MonitorBuffer.Dispose()
            MonitorBuffer = Nothing

            'send message
            BufferDesc = New DirectSound.BufferDescription
            With BufferDesc
               .ControlFrequency = False
               .ControlPan = False
               .ControlVolume = True
               .GlobalFocus = True
               .StickyFocus = False
            End With

            'try to load and play requested wav file on the monitor audio buffers
            MonitorBuffer = New DirectSound.Buffer(CurrentProfile.Messages(MsgNr).WAVfile, BufferDesc, MonitorDevice)
            MonitorBuffer.Volume = 100 * MonitorVolume

            'start playback
            MonitorBuffer.Play(0, BufferPlayFlags.Default)
         End If


         ' Blocks here until playback ends. DoEvents lets key, mouse, serial and timer handlers
         ' run nested inside this loop. An Escape or a second press of the same message calls
         ' AbortMessage, which stops the buffer and so ends this loop. The CurrentMessage check at
         ' the top is what keeps those nested handlers from starting a second message.
         Do While TxAudioBuffer.Status.Playing
            'let the Windows API get some CPU time
            Application.DoEvents()
         Loop

         '-------------------------------------------------
         ' clean up after playing an audible message
         '-------------------------------------------------
         'turn off PTT
         PTT(MsgNr) = False

         'clean up after playing the message
         CurrentMessage = NO_MESSAGE

      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

   ''' <summary>
   ''' Relies on DisplayProfile having set "&lt;not used&gt;" as the text of unused buttons. For the
   ''' playing message, the transmit color wins over the repeat color. PTT is off during the repeat
   ''' delay, so the repeat color shows then.
   ''' </summary>
   Private Sub SetMessageButtonColors()
      'sets up colors byasing on current running state
      Dim ShowColor As Color
      Dim btnName As String
      Dim btn As Button
      Dim i As Short

      For i = 0 To 9
         'find the proper button
         btnName = "btnMessage" & CStr(i)
         btn = CType(Me.Controls(btnName), Button)

         'set the button color
         If btn.Text = "<not used>" Then
            ShowColor = UNUSED_COLOR
         Else
            If i <> CurrentMessage Then
               ShowColor = IDLE_COLOR
            Else
               If PTTactive Then
                  ShowColor = TRANSMIT_COLOR
               ElseIf RepeatActive Then
                  ShowColor = REPEAT_COLOR
               Else
                  ShowColor = IDLE_COLOR
               End If
            End If
         End If

         btn.BackColor = ShowColor
      Next i
   End Sub


   ''' <summary>
   ''' Builds the toolstrip in code. Item names must match the strings tsMain_ItemClicked switches
   ''' on, because it dispatches on Name. Right-aligned items stack from the right edge in the order
   ''' added, so Exit ends up rightmost.
   ''' </summary>
   Private Sub SetupToolStrip()
      'sets up our toolstrip
      Try
         Dim StatusLabel As String
         Dim RepeatImage As Image
         Dim ButtonColor As Color
         Dim ToolTipText As String

         'add labels and buttons to toolstrip
         tslblProfile = New ToolStripLabel("Profile:")
         tslblProfile.Name = "tslblProfile"

         'add a combo box
         tscomboProfile = New ToolStripComboBox
         tscomboProfile.Name = "tscomboProfile"
         With tscomboProfile
            .ToolTipText = "Select profile"
            .ComboBox.Items.Clear()
            ' Handlers are attached here because the combo is created in code rather than in the
            ' designer.
            AddHandler .SelectedIndexChanged, AddressOf tscomboProfile_SelectedIndexChanged
            AddHandler .KeyPress, AddressOf tscomboProfile_KeyPress
         End With

         ' create EDIT PROFILES button
         Me.tsbtnEditProfiles = New System.Windows.Forms.ToolStripButton
         Me.tsbtnEditProfiles.Name = "tsbtnEditProfiles"
         Me.tsbtnEditProfiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
         Me.tsbtnEditProfiles.Image = My.Resources.pencil_orange
         Me.tsbtnEditProfiles.Text = "Edit Profiles"
         Me.tsbtnEditProfiles.ToolTipText = "Edit profiles."

         '------------------------------------------

         'add separator
         Dim tsRepeatSeparator As ToolStripSeparator
         tsRepeatSeparator = New ToolStripSeparator

         'set up repeat button
         If RepeatEnabled Then
            RepeatImage = My.Resources.repeat_green
            StatusLabel = "Repeat On"
            ButtonColor = Color.PaleGreen
            ToolTipText = "Turn message repeat off."
         Else
            RepeatImage = My.Resources.repeat_red
            StatusLabel = "Repeat Off"
            ButtonColor = Color.LightPink
            ToolTipText = "Turn message repeat on."
         End If

         tsbtnRepeat = New ToolStripButton
         With tsbtnRepeat
            .Name = "tsbtnRepeat"
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .Image = RepeatImage
            .Text = StatusLabel
            .BackColor = ButtonColor
            .ToolTipText = ToolTipText
         End With

         ' Add a ToolStripNumericUpDown control to the ToolStrip
         tsudRepeatDelay = New ToolStripNumericUpDown
         With tsudRepeatDelay
            ' The handler is attached before Value is set, so setting Value fires ValueChanged;
            ' IsStartup makes the handler ignore it.
            AddHandler .ValueChanged, AddressOf tsudRepeatDelay_ValueChanged
            .Name = "tsudRepeatDelay"
            .Minimum = 0
            .Maximum = 60
            .Value = RepeatDelay
            .ToolTipText = "Set message repeat delay in seconds"
         End With

         'setup monitor button
         Dim tsMonitorSeparator As ToolStripSeparator
         tsMonitorSeparator = New ToolStripSeparator

         'set up monitor button
         If MonitorOn Then
            RepeatImage = My.Resources.speaker_green
            StatusLabel = "Monitor On"
            ButtonColor = Color.PaleGreen
            ToolTipText = "Turn message monitor off."
         Else
            RepeatImage = My.Resources.repeat_red
            StatusLabel = "Monitor Off"
            ButtonColor = Color.LightPink
            ToolTipText = "Turn message monitor on."
         End If

         tsbtnMonitor = New ToolStripButton
         With tsbtnMonitor
            .Name = "tsbtnMonitor"
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .Image = RepeatImage
            .Text = StatusLabel
            .BackColor = ButtonColor
            .ToolTipText = ToolTipText
         End With

         'add one more separator
         Dim tsSetupSeparator As ToolStripSeparator
         tsSetupSeparator = New ToolStripSeparator

         'create SETUP HARDWARE button
         Me.tsbtnSetupHardware = New System.Windows.Forms.ToolStripButton
         Me.tsbtnSetupHardware.Name = "tsbtnSetupHardware"
         Me.tsbtnSetupHardware.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
         Me.tsbtnSetupHardware.Image = My.Resources.tools_orange
         Me.tsbtnSetupHardware.Text = "Setup Hardware"
         Me.tsbtnSetupHardware.ToolTipText = "Setup hardware."


         'add HELP button (right justified)
         Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton
         Me.tsbtnHelp.Name = "tsbtnHelp"
         Me.tsbtnHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
         Me.tsbtnHelp.Image = My.Resources.help_olive
         Me.tsbtnHelp.Text = "Help"
         Me.tsbtnHelp.ToolTipText = "Display on-screen help."
         Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right

         'add ABOUT button (right justified)
         Me.tsbtnAbout = New System.Windows.Forms.ToolStripButton
         Me.tsbtnAbout.Name = "tsbtnAbout"
         Me.tsbtnAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
         Me.tsbtnAbout.Image = My.Resources.info_blue
         Me.tsbtnAbout.Text = "About"
         Me.tsbtnAbout.ToolTipText = "Display program information."
         Me.tsbtnAbout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right

         'add minimize button (right justified)
         Me.tsbtnMinimize = New System.Windows.Forms.ToolStripButton
         Me.tsbtnMinimize.Name = "tsbtnMinimize"
         Me.tsbtnMinimize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
         Me.tsbtnMinimize.Image = My.Resources.minimize_gray
         Me.tsbtnMinimize.Text = "Minimize"
         Me.tsbtnMinimize.ToolTipText = "Minimize window."
         Me.tsbtnMinimize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right

         'add exit button (right justified)
         Me.tsbtnExit = New System.Windows.Forms.ToolStripButton
         Me.tsbtnExit.Name = "tsbtnExit"
         Me.tsbtnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
         Me.tsbtnExit.Image = My.Resources.exit_red
         Me.tsbtnExit.Text = "Exit Program"
         Me.tsbtnExit.ToolTipText = "Exit program."
         Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right

         '--------------------------------
         ' toolstrip invalid data controls
         '--------------------------------
         'status panel separator
         Me.tsStatusSeparator = New System.Windows.Forms.ToolStripSeparator
         Me.tsStatusSeparator.Name = "tsStatusSeparator"

         'status panel
         Me.tslblStatus = New System.Windows.Forms.ToolStripLabel("Setup Error!")
         Me.tslblStatus.Name = "tslblStatus"
         Me.tslblStatus.BackColor = Color.Red
         Me.tslblStatus.ForeColor = Color.Yellow
         Me.tslblStatus.Font = New Font(tslblStatus.Font, FontStyle.Bold)


         '-------------------------------
         ' add all the tool strip controls
         '-------------------------------

         Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblProfile, tscomboProfile, Me.tsbtnEditProfiles, _
            tsRepeatSeparator, _
            Me.tsbtnRepeat, Me.tsudRepeatDelay, _
            tsMonitorSeparator, Me.tsbtnMonitor, tsSetupSeparator, _
            Me.tsbtnSetupHardware, Me.tsStatusSeparator, _
            Me.tslblStatus, _
            Me.tsbtnExit, Me.tsbtnMinimize, Me.tsbtnAbout, _
            Me.tsbtnHelp})
         Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
      Catch ex As Exception
         LogException(ex, True)
         End
      End Try
   End Sub

End Class
