' Builds small command byte arrays and writes them to the device through frmWKTest.serialPort,
' using that form's controls for input and feedback. Each routine edits the shared HostSetWPMSpeed
' or HostSetUpSpeedPot array in place and then writes its leading bytes. So a later call sends
' whatever earlier calls left in those arrays. SetWPM turns the combo box choice into a speed,
' InitSpeedPotAndWPM sends a fixed start-up sequence, and GetSpeedPot sends a one-byte query.
Option Explicit On
Imports System
Imports System.IO.Ports

Module WKWPMCode
#Region "' SetWPM"
    '--------------------------------------------------
    '   SetWPM
    '--------------------------------------------------
    Public Sub SetWPM()
        Dim WPM As Integer
        '-----------------------------------------
        ' Set the Host Speed Command [1]
        '    to the new WPM Speed value
        '-----------------------------------------
        WPM = frmWKTest.cbxWPM.SelectedIndex
        ' The list index maps to even speeds starting at 16, so index 0 gives 16 and index 4 gives
        ' (4 + 8) * 2 = 24. An index of -1, when nothing is selected, gives 14.
        WPM = (WPM + 8) * 2
        ' Only byte 1 is overwritten, so byte 0 keeps whatever value the array already holds.
        HostSetWPMSpeed(1) = WPM

        '------------------------------
        ' Send Host Speed Command to WK
        '------------------------------
        Try
            ' The write sends just the first two bytes of the array, whatever its length.
            frmWKTest.serialPort.Write(HostSetWPMSpeed, 0, 2)
            ' This runs only if Write did not throw, so the label keeps the old speed on failure.
            ' Str puts a leading space before positive numbers.
            frmWKTest.lblWPM.Text = Str(WPM)
        Catch ex As Exception
            ' The error is shown, and the sub still goes on to refocus the text box.
            MsgBox(ex.ToString)
        End Try
        ' Focus returns to the send box whether or not the write succeeded.
        frmWKTest.txtDataToSend.Focus()
    End Sub
#End Region

#Region "' SetWeighting"
    '-----------------------------------------
    '   SetWeighting
    '-----------------------------------------
    Public Sub SetWeighting()
    End Sub
#End Region

#Region "' SetPTTLeadTail"
    '-------------------------------------------
    '   SetPTTLeadTail
    '-------------------------------------------
    Public Sub SetPTTLeadTail()
    End Sub
#End Region

#Region "' Set1stExtension"
    '-------------------------------------------
    '   Set1stExtension
    '-------------------------------------------
    Public Sub Set1stExtension()
    End Sub
#End Region

#Region "' SetupSpeedPot"
    '-------------------------------------------
    '   SetupSpeedPot
    '-------------------------------------------
    Public Sub SetupSpeedPot()
    End Sub
#End Region

#Region "' InitSpeedPotAndWPM"
    '-------------------------------------------
    '   InitSpeedPotAndWPM
    '-------------------------------------------
    Public Sub InitSpeedPotAndWPM()

        ' setup bytes < 0x10, 0x1E, 0x00>
        HostSetUpSpeedPot(1) = &H10
        HostSetUpSpeedPot(2) = &H1E
        HostSetUpSpeedPot(3) = &H0
        ' Index 0 is not set here, so its existing value is sent as the first of the four bytes.
        frmWKTest.serialPort.Write(HostSetUpSpeedPot, 0, 4)

        ' Put WPM speed to zero
        HostSetWPMSpeed(1) = &H0
        ' Both speed writes reuse HostSetWPMSpeed, so index 1 is left holding &H18 after this
        ' routine.
        frmWKTest.serialPort.Write(HostSetWPMSpeed, 0, 2)

        ' Put WPM speed to 24 WPM
        HostSetWPMSpeed(1) = &H18
        ' &H18 is 24 WPM, the same speed SetWPM gives for list index 4. lblWPM is not updated
        ' here.
        frmWKTest.serialPort.Write(HostSetWPMSpeed, 0, 2)

    End Sub
#End Region

#Region "' GetSpeedPot"
    '----------------------------------------
    '   GetSpeedPot
    '----------------------------------------
    Public Sub GetSpeedPot()
        '------------------------------------------
        ' Send the Get Speed Pot command; the reply
        '     is processed by the serial port receive handler.
        '------------------------------------------
        Try
            frmWKTest.serialPort.Write(HostGetSpeedPotVal, 0, 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' As in SetWPM, focus goes back to the send box even after a failed write.
        frmWKTest.txtDataToSend.Focus()
    End Sub
#End Region

#Region "' SetFarnsWPM"
    '---------------------------------------------
    '    SetFarnsWPM
    '---------------------------------------------
    Public Sub SetFarnsWPM()
    End Sub
#End Region

#Region "' SetKeyComp"
    '-------------------------------------------
    '   SetKeyComp
    '-------------------------------------------
    Public Sub SetKeyComp()
    End Sub
#End Region

#Region "' SetPaddleSwitchpoint"
    '-------------------------------------------------
    '   SetPaddleSwitchpoint
    '-------------------------------------------------
    Public Sub SetPaddleSwitchpoint()
    End Sub
#End Region

#Region "' SoftwarePaddle"
    '------------------------------
    '  SoftwarePaddle
    '------------------------------
    Public Sub SoftwarePaddle()
    End Sub
#End Region

#Region "' SetDitDahRatio"
    '------------------------------------
    '   SetDitDahRatio
    '------------------------------------
    Public Sub SetDitDahRatio()
    End Sub
#End Region

#Region "' PointerCMD"
    '----------------------------------
    '   PointerCMD
    '----------------------------------
    Public Sub PointerCMD()
    End Sub
#End Region

End Module
