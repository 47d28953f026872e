''' <summary>
''' The C4 jobs on pair 1-2 set to the C4 stand-in, which test.sh starts behind the serial port
''' C4_PORT and which logs every command it receives to C4_LOG.
''' </summary>
Public Class C4Tests
    ''' <summary>
    ''' The shared main window; every test works on the same default instance, so each one starts
    ''' from whatever state the previous test left.
    ''' </summary>
    Private ReadOnly Form As Global.MD2xp.MD2xp
    Private ReadOnly Port As String = Environment.GetEnvironmentVariable("C4_PORT")

    Sub New()
        Form = App.Main()
        ' Unchecking first makes the later Checked = True a real change, so the enable handler
        ' runs and opens the port with the new settings even if an earlier test left the pair on.
        Form.CheckBoxEnabled12.Checked = False
        Dim Ports = Global.MD2xp.My.MyProject.Forms.FormPorts
        Ports.Show()
        Ports.RadioButtonPortMD212c4.Checked = True
        Ports.ComboBoxComPortMD212.SelectedItem = Port
        Ports.ComboBoxIDMD212.SelectedItem = 1
        Ports.ComboBoxMotorsMD212.SelectedIndex = 0
        ' The dialog keeps its choices only when it is left, so deactivation is raised before
        ' hiding it.
        App.Raise(Ports, "OnDeactivate")
        Ports.Hide()
        Form.CheckBoxEnabled12.Checked = True
        App.DefaultParameters()
    End Sub

    Private Shared LinesRead As Integer

    ''' <summary>The commands the C4 received since the last call.</summary>
    Private Function Received() As String()
        Dim Lines = IO.File.ReadAllLines(Environment.GetEnvironmentVariable("C4_LOG")).Skip(LinesRead).ToArray()
        LinesRead += Lines.Length
        Return Lines
    End Function

    <Fact>
    Public Sub PortSettingsAndEnableOpenTheC4()
        Assert.Equal("C4 " & Port & ",1,a", Form.LabelPortMD212.Text)
        ' -1 is Visual Basic's True.
        Assert.Equal(-1, MD2ENABLED12)
        Assert.True(MD2C4COM12.IsOpen)
        ' Drains the log so the next read holds only what switching off sent.
        Received()
        Form.CheckBoxEnabled12.Checked = False
        Assert.Equal(0, MD2ENABLED12)
        Assert.Equal(New String() {"!1we10", "!1we20"}, Received())
        Assert.False(MD2C4COM12.IsOpen)

        ' A pair switched off leaves the shared connection open while another pair on it is on.
        MD2C4PORT34 = Port : MD2C4PORT56 = Port : MD2C4ID56 = "1" : MD2C4CONNECTOR56 = "b"
        ' Pairs 3-4 and 5-6 share the port, so switching 1-2 off must not close it.
        Form.CheckBoxEnabled12.Checked = True
        Form.CheckBoxEnabled56.Checked = True
        Form.CheckBoxEnabled12.Checked = False
        Assert.True(MD2C4COM56.IsOpen)
        Form.CheckBoxEnabled56.Checked = False
        MD2C4PORT34 = "" : MD2C4PORT56 = ""

        ' Switching off goes to the pair's own ID, and a controller that does not answer is shown.
        Form.CheckBoxEnabled12.Checked = True
        MD2C4COM12.Write("!!wi2" & vbCr) : MD2C4COM12.ReadTo("a")
        MD2C4ID12 = "2"
        Received()
        Form.CheckBoxEnabled12.Checked = False
        ' Kept before re-enabling, which would overwrite the status.
        Dim Status = MD2STATUS
        MD2C4ID12 = "1"
        Form.CheckBoxEnabled12.Checked = True
        MD2C4COM12.Write("!!wi1" & vbCr) : MD2C4COM12.ReadTo("a")
        Assert.Equal("O", Status)
        ' Re-enabling also logs commands, so only the first two are compared.
        Assert.Equal(New String() {"!2we10", "!2we20"}, Received().Take(2).ToArray())
        ' With its port closed, the next switch-off cannot send and reports the failure.
        MD2C4COM12.Close()
        Form.CheckBoxEnabled12.Checked = False
        Assert.Equal("Port Not Available", Form.LabelStatus.Text)
    End Sub

    <Fact>
    Public Sub TestButtonReportsTheC4()
        Form.CheckBoxEnabled12.Checked = False
        Dim Ports = Global.MD2xp.My.MyProject.Forms.FormPorts
        Using Boxes As New MessageBoxes()
            App.Click(Ports.ButtonPortsTestMD212)
            Assert.Equal(1, Boxes.Seen.Count)
            Assert.StartsWith("C4 Connection Test: C4 Connection Working", Boxes.Seen(0))
            Assert.Contains("Product: C4", Boxes.Seen(0))
            Assert.Contains("Firmware: V5.0", Boxes.Seen(0))
        End Using
        ' Releases the port the dialog used, so later tests can open it for the pair.
        Ports.CloseComPort()
    End Sub

    <Fact>
    Public Sub PairMovesHomeOutputsStandbyAndInputs()
        Dim Line = Global.MD2xp.My.MyProject.Forms.FormLine
        Line.RadioButtonLineM12.Checked = True
        Line.RadioButtonLineRelative.Checked = True
        Line.TextBoxLineM1.Text = "30"
        Line.TextBoxLineM2.Text = "20"
        Received()
        App.Click(Line.ButtonLineMove)
        Assert.Equal("O", MD2STATUS)
        Assert.Equal(New String() {"!1m1f30m2f20n"}, Received())
        Assert.Equal("30", Form.TextBoxPositionM1.Text)
        Assert.Equal("20", Form.TextBoxPositionM2.Text)

        App.Click(Form.ButtonHomeM2)
        Assert.Equal("O", MD2STATUS)
        Assert.Equal("!1h2", Received().Last())
        Assert.Equal("0", Form.TextBoxPositionM2.Text)

        Form.CheckBoxOut12.Checked = True
        Form.CheckBoxStandby12.Checked = True
        Assert.Equal(New String() {"!1o2,1", "!1wy1"}, Received())
        Assert.True(Form.CheckBoxOut12.Checked)

        ' With the port closed, the output change fails and the box returns to unchecked.
        MD2C4COM12.Close()
        Form.CheckBoxOut11.Checked = True
        Assert.False(Form.CheckBoxOut11.Checked)
        Assert.Equal("Port Not Available", Form.LabelStatus.Text)
        MD2C4COM12.Open()

        IO.File.WriteAllText(Environment.GetEnvironmentVariable("C4_INPUTS"), "0100100" & vbLf)
        ' Polls the inputs once instead of waiting for the timer's interval.
        App.Raise(Form.TimerIOScan, "OnTick")
        Assert.Equal(New String() {"Off", "On", "On", "Off", "Off"}, New String() {Form.LabelInput11.Text, Form.LabelInput12.Text, Form.LabelInput13.Text, Form.LabelInput14.Text, Form.LabelInput15.Text})
        IO.File.Delete(Environment.GetEnvironmentVariable("C4_INPUTS"))
    End Sub

    <Fact>
    Public Sub SequenceSendsRawCommandsAndSettings()
        Form.TextBoxSequence.Text = "SENDC412 !1wk1,5" & vbCrLf & "MD2SLOPE(2)=7" & vbCrLf
        Received()
        Using Boxes As New MessageBoxes()
            App.Click(Form.ButtonRunSequence)
            Assert.Empty(Boxes.Seen)
        End Using
        Threading.Thread.Sleep(200)
        Assert.Equal(New String() {"!1WK1,5", "!1wv2," & MD2MINSPEED(2) & "," & MD2MAXSPEED(2) & ",7"}, Received())

        ' Fractions go out with a decimal point in a culture that writes a comma, and the pairs
        ' after one whose port is closed still get their settings.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Form.TextBoxSequence.Text = "MD2SLOPE(2)=7.5" & vbCrLf
        App.Click(Form.ButtonRunSequence)
        Threading.Thread.Sleep(200)
        Assert.Equal("!1wv2,200,800,7.5", Received().Single())
        ' No such device exists, so pair 3-4 fails to open while pair 5-6 still uses the real
        ' port.
        MD2C4PORT34 = "/dev/ttyNONE" : MD2C4PORT56 = Port : MD2C4ID56 = "1" : MD2C4CONNECTOR56 = "b"
        Form.CheckBoxEnabled56.Checked = True
        Form.TextBoxSlopeM1.Text = "2.5"
        ' Leaving the Parameters tab stores the values and sends the pairs' settings.
        Form.Tabs.SelectedTab = Form.TabParameters
        Form.Tabs.SelectedTab = Form.TabControl
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Form.CheckBoxEnabled56.Checked = False
        MD2C4PORT34 = "" : MD2C4PORT56 = ""
        Dim Sent = Received()
        Assert.Contains("!1wv1,200,800,2.5", Sent)
        Assert.Contains(Sent, Function(L) L.StartsWith("!1wh3,"))
        Assert.Contains(Sent, Function(L) L.StartsWith("!1wv3,"))
        Assert.Equal(2 * Sent.Count(Function(L) L.StartsWith("!1wh1,")), Sent.Count(Function(L) L = "!1wk0,5"))

        ' A setting the controller does not take stops the run.
        MD2C4COM12.Close()
        Form.TextBoxSequence.Text = "MD2SLOPE(2)=7" & vbCrLf
        Using Boxes As New MessageBoxes()
            App.Click(Form.ButtonRunSequence)
            Assert.StartsWith("Sequence Aborted: Sequence Aborted" & vbCrLf & "Port Not Available", Boxes.Seen.Single())
        End Using
    End Sub

    <Fact>
    Public Sub C4UtilitiesTerminalIdAndFirmwareUpdate()
        Form.CheckBoxEnabled12.Checked = False
        Dim C4 = Global.MD2xp.My.MyProject.Forms.FormC4
        C4.Show()
        C4.ComboBoxC4Port.SelectedItem = Port
        ' Entering the terminal box opens the chosen port; the key presses then type the command,
        ' and CR sends it.
        App.Raise(C4.TextBoxC4, "OnEnter")
        For Each Key In "!1fv" & vbCr
            App.Raise(C4, "OnKeyPress", New KeyPressEventArgs(Key))
        Next
        Threading.Thread.Sleep(300)
        App.Raise(C4.TimerC4, "OnTick")
        Assert.Contains("5.0", C4.TextBoxC4.Text)

        Using Boxes As New MessageBoxes()
            C4.ComboBoxC4ID.SelectedItem = 2
            App.Click(C4.ButtonSetID)
            C4.ComboBoxC4ID.SelectedItem = 1
            App.Click(C4.ButtonSetID)
            ' Each ID change shows two boxes, the second confirming the new ID.
            Assert.Equal(4, Boxes.Seen.Count)
            Assert.EndsWith(": ID Set", Boxes.Seen(1))
            Assert.EndsWith(": ID Set", Boxes.Seen(3))
        End Using
        Assert.Contains("!!wi2", Received())

        Dim HexFile = IO.Path.GetFullPath("test.hex")
        ' An Intel HEX file with one 16-byte data record at address 0 and an end record.
        IO.File.WriteAllText(HexFile, ":100000000C9434000C9446000C9446000C9446006A" & vbCrLf & ":00000001FF" & vbCrLf)
        C4.SelectedC4HexFile = HexFile
        App.Click(C4.ButtonC4Update)
        Assert.Contains("16 Bytes sent.", C4.LabelC4UpdateMessage.Text)
        Threading.Thread.Sleep(200)
        Dim Boot = Received().Where(Function(L) L.StartsWith("boot")).ToArray()
        Assert.Equal("boot V", Boot(0))
        ' Bytes go out in order, alternating "c" and "C"; Hex drops leading zeros, so 0C, 94, 34,
        ' 00 are logged as C, 94, 34, 0.
        Assert.Equal(New String() {"boot c C", "boot C 94", "boot c 34", "boot C 0"}, Boot.Where(Function(L) L.StartsWith("boot c") Or L.StartsWith("boot C")).Take(4).ToArray())
        Assert.Equal(16, Boot.Count(Function(L) L.StartsWith("boot c") Or L.StartsWith("boot C")))
        Assert.Equal("boot E", Boot.Last())
        App.Click(C4.ButtonOK)
    End Sub
End Class
