''' <summary>Quick run, exit, hot keys, Ctrl cancel, parameters, port settings, editor and utilities.</summary>
Public Class MoreJobsTests
    ''' <summary>
    ''' Set in the constructor, which xUnit runs before each test, so every test starts with pair
    ''' 1-2 set up by UseParallelPair12.
    ''' </summary>
    Private ReadOnly Form As Global.MD2xp.MD2xp

    Sub New()
        Form = App.Main()
        App.UseParallelPair12()
    End Sub

    ''' <summary>
    ''' Calls the form's OnKeyDown handler directly, so hot keys work without keyboard focus.
    ''' </summary>
    Private Sub Press(ByVal Key As Keys)
        App.Raise(Form, "OnKeyDown", New KeyEventArgs(Key))
    End Sub

    ''' <summary>Holds Ctrl down on the X display for a while, in the background.</summary>
    Private Function HoldCtrl(ByVal After As Integer, ByVal HeldFor As Integer) As Task
        ' Runs on a pool thread so the test can start a blocking move or sequence while the key
        ' goes down later. Each xdotool call is waited on, so keyup always follows keydown. For
        ' example, HoldCtrl(300, 300) presses Ctrl 300 ms after the call and releases it 300 ms
        ' after that.
        Return Task.Run(Sub()
                            Threading.Thread.Sleep(After)
                            Process.Start("xdotool", "keydown ctrl").WaitForExit()
                            Threading.Thread.Sleep(HeldFor)
                            Process.Start("xdotool", "keyup ctrl").WaitForExit()
                        End Sub)
    End Function

    <Fact>
    Public Sub QuickRunAsksFirstThenLoadsAndRunsItsFile()
        ' MD2xp2.bas holds one assignment. MD2xp5.bas is deleted so that quick run 5 finds no
        ' file.
        IO.File.WriteAllText(IO.Path.Combine(Application.StartupPath, "MD2xp2.bas"), "MD2MOTORNAME(4)=QUICK" & vbCrLf)
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "MD2xp5.bas"))
        ' Clearing the name lets the asserts tell whether the file's line ran.
        MD2MOTORNAME(4) = ""
        Form.TextBoxSequence.Text = "edited"
        ' With text in the editor, quick run must ask first. Answering No cancels it, so the name
        ' stays empty.
        Using Boxes As New MessageBoxes(DialogResult.No)
            App.Click(Form.ButtonQuickRun2)
            Assert.StartsWith("Sequence Unsaved: ", Boxes.Seen.Single())
        End Using
        Assert.Equal("", MD2MOTORNAME(4))
        ' Answering Yes loads the file into the editor, shows its path with a backslash separator,
        ' runs it and colours the button, all without another box.
        Using Boxes As New MessageBoxes(DialogResult.Yes)
            App.Click(Form.ButtonQuickRun2)
            Assert.True(Boxes.Seen.Count = 1, String.Join("|", Boxes.Seen))
            Assert.Equal("QUICK", MD2MOTORNAME(4))
            Assert.Equal("MD2MOTORNAME(4)=QUICK" & vbCrLf, Form.TextBoxSequence.Text)
            Assert.Equal(Application.StartupPath & "\MD2xp2.bas", Form.LabelSequenceFile.Text)
            Assert.Equal(Drawing.Color.SkyBlue, Form.ButtonQuickRun2.BackColor)
            MD2MOTORNAME(4) = ""
            ' Alt+F2 is pressed with the temp folder as current directory, and the line still
            ' runs, so the quick-run file is found under the startup path.
            Environment.CurrentDirectory = IO.Path.GetTempPath()
            Press(Keys.F2 Or Keys.Alt)
            Environment.CurrentDirectory = Application.StartupPath
            Assert.Equal("QUICK", MD2MOTORNAME(4))
            ' Quick run 5 has no file, so the second box is the missing-file message, which gives
            ' the name in lower case.
            App.Click(Form.ButtonQuickRun5)
            Assert.Equal(2, Boxes.Seen.Count)
            Assert.StartsWith("Sequence File Doesn't Exist: Sequence file md2xp5.bas Doesn't Exist", Boxes.Seen.Last())
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksAboutUnsavedWorkAndEnabledBoardsThenCloses()
        ' A changed motor name makes the parameters unsaved, and pair 1-2 is still enabled, so
        ' exit raises a single box that names both reasons.
        Form.TextBoxMotorNameM6.Text = "changed"
        Using Boxes As New MessageBoxes(DialogResult.No)
            App.Click(Form.ButtonExit)
            Assert.Contains("Parameters have been changed and are unsaved." & vbCrLf, Boxes.Seen.Single())
            Assert.Contains("MD2 #1 is still enabled." & vbCrLf, Boxes.Seen.Single())
        End Using
        ' Answering No keeps the window open.
        Assert.True(Form.Visible)
        ' Disabling the pair and saving both files removes both reasons, so closing raises no box
        ' and disposes the form.
        Form.CheckBoxEnabled12.Checked = False
        MD2PARFILE = IO.Path.GetFullPath("exit.par")
        App.Click(Form.ButtonSaveParameters)
        MD2SEQFILE = IO.Path.GetFullPath("exit.bas")
        App.Click(Form.ButtonSaveSequence)
        Using Boxes As New MessageBoxes()
            Form.Close()
            Assert.Empty(Boxes.Seen)
        End Using
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub HotKeysSwitchTabsAndReachTheirButtons()
        Form.Tabs.SelectedIndex = 0
        ' Alt+T moves to the next tab. One press goes from 0 to 1, and three more wrap back to 0,
        ' so four tabs are showing here.
        Press(Keys.T Or Keys.Alt)
        Assert.Equal(1, Form.Tabs.SelectedIndex)
        Press(Keys.T Or Keys.Alt) : Press(Keys.T Or Keys.Alt) : Press(Keys.T Or Keys.Alt)
        Assert.Equal(0, Form.Tabs.SelectedIndex)
        ' Ctrl+Alt+U toggles the Utilities tab: the first press adds and selects it, and the
        ' second removes it.
        Press(Keys.U Or Keys.Control Or Keys.Alt)
        Assert.Same(Form.TabUtilities, Form.Tabs.SelectedTab)
        Press(Keys.U Or Keys.Control Or Keys.Alt)
        Assert.False(Form.Tabs.TabPages.Contains(Form.TabUtilities))
        Using Boxes As New MessageBoxes()
            Press(Keys.A Or Keys.Control Or Keys.Alt)
            Assert.StartsWith("About: ", Boxes.Seen.Last())

            Form.Tabs.SelectedTab = Form.TabParameters
            MD2PARFILE = IO.Path.GetFullPath("hotkey.par")
            ' The file is deleted first, so the Exists check shows that Ctrl+S wrote it.
            IO.File.Delete(MD2PARFILE)
            ' Ctrl+S and Ctrl+L act on the selected tab. On Parameters they save the parameter
            ' file and request a parameter load.
            Press(Keys.S Or Keys.Control)
            Assert.True(IO.File.Exists(MD2PARFILE))
            Press(Keys.L Or Keys.Control)
            Assert.Equal("Load a Parameter File", Boxes.Seen.Last())

            Form.Tabs.SelectedTab = Form.TabProgram
            MD2SEQFILE = IO.Path.GetFullPath("hotkey.bas")
            Form.TextBoxSequence.Text = "MD2MOTORNAME(5)=HOT" & vbCrLf
            ' On the Program tab the same keys write the editor text to MD2SEQFILE unchanged and
            ' request a sequence load.
            Press(Keys.S Or Keys.Control)
            Assert.Equal(Form.TextBoxSequence.Text, IO.File.ReadAllText(MD2SEQFILE))
            Press(Keys.L Or Keys.Control)
            Assert.Equal("Load a Sequence File", Boxes.Seen.Last())
            ' Alt+R runs the editor's sequence. The total of three boxes (About and the two load
            ' requests) shows that the run raised none.
            Press(Keys.R Or Keys.Alt)
            Assert.Equal("HOT", MD2MOTORNAME(5))
            Assert.Equal(3, Boxes.Seen.Count)
        End Using
        Form.Tabs.SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub CtrlCancelsAJogAndAHomeAndEndsSleep0()
        ' A 100000-step jog lasts long enough for Ctrl, pressed 300 ms in and held 300 ms, to stop
        ' it. The result is status K and the cancel message.
        Form.TextBoxDistanceM1.Text = "100000"
        Dim Keyboard = HoldCtrl(300, 300)
        App.Click(Form.ButtonForwardM1)
        ' Waiting on the key task makes sure Ctrl is up before the next step.
        Keyboard.Wait()
        Assert.Equal("K", MD2STATUS)
        Assert.Equal("Motion Cancelled by Keypress.  Position may be Inaccurate.", Form.LabelStatus.Text)
        Form.TextBoxHomeOffsetM1.Text = "100000"
        Keyboard = HoldCtrl(300, 300)
        App.Click(Form.ButtonHomeM1)
        Keyboard.Wait()
        Assert.Equal("K", MD2STATUS)
        ' The cancelled home stops short, so motor 1 is not at 0.
        Assert.NotEqual(0.0F, MD2POSITION(1))
        Form.Tabs.SelectedTab = Form.TabParameters
        Form.TextBoxHomeOffsetM1.Text = "0"
        Form.Tabs.SelectedTab = Form.TabControl

        ' SLEEP0 keeps waiting until Ctrl arrives 600 ms in. The run must then take 600 ms to 10 s
        ' and go on to set the name on the next line.
        Form.TextBoxSequence.Text = "SLEEP0" & vbCrLf & "MD2MOTORNAME(6)=WOKE" & vbCrLf
        MD2MOTORNAME(6) = ""
        Keyboard = HoldCtrl(600, 200)
        Dim Watch = Stopwatch.StartNew()
        App.Click(Form.ButtonRunSequence)
        Assert.InRange(Watch.ElapsedMilliseconds, 600, 10000)
        Assert.Equal("WOKE", MD2MOTORNAME(6))
        Keyboard.Wait()
        ' With Ctrl released and the home offset back at 0, a last home completes with status O.
        App.Click(Form.ButtonHomeM1)
        Assert.Equal("O", MD2STATUS)
    End Sub

    <Fact>
    Public Sub TypedParametersReachTheMovesAndTeachMode()
        ' Clearing the flag first shows that typing the unit value alone sets it.
        Form.ParametersUnsaved = False
        Form.TextBoxUnitValueM1.Text = "10"
        Assert.True(Form.ParametersUnsaved)
        Form.TextBoxLimitFM1.Text = "50"
        Form.TextBoxLimitRM1.Text = "0"
        Form.TextBoxMinSpeedM1.Text = "20"
        Form.TextBoxMaxSpeedM1.Text = "40"
        Form.TextBoxSlopeM1.Text = "1"
        Form.TextBoxBacklashM1.Text = "0.5"
        Form.TextBoxHomeOffsetM1.Text = "0.3"
        Form.CheckBoxHomeDirM1.Checked = False
        ' Double stepping, absolute moves and hold are all on, so the 6-unit forward move ends at
        ' position 6 with status O.
        Form.RadioButtonDouble.Checked = True
        Form.RadioButtonAbsolute.Checked = True
        Form.CheckBoxHold.Checked = True
        Form.TextBoxDistanceM1.Text = "6"
        App.Click(Form.ButtonForwardM1)
        Assert.Equal("O", MD2STATUS)
        Assert.Equal("6", Form.TextBoxPositionM1.Text)
        ' Each typed box reaches motor 1's slot in its MD2 array. MD2UNITS is a Long, so 10 is
        ' compared as 10L, and the unchecked home direction is stored as -1.
        Assert.Equal(10L, MD2UNITS(1))
        Assert.Equal(New Single() {20, 40, 1, 0.5, 0.3, 50, 0}, New Single() {MD2MINSPEED(1), MD2MAXSPEED(1), MD2SLOPE(1), MD2BACKLASH(1), MD2HOMEOFFSET(1), MD2LIMITF(1), MD2LIMITR(1)})
        Assert.Equal(-1, MD2HOMEDIR(1))
        ' The radio buttons are stored as letters: Double as "D" and Absolute as "A".
        Assert.Equal("D", MD2STEPTYPE)
        Form.Tabs.SelectedTab = Form.TabProgram
        Assert.Equal("A", MD2MOVETYPE)
        Form.Tabs.SelectedIndex = 0
        ' With hold on, the low nibble of data port &H378 after the move is one of 6, 3, 9 or 12.
        Assert.Contains(Inp(&H378) And 15, New Integer() {6, 3, 9, 12})
        Form.TextBoxDistanceM1.Text = "45"
        App.Click(Form.ButtonForwardM1)
        Assert.Equal("L", MD2STATUS)

        ' In teach mode each parameter change is appended to the editor as an assignment line, in
        ' the order made. The forward-limit change makes no line in the expected text.
        Form.TextBoxSequence.Text = ""
        Form.CheckBoxTeachMode.Checked = True
        Form.TextBoxMaxSpeedM2.Text = "9"
        Form.TextBoxSlopeM2.Text = "3"
        Form.TextBoxHomeOffsetM2.Text = "2"
        Form.TextBoxLimitFM2.Text = "7"
        ' Clicking Hold turns it off, which is recorded as MD2HOLD=0. The switch to relative moves
        ' is recorded as MD2MOVETYPE="R".
        App.Click(Form.CheckBoxHold)
        Form.RadioButtonRelative.Checked = True
        Assert.Equal("MD2MAXSPEED(2)=9" & vbCrLf & "MD2SLOPE(2)=3" & vbCrLf & "MD2HOMEOFFSET(2)=2" & vbCrLf & "MD2HOLD=0" & vbCrLf & "MD2MOVETYPE=""R""" & vbCrLf, Form.TextBoxSequence.Text)
    End Sub

    <Fact>
    Public Sub PortSettingsAreStoredShownSavedAndLoaded()
        Dim Ports = Global.MD2xp.My.MyProject.Forms.FormPorts
        ' The port choices take effect when the ports window deactivates. That event is raised by
        ' hand here, and it updates the main window's labels and enables the motor groups.
        Ports.Show()
        Ports.RadioButtonPortMD234pp.Checked = True
        Ports.TextBoxPortAddressMD234.Text = "278"
        Ports.RadioButtonPortMD256c4.Checked = True
        Ports.ComboBoxComPortMD256.SelectedItem = Environment.GetEnvironmentVariable("C4_PORT")
        Ports.ComboBoxIDMD256.SelectedItem = 2
        Ports.ComboBoxMotorsMD256.SelectedItem = "3 & 4"
        App.Raise(Ports, "OnDeactivate")
        ' The C4 label holds C4, the port from C4_PORT, the ID and then a letter for the motor
        ' pair. With motors 3 & 4 the letter is b.
        Dim Shown = "C4 " & Environment.GetEnvironmentVariable("C4_PORT") & ",2,b"
        Assert.Equal("Port 278 Hex", Form.LabelPortMD234.Text)
        Assert.Equal(Shown, Form.LabelPortMD256.Text)
        Assert.True(Form.GroupBoxMove2.Enabled And Form.GroupBoxMove3.Enabled)
        ' Saving, then setting both pairs to none, then reloading shows that the port settings
        ' survive the parameter file.
        MD2PARFILE = IO.Path.GetFullPath("ports.par")
        App.Click(Form.ButtonSaveParameters)

        Ports.RadioButtonPortMD234none.Checked = True
        Ports.RadioButtonPortMD256none.Checked = True
        App.Raise(Ports, "OnDeactivate")
        Assert.Equal("Click to set port", Form.LabelPortMD234.Text)
        Assert.False(Form.GroupBoxMove3.Enabled)
        ' SetForms follows the load so that the labels show the loaded values.
        MD2PARLOAD()
        Form.SetForms()
        Assert.Equal("O", MD2STATUS)
        Assert.Equal("Port 278 Hex", Form.LabelPortMD234.Text)
        Assert.Equal(Shown, Form.LabelPortMD256.Text)

        ' After OK the default instance is read again, and its controls must show the loaded
        ' settings.
        App.Click(Ports.ButtonPortsOK)
        Ports = Global.MD2xp.My.MyProject.Forms.FormPorts
        Ports.Show()
        Assert.True(Ports.RadioButtonPortMD234pp.Checked)
        Assert.Equal("278", Ports.TextBoxPortAddressMD234.Text)
        Assert.True(Ports.RadioButtonPortMD256c4.Checked)
        Assert.Equal("3 & 4", Ports.ComboBoxMotorsMD256.Text)
        ' Both pairs are set back to none so later tests start without these ports.
        Ports.RadioButtonPortMD234none.Checked = True
        Ports.RadioButtonPortMD256none.Checked = True
        App.Raise(Ports, "OnDeactivate")
        Ports.Hide()
    End Sub

    <Fact>
    Public Sub EditorShowsTheCursorAndAsksBeforeLoadingOverChanges()
        Form.TextBoxSequence.Text = "MD2MOTOR=1" & vbCrLf & "MD2MOVE"
        ' The label shows the one-based caret position. Caret offset 14 is the third character of
        ' "MD2MOVE" (10 characters plus CR LF before it), and 14 + 1 = 15.
        Form.TextBoxSequence.SelectionStart = 14
        App.Raise(Form.TimerIOScan, "OnTick")
        Assert.Equal("15", Form.LabelCursorLocation.Text)
        ' Coral on the save button marks the editor text as unsaved.
        Assert.Equal(Drawing.Color.Coral, Form.ButtonSaveSequence.BackColor)
        ' No at the unsaved prompt cancels the load. Yes goes on to the load request, and the
        ' editor text stays as typed.
        Using Boxes As New MessageBoxes(DialogResult.No)
            App.Click(Form.ButtonLoadSequence)
            Assert.StartsWith("Sequence Unsaved: ", Boxes.Seen.Single())
        End Using
        Using Boxes As New MessageBoxes(DialogResult.Yes)
            App.Click(Form.ButtonLoadSequence)
            Assert.Equal("Load a Sequence File", Boxes.Seen.Last())
        End Using
        Assert.Equal("MD2MOTOR=1" & vbCrLf & "MD2MOVE", Form.TextBoxSequence.Text)
    End Sub

    <Fact>
    Public Sub UtilitiesShowTestAndTweakTheTableAndShowInfo()
        ' The calibration arrays are shared module state, so copies are made here and put back in
        ' Finally.
        Dim SavedDelay = CType(MD2DELAY.Clone(), Long()), SavedVelocity = CType(MD2VELOCITY.Clone(), Double())
        Try
            ' A made-up table. Velocities are 48000, 24000, 13000, 5 and 2, then halve from 0.05.
            ' Delays are 1, 2 and 4, then 20000000 doubling each step up to 2^20 times.
            Dim Velocity() As Double = {48000, 24000, 13000, 5, 2}
            For I = 0 To 62
                MD2VELOCITY(I) = If(I < 5, Velocity(I), 0.05 / 2 ^ (I - 5))
                MD2DELAY(I) = If(I < 3, 2 ^ I, 20000000L * 2 ^ Math.Min(I - 3, 20))
            Next
            App.Click(Form.ButtonShowCal)
            Dim Table = Form.TextBoxUtilities.Text.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Show Cal prints a header plus one row for each index 0 to 62. Index 3 is therefore
            ' Table(4), with delay 20000000 and velocity 5.
            Assert.Equal(64, Table.Length)
            Assert.Equal("   3                 20000000                        5", Table(4))

            ' The test move works at speed 5 over 4 steps, never prints 13000, and two "Status: O"
            ' lines show that both moves finished.
            App.Click(Form.ButtonTestMove)
            Assert.Contains("Desired Speed: 5" & vbCrLf, Form.TextBoxUtilities.Text)
            Assert.Contains("Steps: 4" & vbCrLf, Form.TextBoxUtilities.Text)
            Assert.DoesNotContain("Desired Speed: 13000", Form.TextBoxUtilities.Text)
            Assert.Equal(2, Regex.Matches(Form.TextBoxUtilities.Text, "Status: O").Count)

            ' Tweak changes the velocities at indexes 3 and 4 but keeps 13000 at index 2.
            App.Click(Form.ButtonTweak)
            Assert.Equal("Tweaking done.O", Form.TextBoxUtilities.Text)
            Assert.NotEqual(5.0, MD2VELOCITY(3))
            Assert.NotEqual(2.0, MD2VELOCITY(4))
            Assert.Equal(13000.0, MD2VELOCITY(2))

            App.Click(Form.ButtonInfo)
            Assert.Contains("StartupPath: " & Application.StartupPath & vbCrLf, Form.TextBoxUtilities.Text)
            Assert.Contains("OS Full Name: ", Form.TextBoxUtilities.Text)
        Finally
            Array.Copy(SavedDelay, MD2DELAY, SavedDelay.Length)
            Array.Copy(SavedVelocity, MD2VELOCITY, SavedVelocity.Length)
        End Try
    End Sub
End Class
