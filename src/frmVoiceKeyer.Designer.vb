<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVoiceKeyer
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
        Me.btnMessage1 = New System.Windows.Forms.Button
        Me.btnMessage2 = New System.Windows.Forms.Button
        Me.btnMessage3 = New System.Windows.Forms.Button
        Me.btnMessage4 = New System.Windows.Forms.Button
        Me.btnMessage5 = New System.Windows.Forms.Button
        Me.btnMessage6 = New System.Windows.Forms.Button
        Me.btnMessage7 = New System.Windows.Forms.Button
        Me.btnMessage8 = New System.Windows.Forms.Button
        Me.btnMessage9 = New System.Windows.Forms.Button
        Me.btnMessage0 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.comPTT = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.comTrigger = New System.IO.Ports.SerialPort(Me.components)
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tmrRepeat = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'btnMessage1
        '
        Me.btnMessage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage1.Location = New System.Drawing.Point(105, 27)
        Me.btnMessage1.Name = "btnMessage1"
        Me.btnMessage1.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage1.TabIndex = 30
        Me.btnMessage1.Text = "Message #2"
        Me.btnMessage1.UseVisualStyleBackColor = False
        '
        'btnMessage2
        '
        Me.btnMessage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage2.Location = New System.Drawing.Point(205, 27)
        Me.btnMessage2.Name = "btnMessage2"
        Me.btnMessage2.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage2.TabIndex = 29
        Me.btnMessage2.Text = "Message #3"
        Me.btnMessage2.UseVisualStyleBackColor = False
        '
        'btnMessage3
        '
        Me.btnMessage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage3.Location = New System.Drawing.Point(305, 27)
        Me.btnMessage3.Name = "btnMessage3"
        Me.btnMessage3.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage3.TabIndex = 28
        Me.btnMessage3.Text = "Message #4"
        Me.btnMessage3.UseVisualStyleBackColor = False
        '
        'btnMessage4
        '
        Me.btnMessage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage4.Location = New System.Drawing.Point(405, 27)
        Me.btnMessage4.Name = "btnMessage4"
        Me.btnMessage4.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage4.TabIndex = 27
        Me.btnMessage4.Text = "Message #5"
        Me.btnMessage4.UseVisualStyleBackColor = False
        '
        'btnMessage5
        '
        Me.btnMessage5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage5.Location = New System.Drawing.Point(505, 27)
        Me.btnMessage5.Name = "btnMessage5"
        Me.btnMessage5.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage5.TabIndex = 26
        Me.btnMessage5.Text = "Message #6"
        Me.btnMessage5.UseVisualStyleBackColor = False
        '
        'btnMessage6
        '
        Me.btnMessage6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage6.Location = New System.Drawing.Point(605, 27)
        Me.btnMessage6.Name = "btnMessage6"
        Me.btnMessage6.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage6.TabIndex = 25
        Me.btnMessage6.Text = "Message #7"
        Me.btnMessage6.UseVisualStyleBackColor = False
        '
        'btnMessage7
        '
        Me.btnMessage7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage7.Location = New System.Drawing.Point(705, 27)
        Me.btnMessage7.Name = "btnMessage7"
        Me.btnMessage7.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage7.TabIndex = 24
        Me.btnMessage7.Text = "Message #8"
        Me.btnMessage7.UseVisualStyleBackColor = False
        '
        'btnMessage8
        '
        Me.btnMessage8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage8.Location = New System.Drawing.Point(805, 27)
        Me.btnMessage8.Name = "btnMessage8"
        Me.btnMessage8.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage8.TabIndex = 23
        Me.btnMessage8.Text = "Message #9"
        Me.btnMessage8.UseVisualStyleBackColor = False
        '
        'btnMessage9
        '
        Me.btnMessage9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage9.Location = New System.Drawing.Point(905, 27)
        Me.btnMessage9.Name = "btnMessage9"
        Me.btnMessage9.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage9.TabIndex = 22
        Me.btnMessage9.Text = "Message #10"
        Me.btnMessage9.UseVisualStyleBackColor = False
        '
        'btnMessage0
        '
        Me.btnMessage0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnMessage0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMessage0.Location = New System.Drawing.Point(5, 27)
        Me.btnMessage0.Name = "btnMessage0"
        Me.btnMessage0.Size = New System.Drawing.Size(97, 25)
        Me.btnMessage0.TabIndex = 21
        Me.btnMessage0.Text = "Message #1"
        Me.btnMessage0.UseVisualStyleBackColor = False
        '
        'comPTT
        '
        '
        'tmrMain
        '
        '
        'comTrigger
        '
        '
        'tsMain
        '
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1006, 25)
        Me.tsMain.TabIndex = 31
        Me.tsMain.Text = "ToolStrip1"
        '
        'frmVoiceKeyer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 56)
        Me.ControlBox = False
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.btnMessage1)
        Me.Controls.Add(Me.btnMessage2)
        Me.Controls.Add(Me.btnMessage3)
        Me.Controls.Add(Me.btnMessage4)
        Me.Controls.Add(Me.btnMessage5)
        Me.Controls.Add(Me.btnMessage6)
        Me.Controls.Add(Me.btnMessage7)
        Me.Controls.Add(Me.btnMessage8)
        Me.Controls.Add(Me.btnMessage9)
        Me.Controls.Add(Me.btnMessage0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVoiceKeyer"
        Me.Text = "VoiceKeyer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnMessage1 As System.Windows.Forms.Button
    Friend WithEvents btnMessage2 As System.Windows.Forms.Button
    Friend WithEvents btnMessage3 As System.Windows.Forms.Button
    Friend WithEvents btnMessage4 As System.Windows.Forms.Button
    Friend WithEvents btnMessage5 As System.Windows.Forms.Button
    Friend WithEvents btnMessage6 As System.Windows.Forms.Button
    Friend WithEvents btnMessage7 As System.Windows.Forms.Button
    Friend WithEvents btnMessage8 As System.Windows.Forms.Button
    Friend WithEvents btnMessage9 As System.Windows.Forms.Button
    Friend WithEvents btnMessage0 As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents comPTT As System.IO.Ports.SerialPort
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents comTrigger As System.IO.Ports.SerialPort
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tmrRepeat As System.Windows.Forms.Timer
End Class
