''' <summary>
''' Checks that every help button, on the main window and on the ports, line, circle, grid and C4
''' windows, opens the help window without raising a message box, and that the help page holds an
''' anchor for the button's topic. The second test writes a port listing, names it in WMI_IOPORTS
''' and checks three things: Find reports the parallel ports in address order, the main window's
''' port addresses and port info follow the result, and a listing with no parallel port gives the
''' not-found message.
''' </summary>
Public Class HelpAndPortSearchTests
    Private ReadOnly Form As Global.MD2xp.MD2xp = App.Main()

    ''' <summary>Mono's WebBrowser has no page engine here, so the window opens blank.</summary>
    <Fact>
    Public Sub HelpButtonsOpenTheHelpWindowOnTopicsTheFileHolds()
        Dim Forms = Global.MD2xp.My.MyProject.Forms
        ' Each help button maps to the anchor id its topic should have. Two buttons share the
        ' Ports topic, so the map is keyed by control.
        Dim Buttons As New Dictionary(Of Control, String) From {
            {Form.ButtonControlHelp, "control"}, {Form.ButtonHotKeyHelp, "hotkeys"}, {Form.ButtonQuickStart, "quickstart"},
            {Form.ButtonParametersHelp, "parameters"}, {Form.ButtonSequenceHelp, "sequences"}, {Form.ButtonIOHelp, "io"},
            {Forms.FormPorts.ButtonPortHelp, "Ports"}, {Forms.FormLine.ButtonLineHelp, "linemoves"},
            {Forms.FormCircle.ButtonCircleHelp, "circlemoves"}, {Forms.FormGrid.ButtonGridHelp, "gridmove"},
            {Forms.FormC4.ButtonC4Help, "Ports"}}
        ' The page is read from beside the executable. Only the presence of each id is checked.
        Dim Page = IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "MD2xp.html"))
        For Each Button In Buttons
            ' Hiding the window first means the Visible check after the click shows that this
            ' button opened it.
            Forms.FormHelp.Hide()
            Using Boxes As New MessageBoxes()
                App.Click(Button.Key)
                Assert.Empty(Boxes.Seen)
            End Using
            Assert.True(Forms.FormHelp.Visible)
            Assert.Contains("id=""" & Button.Value & """", Page)
        Next
        ' Leaves the help window hidden for later tests.
        Forms.FormHelp.Hide()
    End Sub

    <Fact>
    Public Sub FindListsTheParallelPortsInAddressOrder()
        Dim Ports = Global.MD2xp.My.MyProject.Forms.FormPorts
        Dim Listing = IO.Path.GetFullPath("ioports")
        ' The listing has parport1 at 378, parport0 at both 278 and 678, and PCI and serial lines.
        ' The expected text holds 278 then 378 and nothing more, so the second parport0 range and
        ' the other lines add no entry.
        IO.File.WriteAllText(Listing, "0000-0cf7 : PCI Bus 0000:00" & vbLf & "  0378-037a : parport1" & vbLf & "  0278-027a : parport0" & vbLf & "  0678-067a : parport0" & vbLf & "03f8-03ff : serial" & vbLf)
        ' The Finally block clears the variable again so no other test reads this listing.
        Environment.SetEnvironmentVariable("WMI_IOPORTS", Listing)
        Try
            Using Boxes As New MessageBoxes()
                App.Click(Ports.ButtonPortsFind)
                Assert.Equal(1, Boxes.Seen.Count)
                Assert.Contains("found:" & vbCrLf & vbCrLf & "             278" & vbCrLf & "             378" & vbCrLf & vbCrLf, Boxes.Seen(0))
            End Using
            ' The found addresses fill PortAddress from its start, and the third slot stays 0.
            Assert.Equal(New Integer() {&H278, &H378, 0}, Form.PortAddress.Take(3).ToArray())
            Form.TextBoxUtilities.Text = ""
            App.Click(Form.ButtonFP)
            ' The port info gives the decimal address with the hex in brackets: &H378 is 3·256 +
            ' 7·16 + 8 = 888.
            Assert.Contains("Name: parport1" & vbCrLf & "Addr: 888  (378)" & vbCrLf & "ID: LPT\\PARPORT1", Form.TextBoxUtilities.Text)

            ' A listing with only a serial line must raise exactly one box, the not-found message.
            IO.File.WriteAllText(Listing, "03f8-03ff : serial" & vbLf)
            Using Boxes As New MessageBoxes()
                App.Click(Ports.ButtonPortsFind)
                Assert.StartsWith("Port Addresses: No LPT ports were automatically found", Boxes.Seen.Single())
            End Using
        Finally
            Environment.SetEnvironmentVariable("WMI_IOPORTS", Nothing)
        End Try
    End Sub
End Class
