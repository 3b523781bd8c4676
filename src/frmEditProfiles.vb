' Lets the user create, edit, save and delete voice-keyer profiles, each holding ten message slots
' with a button label, description, WAV file and optional modem-status-line trigger. Choosing an
' entry in the profile combo either starts a blank "<untitled>" profile or loads a named one into
' EditProfile. EditMessage then tracks the selected slot, and its ButtonNr tells every text-box
' handler which EditProfile.Messages element to write into. Saving or deleting writes through the
' profile routines, reloads ProfileList, rebuilds the combo and clears the editor. Closing the
' form stores its position and saves the setup XML.
Imports DSOUND = Microsoft.DirectX.DirectSound
Public Class frmEditProfiles

    ''' <summary>
    ''' Holds the whole profile being edited; the control handlers write into its Messages elements,
    ''' and SaveProfile writes it out.
    ''' </summary>
    Private EditProfile As strucProfile    'working area for editing profiles
    ''' <summary>
    ''' Holds the currently selected message slot; its ButtonNr (0 to 9) picks which
    ''' EditProfile.Messages element the text boxes and trigger combo update.
    ''' </summary>
    Private EditMessage As strucMessage    'working area for editing profiles

#Region " FORM PROCEDURES"

    ''' <summary>
    ''' Runs on every close, including the exit button, so the window position and audio setup are
    ''' always written back; a failed save only warns and does not cancel the close.
    ''' </summary>
    Private Sub frmEditProfiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Try

            Dim strError As String = ""

            'SET GLOBAL VARIABLES
            modVoiceKeyer.EditProfilesPosition = Me.Location

            'SAVE AUDIO SETTINGS DATA
            If Not SaveXMLdata(strSetupFile, dsSetup, strError) Then
                Call MsgBox("Error saving setup data!" & vbCrLf & vbCrLf & _
                            "ERROR:  " & strError, MsgBoxStyle.DefaultButton1 + _
                            MsgBoxStyle.Exclamation, _
                            "ERROR SAVING SETUP DATA!")
            End If

        Catch ex As Exception
            ' With True passed to LogException, End then stops the whole application, so any
            ' unexpected error here ends the program rather than returning to the form.
            Call LogException(ex, True)
            End
        End Try

    End Sub

    Private Sub frmEditProfiles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try

            Me.Location = modVoiceKeyer.EditProfilesPosition

            ' The item order must stay None, CTS, DSR because DisplayCurrentMessage maps those
            ' strings to indexes 0, 1 and 2.
            Me.cboHardwareTrigger.Items.Clear()
            Me.cboHardwareTrigger.Items.Add("None")
            Me.cboHardwareTrigger.Items.Add("CTS")
            Me.cboHardwareTrigger.Items.Add("DSR")

            ' LoadProfileList then rebuilds the selection combo and hides the message controls
            ' until a profile is chosen.
            Call EditProfile.Initialize()    'initialize the profile array
            Call LoadProfileList()

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

#End Region

#Region " SELECT PROFILE"

    ''' <summary>
    ''' Blocking typing keeps cboSelectProfile.Text always equal to a list entry, which the handlers
    ''' below rely on when passing it to GetProfile and DeleteProfile.
    ''' </summary>
    Private Sub cboSelectProfile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSelectProfile.KeyPress

        e.Handled = True    'disable key presses on the combo box

    End Sub

    ''' <summary>
    ''' Index 0 is the "&lt;Add New Profile&gt;" entry added by LoadProfileList, so saved profiles
    ''' start at index 1.
    ''' </summary>
    Private Sub cboSelectProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelectProfile.SelectedIndexChanged

        Try

            Dim strError As String = "" 'error message

            Select Case cboSelectProfile.SelectedIndex
                ' Reached when the selection is cleared in code (after save, discard or list
                ' rebuild); the editor is blanked and hidden rather than shown.
                Case -1    'first call... initialize
                    Call EditProfile.Initialize()
                    EditProfile.Name = ""

                    'NEW PROFILE
                    EditMessage = EditProfile.Messages(0)    'initialize the current message record

                    'DISPLAY PROFILE AND MESSAGE DATA
                    Call DisplayCurrentProfile()
                    Call DisplayCurrentMessage()

                    EnableMessages = False

                ' A new profile starts from Initialize with the placeholder name, which the user
                ' is expected to overwrite in txtProfileName.
                Case 0    'selected <Add new profile> option

                    'NEW PROFILE
                    Call EditProfile.Initialize()

                    EditProfile.Name = "<untitled>"
                    EditMessage = EditProfile.Messages(0)    'initialize the current message record

                    'DISPLAY PROFILE AND MESSAGE DATA
                    Call DisplayCurrentProfile()
                    Call DisplayCurrentMessage()

                    EnableMessages = True

                ' If GetProfile fails the user is warned but the editor is still shown and enabled
                ' with whatever EditProfile then holds.
                Case Else 'selected existing profile name

                    'LOAD PROFILE FROM DISK
                    If Not GetProfile(cboSelectProfile.Text, EditProfile, strError) Then
                        Call MsgBox(cboSelectProfile.Text & " -- Error getting profile data from database!" & vbCrLf & vbCrLf & _
                                    "ERROR:  " & strError, MsgBoxStyle.DefaultButton1 + _
                                    MsgBoxStyle.Exclamation, _
                                    "ERROR GETTING PROFILE!")
                    End If

                    EditMessage = EditProfile.Messages(0)    'select the first message

                    'DISPLAY PROFILE AND MESSAGE DATA
                    Call DisplayCurrentProfile()
                    Call DisplayCurrentMessage()

                    EnableMessages = True

            End Select

            'DISPLAY PROFILE AND MESSAGE DATA
            Call DisplayCurrentProfile()
            Call DisplayCurrentMessage()

        Catch ex As Exception
            Call LogException(ex, True)
        End Try

    End Sub

#End Region

#Region " PROFILE INFORMATION"

    ''' <summary>
    ''' Also fires when DisplayCurrentProfile sets the text, so loading a profile writes its own
    ''' name back unchanged.
    ''' </summary>
    Private Sub txtProfileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProfileName.TextChanged

        'SET PROFILE NAME
        EditProfile.Name = txtProfileName.Text

    End Sub

#End Region

#Region "MESSAGE INFORMATION"

    ''' <summary>
    ''' All ten message buttons share this handler; the slot number comes from the control name, so
    ''' the buttons must keep the "btnMessageNN" naming.
    ''' </summary>
    Private Sub btnMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMessage10.Click, btnMessage09.Click, btnMessage08.Click, btnMessage07.Click, btnMessage06.Click, btnMessage05.Click, btnMessage04.Click, btnMessage03.Click, btnMessage02.Click, btnMessage01.Click

        Try

            Dim strButtonName As String
            Dim strButtonNr As String
            Dim bytButtonNr As Byte

            strButtonName = sender.name        'get name of button (btnMessage0x)
            strButtonNr = Replace(strButtonName, "btnMessage", "") 'get button number
            ' For example "btnMessage07" becomes "07", Val gives 7 and the index is 6;
            ' "btnMessage10" gives index 9.
            bytButtonNr = Val(strButtonNr) - 1                    'get button index 

            'DISPLAY MESSAGE DATA
            EditMessage = EditProfile.Messages(bytButtonNr)
            Call DisplayCurrentMessage()

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Writes straight into the profile slot picked by EditMessage.ButtonNr, so EditMessage must
    ''' already point at the displayed message before the text changes.
    ''' </summary>
    Private Sub txtButtonLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtButtonLabel.TextChanged

        EditProfile.Messages(EditMessage.ButtonNr).ButtonLabel = txtButtonLabel.Text

    End Sub

    Private Sub txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged

        EditProfile.Messages(EditMessage.ButtonNr).Description = txtDescription.Text

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Try   'open dialog to select file

            dlgWAVfile.InitialDirectory = MyInfo.DataPath & "\WAV"
            dlgWAVfile.ShowDialog()
            Me.txtWAVfile.Text = dlgWAVfile.FileName

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Colours the preview button green when the path names an existing file and pink otherwise.
    ''' </summary>
    Private Sub txtWAVfile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWAVfile.TextChanged

        Try

            Dim EnableButtons As Boolean

            ' Dir returns an empty string when no file matches, so both conditions hold only for a
            ' non-blank path that exists on disk.
            EnableButtons = (Len(Trim(txtWAVfile.Text)) > 0) And _
                            (Len(Trim((Dir(txtWAVfile.Text)))) > 0)
            btnPreview.Enabled = EnableButtons
            If EnableButtons Then
                btnPreview.BackColor = Color.PaleGreen
                ' The slot's stored WAV path is updated only when the file exists; typing a
                ' missing path leaves the previous stored value in place.
                EditProfile.Messages(EditMessage.ButtonNr).WAVfile = txtWAVfile.Text
            Else
                btnPreview.BackColor = Color.LightPink
            End If
            Call Me.Refresh()

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub
    ''' <summary>
    ''' Shows or hides the profile-name and message group and enables or disables every message
    ''' editing control together, so nothing can be edited before a profile is chosen.
    ''' </summary>
    Private WriteOnly Property EnableMessages() As Boolean
        Set(ByVal Value As Boolean)
            Try
                Me.grpMessages.Visible = Value
                Me.lblProfileName.Visible = Value
                Me.txtProfileName.Visible = Value
                Me.btnMessage01.Enabled = Value
                Me.btnMessage02.Enabled = Value
                Me.btnMessage03.Enabled = Value
                Me.btnMessage04.Enabled = Value
                Me.btnMessage05.Enabled = Value
                Me.btnMessage06.Enabled = Value
                Me.btnMessage07.Enabled = Value
                Me.btnMessage08.Enabled = Value
                Me.btnMessage09.Enabled = Value
                Me.btnMessage10.Enabled = Value
                Me.txtButtonLabel.Enabled = Value
                Me.txtDescription.Enabled = Value
                Me.txtWAVfile.Enabled = Value
                Me.btnBrowse.Enabled = Value
            Catch ex As Exception
                Call LogException(ex, True)
                End
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Highlights the selected slot's button and fills the message controls from EditProfile,
    ''' reading the data fresh from the profile rather than from the EditMessage copy.
    ''' </summary>
    Private Sub DisplayCurrentMessage()

        Try

            'unhighlight message buttons
            Me.btnMessage01.BackColor = Color.WhiteSmoke
            Me.btnMessage02.BackColor = Color.WhiteSmoke
            Me.btnMessage03.BackColor = Color.WhiteSmoke
            Me.btnMessage04.BackColor = Color.WhiteSmoke
            Me.btnMessage05.BackColor = Color.WhiteSmoke
            Me.btnMessage06.BackColor = Color.WhiteSmoke
            Me.btnMessage07.BackColor = Color.WhiteSmoke
            Me.btnMessage08.BackColor = Color.WhiteSmoke
            Me.btnMessage09.BackColor = Color.WhiteSmoke
            Me.btnMessage10.BackColor = Color.WhiteSmoke

            'highlight current message button
            Select Case EditMessage.ButtonNr
                Case 0
                    Me.btnMessage01.BackColor = Color.LightCyan
                Case 1
                    Me.btnMessage02.BackColor = Color.LightCyan
                Case 2
                    Me.btnMessage03.BackColor = Color.LightCyan
                Case 3
                    Me.btnMessage04.BackColor = Color.LightCyan
                Case 4
                    Me.btnMessage05.BackColor = Color.LightCyan
                Case 5
                    Me.btnMessage06.BackColor = Color.LightCyan
                Case 6
                    Me.btnMessage07.BackColor = Color.LightCyan
                Case 7
                    Me.btnMessage08.BackColor = Color.LightCyan
                Case 8
                    Me.btnMessage09.BackColor = Color.LightCyan
                Case 9
                    Me.btnMessage10.BackColor = Color.LightCyan
            End Select

            'LOAD MESSAGE INFORMATION
            EditMessage = EditProfile.Messages(EditMessage.ButtonNr)
            ' EditMessage is reloaded first because setting these text boxes raises their
            ' TextChanged handlers, which write back into Messages(EditMessage.ButtonNr).
            Me.txtButtonLabel.Text = EditMessage.ButtonLabel
            Me.txtDescription.Text = EditMessage.Description
            ' Setting SelectedIndex to a different value raises
            ' cboHardwareTrigger_SelectedIndexChanged, which re-runs the display routines.
            Select Case EditProfile.Messages(EditMessage.ButtonNr).HardwareTrigger
                Case Is = "None"
                    Me.cboHardwareTrigger.SelectedIndex = 0
                Case Is = "CTS"
                    Me.cboHardwareTrigger.SelectedIndex = 1
                Case Is = "DSR"
                    Me.cboHardwareTrigger.SelectedIndex = 2
                ' Any stored value other than the three known names is shown as "None".
                Case Else
                    Me.cboHardwareTrigger.SelectedIndex = 0
            End Select
            ' Set last; it raises txtWAVfile_TextChanged, which recolours the preview button for
            ' this slot's file.
            Me.txtWAVfile.Text = EditMessage.WAVfile

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

#End Region

#Region " BUTTONS"

    ''' <summary>
    ''' Deletion is refused for an empty selection or the placeholder entry, and needs a Yes in the
    ''' confirmation box.
    ''' </summary>
    Private Sub btnDeleteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteProfile.Click

        Try

            Dim strError As String = ""

            If (cboSelectProfile.Text.Length > 0) And (cboSelectProfile.Text <> "<Add New Profile>") Then

                If MsgBox("Are you certain that you want to delete the profile named """ & cboSelectProfile.Text & """?", _
                          MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "CONFIRM PROFILE DELETE") = MsgBoxResult.Yes Then
                    'Delete the profile!
                    If Not DeleteProfile(cboSelectProfile.Text, strError) Then
                        Throw New System.ApplicationException("Error deleting profile named '" & cboSelectProfile.Text & "'" & vbCrLf & vbCrLf & strError)
                    End If

                    'REFRESH PROFILE LIST
                    If Not LoadProfiles(strProfilesFile, ProfileList, strError) Then
                        Throw New System.ApplicationException(strError)
                    End If
                    ' Rebuilding the combo clears its items, and Initialize empties the working
                    ' profile so the deleted one cannot be saved back by mistake.
                    Call LoadProfileList()
                    Call EditProfile.Initialize()    'the deleted profile is no longer edited
                End If

            End If

        Catch ex As Exception
            Call LogException(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Drops all unsaved edits by clearing the selection and resetting the working profile.
    ''' </summary>
    Private Sub btnDiscardChanges_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDiscardChanges.Click

        Try

            Dim strError As String = "" 'error message

            'RELOAD DATA FROM DATABASE
            If cboSelectProfile.SelectedIndex > -1 Then
                ' Index 0 is the "<Add New Profile>" placeholder, which has nothing to reload.
                If cboSelectProfile.SelectedIndex > 0 AndAlso Not GetProfile(cboSelectProfile.Text, EditProfile, strError) Then
                    Call MsgBox(cboSelectProfile.Text & " -- Error getting profile data from database!" & vbCrLf & vbCrLf & _
                                "ERROR:  " & strError, MsgBoxStyle.DefaultButton1 + _
                                MsgBoxStyle.Exclamation, _
                                "ERROR GETTING PROFILE!")
                End If
                ' Clearing the selection raises cboSelectProfile_SelectedIndexChanged with -1,
                ' which blanks and hides the editor.
                cboSelectProfile.SelectedIndex = -1
            End If

            'DISPLAY PROFILE AND MESSAGE DATA
            Call EditProfile.Initialize()
            Call DisplayCurrentProfile()


        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

    ''' <summary>
    ''' The preview button is enabled only by txtWAVfile_TextChanged once the file exists.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        Try    'Preview WAV file

            'PREVIEW MESSAGE
            Call PreviewMessage(Me.txtWAVfile.Text)

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Plays the WAV file on MonitorDevice and does not return until playback stops; a DirectSound
    ''' error is shown with its error string and code.
    ''' </summary>
    Private Sub PreviewMessage(ByVal WAVfile As String)

        Try

            Dim MyDescr As DSOUND.BufferDescription

            'init
            If Not MonitorBuffer Is Nothing Then
                ' Only one preview buffer is kept; the previous one is disposed before a new one
                ' is built.
                Call MonitorBuffer.Dispose()
            End If
            MonitorBuffer = Nothing
            MyDescr = New DSOUND.BufferDescription

            ' Only volume control is requested; GlobalFocus keeps the buffer audible even when
            ' another application has focus.
            MyDescr.ControlFrequency = False
            MyDescr.ControlPan = False
            MyDescr.ControlVolume = True
            MyDescr.GlobalFocus = True
            MyDescr.StickyFocus = False

            'play message
            MonitorBuffer = New DSOUND.SecondaryBuffer(WAVfile, MyDescr, MonitorDevice)
            ' DirectSound volume is in hundredths of a decibel, so a MonitorVolume of -20 gives
            ' -2000, i.e. 20 dB of attenuation.
            MonitorBuffer.Volume = 100 * MonitorVolume
            Call MonitorBuffer.Play(0, DSOUND.BufferPlayFlags.Default)

            ' DoEvents keeps the window responsive while this loop waits for the buffer to finish.
            Do Until (Not MonitorBuffer.Status.Playing)
                System.Windows.Forms.Application.DoEvents()
            Loop

        Catch ex As DSOUND.SoundException
            Call MsgBox(ex.ErrorString & vbCrLf & vbCrLf & CStr(ex.ErrorCode), MsgBoxStyle.DefaultButton1 + _
                  MsgBoxStyle.Critical, "DirectSound Error!")
        Catch ex As Exception
            Call LogException(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the working profile, reloads the profile list from strProfilesFile and rebuilds the
    ''' combo; on success the editor is cleared.
    ''' </summary>
    Private Sub btnSaveProfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSaveProfile.Click

        Try

            Dim strError As String = ""

            'SAVE PROFILE TO DISK
            If Not SaveProfile(EditProfile, strError) Then
                Throw New System.ApplicationException(strError)
            End If

            'REFRESH PROFILE LIST
            If Not LoadProfiles(strProfilesFile, ProfileList, strError) Then
                Throw New System.ApplicationException(strError)
            End If
            Call LoadProfileList()

        Catch ex As Exception
            Call MsgBox("Error saving profile!" & vbCrLf & vbCrLf & _
                        "ERROR:  " & ex.Message, MsgBoxStyle.DefaultButton1 + _
                        MsgBoxStyle.Exclamation, _
                        "ERROR SAVING PROFILE!")
            Exit Sub    'keep the edits so the save can be tried again
        End Try

        'DISPLAY DATA
        cboSelectProfile.SelectedIndex = -1
        ' Clearing the selection blanks and hides the editor, and Initialize then resets the
        ' working profile ready for the next selection.
        Call EditProfile.Initialize()
        Call DisplayCurrentProfile()

    End Sub

    Private Sub cmdExitProfileEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExitProfileEditor.Click

        ' The form has no control box, so this is its only close: Close raises FormClosing, which
        ' saves the position and setup data.
        Me.Close()

    End Sub

#End Region

#Region " SPECIAL FEATURES "

    ''' <summary>
    ''' Shows the profile name and then the current message; callers use it whenever EditProfile has
    ''' been replaced or reset.
    ''' </summary>
    Private Sub DisplayCurrentProfile()

        Try

            Me.txtProfileName.Text = EditProfile.Name    'set profile name

            'DISPLAY THE MESSAGE
            Call Me.DisplayCurrentMessage()

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

    ''' <summary>
    ''' The placeholder goes first so its index is 0; with no ProfileList only the placeholder is
    ''' listed.
    ''' </summary>
    Private Sub LoadProfileList()

        Try

            Dim x As Integer

            Me.cboSelectProfile.Items.Clear()    'clear pre-existing list
            Me.cboSelectProfile.Items.Add("<Add New Profile>")
            If Not IsNothing(ProfileList) Then
                For x = 0 To UBound(ProfileList)
                    Me.cboSelectProfile.Items.Add(ProfileList(x))
                Next x
            End If
            ' Editing controls stay hidden until the user picks an entry in the rebuilt list.
            EnableMessages = False

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Blocking typing keeps cboHardwareTrigger.Text one of None, CTS or DSR.
    ''' </summary>
    Private Sub cboHardwareTrigger_KeyPress(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                            Handles cboHardwareTrigger.KeyPress

        e.Handled = True    'disable key presses on the combo box

    End Sub

    ''' <summary>
    ''' Assigns a modem status line to the current slot while keeping each line, other than None,
    ''' used by at most one message in the profile.
    ''' </summary>
    Private Sub cboHardwareTrigger_SelectedIndexChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) _
                                                        Handles cboHardwareTrigger.SelectedIndexChanged

        Try

            ' This only changes the EditMessage copy; the value reaches the profile further down,
            ' after the duplicate check.
            Me.EditMessage.HardwareTrigger = Me.cboHardwareTrigger.Text

            If Me.cboHardwareTrigger.Text <> "None" Then

                'check to see if the selected modem status line is already in use by another message
                Dim msg As Short

                ' The loop counts 1 to 10 so the warning can name the message by its button
                ' number, while msg - 1 indexes the array.
                For msg = 1 To 10
                    If EditProfile.Messages(msg - 1).ButtonNr <> EditMessage.ButtonNr Then
                        If EditProfile.Messages(msg - 1).HardwareTrigger = EditMessage.HardwareTrigger Then
                            Call MsgBox("WARNING: Modem status line " & EditMessage.HardwareTrigger & _
                                        " is already in use by Message #" & Trim(Str(msg)) & "." & vbCrLf & vbCrLf & _
                                        "Select a different modem status line.", MsgBoxStyle.DefaultButton1 + _
                                MsgBoxStyle.Exclamation, _
                                "ALREADY IN USE!")
                            ' The redisplay below then sets the combo to index 0, which raises
                            ' this handler again with "None" and skips the check.
                            EditMessage.HardwareTrigger = "None"
                            Exit For
                        End If
                    End If
                Next msg
            End If

            ' The checked value, possibly reset to None, is written to the slot, and the redisplay
            ' syncs the combo with it.
            EditProfile.Messages(EditMessage.ButtonNr).HardwareTrigger = EditMessage.HardwareTrigger

            'DISPLAY MESSAGE
            Call DisplayCurrentProfile()
            Call DisplayCurrentMessage()

        Catch ex As Exception
            Call LogException(ex, True)
            End
        End Try

    End Sub

End Class
