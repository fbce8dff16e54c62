Module WKImmediateAdminCMDs
    ''' <summary>
    ''' Sends close, waits 100 ms, then sends open. When the open cannot be sent, the error is shown
    ''' and the tone, speed and status steps are skipped.
    ''' </summary>
    Public Sub HostOpen()
        ' This command is directly intepreted by the WInkey or the host
        ' Will response with WinKey version number for valid open.
        ' Response is Ascii 23 (0x17) for version ver 2.3

        Dim RxBuf(3) As Byte
        RxBuf(0) = &H13
        RxBuf(1) = &H13
        RxBuf(2) = &H13
        RxBuf(3) = &H13
        Try
            ' Make sure it is closed (That will happen on the WinKey)
            HostClose()
            System.Threading.Thread.Sleep(100)
            frmWKTest.serialPort.Write(AdminOpen, 0, 2)
            ' Applies to later reads on this port and is set after the open command has gone out.
            frmWKTest.serialPort.ReadTimeout = 10
            System.Threading.Thread.Sleep(100) ' Wait for the WinKey to come up
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try
        InitToneAndPaddle()
        InitSpeedPotAndWPM()
        RequestWK2Status()    ' Also returns serial # and WinKey version
        RequestWK2Status()    ' The first time over sometimes weeks
        frmWKTest.txtDataToSend.Focus()
    End Sub

    Public Sub HostClose()
        ' Will return "00"
        Try
            frmWKTest.serialPort.Write(AdminClose, 0, 2)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        frmWKTest.txtDataToSend.Focus()
    End Sub

    ''' <summary>
    ''' Sends the two-byte echo command and then the character. Any reply comes back later on the
    ''' port, not from this call.
    ''' </summary>
    Public Function EchoAChar(ByRef Char1 As Char) As Boolean
        ' Will eventually return that char
        Try
            frmWKTest.serialPort.Write(AdminEcho, 0, 2)
            frmWKTest.serialPort.Write(Char1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

    Public Sub GetValues()
        ' Returns four bytes of information
        ' (0x0C) : Current contents of EPROM location 0x00
        ' (0x00) Current speed POT setting
        ' (0xC0) : Last Value Of Status Register
        ' (0xXX) Preveious value of any Pushbutton Commands
        Try
            frmWKTest.serialPort.Write(AdminGetValues, 0, 2)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        frmWKTest.txtDataToSend.Focus()
    End Sub


    Public Sub SetWK1Mode()
        ' Special Mode where one letter is buffered ahead to check for 'R'
        ' Becomes same as SWP push button command to assign 'R'
        ' Then becomes PTT
        ' Requires a reset and reload of defaults to come out of this mode
        Try
            frmWKTest.serialPort.Write(AdminSetWK1Mode, 0, 2)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        frmWKTest.txtDataToSend.Focus()
    End Sub


    Public Sub SetWK2Mode()
        Try
            frmWKTest.serialPort.Write(AdminSetWK2Mode, 0, 2)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        frmWKTest.txtDataToSend.Focus()
    End Sub

    Public Sub DumpEEPROM()
        ' Not fully tested - no reason to implement yet
        Try
            frmWKTest.serialPort.Write(AdminDumpEEPROM, 0, 2)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        frmWKTest.txtDataToSend.Focus()
    End Sub

End Module
