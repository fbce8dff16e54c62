''' <summary>
''' Builds the second byte of a two-byte side-tone command from the tone list and the paddle-only
''' box, then writes both bytes to the serial port. InitToneAndPaddle forces index 4 without
''' paddle-only, which gives 5, while ToneAndPaddle recomputes the byte from the form.
''' </summary>
Module WKSideToneControlCode

    ''' <summary>
    ''' Parameter 5 follows the ToneAndPaddle rule for index 4, which is 4 + 1.
    ''' </summary>
    Public Sub InitToneAndPaddle()
        frmWKTest.cbxPaddleOnly.Checked = False
        frmWKTest.cbxTone.SelectedIndex = 4
        WKGlobals.HostSideToneControl(1) = 5
        frmWKTest.serialPort.Write(HostSideToneControl, 0, 2)
    End Sub


    Public Sub ToneAndPaddle()
        If frmWKTest.cbxPaddleOnly.Checked = True Then
            ' Byte for paddle only, any index
            WKGlobals.HostSideToneControl(1) = ((frmWKTest.cbxTone.SelectedIndex + 1) + 128)
            Try
                frmWKTest.serialPort.Write(HostSideToneControl, 0, 2)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        If frmWKTest.cbxPaddleOnly.Checked = False Then
            ' Byte for fractional level (1 to 9)
            WKGlobals.HostSideToneControl(1) = (frmWKTest.cbxTone.SelectedIndex + 1)
            Try
                frmWKTest.serialPort.Write(HostSideToneControl, 0, 2)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        ' Focus returns to the send box after either branch, even when the write failed.
        frmWKTest.txtDataToSend.Focus()
    End Sub

End Module
