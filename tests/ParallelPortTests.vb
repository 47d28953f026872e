''' <summary>
''' The Control, Parameters, Sequence and I/O jobs on pair 1-2 set to a parallel port, through the
''' LPT stand-in: data port &amp;H378, status &amp;H379, control &amp;H37A.
''' </summary>
Public Class ParallelPortTests
    ''' <summary>
    ''' Set in the constructor, which runs before each test, so pair 1-2 is always reset to the
    ''' parallel port at &amp;H378.
    ''' </summary>
    Private ReadOnly Form As Global.MD2xp.MD2xp

    Sub New()
        Form = App.Main()
        App.UseParallelPair12()
    End Sub

    ''' <summary>The half-step phase (0-7) motor 1's nibble of the data port shows.</summary>
    Private Function Phase1() As Integer
        ' Looks up the low nibble of &H378 in the eight half-step patterns. For example, nibble 3
        ' gives phase 2. A nibble outside the table gives -1.
        Return Array.IndexOf(New Integer() {6, 7, 3, 11, 9, 13, 12, 14}, Inp(&H378) And 15)
    End Function

    <Fact>
    Public Sub EnableAndDisablePair()
        ' After setup the pair is enabled (-1) and the control port reads 5. Disabling gives 0 and
        ' 12 and leaves the status label empty.
        Assert.Equal(-1, MD2ENABLED12)
        Assert.Equal(5, Inp(&H37A))
        Form.CheckBoxEnabled12.Checked = False
        Assert.Equal(0, MD2ENABLED12)
        Assert.Equal(12, Inp(&H37A))
        Assert.Equal("", Form.LabelStatus.Text)
    End Sub

    ''' <summary>
    ''' A Single start read from Timer lies above a later Timer about every other time, and the
    ''' wait then took it for midnight and ended at once. Ten runs of each wait all take their time.
    ''' </summary>
    <Fact>
    Public Sub SleepAndSwitchOffWaitTheirTimeEveryRun()
        Form.TextBoxSequence.Text = "SLEEP0.2"
        For Run = 1 To 10
            Dim Watch = Stopwatch.StartNew()
            App.Click(Form.ButtonRunSequence)
            Assert.True(Watch.ElapsedMilliseconds >= 200, "SLEEP0.2 took " & Watch.ElapsedMilliseconds & " ms")
            Watch = Stopwatch.StartNew()
            Form.CheckBoxEnabled12.Checked = False
            Assert.True(Watch.ElapsedMilliseconds >= 200, "switch-off took " & Watch.ElapsedMilliseconds & " ms")
            ' Enabling the pair again at the end of each run lets the next switch-off be timed
            ' too.
            Form.CheckBoxEnabled12.Checked = True
        Next
    End Sub

    <Fact>
    Public Sub StandbyOnAndOff()
        ' Standby clears bit 2 (value 4) of the control port, and leaving standby sets it again.
        Form.CheckBoxStandby12.Checked = True
        Assert.Equal(0, Inp(&H37A) And 4)
        Form.CheckBoxStandby12.Checked = False
        Assert.Equal(4, Inp(&H37A) And 4)
    End Sub

    <Fact>
    Public Sub JogForwardAndBackByButtonsAndKeys()
        ' Forward 25 from 0 gives 25. Shift+F2 steps once forward and leaves the distance box
        ' alone (25 to 26). F1 moves back by the distance (26 − 25 = 1). A reverse move of 25 from
        ' 1 would reach −24, and it is refused with L, so the position stays 1.
        Form.TextBoxDistanceM1.Text = "25"
        App.Click(Form.ButtonForwardM1)
        Assert.Equal("25", Form.TextBoxPositionM1.Text)
        App.Raise(Form, "OnKeyDown", New KeyEventArgs(Keys.F2 Or Keys.Shift))
        Assert.Equal("26", Form.TextBoxPositionM1.Text)
        Assert.Equal("25", Form.TextBoxDistanceM1.Text)
        App.Raise(Form, "OnKeyDown", New KeyEventArgs(Keys.F1))
        Assert.Equal("1", Form.TextBoxPositionM1.Text)
        App.Click(Form.ButtonReverseM1)
        Assert.Equal("L", MD2STATUS)
        Assert.Equal("1", Form.TextBoxPositionM1.Text)
    End Sub

    <Fact>
    Public Sub HomeEndsAtZeroOnTheSwitch()
        ' Moving out 40 first gives the home real travel. It must end at 0 with status O and bit 4
        ' (&H10) of status port &H379 set.
        Form.TextBoxDistanceM2.Text = "40"
        App.Click(Form.ButtonForwardM2)
        App.Click(Form.ButtonHomeM2)
        Assert.Equal("O", MD2STATUS)
        Assert.Equal(0.0F, MD2POSITION(2))
        Assert.Equal("0", Form.TextBoxPositionM2.Text)
        Assert.Equal(&H10, Inp(&H379) And &H10)
    End Sub

    <Fact>
    Public Sub OutputsSwitchControlBits()
        ' Out 1-1 drives control bit 3 (value 8) and ticks the matching I/O box. Output 1-2 set on
        ' the I/O side reaches its Control box on the next timer tick and drives bit 1 (value 2).
        Form.CheckBoxOut11.Checked = True
        Assert.Equal(8, Inp(&H37A) And 8)
        Assert.True(Form.CheckBoxOutput11.Checked)
        Form.CheckBoxOutput12.Checked = True
        App.Raise(Form.TimerIOScan, "OnTick")
        Assert.True(Form.CheckBoxOut12.Checked)
        Assert.Equal(2, Inp(&H37A) And 2)
        Form.CheckBoxOut11.Checked = False
        Assert.Equal(0, Inp(&H37A) And 8)
        ' With the pair disabled, an output box springs back unchecked and the status reports that
        ' the pair is not enabled.
        Form.CheckBoxEnabled12.Checked = False
        Form.CheckBoxOut12.Checked = True
        Assert.False(Form.CheckBoxOut12.Checked)
        Assert.Equal("MD2 Not Enabled", Form.LabelStatus.Text)
    End Sub

    <Fact>
    Public Sub LineCircleAndGridMovesOfAPair()
        Dim Line = Global.MD2xp.My.MyProject.Forms.FormLine
        Line.Show()
        Line.RadioButtonLineM12.Checked = True
        Line.RadioButtonLineAbsolute.Checked = True
        ' An absolute line move to (30, 20). Sending motor 1 to −5 afterwards trips the soft limit
        ' with L.
        Line.TextBoxLineM1.Text = "30"
        Line.TextBoxLineM2.Text = "20"
        App.Click(Line.ButtonLineMove)
        Line.Hide()
        Assert.Equal("O", MD2STATUS)
        Assert.Equal("30", Form.TextBoxPositionM1.Text)
        Assert.Equal("20", Form.TextBoxPositionM2.Text)
        Line.TextBoxLineM1.Text = "-5"
        App.Click(Line.ButtonLineMove)
        Assert.Equal("L", MD2STATUS)
        Assert.StartsWith("Soft Limit Exceeded", Form.LabelStatus.Text)

        Dim Circle = Global.MD2xp.My.MyProject.Forms.FormCircle
        Circle.Show()
        Circle.RadioButtonCircleM12.Checked = True
        Circle.RadioButtonCircleRelative.Checked = True
        ' The centre sits 10 left of the current point (30, 20), at (20, 20). Start angle 0 is the
        ' current point, so a 90° sweep ends at (20, 30). The arc also leaves the move type at R.
        Circle.TextBoxCircleCenterX.Text = "-10"
        Circle.TextBoxCircleCenterY.Text = "0"
        Circle.TextBoxCircleRadiusX.Text = "10"
        Circle.TextBoxCircleRadiusY.Text = "10"
        Circle.TextBoxCircleStart.Text = "0"
        Circle.TextBoxCircleArc.Text = "90"
        Circle.TextBoxCircleChord.Text = "30"
        App.Click(Circle.ButtonCircleMove)
        Circle.Hide()
        Assert.Equal("O", MD2STATUS)
        Assert.Equal(20.0F, MD2POSITION(1))
        Assert.Equal(30.0F, MD2POSITION(2))
        Assert.Equal("R", MD2MOVETYPE)

        Dim Grid = Global.MD2xp.My.MyProject.Forms.FormGrid
        Grid.Show()
        Grid.RadioButtonGridM12.Checked = True
        ' Grid targets count from 1: 10 + 5·(3−1) = 20 and 10 + 2·(4−1) = 16.
        Grid.TextBoxGridBeginX.Text = "10"
        Grid.TextBoxGridBeginY.Text = "10"
        Grid.TextBoxGridSpacingX.Text = "5"
        Grid.TextBoxGridSpacingY.Text = "2"
        Grid.TextBoxGridTargetX.Text = "3"
        Grid.TextBoxGridTargetY.Text = "4"
        App.Click(Grid.ButtonGridMove)
        Grid.Hide()
        Assert.Equal("O", MD2STATUS)
        Assert.Equal("20", Form.TextBoxPositionM1.Text)
        Assert.Equal("16", Form.TextBoxPositionM2.Text)
        Assert.True(Form.ParametersUnsaved)
    End Sub

    <Fact>
    Public Sub TeachModeRecordsAJog()
        Form.TextBoxSequence.Text = ""
        Form.CheckBoxTeachMode.Checked = True
        Form.TextBoxDistanceM1.Text = "5"
        App.Click(Form.ButtonForwardM1)
        Form.CheckBoxOut11.Checked = True
        ' A taught jog becomes a single colon-joined line, and the output switch becomes an
        ' MD2OUTPUTCODE line.
        Assert.Equal("MD2MOTOR=1 : MD2TARGET(1)=5 : MD2MOVETYPE=""R"" : MD2MOVE" & vbCrLf & "MD2OUTPUTCODE=111 : MD2OUTPUTS" & vbCrLf, Form.TextBoxSequence.Text)
    End Sub

    <Fact>
    Public Sub CalibrateWritesTheTable()
        ' The starting file has ten "5,1" lines and one "5,0" line, and MD2SETUP leaves it
        ' uncalibrated.
        IO.File.WriteAllText("MD2xp.cal", String.Concat(Enumerable.Repeat("5,1" & vbCrLf, 10)) & "5,0" & vbCrLf)
        MD2CALFILE = "MD2xp.cal"
        MD2SETUP()
        Assert.False(MD2CALIBRATED)
        App.UseParallelPair12()
        App.Click(Form.ButtonControlCalibrate)
        Assert.True(MD2CALIBRATED)
        ' Calibrating leaves the pair disabled and rewrites the file as 63 lines. In each line the
        ' first value is double and the second half of the line before, so 5,1 is followed by
        ' 10,0.5.
        Assert.Equal(0, MD2ENABLED12)
        Dim Lines = IO.File.ReadAllLines("MD2xp.cal")
        Assert.Equal(63, Lines.Length)
        For I = 1 To 62
            Dim Before = Lines(I - 1).Split(","c), Now = Lines(I).Split(","c)
            Assert.Equal(2 * CDbl(Before(0)), CDbl(Now(0)))
            ' The halving check allows for rounding to 3 decimal places.
            Assert.Equal(CDbl(Before(1)) / 2, CDbl(Now(1)), 3)
        Next
        MD2CALIBRATED = False
        ' Running the same setup from a sequence must load the rewritten file as calibrated, with
        ' no box.
        Form.TextBoxSequence.Text = "MD2CALFILE=MD2xp.cal : MD2SETUP"
        Using Boxes As New MessageBoxes()
            App.Click(Form.ButtonRunSequence)
            Assert.Empty(Boxes.Seen)
        End Using
        Assert.Equal("O", MD2STATUS)
        Assert.True(MD2CALIBRATED)
        MD2CALFILE = "MD2xp.cal"
    End Sub

    <Fact>
    Public Sub ParametersSavedAndLoadedBack()
        MD2PARFILE = IO.Path.GetFullPath("saved.par")
        Form.TextBoxMotorNameM3.Text = "Lift"
        Form.TextBoxBacklashM3.Text = "0.5"
        Form.RadioButtonDouble.Checked = True
        App.Click(Form.ButtonSaveParameters)
        Assert.False(Form.ParametersUnsaved)
        Form.TextBoxMotorNameM3.Text = "Other"
        Form.RadioButtonHalf.Checked = True
        MD2PARLOAD()
        Form.SetForms()
        Assert.Equal("O", MD2STATUS)
        Assert.Equal("Lift", Form.TextBoxMotorNameM3.Text)
        Assert.Equal("0.5", Form.TextBoxBacklashM3.Text)
        Assert.True(Form.RadioButtonDouble.Checked)
        Assert.Equal(&H378, MD2PORT12)
        Dim Lines = IO.File.ReadAllLines(MD2PARFILE)
        ' Replaces ",0,-1," with ",5,-1," in the first line. Loading that copy fails with F and
        ' leaves MD2C4PORT12 and MD2PORT34 as they were just set.
        Lines(0) = Lines(0).Replace(",0,-1,", ",5,-1,")
        IO.File.WriteAllLines("bad.par", Lines)
        MD2PARFILE = IO.Path.GetFullPath("bad.par")
        MD2C4PORT12 = "none" : MD2PORT34 = 0
        MD2PARLOAD()
        Assert.Equal("F", MD2STATUS)
        Assert.Equal("none", MD2C4PORT12)
        Assert.Equal(0, MD2PORT34)
        MD2PARFILE = IO.Path.GetFullPath("saved.par")
        MD2PARLOAD()
        ' A left click on the file label copies the full parameter path to the clipboard.
        App.Raise(Form.LabelParameterFile, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal(MD2PARFILE, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub SequenceSavedAndLoaded()
        MD2SEQFILE = IO.Path.GetFullPath("saved.bas")
        Form.TextBoxSequence.Text = "MD2MOTOR=1" & vbCrLf & "MD2MOVE" & vbCrLf
        ' Coral marks unsaved text, and saving sets it back to Transparent. Loading then gives
        ' MD2SEQUENCE exactly the editor text.
        Assert.Equal(Drawing.Color.Coral, Form.ButtonSaveSequence.BackColor)
        App.Click(Form.ButtonSaveSequence)
        Assert.Equal(Drawing.Color.Transparent, Form.ButtonSaveSequence.BackColor)
        MD2SEQUENCE = ""
        MD2SEQLOAD()
        Assert.Equal("O", MD2STATUS)
        Assert.Equal(Form.TextBoxSequence.Text, MD2SEQUENCE)
    End Sub

    <Fact>
    Public Sub SequenceRunsLoopsSubroutinesJumpsAndAssignments()
        MD2POSITION(1) = 0
        ' The count of 3 makes the GOSUB run the 10-step jog three times, from 0 to 30. GOTO20
        ' skips the 1000 target, and END stops the last line from running. The assert expects 4
        ' from MD2UNITS(2)=4.7, so the value is cut, not rounded.
        Form.TextBoxSequence.Text = String.Join(vbCrLf, New String() {
            "' three passes of a 10-step jog, then a jump over the subroutine",
            "MD2MOTOR=1 : MD2MOVETYPE=""R"" : MD2TARGET(1)=10 : MD2HOLD=0",
            "MD2LOOPCOUNT1=3",
            "GOSUB10",
            "MD2LOOP1",
            "GOTO20",
            "MD2TARGET(1)=1000",
            "$10",
            "MD2MOVE",
            "RETURN",
            "$20",
            "MD2MOTORNAME(1)=DONE : MD2UNITS(2)=4.7",
            "END",
            "MD2MOTORNAME(1)=NOT"})
        Using Boxes As New MessageBoxes()
            App.Click(Form.ButtonRunSequence)
            Assert.True(Boxes.Seen.Count = 0, String.Join("|", Boxes.Seen))
        End Using
        Assert.Equal("O", MD2STATUS)
        Assert.Equal("30", Form.TextBoxPositionM1.Text)
        Assert.Equal(10.0F, MD2TARGET(1))
        Assert.Equal("DONE", MD2MOTORNAME(1))
        Assert.Equal(4L, MD2UNITS(2))
        Form.Tabs.SelectedTab = Form.TabParameters
        Form.Tabs.SelectedTab = Form.TabControl
        Assert.Equal(30.0F, MD2POSITION(1))

        ' MD2OFF disables pair 12, so the MD2MOVE after it aborts the run with a single box and
        ' the enable box unticks.
        Form.TextBoxSequence.Text = "MD2MOTOR=12 : MD2OFF" & vbCrLf & "MD2MOVE" & vbCrLf
        Using Boxes As New MessageBoxes()
            App.Click(Form.ButtonRunSequence)
            Assert.StartsWith("Sequence Aborted: Sequence Aborted" & vbCrLf & "MD2 Not Enabled", Boxes.Seen.Single())
        End Using
        Assert.False(Form.CheckBoxEnabled12.Checked)

        ' A final line with a trailing comment and no line end still runs.
        MD2SEQUENCE = "MD2MOTORNAME(2)=AB 'no line end" : MD2POINTER = 1
        MD2SEQRUN()
        Assert.Equal("AB", MD2MOTORNAME(2))
    End Sub

    <Fact>
    Public Sub InputsShowTheStatusRegister()
        App.Click(Form.ButtonHomeM1)
        Form.TextBoxLimitRM1.Text = "-100"
        Form.TextBoxDistanceM1.Text = "5"
        App.Click(Form.ButtonReverseM1)
        ' Status value &H80 must read as On for inputs 1-1 and 1-3 and colour the Home button. The
        ' port is cleared afterwards.
        Out(&H379, &H80)
        App.Raise(Form.TimerIOScan, "OnTick")
        Assert.Equal("On", Form.LabelInput11.Text)
        Assert.Equal(Drawing.Color.PaleGreen, Form.ButtonHomeM1.BackColor)
        Assert.Equal("Off", Form.LabelInput12.Text)
        Assert.Equal("On", Form.LabelInput13.Text)
        Assert.Equal("Off", Form.LabelInput14.Text)
        Out(&H379, 0)
    End Sub

    <Fact>
    Public Sub MoveRulesLimitsBacklashTypesEnableAndPort()
        ' Direct calls, not through the form. Target 101 is past the forward limit of 100, so it
        ' is refused with L and the motor does not move.
        MD2MOTOR = 1 : MD2MOVETYPE = "R" : MD2STEPTYPE = "H" : MD2HOLD = -1
        MD2POSITION(1) = 0 : MD2LIMITR(1) = -100 : MD2LIMITF(1) = 100 : MD2BACKLASH(1) = 0
        MD2TARGET(1) = 101
        MD2MOVE()
        Assert.Equal("L", MD2STATUS)
        Assert.Equal(0.0F, MD2POSITION(1))

        ' With backlash 3, going from +10 to 0 reverses, so it takes 10 + 3 half-steps. The next
        ' −2 keeps the direction and adds no backlash (15 in all). Adding 16 keeps the sum
        ' positive: with Before 5, (5 + 16 − 13) mod 8 = 0.
        MD2BACKLASH(1) = 3
        MD2TARGET(1) = 10 : MD2MOVE()
        Dim Before = Phase1()
        MD2TARGET(1) = -10 : MD2MOVE()
        Assert.Equal((Before + 16 - 10 - 3) Mod 8, Phase1())
        MD2TARGET(1) = -2 : MD2MOVE()
        Assert.Equal((Before + 16 - 12 - 3) Mod 8, Phase1())
        Assert.Equal(-2.0F, MD2POSITION(1))
        ' A max speed of twice the table's top velocity still moves, returning to 0 with status O.
        MD2MAXSPEED(1) = MD2VELOCITY(0) * 2 : MD2TARGET(1) = 2 : MD2MOVE()
        Assert.Equal("O", MD2STATUS)
        Assert.Equal(0.0F, MD2POSITION(1))
        MD2MAXSPEED(1) = 800

        ' Step type X, move type Q and motor 7 each give B. Motor 34 gives P under this setup, and
        ' the disabled pair 12 gives E.
        MD2STEPTYPE = "X" : MD2MOVE()
        Assert.Equal("B", MD2STATUS)
        MD2STEPTYPE = "h" : MD2MOVETYPE = "Q" : MD2MOVE()
        Assert.Equal("B", MD2STATUS)
        MD2MOVETYPE = "R" : MD2MOTOR = 7 : MD2MOVE()
        Assert.Equal("B", MD2STATUS)
        MD2MOTOR = 34 : MD2MOVE()
        Assert.Equal("P", MD2STATUS)
        Form.CheckBoxEnabled12.Checked = False
        MD2MOTOR = 12 : MD2MOVE()
        Assert.Equal("E", MD2STATUS)
        MD2HOLD = 0
    End Sub
End Class
