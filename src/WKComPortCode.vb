' Opens and closes the serial link to the keyer through the form's shared serialPort. ConnectPort
' closes any already-open port and applies 1200 baud 8N1 with DTR raised. It then opens the port
' named in cbbCOMPorts, waits 400 ms and flushes both buffers, showing any exception in a message
' box. Only if the port ends up open does it send AdminReset, call HostClose, send AdminNull, echo
' "W" and "K", and swap the Connect/Disconnect buttons.
Imports System
Imports System.IO.Ports
Imports System.Threading

Module WKComPortCode

    Public Sub ConnectPort()

        If frmWKTest.serialPort.IsOpen = True Then
            frmWKTest.serialPort.Close()
        End If

        Dim myPort As SerialPort

        Try

            myPort = frmWKTest.serialPort
            myPort.PortName = frmWKTest.cbbCOMPorts.Text
            myPort.BaudRate = 1200 ' WK devices operate at 1200 baud.
            myPort.Parity = Parity.None
            myPort.DataBits = 8
            myPort.StopBits = StopBits.One
            myPort.DtrEnable = True ' Set to low Near Ready to Receive.
            myPort.RtsEnable = False ' WK devices do not support RTS and CTS.
            ' Only the local variable is cleared; the settings above were applied to the form's
            ' own port object, which stays configured.
            myPort = Nothing

            frmWKTest.serialPort.Open()

            Thread.Sleep(400) ' WK can take some time to wake up.

            frmWKTest.serialPort.DiscardInBuffer()
            frmWKTest.serialPort.DiscardOutBuffer()

        Catch myException As Exception
            MsgBox(myException.ToString)
        End Try

        ' Checked after the Try so that a failed Open reports "Failed Open" instead of writing the
        ' reset sequence to a closed port.
        If frmWKTest.serialPort.IsOpen = True Then
            frmWKTest.lblMessage.Text = frmWKTest.cbbCOMPorts.Text & " Connected."
            ' Force a host close, just in case.
            frmWKTest.serialPort.Write(AdminReset, 0, 2)
            Thread.Sleep(400)
            HostClose()
            frmWKTest.serialPort.Write(AdminNull, 0, 4)
            EchoAChar("W"c)
            EchoAChar("K"c)
            frmWKTest.btnConnect.Enabled = False
            frmWKTest.btnDisconnect.Enabled = True
        Else
            frmWKTest.lblMessage.Text = frmWKTest.cbbCOMPorts.Text & " Failed Open."
        End If
        'set focus to txtDataToSend
        frmWKTest.txtDataToSend.Focus()

    End Sub

    Public Sub DisconnectPort()
        Try
            frmWKTest.serialPort.DtrEnable = False
            frmWKTest.serialPort.Close()
            frmWKTest.lblMessage.Text = frmWKTest.serialPort.PortName & " Disconnected."
            frmWKTest.btnConnect.Enabled = True
            frmWKTest.btnDisconnect.Enabled = False
        Catch myException As Exception
            MsgBox(myException.ToString)
        End Try
    End Sub

End Module
