Public Class StartTests
    <Fact>
    Public Sub MainOpensTheFormWithPortsListedAndTablesFilled()
        Assert.Equal("WinKey Test", OnForm(Function() Form.Text))
        Assert.Equal(My.Computer.Ports.SerialPortNames.ToArray(), OnForm(Function() Form.cbbCOMPorts.Items.Cast(Of String)().ToArray()))
        Assert.False(DisconnectEnabledAtStart)
        Assert.Equal(New Byte() {&H0, &H2}, AdminOpen)
        Assert.Equal(New Byte() {&H11, &H11, &H11, &H11}, AdminNull)
    End Sub
End Class
