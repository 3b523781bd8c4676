<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpDisplay = New System.Windows.Forms.GroupBox
        Me.chkAlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.grpTrigger = New System.Windows.Forms.GroupBox
        Me.cboTriggerPort = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.grpMonitorSoundCard = New System.Windows.Forms.GroupBox
        Me.txtMonitorVolume = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbarMonitorVolume = New System.Windows.Forms.TrackBar
        Me.cboMonitorSoundCard = New System.Windows.Forms.ComboBox
        Me.grpUseFunctionKeys = New System.Windows.Forms.GroupBox
        Me.chkEnableKeyboard = New System.Windows.Forms.CheckBox
        Me.btnDiscard = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.grpPTT = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkRTS = New System.Windows.Forms.CheckBox
        Me.chkDTR = New System.Windows.Forms.CheckBox
        Me.updnPTTDropDelay = New System.Windows.Forms.NumericUpDown
        Me.chkPTTDropDelayOn = New System.Windows.Forms.CheckBox
        Me.cboPTTport = New System.Windows.Forms.ComboBox
        Me.lblMisc = New System.Windows.Forms.Label
        Me.grpTxAudioSoundCard = New System.Windows.Forms.GroupBox
        Me.txtTxAudioVolume = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.tbarTxAudioVolume = New System.Windows.Forms.TrackBar
        Me.cboTxAudioSoundCard = New System.Windows.Forms.ComboBox
        Me.chkHideButtons = New System.Windows.Forms.CheckBox
        Me.grpDisplay.SuspendLayout()
        Me.grpTrigger.SuspendLayout()
        Me.grpMonitorSoundCard.SuspendLayout()
        CType(Me.tbarMonitorVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUseFunctionKeys.SuspendLayout()
        Me.grpPTT.SuspendLayout()
        CType(Me.updnPTTDropDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTxAudioSoundCard.SuspendLayout()
        CType(Me.tbarTxAudioVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpDisplay
        '
        Me.grpDisplay.BackColor = System.Drawing.Color.Gainsboro
        Me.grpDisplay.Controls.Add(Me.chkHideButtons)
        Me.grpDisplay.Controls.Add(Me.chkAlwaysOnTop)
        Me.grpDisplay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDisplay.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpDisplay.Location = New System.Drawing.Point(358, 188)
        Me.grpDisplay.Name = "grpDisplay"
        Me.grpDisplay.Size = New System.Drawing.Size(340, 52)
        Me.grpDisplay.TabIndex = 23
        Me.grpDisplay.TabStop = False
        Me.grpDisplay.Text = "Display"
        '
        'chkAlwaysOnTop
        '
        Me.chkAlwaysOnTop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysOnTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAlwaysOnTop.Location = New System.Drawing.Point(15, 21)
        Me.chkAlwaysOnTop.Name = "chkAlwaysOnTop"
        Me.chkAlwaysOnTop.Size = New System.Drawing.Size(138, 28)
        Me.chkAlwaysOnTop.TabIndex = 10
        Me.chkAlwaysOnTop.Text = "Always on Top"
        '
        'grpTrigger
        '
        Me.grpTrigger.BackColor = System.Drawing.Color.Gainsboro
        Me.grpTrigger.Controls.Add(Me.cboTriggerPort)
        Me.grpTrigger.Controls.Add(Me.Label5)
        Me.grpTrigger.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTrigger.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpTrigger.Location = New System.Drawing.Point(530, 129)
        Me.grpTrigger.Name = "grpTrigger"
        Me.grpTrigger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpTrigger.Size = New System.Drawing.Size(168, 53)
        Me.grpTrigger.TabIndex = 22
        Me.grpTrigger.TabStop = False
        Me.grpTrigger.Text = "Hardware/Serial Trigger"
        '
        'cboTriggerPort
        '
        Me.cboTriggerPort.BackColor = System.Drawing.SystemColors.Window
        Me.cboTriggerPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTriggerPort.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTriggerPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTriggerPort.Location = New System.Drawing.Point(81, 21)
        Me.cboTriggerPort.Name = "cboTriggerPort"
        Me.cboTriggerPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTriggerPort.Size = New System.Drawing.Size(76, 24)
        Me.cboTriggerPort.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(68, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Serial Port"
        '
        'grpMonitorSoundCard
        '
        Me.grpMonitorSoundCard.BackColor = System.Drawing.Color.Gainsboro
        Me.grpMonitorSoundCard.Controls.Add(Me.txtMonitorVolume)
        Me.grpMonitorSoundCard.Controls.Add(Me.Label1)
        Me.grpMonitorSoundCard.Controls.Add(Me.Label2)
        Me.grpMonitorSoundCard.Controls.Add(Me.Label3)
        Me.grpMonitorSoundCard.Controls.Add(Me.tbarMonitorVolume)
        Me.grpMonitorSoundCard.Controls.Add(Me.cboMonitorSoundCard)
        Me.grpMonitorSoundCard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMonitorSoundCard.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpMonitorSoundCard.Location = New System.Drawing.Point(12, 130)
        Me.grpMonitorSoundCard.Name = "grpMonitorSoundCard"
        Me.grpMonitorSoundCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpMonitorSoundCard.Size = New System.Drawing.Size(340, 112)
        Me.grpMonitorSoundCard.TabIndex = 20
        Me.grpMonitorSoundCard.TabStop = False
        Me.grpMonitorSoundCard.Text = "Sound Card Used to Monitor Messages"
        '
        'txtMonitorVolume
        '
        Me.txtMonitorVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtMonitorVolume.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonitorVolume.Location = New System.Drawing.Point(28, 76)
        Me.txtMonitorVolume.Name = "txtMonitorVolume"
        Me.txtMonitorVolume.ReadOnly = True
        Me.txtMonitorVolume.Size = New System.Drawing.Size(43, 22)
        Me.txtMonitorVolume.TabIndex = 5
        Me.txtMonitorVolume.Text = "0"
        Me.txtMonitorVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(92, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Low"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(280, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "High"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 24)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Volume"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbarMonitorVolume
        '
        Me.tbarMonitorVolume.Location = New System.Drawing.Point(92, 48)
        Me.tbarMonitorVolume.Maximum = 0
        Me.tbarMonitorVolume.Minimum = -50
        Me.tbarMonitorVolume.Name = "tbarMonitorVolume"
        Me.tbarMonitorVolume.Size = New System.Drawing.Size(236, 45)
        Me.tbarMonitorVolume.TabIndex = 9
        '
        'cboMonitorSoundCard
        '
        Me.cboMonitorSoundCard.BackColor = System.Drawing.SystemColors.Window
        Me.cboMonitorSoundCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMonitorSoundCard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonitorSoundCard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMonitorSoundCard.Location = New System.Drawing.Point(12, 20)
        Me.cboMonitorSoundCard.Name = "cboMonitorSoundCard"
        Me.cboMonitorSoundCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMonitorSoundCard.Size = New System.Drawing.Size(317, 24)
        Me.cboMonitorSoundCard.TabIndex = 1
        Me.cboMonitorSoundCard.Text = "<select soundcard>"
        '
        'grpUseFunctionKeys
        '
        Me.grpUseFunctionKeys.BackColor = System.Drawing.Color.Gainsboro
        Me.grpUseFunctionKeys.Controls.Add(Me.chkEnableKeyboard)
        Me.grpUseFunctionKeys.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUseFunctionKeys.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpUseFunctionKeys.Location = New System.Drawing.Point(358, 130)
        Me.grpUseFunctionKeys.Name = "grpUseFunctionKeys"
        Me.grpUseFunctionKeys.Size = New System.Drawing.Size(166, 52)
        Me.grpUseFunctionKeys.TabIndex = 19
        Me.grpUseFunctionKeys.TabStop = False
        Me.grpUseFunctionKeys.Text = "Keyboard"
        '
        'chkEnableKeyboard
        '
        Me.chkEnableKeyboard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableKeyboard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableKeyboard.Location = New System.Drawing.Point(12, 16)
        Me.chkEnableKeyboard.Name = "chkEnableKeyboard"
        Me.chkEnableKeyboard.Size = New System.Drawing.Size(144, 28)
        Me.chkEnableKeyboard.TabIndex = 10
        Me.chkEnableKeyboard.Text = "Enable Keyboard"
        '
        'btnDiscard
        '
        Me.btnDiscard.BackColor = System.Drawing.SystemColors.Control
        Me.btnDiscard.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDiscard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiscard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDiscard.Location = New System.Drawing.Point(356, 248)
        Me.btnDiscard.Name = "btnDiscard"
        Me.btnDiscard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDiscard.Size = New System.Drawing.Size(342, 39)
        Me.btnDiscard.TabIndex = 18
        Me.btnDiscard.Text = "Discard Changes"
        Me.btnDiscard.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSave.Location = New System.Drawing.Point(12, 248)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSave.Size = New System.Drawing.Size(338, 39)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "Save Changes"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'grpPTT
        '
        Me.grpPTT.BackColor = System.Drawing.Color.Gainsboro
        Me.grpPTT.Controls.Add(Me.Label7)
        Me.grpPTT.Controls.Add(Me.chkRTS)
        Me.grpPTT.Controls.Add(Me.chkDTR)
        Me.grpPTT.Controls.Add(Me.updnPTTDropDelay)
        Me.grpPTT.Controls.Add(Me.chkPTTDropDelayOn)
        Me.grpPTT.Controls.Add(Me.cboPTTport)
        Me.grpPTT.Controls.Add(Me.lblMisc)
        Me.grpPTT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPTT.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpPTT.Location = New System.Drawing.Point(358, 14)
        Me.grpPTT.Name = "grpPTT"
        Me.grpPTT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpPTT.Size = New System.Drawing.Size(340, 109)
        Me.grpPTT.TabIndex = 16
        Me.grpPTT.TabStop = False
        Me.grpPTT.Text = "PTT Control"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(246, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "milliseconds"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkRTS
        '
        Me.chkRTS.BackColor = System.Drawing.Color.Gainsboro
        Me.chkRTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRTS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRTS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRTS.Location = New System.Drawing.Point(266, 24)
        Me.chkRTS.Name = "chkRTS"
        Me.chkRTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRTS.Size = New System.Drawing.Size(52, 17)
        Me.chkRTS.TabIndex = 6
        Me.chkRTS.Text = "RTS"
        Me.chkRTS.UseVisualStyleBackColor = False
        '
        'chkDTR
        '
        Me.chkDTR.BackColor = System.Drawing.Color.Gainsboro
        Me.chkDTR.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDTR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDTR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDTR.Location = New System.Drawing.Point(189, 24)
        Me.chkDTR.Name = "chkDTR"
        Me.chkDTR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDTR.Size = New System.Drawing.Size(52, 17)
        Me.chkDTR.TabIndex = 5
        Me.chkDTR.Text = "DTR"
        Me.chkDTR.UseVisualStyleBackColor = False
        '
        'updnPTTDropDelay
        '
        Me.updnPTTDropDelay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updnPTTDropDelay.Location = New System.Drawing.Point(191, 74)
        Me.updnPTTDropDelay.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.updnPTTDropDelay.Name = "updnPTTDropDelay"
        Me.updnPTTDropDelay.Size = New System.Drawing.Size(52, 22)
        Me.updnPTTDropDelay.TabIndex = 13
        Me.updnPTTDropDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updnPTTDropDelay.Value = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'chkPTTDropDelayOn
        '
        Me.chkPTTDropDelayOn.AutoSize = True
        Me.chkPTTDropDelayOn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPTTDropDelayOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPTTDropDelayOn.Location = New System.Drawing.Point(12, 74)
        Me.chkPTTDropDelayOn.Name = "chkPTTDropDelayOn"
        Me.chkPTTDropDelayOn.Size = New System.Drawing.Size(161, 20)
        Me.chkPTTDropDelayOn.TabIndex = 13
        Me.chkPTTDropDelayOn.Text = "Enable PTT Drop Delay"
        '
        'cboPTTport
        '
        Me.cboPTTport.BackColor = System.Drawing.SystemColors.Window
        Me.cboPTTport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPTTport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPTTport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPTTport.Location = New System.Drawing.Point(81, 20)
        Me.cboPTTport.Name = "cboPTTport"
        Me.cboPTTport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPTTport.Size = New System.Drawing.Size(72, 24)
        Me.cboPTTport.TabIndex = 3
        '
        'lblMisc
        '
        Me.lblMisc.AutoSize = True
        Me.lblMisc.BackColor = System.Drawing.Color.Gainsboro
        Me.lblMisc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMisc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMisc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMisc.Location = New System.Drawing.Point(12, 24)
        Me.lblMisc.Name = "lblMisc"
        Me.lblMisc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMisc.Size = New System.Drawing.Size(68, 16)
        Me.lblMisc.TabIndex = 4
        Me.lblMisc.Text = "Serial Port"
        '
        'grpTxAudioSoundCard
        '
        Me.grpTxAudioSoundCard.BackColor = System.Drawing.Color.Gainsboro
        Me.grpTxAudioSoundCard.Controls.Add(Me.txtTxAudioVolume)
        Me.grpTxAudioSoundCard.Controls.Add(Me.label8)
        Me.grpTxAudioSoundCard.Controls.Add(Me.label9)
        Me.grpTxAudioSoundCard.Controls.Add(Me.label10)
        Me.grpTxAudioSoundCard.Controls.Add(Me.tbarTxAudioVolume)
        Me.grpTxAudioSoundCard.Controls.Add(Me.cboTxAudioSoundCard)
        Me.grpTxAudioSoundCard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTxAudioSoundCard.ForeColor = System.Drawing.Color.RoyalBlue
        Me.grpTxAudioSoundCard.Location = New System.Drawing.Point(12, 12)
        Me.grpTxAudioSoundCard.Name = "grpTxAudioSoundCard"
        Me.grpTxAudioSoundCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpTxAudioSoundCard.Size = New System.Drawing.Size(340, 112)
        Me.grpTxAudioSoundCard.TabIndex = 15
        Me.grpTxAudioSoundCard.TabStop = False
        Me.grpTxAudioSoundCard.Text = "Sound Card Used to Send Messages to Radio"
        '
        'txtTxAudioVolume
        '
        Me.txtTxAudioVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtTxAudioVolume.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTxAudioVolume.Location = New System.Drawing.Point(28, 76)
        Me.txtTxAudioVolume.Name = "txtTxAudioVolume"
        Me.txtTxAudioVolume.ReadOnly = True
        Me.txtTxAudioVolume.Size = New System.Drawing.Size(43, 22)
        Me.txtTxAudioVolume.TabIndex = 5
        Me.txtTxAudioVolume.Text = "0"
        Me.txtTxAudioVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label8
        '
        Me.label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label8.Location = New System.Drawing.Point(92, 84)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(41, 20)
        Me.label8.TabIndex = 8
        Me.label8.Text = "Low"
        Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label9
        '
        Me.label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label9.Location = New System.Drawing.Point(280, 84)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(47, 20)
        Me.label9.TabIndex = 7
        Me.label9.Text = "High"
        Me.label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label10
        '
        Me.label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label10.Location = New System.Drawing.Point(12, 48)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(73, 24)
        Me.label10.TabIndex = 6
        Me.label10.Text = "Volume"
        Me.label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbarTxAudioVolume
        '
        Me.tbarTxAudioVolume.Location = New System.Drawing.Point(92, 48)
        Me.tbarTxAudioVolume.Maximum = 0
        Me.tbarTxAudioVolume.Minimum = -50
        Me.tbarTxAudioVolume.Name = "tbarTxAudioVolume"
        Me.tbarTxAudioVolume.Size = New System.Drawing.Size(236, 45)
        Me.tbarTxAudioVolume.TabIndex = 9
        '
        'cboTxAudioSoundCard
        '
        Me.cboTxAudioSoundCard.BackColor = System.Drawing.SystemColors.Window
        Me.cboTxAudioSoundCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTxAudioSoundCard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTxAudioSoundCard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTxAudioSoundCard.Location = New System.Drawing.Point(12, 20)
        Me.cboTxAudioSoundCard.Name = "cboTxAudioSoundCard"
        Me.cboTxAudioSoundCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTxAudioSoundCard.Size = New System.Drawing.Size(317, 24)
        Me.cboTxAudioSoundCard.TabIndex = 1
        Me.cboTxAudioSoundCard.Text = "<select soundcard>"
        '
        'chkHideButtons
        '
        Me.chkHideButtons.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideButtons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideButtons.Location = New System.Drawing.Point(172, 18)
        Me.chkHideButtons.Name = "chkHideButtons"
        Me.chkHideButtons.Size = New System.Drawing.Size(138, 36)
        Me.chkHideButtons.TabIndex = 11
        Me.chkHideButtons.Text = "Hide Unused Message Buttons"
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(711, 295)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpTxAudioSoundCard)
        Me.Controls.Add(Me.grpDisplay)
        Me.Controls.Add(Me.grpMonitorSoundCard)
        Me.Controls.Add(Me.btnDiscard)
        Me.Controls.Add(Me.grpTrigger)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpPTT)
        Me.Controls.Add(Me.grpUseFunctionKeys)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetup"
        Me.Text = "FENVEVIK Voice Keyer - Setup Hardware"
        Me.grpDisplay.ResumeLayout(False)
        Me.grpTrigger.ResumeLayout(False)
        Me.grpTrigger.PerformLayout()
        Me.grpMonitorSoundCard.ResumeLayout(False)
        Me.grpMonitorSoundCard.PerformLayout()
        CType(Me.tbarMonitorVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUseFunctionKeys.ResumeLayout(False)
        Me.grpPTT.ResumeLayout(False)
        Me.grpPTT.PerformLayout()
        CType(Me.updnPTTDropDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTxAudioSoundCard.ResumeLayout(False)
        Me.grpTxAudioSoundCard.PerformLayout()
        CType(Me.tbarTxAudioVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents chkAlwaysOnTop As System.Windows.Forms.CheckBox
    Public WithEvents grpTrigger As System.Windows.Forms.GroupBox
    Public WithEvents cboTriggerPort As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents grpMonitorSoundCard As System.Windows.Forms.GroupBox
    Friend WithEvents txtMonitorVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbarMonitorVolume As System.Windows.Forms.TrackBar
    Public WithEvents cboMonitorSoundCard As System.Windows.Forms.ComboBox
    Friend WithEvents grpUseFunctionKeys As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableKeyboard As System.Windows.Forms.CheckBox
    Public WithEvents btnDiscard As System.Windows.Forms.Button
    Public WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents grpPTT As System.Windows.Forms.GroupBox
    Public WithEvents chkRTS As System.Windows.Forms.CheckBox
    Public WithEvents chkDTR As System.Windows.Forms.CheckBox
    Public WithEvents cboPTTport As System.Windows.Forms.ComboBox
    Public WithEvents lblMisc As System.Windows.Forms.Label
    Public WithEvents grpTxAudioSoundCard As System.Windows.Forms.GroupBox
    Friend WithEvents txtTxAudioVolume As System.Windows.Forms.TextBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents tbarTxAudioVolume As System.Windows.Forms.TrackBar
    Public WithEvents cboTxAudioSoundCard As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents updnPTTDropDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkPTTDropDelayOn As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideButtons As System.Windows.Forms.CheckBox
#End Region
End Class
