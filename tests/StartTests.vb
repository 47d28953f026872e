''' <summary>
''' Opens the main window and checks its setup defaults: speeds, limits and units label, the hidden
''' Utilities tab, the running I/O timer, and the connection prompt when pair 1-2 has no port.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensWithSetupDefaults()
        Dim Form = App.Main()
        Assert.True(Form.Visible)
        Assert.Equal("200", Form.TextBoxMinSpeedM1.Text)
        Assert.Equal("1000000", Form.TextBoxLimitFM6.Text)
        Assert.Equal("Steps", Form.LabelUnitsDisplayM1.Text)
        Assert.False(Form.Tabs.TabPages.Contains(Form.TabUtilities))
        Assert.True(Form.TimerIOScan.Enabled)
        If MD2PORT12 = 0 And MD2C4PORT12 = "" Then Assert.Equal("MD2 connection types need to be set on the Parameter screen", Form.LabelStatus.Text)
    End Sub
End Class
