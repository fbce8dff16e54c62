''' <summary>
''' Changes each setting control on the shared form and checks the command bytes it sends and the
''' way the control changes; the toggles assume they start in their off state.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub ToneAndPaddleOnlySendTheSidetoneByte()
        Connect()
        ' Unchecking paddle-only first keeps bit &H80 clear, so the tone alone picks the low
        ' value: index 2 gives 03.
        Sent(Sub() Form.cbxPaddleOnly.Checked = False)
        Assert.Equal("01 03", Sent(Sub() Form.cbxTone.SelectedIndex = 2))
        ' Paddle-only sets &H80 on top of the tone: &H80 Or &H03 is &H83.
        Assert.Equal("01 83", Sent(Sub() Form.cbxPaddleOnly.Checked = True))
    End Sub

    <Fact>
    Public Sub WPMSendsTheSpeedAndShowsIt()
        Connect()
        ' Index 0 first so that selecting 4 is a real change; it sends &H18, which is 24 WPM.
        Sent(Sub() Form.cbxWPM.SelectedIndex = 0)
        Assert.Equal("02 18", Sent(Sub() Form.cbxWPM.SelectedIndex = 4))
        Assert.Equal(" 24", OnForm(Function() Form.lblWPM.Text))
    End Sub

    <Fact>
    Public Sub ClearPauseTuneAndEchoSendTheirCommandsAndToggle()
        Connect()
        Assert.Equal("0A", Sent(Sub() Form.cmdClearWKBuffer.PerformClick()))

        Assert.Equal("06 01", Sent(Sub() Form.cmdPause.PerformClick()))
        Assert.Equal({"Resume", Color.Orange.Name}, OnForm(Function() {Form.cmdPause.Text, Form.cmdPause.BackColor.Name}))
        Assert.Equal("06 00", Sent(Sub() Form.cmdPause.PerformClick()))
        Assert.Equal({"Pause", Color.LightGreen.Name}, OnForm(Function() {Form.cmdPause.Text, Form.cmdPause.BackColor.Name}))

        Assert.Equal("0B 01", Sent(Sub() Form.cmdTune.PerformClick()))
        Assert.Equal({"KEYED", Color.Red.Name}, OnForm(Function() {Form.cmdTune.Text, Form.cmdTune.BackColor.Name}))
        Assert.Equal("0B 00", Sent(Sub() Form.cmdTune.PerformClick()))
        Assert.Equal({"TUNE", Color.LightGreen.Name, "", Color.White.Name}, OnForm(Function() {Form.cmdTune.Text, Form.cmdTune.BackColor.Name, Form.lblCWBusy.Text, Form.lblCWBusy.BackColor.Name}))

        ' Echo is bit &H04 of the mode byte.
        Assert.Equal("0E 04", Sent(Sub() Form.cmdEchoToggle.PerformClick()))
        Assert.Equal("Echo is on", OnForm(Function() Form.cmdEchoToggle.Text))
        Assert.Equal("0E 00", Sent(Sub() Form.cmdEchoToggle.PerformClick()))
        Assert.Equal("Echo is off", OnForm(Function() Form.cmdEchoToggle.Text))
    End Sub
End Class
