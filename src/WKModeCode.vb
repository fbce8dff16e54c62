Module WKModeCode
    ''' <summary>
    ''' Each And leaves either 0 or its mask, so each If/ElseIf pair covers every case. Only bits
    ''' &amp;H10 down to &amp;H01 reach the message. For example, &amp;H14 shows "WK-Waiting  Key-Up
    ''' Sending-CW  PdlBrk-Clr  Buf-OK  " on LightSalmon.
    ''' </summary>
    Public Function WK2Status(ByVal StatusByte As Byte) As Boolean
        ' Parse the StatusByte and display the information
        ' On the form as a message block for 1 second
        ' Most errors do not need to be discretely handled
        ' But must be handled when the keyer state machine
        ' expects to go idle on a buffer overflow
        ' Also reset Tune button if the WinKey goes non-Busy
        ' Do WK2Mode Bit check to only do this if in WK2 mode
        ' SendingWord bit useful for merging of letters, also
        ' Paddle breakin bit useful to sync pauses and resuming
        Dim Busy As Byte
        Dim Xoff As Byte
        Dim Dummy As Byte
        Dim KeyDown As Byte
        Dim Sending As Byte
        Dim PdlBrk As Byte
        Dim Msg As String = ""
        ' Stays white unless the sending bit is set.
        Dim myColor As Color = Color.White
        Busy = StatusByte And &H80
        Xoff = StatusByte And &H40
        Dummy = StatusByte And &H20
        Dim Wait As Byte = StatusByte And &H10
        KeyDown = StatusByte And &H8
        Sending = StatusByte And &H4
        PdlBrk = StatusByte And &H2
        Dim WK1Mode As Byte = StatusByte And &H1
        If Wait = &H0 Then
            Msg = "WK-NoWait  "
        ElseIf Wait = &H10 Then
            Msg = "WK-Waiting  "
        End If
        If KeyDown = &H0 Then
            Msg &= "Key-Up  "
        ElseIf KeyDown = &H8 Then
            Msg &= "Key-Dn  "
        End If
        If Sending = &H0 Then
            Msg &= "Clear-CW  "
        ElseIf Sending = &H4 Then
            Msg &= "Sending-CW  "
            myColor = Color.LightSalmon
        End If
        If PdlBrk = &H0 Then
            Msg &= "PdlBrk-Clr  "
        ElseIf PdlBrk = &H2 Then
            Msg &= "PdlBrk-Set  "
        End If
        If WK1Mode = &H0 Then
            Msg &= "Buf-OK  "
        ElseIf WK1Mode = &H1 Then
            Msg &= "Buf-Warn  "
        End If

        TimedMessage(Msg, 1000, myColor)
    End Function

    ''' <summary>
    ''' Stopping the timer first restarts the countdown, so a new message always gets the full
    ''' Msecs. This always returns True.
    ''' </summary>
    Public Function TimedMessage(ByVal Msg As String, ByVal Msecs As Integer, _
                           ByVal BackColor As Color) As Boolean
        ' Helper routine for WK2Status
        ' Sets BackColor and Msg of label for Msecs milliseconds
        frmWKTest.tmrMessage.Stop()
        frmWKTest.lblCWBusy.Text = Msg
        frmWKTest.tmrMessage.Interval = Msecs
        frmWKTest.lblCWBusy.BackColor = BackColor
        frmWKTest.tmrMessage.Start()
        Return True
    End Function

    ''' <summary>
    ''' The on/off state lives only in the button text, and any other text does nothing. The text
    ''' changes only after the write succeeds. The chosen byte stays in HostSetWK2Mode(1) for later
    ''' sends.
    ''' </summary>
    Public Sub EchoToggle()
        ' Toggle setting affects both PC and WK events
        If frmWKTest.cmdEchoToggle.Text = "Echo is on" Then
            Try   ' Turn off CW to PC Echo
                HostSetWK2Mode(1) = &H0
                frmWKTest.serialPort.Write(HostSetWK2Mode, 0, 2)
                frmWKTest.cmdEchoToggle.Text = "Echo is off"
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        ElseIf frmWKTest.cmdEchoToggle.Text = "Echo is off" Then
            Try   ' Turn on Paddle Echo
                HostSetWK2Mode(1) = &H4
                frmWKTest.serialPort.Write(HostSetWK2Mode, 0, 2)
                frmWKTest.cmdEchoToggle.Text = "Echo is on"
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        frmWKTest.txtDataToSend.Focus()
    End Sub

    Public Sub RequestWK2Status()
        ' Sends only the code byte. There is no Try here, so a port error reaches the caller.
        frmWKTest.serialPort.Write(HostRequestWK2Status, 0, 1)
    End Sub

    Public Sub SetWK2ModeByte()
    End Sub

    ''' <summary>
    ''' Only refills the array and sends nothing to the keyer.
    ''' </summary>
    Public Sub LoadDefaults()
        HostLoadDefaults(0) = &HF
        HostLoadDefaults(1) = &HD
        HostLoadDefaults(2) = &H0
        HostLoadDefaults(3) = &H5
        HostLoadDefaults(4) = &H20
        HostLoadDefaults(5) = &H1
        HostLoadDefaults(6) = &HA
        HostLoadDefaults(7) = &HA
        HostLoadDefaults(8) = &H1E
        HostLoadDefaults(9) = &H0
        HostLoadDefaults(10) = &HA
        HostLoadDefaults(11) = &HC
        HostLoadDefaults(12) = &H32
        HostLoadDefaults(13) = &H32
        HostLoadDefaults(14) = &H0
        HostLoadDefaults(15) = &H0
    End Sub

End Module
