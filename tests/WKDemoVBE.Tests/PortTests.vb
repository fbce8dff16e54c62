''' <summary>
''' Checks connecting, disconnecting and sending text on the shared form, each test first forcing
''' the port state it needs with Connect or Disconnect.
''' </summary>
Public Class PortTests
    <Fact>
    Public Sub ConnectSetsTheKeyerUpAndShowsItsEchoes()
        Disconnect()
        ' Sent is called directly so the whole connect sequence is captured: reset, host close,
        ' four null bytes, then an echo test for W and for K.
        Dim bytes As String = Sent(Sub()
                                       Form.cbbCOMPorts.Text = Port
                                       Form.btnConnect.PerformClick()
                                   End Sub)
        Assert.Equal("00 01 00 03 11 11 11 11 00 04 57 00 04 4B", bytes)
        Assert.Equal(Port & " Connected.", OnForm(Function() Form.lblMessage.Text))
        Assert.False(OnForm(Function() Form.btnConnect.Enabled))
        Assert.True(OnForm(Function() Form.btnDisconnect.Enabled))
        OnForm(Sub() Form.txtEchoedChars.Text = "")
        ' The keyer echoes W and K back, and each one shows followed by a space.
        Reply(&H57, &H4B)
        WaitFor(Function() Form.txtEchoedChars.Text = "W K ")
    End Sub

    <Fact>
    Public Sub ConnectToAWrongPortShowsAnErrorAndFailedOpen()
        Disconnect()
        ' A path in the bench folder that does not exist, so opening fails.
        OnForm(Sub() Form.cbbCOMPorts.Text = Folder & "/none")
        Assert.Equal(1, ErrorBoxes(Sub() Form.btnConnect.PerformClick()))
        Assert.Equal(Folder & "/none Failed Open.", OnForm(Function() Form.lblMessage.Text))
        Assert.True(OnForm(Function() Form.btnConnect.Enabled))
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePortAndSwapsTheButtons()
        Connect()
        OnForm(Sub() Form.btnDisconnect.PerformClick())
        Assert.False(OnForm(Function() Form.serialPort.IsOpen))
        Assert.Equal(Port & " Disconnected.", OnForm(Function() Form.lblMessage.Text))
        Assert.True(OnForm(Function() Form.btnConnect.Enabled))
        Assert.False(OnForm(Function() Form.btnDisconnect.Enabled))
    End Sub

    <Fact>
    Public Sub SendWritesTheTextUpperCasedAndShowsTheEcho()
        Connect()
        OnForm(Sub() Form.txtEchoedChars.Text = "")
        ' Text goes out upper-cased as plain ASCII, one byte per character, space included.
        Assert.Equal("43 51 20 44 45", Sent(Sub()
                                                 Form.txtDataToSend.Text = "cq de"
                                                 Form.btnSend.PerformClick()
                                             End Sub))
        Assert.Equal("", OnForm(Function() Form.txtDataToSend.Text))
        Reply(&H43, &H51)
        WaitFor(Function() Form.txtEchoedChars.Text = "C Q ")
        ' cmdSendChars sends a single K, byte 4B.
        Assert.Equal("4B", Sent(Sub() Form.cmdSendChars.PerformClick()))
    End Sub

    <Fact>
    Public Sub SendWithThePortClosedShowsAnErrorAndKeepsTheText()
        Disconnect()
        OnForm(Sub() Form.txtDataToSend.Text = "test")
        ' With the port closed, Send shows one error box and leaves the text in place for another
        ' try.
        Assert.Equal(1, ErrorBoxes(Sub() Form.btnSend.PerformClick()))
        Assert.Equal("test", OnForm(Function() Form.txtDataToSend.Text))
    End Sub
End Class
