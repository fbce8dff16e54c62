''' <summary>
''' Drives the host-mode buttons on the shared form and checks the exact bytes each one sends to the
''' keyer end, then plays the keyer's replies with Reply and waits until the form shows them.
''' </summary>
Public Class HostTests
    <Fact>
    Public Sub OpenWKSetsToneSpeedPotAndSpeedAndAsksStatusTwice()
        Connect()
        ' Setting tone index 0 with paddle-only off first, inside Sent so its bytes drain, fixes
        ' the sidetone byte at 05 in the open sequence below.
        Sent(Sub()
                 Form.cbxPaddleOnly.Checked = False
                 Form.cbxTone.SelectedIndex = 0
             End Sub)
        OnForm(Sub() Form.txtDataReceived.Text = "")
        Assert.Equal("00 03 00 02 01 05 01 05 05 10 1E 00 02 00 02 18 15 15", Sent(Sub() Form.cmdOpenHost.PerformClick()))
        ' Version 23, then one status byte for each of the two 15 requests.
        Reply(23, &HC0, &HC0)
        WaitFor(Function() Form.txtDataReceived.Text = " Version  23 " & vbCrLf & vbCrLf & "Status byte " & vbCrLf & "Status byte ")
        Assert.Equal("00 03", Sent(Sub() Form.cmdHostClose.PerformClick()))
    End Sub

    <Fact>
    Public Sub OpenWKWithThePortClosedShowsItsErrorsAndGoesNoFurther()
        Disconnect()
        Assert.Equal(2, ErrorBoxes(Sub() Form.cmdOpenHost.PerformClick()))
    End Sub

    <Fact>
    Public Sub GetPotShowsTheSpeedPot()
        Connect()
        Assert.Equal("07", Sent(Sub() Form.cmdGetPot.PerformClick()))
        ' &H94 is &H80 plus 20, so the pot reads 20.
        Reply(&H94)
        WaitFor(Function() Form.txtDataReceived.Text.EndsWith("Speed Pot  20 "))
    End Sub

    <Fact>
    Public Sub ReqStatusShowsTheDecodedStatus()
        Connect()
        Assert.Equal("15", Sent(Sub() Form.cmdGetDefaults.PerformClick()))
        Reply(&HC0)
        WaitFor(Function() Form.lblCWBusy.Text = "WK-NoWait  Key-Up  Clear-CW  PdlBrk-Clr  Buf-OK  ")
        Assert.EndsWith("Status byte ", OnForm(Function() Form.txtDataReceived.Text))
    End Sub

    <Fact>
    Public Sub EveryByteFromTheKeyerIsShownByItsRange()
        Connect()
        OnForm(Sub()
                   Form.txtCmdReturn.Text = ""
                   Form.txtDataReceived.Text = ""
                   Form.txtEchoedChars.Text = ""
               End Sub)
        ' One byte from each range: 23 as the version, 65 as the echoed letter A, &H94 as pot 20,
        ' &HD4 as status with &H10 and &H04 set, and 5, which shows only in the decimal list.
        Reply(&H17, &H41, &H94, &HD4, &H5)
        WaitFor(Function() Form.txtCmdReturn.Text = " 23  65  148  212  5 ")
        Assert.Equal(" Version  23 " & vbCrLf & "A" & vbCrLf & "Speed Pot  20 " & vbCrLf & "Status byte ", OnForm(Function() Form.txtDataReceived.Text))
        Assert.Equal("A ", OnForm(Function() Form.txtEchoedChars.Text))
        Assert.Equal("WK-Waiting  Key-Up  Sending-CW  PdlBrk-Clr  Buf-OK  ", OnForm(Function() Form.lblCWBusy.Text))
        Assert.Equal(Color.LightSalmon, OnForm(Function() Form.lblCWBusy.BackColor))
        Reply(&HCB)
        WaitFor(Function() Form.lblCWBusy.Text = "WK-NoWait  Key-Dn  Clear-CW  PdlBrk-Set  Buf-Warn  ")
        Assert.Equal(Color.White, OnForm(Function() Form.lblCWBusy.BackColor))
    End Sub
End Class
