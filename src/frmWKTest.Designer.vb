<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWKTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbbCOMPorts = New System.Windows.Forms.ComboBox
        Me.txtDataToSend = New System.Windows.Forms.TextBox
        Me.btnSend = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnDisconnect = New System.Windows.Forms.Button
        Me.txtDataReceived = New System.Windows.Forms.RichTextBox
        Me.cmdOpenHost = New System.Windows.Forms.Button
        Me.cmdHostClose = New System.Windows.Forms.Button
        Me.txtCmdReturn = New System.Windows.Forms.TextBox
        Me.cmdGetPot = New System.Windows.Forms.Button
        Me.cmdClearWKBuffer = New System.Windows.Forms.Button
        Me.cmdPause = New System.Windows.Forms.Button
        Me.cmdTune = New System.Windows.Forms.Button
        Me.cbxTone = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbxPaddleOnly = New System.Windows.Forms.CheckBox
        Me.cbxWPM = New System.Windows.Forms.ComboBox
        Me.lblWPM = New System.Windows.Forms.Label
        Me.cmdGetDefaults = New System.Windows.Forms.Button
        Me.lblCWBusy = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdSendChars = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tmrMessage = New System.Windows.Forms.Timer(Me.components)
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdEchoToggle = New System.Windows.Forms.Button
        Me.txtEchoedChars = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Available COM Ports"
        '
        'cbbCOMPorts
        '
        Me.cbbCOMPorts.FormattingEnabled = True
        Me.cbbCOMPorts.Location = New System.Drawing.Point(122, 6)
        Me.cbbCOMPorts.Name = "cbbCOMPorts"
        Me.cbbCOMPorts.Size = New System.Drawing.Size(80, 21)
        Me.cbbCOMPorts.TabIndex = 1
        '
        'txtDataToSend
        '
        Me.txtDataToSend.Location = New System.Drawing.Point(13, 401)
        Me.txtDataToSend.Multiline = True
        Me.txtDataToSend.Name = "txtDataToSend"
        Me.txtDataToSend.Size = New System.Drawing.Size(273, 23)
        Me.txtDataToSend.TabIndex = 2
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(293, 298)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 3
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMessage.Location = New System.Drawing.Point(15, 33)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(194, 23)
        Me.lblMessage.TabIndex = 5
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(210, 4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnConnect.TabIndex = 6
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Location = New System.Drawing.Point(291, 4)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(75, 23)
        Me.btnDisconnect.TabIndex = 7
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'txtDataReceived
        '
        Me.txtDataReceived.Location = New System.Drawing.Point(16, 134)
        Me.txtDataReceived.Name = "txtDataReceived"
        Me.txtDataReceived.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtDataReceived.Size = New System.Drawing.Size(352, 135)
        Me.txtDataReceived.TabIndex = 8
        Me.txtDataReceived.Text = ""
        '
        'cmdOpenHost
        '
        Me.cmdOpenHost.Location = New System.Drawing.Point(210, 33)
        Me.cmdOpenHost.Name = "cmdOpenHost"
        Me.cmdOpenHost.Size = New System.Drawing.Size(75, 23)
        Me.cmdOpenHost.TabIndex = 9
        Me.cmdOpenHost.Text = "Open WK"
        Me.cmdOpenHost.UseVisualStyleBackColor = True
        '
        'cmdHostClose
        '
        Me.cmdHostClose.Location = New System.Drawing.Point(289, 33)
        Me.cmdHostClose.Name = "cmdHostClose"
        Me.cmdHostClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdHostClose.TabIndex = 12
        Me.cmdHostClose.Text = "Close WK"
        Me.cmdHostClose.UseVisualStyleBackColor = True
        '
        'txtCmdReturn
        '
        Me.txtCmdReturn.Location = New System.Drawing.Point(13, 449)
        Me.txtCmdReturn.Multiline = True
        Me.txtCmdReturn.Name = "txtCmdReturn"
        Me.txtCmdReturn.Size = New System.Drawing.Size(141, 95)
        Me.txtCmdReturn.TabIndex = 13
        '
        'cmdGetPot
        '
        Me.cmdGetPot.Location = New System.Drawing.Point(294, 539)
        Me.cmdGetPot.Name = "cmdGetPot"
        Me.cmdGetPot.Size = New System.Drawing.Size(75, 23)
        Me.cmdGetPot.TabIndex = 14
        Me.cmdGetPot.Text = "Get Pot"
        Me.cmdGetPot.UseVisualStyleBackColor = True
        '
        'cmdClearWKBuffer
        '
        Me.cmdClearWKBuffer.Location = New System.Drawing.Point(294, 327)
        Me.cmdClearWKBuffer.Name = "cmdClearWKBuffer"
        Me.cmdClearWKBuffer.Size = New System.Drawing.Size(75, 23)
        Me.cmdClearWKBuffer.TabIndex = 17
        Me.cmdClearWKBuffer.Text = "Clear"
        Me.cmdClearWKBuffer.UseVisualStyleBackColor = True
        '
        'cmdPause
        '
        Me.cmdPause.BackColor = System.Drawing.Color.LightGreen
        Me.cmdPause.Location = New System.Drawing.Point(294, 356)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.Size = New System.Drawing.Size(75, 23)
        Me.cmdPause.TabIndex = 18
        Me.cmdPause.Text = "Pause"
        Me.cmdPause.UseVisualStyleBackColor = False
        '
        'cmdTune
        '
        Me.cmdTune.BackColor = System.Drawing.Color.LightGreen
        Me.cmdTune.Location = New System.Drawing.Point(294, 385)
        Me.cmdTune.Name = "cmdTune"
        Me.cmdTune.Size = New System.Drawing.Size(75, 23)
        Me.cmdTune.TabIndex = 19
        Me.cmdTune.Text = "TUNE"
        Me.cmdTune.UseVisualStyleBackColor = False
        '
        'cbxTone
        '
        Me.cbxTone.FormattingEnabled = True
        Me.cbxTone.Items.AddRange(New Object() {"4000 Hz", "2000 Hz", "1333 Hz", "1000 Hz", "800 Hz", "666 Hz", "571 Hz", "500 Hz", "444 Hz", "400 Hz"})
        Me.cbxTone.Location = New System.Drawing.Point(70, 59)
        Me.cbxTone.Name = "cbxTone"
        Me.cbxTone.Size = New System.Drawing.Size(87, 21)
        Me.cbxTone.TabIndex = 20
        Me.cbxTone.Tag = ""
        Me.cbxTone.Text = "Tone"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Set Tone"
        '
        'cbxPaddleOnly
        '
        Me.cbxPaddleOnly.AutoSize = True
        Me.cbxPaddleOnly.Location = New System.Drawing.Point(16, 86)
        Me.cbxPaddleOnly.Name = "cbxPaddleOnly"
        Me.cbxPaddleOnly.Size = New System.Drawing.Size(111, 17)
        Me.cbxPaddleOnly.TabIndex = 22
        Me.cbxPaddleOnly.Text = "Paddle Only Tone"
        Me.cbxPaddleOnly.UseVisualStyleBackColor = True
        '
        'cbxWPM
        '
        Me.cbxWPM.FormattingEnabled = True
        Me.cbxWPM.Items.AddRange(New Object() {"16", "18", "20", "22", "24", "26", "28", "30", "32", "34", "36", "38", "40", "42", "44", "46"})
        Me.cbxWPM.Location = New System.Drawing.Point(210, 59)
        Me.cbxWPM.Name = "cbxWPM"
        Me.cbxWPM.Size = New System.Drawing.Size(67, 21)
        Me.cbxWPM.TabIndex = 23
        Me.cbxWPM.Text = "WPM"
        '
        'lblWPM
        '
        Me.lblWPM.AutoSize = True
        Me.lblWPM.Location = New System.Drawing.Point(165, 62)
        Me.lblWPM.Name = "lblWPM"
        Me.lblWPM.Size = New System.Drawing.Size(43, 13)
        Me.lblWPM.TabIndex = 24
        Me.lblWPM.Text = "WPM->"
        '
        'cmdGetDefaults
        '
        Me.cmdGetDefaults.Location = New System.Drawing.Point(294, 510)
        Me.cmdGetDefaults.Name = "cmdGetDefaults"
        Me.cmdGetDefaults.Size = New System.Drawing.Size(75, 23)
        Me.cmdGetDefaults.TabIndex = 25
        Me.cmdGetDefaults.Text = "Req Status"
        Me.cmdGetDefaults.UseVisualStyleBackColor = True
        '
        'lblCWBusy
        '
        Me.lblCWBusy.AutoSize = True
        Me.lblCWBusy.Location = New System.Drawing.Point(15, 567)
        Me.lblCWBusy.Name = "lblCWBusy"
        Me.lblCWBusy.Size = New System.Drawing.Size(82, 13)
        Me.lblCWBusy.TabIndex = 27
        Me.lblCWBusy.Text = "Status Byte Info"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 433)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Raw Bytes Received"
        '
        'cmdSendChars
        '
        Me.cmdSendChars.Location = New System.Drawing.Point(293, 414)
        Me.cmdSendChars.Name = "cmdSendChars"
        Me.cmdSendChars.Size = New System.Drawing.Size(75, 23)
        Me.cmdSendChars.TabIndex = 29
        Me.cmdSendChars.Text = "Send K"
        Me.cmdSendChars.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 385)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Text to send as CW"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Info received on serial port"
        '
        'tmrMessage
        '
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 544)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Last WKStatus rcvd: "
        '
        'cmdEchoToggle
        '
        Me.cmdEchoToggle.Location = New System.Drawing.Point(294, 443)
        Me.cmdEchoToggle.Name = "cmdEchoToggle"
        Me.cmdEchoToggle.Size = New System.Drawing.Size(75, 23)
        Me.cmdEchoToggle.TabIndex = 33
        Me.cmdEchoToggle.Text = "Echo is off"
        Me.cmdEchoToggle.UseVisualStyleBackColor = True
        '
        'txtEchoedChars
        '
        Me.txtEchoedChars.Location = New System.Drawing.Point(16, 292)
        Me.txtEchoedChars.Multiline = True
        Me.txtEchoedChars.Name = "txtEchoedChars"
        Me.txtEchoedChars.Size = New System.Drawing.Size(273, 77)
        Me.txtEchoedChars.TabIndex = 34
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "EchoText Chars (-if Echo ON)"
        '
        'frmWKTest
        '
        Me.AcceptButton = Me.btnSend
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(379, 589)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtEchoedChars)
        Me.Controls.Add(Me.cmdEchoToggle)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdSendChars)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCWBusy)
        Me.Controls.Add(Me.cmdGetDefaults)
        Me.Controls.Add(Me.lblWPM)
        Me.Controls.Add(Me.cbxWPM)
        Me.Controls.Add(Me.cbxPaddleOnly)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxTone)
        Me.Controls.Add(Me.cmdTune)
        Me.Controls.Add(Me.cmdPause)
        Me.Controls.Add(Me.cmdClearWKBuffer)
        Me.Controls.Add(Me.cmdGetPot)
        Me.Controls.Add(Me.txtCmdReturn)
        Me.Controls.Add(Me.cmdHostClose)
        Me.Controls.Add(Me.cmdOpenHost)
        Me.Controls.Add(Me.txtDataReceived)
        Me.Controls.Add(Me.btnDisconnect)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.txtDataToSend)
        Me.Controls.Add(Me.cbbCOMPorts)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmWKTest"
        Me.Text = "WinKey Test"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbbCOMPorts As System.Windows.Forms.ComboBox
    Friend WithEvents txtDataToSend As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents txtDataReceived As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdOpenHost As System.Windows.Forms.Button
    Friend WithEvents cmdHostClose As System.Windows.Forms.Button
    Friend WithEvents txtCmdReturn As System.Windows.Forms.TextBox
    Friend WithEvents cmdGetPot As System.Windows.Forms.Button
    Friend WithEvents cmdClearWKBuffer As System.Windows.Forms.Button
    Friend WithEvents cmdPause As System.Windows.Forms.Button
    Friend WithEvents cmdTune As System.Windows.Forms.Button
    Friend WithEvents cbxTone As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxPaddleOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cbxWPM As System.Windows.Forms.ComboBox
    Friend WithEvents lblWPM As System.Windows.Forms.Label
    Friend WithEvents cmdGetDefaults As System.Windows.Forms.Button
    Friend WithEvents lblCWBusy As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdSendChars As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tmrMessage As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdEchoToggle As System.Windows.Forms.Button
    Friend WithEvents txtEchoedChars As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
