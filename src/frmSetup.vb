''' <summary>
''' Save copies the New* fields rather than reading the controls. Those fields are filled only by
''' the change handlers, which fire when Load sets each control. A control set to the value it
''' already holds raises no event, so its field keeps its default.
''' </summary>
Public Class frmSetup
    'This form handles the hardware setup that rarely changes
    Dim NewTXSoundCard As String
    Dim NewMonitorSoundCard As String
    Dim NewPTTport As String
    Dim NewTriggerPort As String
    Dim NewDTR As Boolean
    Dim NewRTS As Boolean
    Dim NewUseKeys As Boolean
    Dim NewAlwaysOnTop As Boolean
    Dim NewHideButtons As Boolean
    Dim NewPTTDropDelay As UInt16
    Dim NewPTTDropDelayOn As Boolean

    'On close, save the position of the form
    Private Sub frmSetup_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The position is stored before the save below so that the save includes it.
            SetupHardwarePosition = Me.Location
            Dim xmlError As String = ""
            If SaveXMLdata(strSetupFile, dsSetup, xmlError) = False Then
                MsgBox("Error saving setup data!" & vbCrLf & vbCrLf & "ERROR:  " & xmlError, MsgBoxStyle.Critical, "SETUP DATA ERROR!")
            End If
        Catch ex As Exception
            ' End stops the whole application, not just this dialog.
            LogException(ex, True)
            End
        End Try
    End Sub

    'Statup the set up dialog
    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim newPort As String
        Dim newTrig As String
        Try
            'Set up dialog form for previous coordinates
            Me.Location = SetupHardwarePosition

            'Load the soundcard list
            cboTxAudioSoundCard.Items.Clear()
            cboMonitorSoundCard.Items.Clear()
            'always allow a none selection
            cboTxAudioSoundCard.Items.Add("")
            cboMonitorSoundCard.Items.Add("")
            For i = 0 To (DeviceList.Count - 1)
                cboTxAudioSoundCard.Items.Add(DeviceList.Item(i).Description)
                cboMonitorSoundCard.Items.Add(DeviceList.Item(i).Description)
            Next

            'load the comm port list
            cboPTTport.Items.Clear()
            ' "None" is stored as literal text and matched against PTTport on the next Load.
            cboPTTport.Items.Add("None")
            ' Port names are read on every Load, so the list reflects the ports present when the
            ' dialog opens.
            For Each newPort In My.Computer.Ports.SerialPortNames
                cboPTTport.Items.Add(newPort)
            Next

            'Load valid comm port list
            cboTriggerPort.Items.Clear()
            cboTriggerPort.Items.Add("None")
            ' "PTT Port" is stored as literal text in TriggerPort, in the same way as a real port
            ' name.
            cboTriggerPort.Items.Add("PTT Port")
            For Each newTrig In My.Computer.Ports.SerialPortNames
                cboTriggerPort.Items.Add(newTrig)
            Next

            'Start with a zero length (ie None) entrty in the receive sound card combo box and set it to this
            cboTxAudioSoundCard.SelectedIndex = 0
            cboMonitorSoundCard.SelectedIndex = 0

            'find the selected combos
            For i = 0 To (DeviceList.Count - 1)
                If DeviceList.Item(i).Description = TXAudioDeviceName Then
                    ' Combo index 0 is the blank entry, so DeviceList item i sits at combo index i
                    ' + 1, e.g. device 2 is combo item 3.
                    cboTxAudioSoundCard.SelectedIndex = i + 1
                End If
                If DeviceList.Item(i).Description = MonitorDeviceName Then
                    cboMonitorSoundCard.SelectedIndex = i + 1
                End If
            Next i

            'Transmit Volume
            tbarTxAudioVolume.Value = TxAudioVolume
            ' Scroll fires only when the user moves the bar, so the text box is set here by hand.
            ' Str gives "-20" for -20 and " 0" for 0. Save reads it back with Val.
            txtTxAudioVolume.Text = Str(TxAudioVolume)


            'Receive Volume
            tbarMonitorVolume.Value = MonitorVolume
            txtMonitorVolume.Text = Str(MonitorVolume)

            'Find the comb box selections
            ' If PTTport matches no item, nothing is selected and Save keeps the stored port.
            NewPTTport = PTTport
            For i = 0 To (cboPTTport.Items.Count - 1)
                If cboPTTport.Items.Item(i).ToString = PTTport Then
                    cboPTTport.SelectedIndex = i
                    Exit For
                End If
            Next i

            'set the DTR
            If UseDTRforPTT = True Then
                chkDTR.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkDTR.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            'set the RTS
            If UseRTSforPTT = True Then
                chkRTS.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkRTS.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            'set the PTT Drop Delay
            If PTTDropDelayOn = True Then
                chkPTTDropDelayOn.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkPTTDropDelayOn.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            'set the function keys
            If UseFunctionKeys = True Then
                chkEnableKeyboard.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkEnableKeyboard.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            'Set the Always on Top Checkbox
            If AlwaysOnTop = True Then
                chkAlwaysOnTop.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkAlwaysOnTop.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            'Set the Hide Record Buttons not in use
            If HideButtons = True Then
                chkHideButtons.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkHideButtons.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            'Find the Trigger Port setting
            ' If TriggerPort matches no item, nothing is selected and Save keeps the stored port.
            NewTriggerPort = TriggerPort
            For i = 0 To (cboTriggerPort.Items.Count - 1)
                If cboTriggerPort.Items.Item(i).ToString = TriggerPort Then
                    cboTriggerPort.SelectedIndex = i
                    Exit For
                End If
            Next i

            'set the drop delay
            updnPTTDropDelay.Value = PTTDropDelay
        Catch ex As Exception
            LogException(ex, True)
            End
        End Try
    End Sub

    'no editing in this combo box
    Private Sub cboPTTport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPTTport.KeyPress
        ' Blocking typed keys keeps Text equal to one of the list items, which the
        ' SelectedIndexChanged handlers copy.
        e.Handled = True
    End Sub

    Private Sub cboPTTport_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPTTport.SelectedIndexChanged
        If cboPTTport.Text = "None" Then
            NewPTTport = "None"
        Else
            NewPTTport = cboPTTport.Text
        End If
    End Sub

    'no editing in this combo box
    Private Sub cboMonitorSoundCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMonitorSoundCard.KeyPress
        e.Handled = True
    End Sub

    'A new sound card has been selected for monitoring
    Private Sub cboMonitorSoundCard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonitorSoundCard.SelectedIndexChanged
        NewMonitorSoundCard = cboMonitorSoundCard.SelectedItem.ToString
    End Sub

    'no editing in this combo box
    Private Sub cboTriggerPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTriggerPort.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboTriggerPort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTriggerPort.SelectedIndexChanged
        If cboTriggerPort.Text = "None" Then
            NewTriggerPort = "None"
        Else
            NewTriggerPort = cboTriggerPort.Text
        End If
    End Sub

    'no editing in this combo box
    Private Sub cboTxAudioSoundCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTxAudioSoundCard.KeyPress
        e.Handled = True
    End Sub

    'A new sound card has been selected for transmitting
    Private Sub cboTxAudioSoundCard_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTxAudioSoundCard.SelectedIndexChanged
        NewTXSoundCard = cboTxAudioSoundCard.SelectedItem.ToString
    End Sub

    'Check the state of the always on top
    Private Sub chkAlwaysOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlwaysOnTop.CheckedChanged
        NewAlwaysOnTop = chkAlwaysOnTop.Checked
    End Sub

    'Check whether may or may not use the DTR for PTT
    Private Sub chkDTR_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDTR.CheckedChanged
        NewDTR = chkDTR.Checked
    End Sub

    'Check whether we may or may not use the keyboard
    Private Sub chkEnableKeyboard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableKeyboard.CheckedChanged
        NewUseKeys = chkEnableKeyboard.Checked
    End Sub

    'Check whether we may or may not use the PTT drop delay
    Private Sub chkPTTDropDelayOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPTTDropDelayOn.CheckedChanged
        NewPTTDropDelayOn = chkPTTDropDelayOn.Checked
    End Sub

    'Decide wether to display buttons not used
    Private Sub chkHideButtons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideButtons.CheckedChanged
        NewHideButtons = chkHideButtons.Checked
    End Sub


    'Should we use the RTS for PTT
    Private Sub chkRTS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRTS.CheckedChanged
        NewRTS = chkRTS.Checked
    End Sub

    'Reload original setup data and shut down
    Private Sub btnDiscard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDiscard.Click
        Try
            Dim xmlError As String
            xmlError = ""
            If LoadXMLdata(strSetupFile, dsSetup, Nothing, xmlError) = False Then
                Throw New System.ApplicationException(xmlError)
            End If
        Catch ex As Exception
            MsgBox("Error loading setup data!" & vbCrLf & vbCrLf & "ERROR:  " & ex.Message, MsgBoxStyle.Exclamation, "ERROR SAVING SETUP DATA!")
        End Try
        ' Close runs FormClosing, which writes dsSetup back to the settings file, so the data just
        ' reloaded is saved again along with the dialog position.
        Me.Close()
    End Sub

    'Save new setup data entered in the form
    Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.Click
        Try
            'Set the new sound card name for transmitting
            TXAudioDeviceName = NewTXSoundCard

            'Set the TxAudioVolume
            TxAudioVolume = CInt(Val(txtTxAudioVolume.Text))

            'Set the new monitor sound card
            MonitorDeviceName = NewMonitorSoundCard

            'Set the MonitorVolume
            MonitorVolume = CInt(Val(txtMonitorVolume.Text))

            'set PTT port
            PTTport = NewPTTport

            'set the DTR
            If NewDTR = True Then
                UseDTRforPTT = True
            Else
                UseDTRforPTT = False
            End If

            'set the RTS
            If NewRTS = True Then
                UseRTSforPTT = True
            Else
                UseRTSforPTT = False
            End If

            'set the keyboard
            If NewUseKeys = True Then
                UseFunctionKeys = True
            Else
                UseFunctionKeys = False
            End If

            'set the screen check
            If NewAlwaysOnTop = True Then
                AlwaysOnTop = True
            Else
                AlwaysOnTop = False
            End If

            'Set the Trigger Port
            TriggerPort = NewTriggerPort


            'Hide buttons that record messages not in use
            If NewHideButtons = True Then
                HideButtons = True
            Else
                HideButtons = False
            End If

            PTTDropDelay = NewPTTDropDelay

            'set
            PTTDropDelayOn = NewPTTDropDelayOn

            'save the window position
            SetupHardwarePosition = Me.Location

            'save the file in an xml file
            Dim xmlError As String
            xmlError = ""
            ' On failure the message is shown and the dialog still closes. FormClosing then tries
            ' the save once more.
            If SaveXMLdata(strSetupFile, dsSetup, xmlError) = False Then
                Throw New System.ApplicationException(xmlError)
            End If
        Catch ex As Exception
            MsgBox("Error saving setup data!" & vbCrLf & vbCrLf & "ERROR:  " & ex.Message, MsgBoxStyle.Exclamation, "ERROR SAVING SETUP DATA!")
        End Try
        Me.Close()
    End Sub

    'Display the scroll bar position
    Private Sub tbarMonitorVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarMonitorVolume.Scroll
        txtMonitorVolume.Text = Str(tbarMonitorVolume.Value)
    End Sub

    'Display the scroll bar position
    Private Sub tbarTxAudioVolume_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarTxAudioVolume.Scroll
        txtTxAudioVolume.Text = Str(tbarTxAudioVolume.Value)
    End Sub

    'Set the new PTT drop delay
    Private Sub updnPTTDropDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updnPTTDropDelay.ValueChanged
        ' Decimal narrows to UInt16. The 0 to 9999 range of the control always fits.
        NewPTTDropDelay = updnPTTDropDelay.Value
    End Sub
End Class
