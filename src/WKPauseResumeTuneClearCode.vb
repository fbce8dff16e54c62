''' <summary>
''' Drives the pause, tune and clear-buffer buttons by writing prebuilt arrays from WKGlobals to
''' frmWKTest.serialPort. The pause and tune buttons keep their state only in their caption text,
''' and each click picks the command from that caption. The caption changes only after the write
''' succeeds, so a failed write leaves the button as it was.
''' </summary>
Module WKPauseResumeTuneClearCode
    Public Sub PauseResume()
        ' NOT FULLY TESTED
        ' NOT FULLY TESTED
        ' NOT FULLY TESTED
        ' NOT FULLY TESTED
        ' Toggle setting affects both PC and WK events
        If frmWKTest.cmdPause.Text = "Pause" Then
            Try
                frmWKTest.serialPort.Write(HostSetPauseSTOP, 0, 2)
                frmWKTest.cmdPause.Text = "Resume"
                frmWKTest.cmdPause.BackColor = Color.Orange
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        ElseIf frmWKTest.cmdPause.Text = "Resume" Then
            Try
                frmWKTest.serialPort.Write(HostSetPauseGO, 0, 2)
                frmWKTest.cmdPause.Text = "Pause"
                frmWKTest.cmdPause.BackColor = Color.LightGreen
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        frmWKTest.txtDataToSend.Focus()
    End Sub


    Public Sub WKTune()
        ' A caption matching neither branch sends nothing.
        If frmWKTest.cmdTune.Text = "TUNE" Then
            Try
                frmWKTest.serialPort.Write(HostKeyDown, 0, 2)
                frmWKTest.cmdTune.Text = "KEYED"
                frmWKTest.cmdTune.BackColor = Color.Red
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        ElseIf frmWKTest.cmdTune.Text = "KEYED" Then
            Try
                frmWKTest.serialPort.Write(HostKeyUp, 0, 2)
                frmWKTest.cmdTune.Text = "TUNE"
                frmWKTest.cmdTune.BackColor = Color.LightGreen
                ' Releasing the key also clears the busy label that TimedMessage sets.
                frmWKTest.lblCWBusy.Text = ""
                frmWKTest.lblCWBusy.BackColor = Color.White
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
        frmWKTest.txtDataToSend.Focus()
    End Sub


    Public Sub ClearWKBuffer()
        Try
            ' Only the command byte is written.
            frmWKTest.serialPort.Write(HostClearWKBuffer, 0, 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        frmWKTest.txtDataToSend.Focus()
    End Sub

End Module
