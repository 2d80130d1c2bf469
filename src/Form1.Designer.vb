<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkLaunch = New System.Windows.Forms.CheckBox()
        Me.chkKill = New System.Windows.Forms.CheckBox()
        Me.txtLaunchPath = New System.Windows.Forms.TextBox()
        Me.btnLaunchPath = New System.Windows.Forms.Button()
        Me.btnKillPath = New System.Windows.Forms.Button()
        Me.txtKillPath = New System.Windows.Forms.TextBox()
        Me.btnWriteLaunch = New System.Windows.Forms.Button()
        Me.btnReadLaunch = New System.Windows.Forms.Button()
        Me.txtTriggerLaunch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTriggerKill = New System.Windows.Forms.TextBox()
        Me.cboComPort = New System.Windows.Forms.ComboBox()
        Me.btnReadKill = New System.Windows.Forms.Button()
        Me.btnWriteKill = New System.Windows.Forms.Button()
        Me.txtBaud = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtSerialWrite = New System.Windows.Forms.TextBox()
        Me.btnSerialWrite = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEventLog = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(329, 10)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(85, 27)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'lblComPort
        '
        Me.lblComPort.AutoSize = True
        Me.lblComPort.Location = New System.Drawing.Point(57, 15)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(26, 13)
        Me.lblComPort.TabIndex = 1
        Me.lblComPort.Text = "Port"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(201, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Baud"
        '
        'chkLaunch
        '
        Me.chkLaunch.AutoSize = True
        Me.chkLaunch.Location = New System.Drawing.Point(20, 93)
        Me.chkLaunch.Name = "chkLaunch"
        Me.chkLaunch.Size = New System.Drawing.Size(62, 17)
        Me.chkLaunch.TabIndex = 3
        Me.chkLaunch.Text = "Launch"
        Me.chkLaunch.UseVisualStyleBackColor = True
        '
        'chkKill
        '
        Me.chkKill.AutoSize = True
        Me.chkKill.Enabled = False
        Me.chkKill.Location = New System.Drawing.Point(23, 159)
        Me.chkKill.Name = "chkKill"
        Me.chkKill.Size = New System.Drawing.Size(39, 17)
        Me.chkKill.TabIndex = 4
        Me.chkKill.Text = "Kill"
        Me.chkKill.UseVisualStyleBackColor = True
        '
        'txtLaunchPath
        '
        Me.txtLaunchPath.Location = New System.Drawing.Point(88, 91)
        Me.txtLaunchPath.Name = "txtLaunchPath"
        Me.txtLaunchPath.Size = New System.Drawing.Size(286, 20)
        Me.txtLaunchPath.TabIndex = 5
        '
        'btnLaunchPath
        '
        Me.btnLaunchPath.Location = New System.Drawing.Point(380, 89)
        Me.btnLaunchPath.Name = "btnLaunchPath"
        Me.btnLaunchPath.Size = New System.Drawing.Size(34, 23)
        Me.btnLaunchPath.TabIndex = 6
        Me.btnLaunchPath.Text = "..."
        Me.btnLaunchPath.UseVisualStyleBackColor = True
        '
        'btnKillPath
        '
        Me.btnKillPath.Enabled = False
        Me.btnKillPath.Location = New System.Drawing.Point(380, 155)
        Me.btnKillPath.Name = "btnKillPath"
        Me.btnKillPath.Size = New System.Drawing.Size(34, 23)
        Me.btnKillPath.TabIndex = 7
        Me.btnKillPath.Text = "..."
        Me.btnKillPath.UseVisualStyleBackColor = True
        '
        'txtKillPath
        '
        Me.txtKillPath.Enabled = False
        Me.txtKillPath.Location = New System.Drawing.Point(88, 157)
        Me.txtKillPath.Name = "txtKillPath"
        Me.txtKillPath.Size = New System.Drawing.Size(286, 20)
        Me.txtKillPath.TabIndex = 8
        '
        'btnWriteLaunch
        '
        Me.btnWriteLaunch.Location = New System.Drawing.Point(202, 115)
        Me.btnWriteLaunch.Name = "btnWriteLaunch"
        Me.btnWriteLaunch.Size = New System.Drawing.Size(103, 27)
        Me.btnWriteLaunch.TabIndex = 9
        Me.btnWriteLaunch.Text = "Write Setting"
        Me.btnWriteLaunch.UseVisualStyleBackColor = True
        '
        'btnReadLaunch
        '
        Me.btnReadLaunch.Location = New System.Drawing.Point(311, 115)
        Me.btnReadLaunch.Name = "btnReadLaunch"
        Me.btnReadLaunch.Size = New System.Drawing.Size(103, 27)
        Me.btnReadLaunch.TabIndex = 10
        Me.btnReadLaunch.Text = "Read Setting"
        Me.btnReadLaunch.UseVisualStyleBackColor = True
        '
        'txtTriggerLaunch
        '
        Me.txtTriggerLaunch.Location = New System.Drawing.Point(88, 117)
        Me.txtTriggerLaunch.MaxLength = 1
        Me.txtTriggerLaunch.Name = "txtTriggerLaunch"
        Me.txtTriggerLaunch.Size = New System.Drawing.Size(25, 20)
        Me.txtTriggerLaunch.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Trigger Char"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(17, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Trigger Char"
        '
        'txtTriggerKill
        '
        Me.txtTriggerKill.Enabled = False
        Me.txtTriggerKill.Location = New System.Drawing.Point(88, 183)
        Me.txtTriggerKill.MaxLength = 1
        Me.txtTriggerKill.Name = "txtTriggerKill"
        Me.txtTriggerKill.Size = New System.Drawing.Size(25, 20)
        Me.txtTriggerKill.TabIndex = 14
        '
        'cboComPort
        '
        Me.cboComPort.FormattingEnabled = True
        Me.cboComPort.Location = New System.Drawing.Point(89, 12)
        Me.cboComPort.Name = "cboComPort"
        Me.cboComPort.Size = New System.Drawing.Size(106, 21)
        Me.cboComPort.TabIndex = 16
        '
        'btnReadKill
        '
        Me.btnReadKill.Enabled = False
        Me.btnReadKill.Location = New System.Drawing.Point(311, 181)
        Me.btnReadKill.Name = "btnReadKill"
        Me.btnReadKill.Size = New System.Drawing.Size(103, 27)
        Me.btnReadKill.TabIndex = 18
        Me.btnReadKill.Text = "Read Setting"
        Me.btnReadKill.UseVisualStyleBackColor = True
        '
        'btnWriteKill
        '
        Me.btnWriteKill.Enabled = False
        Me.btnWriteKill.Location = New System.Drawing.Point(202, 181)
        Me.btnWriteKill.Name = "btnWriteKill"
        Me.btnWriteKill.Size = New System.Drawing.Size(103, 27)
        Me.btnWriteKill.TabIndex = 17
        Me.btnWriteKill.Text = "Write Setting"
        Me.btnWriteKill.UseVisualStyleBackColor = True
        '
        'txtBaud
        '
        Me.txtBaud.Location = New System.Drawing.Point(239, 12)
        Me.txtBaud.Name = "txtBaud"
        Me.txtBaud.Size = New System.Drawing.Size(84, 20)
        Me.txtBaud.TabIndex = 19
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(311, 304)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(103, 27)
        Me.btnExit.TabIndex = 20
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'txtSerialWrite
        '
        Me.txtSerialWrite.Location = New System.Drawing.Point(88, 45)
        Me.txtSerialWrite.Name = "txtSerialWrite"
        Me.txtSerialWrite.Size = New System.Drawing.Size(235, 20)
        Me.txtSerialWrite.TabIndex = 22
        '
        'btnSerialWrite
        '
        Me.btnSerialWrite.Location = New System.Drawing.Point(329, 43)
        Me.btnSerialWrite.Name = "btnSerialWrite"
        Me.btnSerialWrite.Size = New System.Drawing.Size(85, 27)
        Me.btnSerialWrite.TabIndex = 21
        Me.btnSerialWrite.Text = "Send"
        Me.btnSerialWrite.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Transmit Data"
        '
        'txtEventLog
        '
        Me.txtEventLog.Location = New System.Drawing.Point(19, 214)
        Me.txtEventLog.Multiline = True
        Me.txtEventLog.Name = "txtEventLog"
        Me.txtEventLog.Size = New System.Drawing.Size(395, 84)
        Me.txtEventLog.TabIndex = 24
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 341)
        Me.Controls.Add(Me.txtEventLog)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSerialWrite)
        Me.Controls.Add(Me.btnSerialWrite)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.txtBaud)
        Me.Controls.Add(Me.btnReadKill)
        Me.Controls.Add(Me.btnWriteKill)
        Me.Controls.Add(Me.cboComPort)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTriggerKill)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTriggerLaunch)
        Me.Controls.Add(Me.btnReadLaunch)
        Me.Controls.Add(Me.btnWriteLaunch)
        Me.Controls.Add(Me.txtKillPath)
        Me.Controls.Add(Me.btnKillPath)
        Me.Controls.Add(Me.btnLaunchPath)
        Me.Controls.Add(Me.txtLaunchPath)
        Me.Controls.Add(Me.chkKill)
        Me.Controls.Add(Me.chkLaunch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblComPort)
        Me.Controls.Add(Me.btnConnect)
        Me.Name = "Form1"
        Me.Text = "Serial App Launcher"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents lblComPort As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkLaunch As System.Windows.Forms.CheckBox
    Friend WithEvents chkKill As System.Windows.Forms.CheckBox
    Friend WithEvents txtLaunchPath As System.Windows.Forms.TextBox
    Friend WithEvents btnLaunchPath As System.Windows.Forms.Button
    Friend WithEvents btnKillPath As System.Windows.Forms.Button
    Friend WithEvents txtKillPath As System.Windows.Forms.TextBox
    Friend WithEvents btnWriteLaunch As System.Windows.Forms.Button
    Friend WithEvents btnReadLaunch As System.Windows.Forms.Button
    Friend WithEvents txtTriggerLaunch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTriggerKill As System.Windows.Forms.TextBox
    Friend WithEvents cboComPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnReadKill As System.Windows.Forms.Button
    Friend WithEvents btnWriteKill As System.Windows.Forms.Button
    Friend WithEvents txtBaud As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtSerialWrite As System.Windows.Forms.TextBox
    Friend WithEvents btnSerialWrite As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEventLog As System.Windows.Forms.TextBox

End Class
