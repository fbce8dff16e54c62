''' <summary>
''' Checks the state Main leaves: the title, the port list matching the system's serial ports,
''' Disconnect disabled before any test ran, and command tables already filled.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainOpensTheFormWithPortsListedAndTablesFilled()
        Assert.Equal("WinKey Test", OnForm(Function() Form.Text))
        Assert.Equal(My.Computer.Ports.SerialPortNames.ToArray(), OnForm(Function() Form.cbbCOMPorts.Items.Cast(Of String)().ToArray()))
        Assert.False(DisconnectEnabledAtStart)
        Assert.Equal(New Byte() {&H0, &H2}, AdminOpen)
        Assert.Equal(New Byte() {&H11, &H11, &H11, &H11}, AdminNull)
        Assert.Equal(New Byte() {&H8, &H9, &HD, &H11}, {HostBackspace(0), HostSetPinConfig(0), HostSetFarnsWPM(0), HostSetKeyCompensation(0)})
    End Sub
End Class
