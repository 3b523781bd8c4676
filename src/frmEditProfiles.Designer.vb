<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditProfiles
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditProfiles))
        Me.grpMessages = New System.Windows.Forms.GroupBox
        Me.cboHardwareTrigger = New System.Windows.Forms.ComboBox
        Me.lblHardwareTrigger = New System.Windows.Forms.Label
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnMessage10 = New System.Windows.Forms.Button
        Me.btnMessage09 = New System.Windows.Forms.Button
        Me.btnMessage08 = New System.Windows.Forms.Button
        Me.btnMessage07 = New System.Windows.Forms.Button
        Me.btnMessage06 = New System.Windows.Forms.Button
        Me.btnMessage05 = New System.Windows.Forms.Button
        Me.btnMessage04 = New System.Windows.Forms.Button
        Me.btnMessage03 = New System.Windows.Forms.Button
        Me.btnMessage02 = New System.Windows.Forms.Button
        Me.btnMessage01 = New System.Windows.Forms.Button
        Me.lblWAVfile = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblButtonLabel = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtWAVfile = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.txtButtonLabel = New System.Windows.Forms.TextBox
        Me.btnDeleteProfile = New System.Windows.Forms.Button
        Me.cmdExitProfileEditor = New System.Windows.Forms.Button
        Me.btnDiscardChanges = New System.Windows.Forms.Button
        Me.btnSaveProfile = New System.Windows.Forms.Button
        Me.txtProfileName = New System.Windows.Forms.TextBox
        Me.cboSelectProfile = New System.Windows.Forms.ComboBox
        Me.lblProfileName = New System.Windows.Forms.Label
        Me.lblSelectProfile = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgWAVfile = New System.Windows.Forms.OpenFileDialog
        Me.grpMessages.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMessages
        '
        Me.grpMessages.Controls.Add(Me.cboHardwareTrigger)
        Me.grpMessages.Controls.Add(Me.lblHardwareTrigger)
        Me.grpMessages.Controls.Add(Me.btnPreview)
        Me.grpMessages.Controls.Add(Me.btnMessage10)
        Me.grpMessages.Controls.Add(Me.btnMessage09)
        Me.grpMessages.Controls.Add(Me.btnMessage08)
        Me.grpMessages.Controls.Add(Me.btnMessage07)
        Me.grpMessages.Controls.Add(Me.btnMessage06)
        Me.grpMessages.Controls.Add(Me.btnMessage05)
        Me.grpMessages.Controls.Add(Me.btnMessage04)
        Me.grpMessages.Controls.Add(Me.btnMessage03)
        Me.grpMessages.Controls.Add(Me.btnMessage02)
        Me.grpMessages.Controls.Add(Me.btnMessage01)
        Me.grpMessages.Controls.Add(Me.lblWAVfile)
        Me.grpMessages.Controls.Add(Me.lblDescription)
        Me.grpMessages.Controls.Add(Me.lblButtonLabel)
        Me.grpMessages.Controls.Add(Me.btnBrowse)
        Me.grpMessages.Controls.Add(Me.txtWAVfile)
        Me.grpMessages.Controls.Add(Me.txtDescription)
        Me.grpMessages.Controls.Add(Me.txtButtonLabel)
        Me.grpMessages.Location = New System.Drawing.Point(4, 70)
        Me.grpMessages.Name = "grpMessages"
        Me.grpMessages.Size = New System.Drawing.Size(508, 180)
        Me.grpMessages.TabIndex = 98
        Me.grpMessages.TabStop = False
        '
        'cboHardwareTrigger
        '
        Me.cboHardwareTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHardwareTrigger.Location = New System.Drawing.Point(404, 96)
        Me.cboHardwareTrigger.Name = "cboHardwareTrigger"
        Me.cboHardwareTrigger.Size = New System.Drawing.Size(92, 21)
        Me.cboHardwareTrigger.TabIndex = 109
        '
        'lblHardwareTrigger
        '
        Me.lblHardwareTrigger.BackColor = System.Drawing.SystemColors.Control
        Me.lblHardwareTrigger.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHardwareTrigger.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHardwareTrigger.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHardwareTrigger.Location = New System.Drawing.Point(404, 76)
        Me.lblHardwareTrigger.Name = "lblHardwareTrigger"
        Me.lblHardwareTrigger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHardwareTrigger.Size = New System.Drawing.Size(92, 17)
        Me.lblHardwareTrigger.TabIndex = 108
        Me.lblHardwareTrigger.Text = "Hardware Trigger"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.LightCoral
        Me.btnPreview.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.Location = New System.Drawing.Point(472, 144)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(24, 24)
        Me.btnPreview.TabIndex = 107
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnMessage10
        '
        Me.btnMessage10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage10.Location = New System.Drawing.Point(400, 44)
        Me.btnMessage10.Name = "btnMessage10"
        Me.btnMessage10.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage10.TabIndex = 106
        Me.btnMessage10.Text = "Message #10"
        '
        'btnMessage09
        '
        Me.btnMessage09.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage09.Location = New System.Drawing.Point(300, 44)
        Me.btnMessage09.Name = "btnMessage09"
        Me.btnMessage09.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage09.TabIndex = 105
        Me.btnMessage09.Text = "Message #9"
        '
        'btnMessage08
        '
        Me.btnMessage08.BackColor = System.Drawing.SystemColors.Control
        Me.btnMessage08.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage08.Location = New System.Drawing.Point(204, 44)
        Me.btnMessage08.Name = "btnMessage08"
        Me.btnMessage08.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage08.TabIndex = 104
        Me.btnMessage08.Text = "Message #8"
        Me.btnMessage08.UseVisualStyleBackColor = False
        '
        'btnMessage07
        '
        Me.btnMessage07.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage07.Location = New System.Drawing.Point(108, 44)
        Me.btnMessage07.Name = "btnMessage07"
        Me.btnMessage07.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage07.TabIndex = 103
        Me.btnMessage07.Text = "Message #7"
        '
        'btnMessage06
        '
        Me.btnMessage06.BackColor = System.Drawing.SystemColors.Control
        Me.btnMessage06.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage06.Location = New System.Drawing.Point(8, 44)
        Me.btnMessage06.Name = "btnMessage06"
        Me.btnMessage06.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage06.TabIndex = 102
        Me.btnMessage06.Text = "Message #6"
        Me.btnMessage06.UseVisualStyleBackColor = False
        '
        'btnMessage05
        '
        Me.btnMessage05.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage05.Location = New System.Drawing.Point(400, 16)
        Me.btnMessage05.Name = "btnMessage05"
        Me.btnMessage05.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage05.TabIndex = 101
        Me.btnMessage05.Text = "Message #5"
        '
        'btnMessage04
        '
        Me.btnMessage04.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage04.Location = New System.Drawing.Point(300, 16)
        Me.btnMessage04.Name = "btnMessage04"
        Me.btnMessage04.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage04.TabIndex = 100
        Me.btnMessage04.Text = "Message #4"
        '
        'btnMessage03
        '
        Me.btnMessage03.BackColor = System.Drawing.SystemColors.Control
        Me.btnMessage03.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage03.Location = New System.Drawing.Point(204, 16)
        Me.btnMessage03.Name = "btnMessage03"
        Me.btnMessage03.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage03.TabIndex = 99
        Me.btnMessage03.Text = "Message #3"
        Me.btnMessage03.UseVisualStyleBackColor = False
        '
        'btnMessage02
        '
        Me.btnMessage02.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage02.Location = New System.Drawing.Point(108, 16)
        Me.btnMessage02.Name = "btnMessage02"
        Me.btnMessage02.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage02.TabIndex = 98
        Me.btnMessage02.Text = "Message #2"
        '
        'btnMessage01
        '
        Me.btnMessage01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage01.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage01.Location = New System.Drawing.Point(8, 16)
        Me.btnMessage01.Name = "btnMessage01"
        Me.btnMessage01.Size = New System.Drawing.Size(96, 24)
        Me.btnMessage01.TabIndex = 97
        Me.btnMessage01.Text = "Message #1"
        Me.btnMessage01.UseVisualStyleBackColor = False
        '
        'lblWAVfile
        '
        Me.lblWAVfile.BackColor = System.Drawing.SystemColors.Control
        Me.lblWAVfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWAVfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWAVfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWAVfile.Location = New System.Drawing.Point(8, 128)
        Me.lblWAVfile.Name = "lblWAVfile"
        Me.lblWAVfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWAVfile.Size = New System.Drawing.Size(396, 17)
        Me.lblWAVfile.TabIndex = 94
        Me.lblWAVfile.Text = "Message WAV File"
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescription.Location = New System.Drawing.Point(112, 76)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDescription.Size = New System.Drawing.Size(288, 17)
        Me.lblDescription.TabIndex = 95
        Me.lblDescription.Text = "Description"
        '
        'lblButtonLabel
        '
        Me.lblButtonLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblButtonLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblButtonLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblButtonLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblButtonLabel.Location = New System.Drawing.Point(8, 76)
        Me.lblButtonLabel.Name = "lblButtonLabel"
        Me.lblButtonLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblButtonLabel.Size = New System.Drawing.Size(100, 17)
        Me.lblButtonLabel.TabIndex = 96
        Me.lblButtonLabel.Text = "Button Label"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.btnBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBrowse.Location = New System.Drawing.Point(408, 144)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBrowse.Size = New System.Drawing.Size(60, 24)
        Me.btnBrowse.TabIndex = 90
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txtWAVfile
        '
        Me.txtWAVfile.AcceptsReturn = True
        Me.txtWAVfile.BackColor = System.Drawing.SystemColors.Window
        Me.txtWAVfile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWAVfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWAVfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWAVfile.Location = New System.Drawing.Point(8, 144)
        Me.txtWAVfile.MaxLength = 0
        Me.txtWAVfile.Name = "txtWAVfile"
        Me.txtWAVfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWAVfile.Size = New System.Drawing.Size(396, 22)
        Me.txtWAVfile.TabIndex = 91
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(112, 96)
        Me.txtDescription.MaxLength = 0
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(288, 22)
        Me.txtDescription.TabIndex = 92
        '
        'txtButtonLabel
        '
        Me.txtButtonLabel.AcceptsReturn = True
        Me.txtButtonLabel.BackColor = System.Drawing.SystemColors.Window
        Me.txtButtonLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtButtonLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtButtonLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtButtonLabel.Location = New System.Drawing.Point(8, 96)
        Me.txtButtonLabel.MaxLength = 0
        Me.txtButtonLabel.Name = "txtButtonLabel"
        Me.txtButtonLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtButtonLabel.Size = New System.Drawing.Size(100, 22)
        Me.txtButtonLabel.TabIndex = 93
        '
        'btnDeleteProfile
        '
        Me.btnDeleteProfile.BackColor = System.Drawing.SystemColors.Control
        Me.btnDeleteProfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDeleteProfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteProfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteProfile.Location = New System.Drawing.Point(260, 256)
        Me.btnDeleteProfile.Name = "btnDeleteProfile"
        Me.btnDeleteProfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDeleteProfile.Size = New System.Drawing.Size(124, 36)
        Me.btnDeleteProfile.TabIndex = 97
        Me.btnDeleteProfile.Text = "Delete Profile"
        Me.btnDeleteProfile.UseVisualStyleBackColor = False
        '
        'cmdExitProfileEditor
        '
        Me.cmdExitProfileEditor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExitProfileEditor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExitProfileEditor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExitProfileEditor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExitProfileEditor.Location = New System.Drawing.Point(388, 256)
        Me.cmdExitProfileEditor.Name = "cmdExitProfileEditor"
        Me.cmdExitProfileEditor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExitProfileEditor.Size = New System.Drawing.Size(124, 36)
        Me.cmdExitProfileEditor.TabIndex = 96
        Me.cmdExitProfileEditor.Text = "Exit"
        Me.cmdExitProfileEditor.UseVisualStyleBackColor = False
        '
        'btnDiscardChanges
        '
        Me.btnDiscardChanges.BackColor = System.Drawing.SystemColors.Control
        Me.btnDiscardChanges.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDiscardChanges.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiscardChanges.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDiscardChanges.Location = New System.Drawing.Point(132, 256)
        Me.btnDiscardChanges.Name = "btnDiscardChanges"
        Me.btnDiscardChanges.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDiscardChanges.Size = New System.Drawing.Size(124, 36)
        Me.btnDiscardChanges.TabIndex = 95
        Me.btnDiscardChanges.Text = "Discard Changes"
        Me.btnDiscardChanges.UseVisualStyleBackColor = False
        '
        'btnSaveProfile
        '
        Me.btnSaveProfile.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveProfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSaveProfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveProfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSaveProfile.Location = New System.Drawing.Point(4, 256)
        Me.btnSaveProfile.Name = "btnSaveProfile"
        Me.btnSaveProfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSaveProfile.Size = New System.Drawing.Size(124, 36)
        Me.btnSaveProfile.TabIndex = 94
        Me.btnSaveProfile.Text = "Save Profile"
        Me.btnSaveProfile.UseVisualStyleBackColor = False
        '
        'txtProfileName
        '
        Me.txtProfileName.AcceptsReturn = True
        Me.txtProfileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtProfileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProfileName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProfileName.Location = New System.Drawing.Point(76, 36)
        Me.txtProfileName.MaxLength = 0
        Me.txtProfileName.Name = "txtProfileName"
        Me.txtProfileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProfileName.Size = New System.Drawing.Size(436, 22)
        Me.txtProfileName.TabIndex = 93
        '
        'cboSelectProfile
        '
        Me.cboSelectProfile.BackColor = System.Drawing.SystemColors.Window
        Me.cboSelectProfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSelectProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectProfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSelectProfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSelectProfile.Location = New System.Drawing.Point(76, 4)
        Me.cboSelectProfile.Name = "cboSelectProfile"
        Me.cboSelectProfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSelectProfile.Size = New System.Drawing.Size(436, 24)
        Me.cboSelectProfile.TabIndex = 90
        '
        'lblProfileName
        '
        Me.lblProfileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblProfileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfileName.Location = New System.Drawing.Point(4, 40)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfileName.Size = New System.Drawing.Size(69, 17)
        Me.lblProfileName.TabIndex = 92
        Me.lblProfileName.Text = "Profile Name"
        '
        'lblSelectProfile
        '
        Me.lblSelectProfile.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelectProfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectProfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectProfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelectProfile.Location = New System.Drawing.Point(4, 8)
        Me.lblSelectProfile.Name = "lblSelectProfile"
        Me.lblSelectProfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectProfile.Size = New System.Drawing.Size(69, 17)
        Me.lblSelectProfile.TabIndex = 91
        Me.lblSelectProfile.Text = "Select Profile"
        '
        'dlgWAVfile
        '
        '
        'frmEditProfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpMessages)
        Me.Controls.Add(Me.btnDeleteProfile)
        Me.Controls.Add(Me.cmdExitProfileEditor)
        Me.Controls.Add(Me.btnDiscardChanges)
        Me.Controls.Add(Me.btnSaveProfile)
        Me.Controls.Add(Me.txtProfileName)
        Me.Controls.Add(Me.cboSelectProfile)
        Me.Controls.Add(Me.lblProfileName)
        Me.Controls.Add(Me.lblSelectProfile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditProfiles"
        Me.Text = "FENVEVIK Voice Keyer - Edit Profiles"
        Me.grpMessages.ResumeLayout(False)
        Me.grpMessages.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpMessages As System.Windows.Forms.GroupBox
    Friend WithEvents cboHardwareTrigger As System.Windows.Forms.ComboBox
    Public WithEvents lblHardwareTrigger As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnMessage10 As System.Windows.Forms.Button
    Friend WithEvents btnMessage09 As System.Windows.Forms.Button
    Friend WithEvents btnMessage08 As System.Windows.Forms.Button
    Friend WithEvents btnMessage07 As System.Windows.Forms.Button
    Friend WithEvents btnMessage06 As System.Windows.Forms.Button
    Friend WithEvents btnMessage05 As System.Windows.Forms.Button
    Friend WithEvents btnMessage04 As System.Windows.Forms.Button
    Friend WithEvents btnMessage03 As System.Windows.Forms.Button
    Friend WithEvents btnMessage02 As System.Windows.Forms.Button
    Friend WithEvents btnMessage01 As System.Windows.Forms.Button
    Public WithEvents lblWAVfile As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblButtonLabel As System.Windows.Forms.Label
    Public WithEvents btnBrowse As System.Windows.Forms.Button
    Public WithEvents txtWAVfile As System.Windows.Forms.TextBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents txtButtonLabel As System.Windows.Forms.TextBox
    Public WithEvents btnDeleteProfile As System.Windows.Forms.Button
    Public WithEvents cmdExitProfileEditor As System.Windows.Forms.Button
    Public WithEvents btnDiscardChanges As System.Windows.Forms.Button
    Public WithEvents btnSaveProfile As System.Windows.Forms.Button
    Public WithEvents txtProfileName As System.Windows.Forms.TextBox
    Public WithEvents cboSelectProfile As System.Windows.Forms.ComboBox
    Public WithEvents lblProfileName As System.Windows.Forms.Label
    Public WithEvents lblSelectProfile As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dlgWAVfile As System.Windows.Forms.OpenFileDialog
End Class
