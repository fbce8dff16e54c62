Imports System.IO.Ports
Public Class frmWKTest

    ''' <summary>
    ''' WithEvents lets DataReceived use the Handles clause.
    ''' </summary>
    Public WithEvents serialPort As New PolledSerialPort()
    ' One font serves every byte shown in txtDataReceived.
    Private ReadOnly receivedFont As New System.Drawing.Font("Garamond", 12, System.Drawing.FontStyle.Bold)

    Private Sub frmWKTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Get a list of serial port names.
        Dim i As Integer
        ' Ports are listed only at load, so a port plugged in later does not appear until restart.
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            cbbCOMPorts.Items.Add(My.Computer.Ports.SerialPortNames(i))
        Next
        ' No port is open at start, so Disconnect begins disabled.
        btnDisconnect.Enabled = False
        SetWinkeyGlobals()
    End Sub

    Private Sub DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPort.DataReceived
        ' DataReceived runs on a worker thread, so the UI update is marshalled to the form's
        ' thread. Invoke blocks this thread until updateTextBox returns. One event can stand for
        ' several bytes, and updateTextBox reads one, so it runs until none is left.
        Do While serialPort.BytesToRead > 0
            txtDataReceived.Invoke(New myDelegate(AddressOf updateTextBox))
        Loop
    End Sub

    Delegate Sub myDelegate()

    Public Sub updateTextBox()
        'updates txtDataReceived as Data Comes in
        ' Declare all variables
        Dim result As Integer
        Dim bufferString As String = ""

        ' Read the incoming byte from the serial port
        result = serialPort.ReadByte
        ' Each call reads exactly one byte. Every byte is logged here in decimal, whatever range
        ' it falls in.
        txtCmdReturn.Text = txtCmdReturn.Text & Str(result) & " "
        txtCmdReturn.ScrollToCaret()

        ' The ranges below do not overlap, so at most one of them sets bufferString. A byte under
        ' &H14 leaves it empty, and nothing visible is appended.
        If result >= &H14 Then
            If result <= &H1F Then
                'XK/1.8 Version reply
                bufferString = " Version " & Str(result) & " " + vbCrLf
            End If
        End If

        If result >= &H20 Then
            ' Bytes &H20 to &H7F are printable ASCII and are shown as characters.
            If result <= &H7F Then
                ' Is an echoedChar. Paint it to screen
                bufferString = Convert.ToChar(result)
                txtEchoedChars.Text = txtEchoedChars.Text & bufferString & " "
                txtEchoedChars.ScrollToCaret()
            End If
        End If

        If result >= &H80 Then
            ' The pot value is the byte less &H80. For example, &H94 (148) shows as 20.
            If result <= &HBF Then
                ' is a potentiometer return byte
                bufferString = vbCrLf & "Speed Pot " & Str(result - &H80) & " "
            End If
        End If

        If result >= &HC0 Then
            If result <= &HDF Then
                ' Is a Status Byte return
                bufferString = vbCrLf & "Status byte "
                WK2Status(CByte(result))
            End If
        End If

        'write information into the receive window, not debug
        With txtDataReceived
            .Font = receivedFont
            .SelectionColor = System.Drawing.Color.Red
            .AppendText(bufferString)
            .ScrollToCaret()
        End With

        txtDataToSend.Focus()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Send text in the textbox to the serial port
        Dim text As String = txtDataToSend.Text
        Try
            ' Write throws if the port is not open. The box is cleared only after a successful
            ' write, so text that failed to send stays for resending.
            Me.serialPort.Write(UCase(text))
            txtDataToSend.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        txtDataToSend.Focus()

    End Sub

    Private Sub cmdSendChars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendChars.Click
        ' Sends 'K' character to WK2
        SendCWChar()
    End Sub

    Sub SendCWChar()
        ' Send the character K to the serial port
        Dim text As String = "K"
        Try
            Me.serialPort.Write(UCase(text))
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        txtDataToSend.Focus()
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ConnectPort()
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        DisconnectPort()
    End Sub

    'Method Button Clicks
    'HOST MODE Commands

    Private Sub cmdOpenHost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenHost.Click
        HostOpen()
    End Sub

    Private Sub cmdHostClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHostClose.Click
        HostClose()
    End Sub

    Private Sub cmdGetPot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetPot.Click
        GetSpeedPot()
    End Sub

    Private Sub cmdClearWKBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearWKBuffer.Click
        ClearWKBuffer()
    End Sub

    Private Sub cmdPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPause.Click
        PauseResume()
    End Sub

    Private Sub cmdTune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTune.Click
        WKTune()
    End Sub

    Private Sub cbxTone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTone.SelectedIndexChanged
        ToneAndPaddle()
    End Sub

    Private Sub cbxPaddleOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPaddleOnly.CheckedChanged
        ToneAndPaddle()
    End Sub

    Private Sub cbxWPM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxWPM.SelectedIndexChanged
        SetWPM()
    End Sub

    Private Sub cmdGetDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetDefaults.Click
        RequestWK2Status()
    End Sub

    Private Sub tmrMessage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMessage.Tick
        ' Stopping on the first tick makes the timer fire once per Start.
        tmrMessage.Stop()
    End Sub
    Private Sub cmdEchoToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEchoToggle.Click
        EchoToggle()
    End Sub


End Class
