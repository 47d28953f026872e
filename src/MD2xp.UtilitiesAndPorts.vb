' Windows Forms handlers for the MD2xp main window: running a stored sequence from the caret,
' opening the line, circle and grid dialogs, showing and checking the 63-entry speed calibration
' table, recording parameter edits as sequence lines in teach mode, locating parallel ports
' through WMI, and deferring form close until cleanup has run. The speed routines all work through
' shared MD2 fields: they set motor 1's limit, position, speeds, slope, move type and target, call
' MD2MOVE between MD2ON and MD2OFF, and time it with Microsoft.VisualBasic.Timer. FindPorts fills
' PortAddress(0..2) in ascending address order, with unfound ports left at 0.
Imports System.Management

Partial Public Class MD2xp
    Inherits Form

#Region "Main Form Events"
    Private Sub ButtonSequenceRunFrom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSequenceRunFrom.Click
        'Run sequence from selected position
        Cursor = Cursors.WaitCursor
        TimerIOScan.Enabled = True   'allow for PC2FE check at end of move
        MD2SEQUENCE = TextBoxSequence.Text
        MD2POINTER = TextBoxSequence.SelectionStart + 1
        MD2SEQRUN()
        SetForms()
        ShowStatus(MD2STATUS)
        ' Any status other than "O" is treated as an abort, and the caret is moved to the position
        ' where the sequence stopped so the user lands on the failing command.
        If MD2STATUS <> "O" Then  'abnormal termination
            MessageBox.Show("Sequence Aborted" & vbNewLine & LabelStatus.Text & vbNewLine & "Sequence Aborted" & vbNewLine & "Location: " & MD2POINTER & vbNewLine & "Command: " & MD2COMMAND, "Sequence Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBoxSequence.SelectionStart = MD2POINTER - 1
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub ButtonMoveLine_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMoveLine.Click
        'Line Drawing - shows line dialog box
        '*****************************************************
        FormLine.Show()
        FormLine.Focus()
    End Sub
    Private Sub ButtonMoveCircle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMoveCircle.Click
        'Circle Drawing - shows circle dialog box
        '*****************************************************
        FormCircle.Show()
        FormCircle.Focus()

    End Sub
    Private Sub ButtonMoveGrid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMoveGrid.Click
        'Grid Drawing - shows grid dialog box
        '*****************************************************
        FormGrid.Show()
        FormGrid.Focus()

    End Sub
    Private Sub ButtonShowCal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonShowCal.Click
        'draws a table to show calibration data
        '**********************************************************
        Dim Indx As Integer = 0 'array pointer
        Dim Mesg As String = "" 'message to display
        Mesg &= "  #                  Delay Loop      Velocity (SPS)" & vbNewLine
        ' Walks all 63 calibration entries, indices 0 through 62, writing one padded row per
        ' entry.
        For Indx = 0 To 62
            ' Str puts a leading space on non-negative numbers and the padding plus Right keeps
            ' the last 4 characters, so index 5 becomes "   5"; the two value columns are
            ' right-aligned to 25 characters the same way.
            Mesg &= Microsoft.VisualBasic.Right("     " & Str(Indx), 4)
            Mesg &= Microsoft.VisualBasic.Right("                                     " & Str(MD2DELAY(Indx)), 25)
            Mesg &= Microsoft.VisualBasic.Right("                                     " & Str(MD2VELOCITY(Indx)), 25)
            Mesg &= vbNewLine
            TextBoxUtilities.Text = Mesg
        Next
    End Sub

    Private Sub ButtonTestMove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTestMove.Click
        'Test moves - moves each speed a short distance
        '**********************************************************
        Dim Indx As Integer = 0 'array pointer 
        ' Only motor 1 is exercised, and its limit, position, speeds, slope, move type and target
        ' are overwritten by MoveSpeedCheck and not restored afterwards.
        MD2MOTOR = 1
        MD2ON()
        TextBoxUtilities.Text = "" 'clear the display
        For Indx = 0 To 62
            ' Entries of 0.5 or less, or 12000 and above, are skipped, so unused or out-of-range
            ' table slots produce no move.
            If MD2VELOCITY(Indx) > 0.5 And MD2VELOCITY(Indx) < 12000 Then
                MD2MINSPEED(1) = MD2VELOCITY(Indx)
                MoveSpeedCheck()
            End If
        Next
        MD2OFF()
    End Sub
    ''' <summary>
    ''' Runs one constant-speed relative move on motor 1 at MD2MINSPEED(1) and appends the requested
    ''' speed, the measured speed and the percentage error to the utilities text box.
    ''' </summary>
    Private Sub MoveSpeedCheck()
        'moves motor relative target at speed and displays result
        '***********************************************************************
        Dim Mesg As String = ""
        Dim TimeStart As Single = 0
        Dim TimeStop As Single = 0
        Dim CalSpeed As Single = 0
        ' Target step count is speed times this many seconds, so each move should take about 2
        ' seconds if the speed is accurate.
        Dim StepTime As Integer = 2 'time to let each step 
        'setup move values
        MD2LIMITF(1) = 10000000
        MD2POSITION(1) = 0
        ' Max speed equal to min speed and slope 0 make the whole move run at one speed, so the
        ' measured rate can be compared directly with the requested one.
        MD2MAXSPEED(1) = MD2MINSPEED(1)
        MD2SLOPE(1) = 0
        MD2MOVETYPE = "R"
        MD2TARGET(1) = Int(MD2MINSPEED(1) * StepTime)
        If MD2TARGET(1) < 2 Then MD2TARGET(1) = 2
        TimeStart = Microsoft.VisualBasic.Timer
        ' Busy-waits until the Timer value changes so timing starts right on a clock tick, which
        ' reduces the rounding error of the coarse timer in the measured duration.
        Do Until TimeStart <> Microsoft.VisualBasic.Timer 'sync to timer edge
        Loop
        TimeStart = Microsoft.VisualBasic.Timer
        MD2MOVE()
        TimeStop = Microsoft.VisualBasic.Timer
        ' Measured steps per second; e.g. 200 steps taking 2.5 seconds gives 80.
        CalSpeed = MD2TARGET(1) / (TimeStop - TimeStart)
        Mesg &= "Status: " & MD2STATUS & vbNewLine
        Mesg &= "Steps: " & MD2TARGET(1) & vbNewLine
        Mesg &= "Time: " & (TimeStop - TimeStart) & vbNewLine
        Mesg &= "Desired Speed: " & MD2MINSPEED(1) & vbNewLine
        Mesg &= "True Speed: " & CalSpeed & vbNewLine
        ' Error is rounded down to one decimal place: requested 100 and measured 80 give
        ' Int(20/100*1000)/10 = 20%.
        Mesg &= "Speed error: " & Int(Math.Abs(MD2MINSPEED(1) - CalSpeed) / MD2MINSPEED(1) * 1000) / 10 & "%" & vbNewLine & vbNewLine
        TextBoxUtilities.Text = TextBoxUtilities.Text & Mesg
        ' Lets the text box repaint between moves, since the whole test runs inside one click
        ' handler.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Rewrites each usable MD2VELOCITY entry with the speed actually measured when it is
    ''' requested, so later lookups match the observed rate on this machine.
    ''' </summary>
    Private Sub ButtonTweak_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTweak.Click
        'adjust SPS calibration to account for OS variations
        '**********************************************************
        Dim Indx As Integer = 0 'array pointer 
        Dim CalSpeed As Double = 0
        Dim Correction As Double = 0 'correction factor
        Dim TimeStart As Single = 0
        Dim TimeStop As Single = 0
        MD2MOTOR = 1
        MD2ON()
        TextBoxUtilities.Text = "Tweaking...... "
        Application.DoEvents()
        For Indx = 0 To 62
            ' The lower bound here is 0.1, not 0.5 as in the test move, so entries between 0.1 and
            ' 0.5 are corrected but never test-moved.
            If MD2VELOCITY(Indx) > 0.1 And MD2VELOCITY(Indx) < 12000 Then
                'setup motor - moves 2 second time equivalent
                MD2MINSPEED(1) = MD2VELOCITY(Indx)
                ' Two seconds' worth of steps at the nominal speed, with a floor of 2 steps as in
                ' MoveSpeedCheck.
                MD2TARGET(1) = MD2VELOCITY(Indx) * 2
                If MD2TARGET(1) < 2 Then MD2TARGET(1) = 2
                MD2MAXSPEED(1) = MD2MINSPEED(1)
                MD2LIMITF(1) = 10000000
                MD2POSITION(1) = 0
                MD2SLOPE(1) = 0
                MD2MOVETYPE = "R"
                'wait for start of timer tick
                TimeStart = Microsoft.VisualBasic.Timer
                Do Until TimeStart <> Microsoft.VisualBasic.Timer
                Loop
                TimeStart = Microsoft.VisualBasic.Timer
                MD2MOVE()
                TimeStop = Microsoft.VisualBasic.Timer
                ' Worked example: nominal 500 gives a 1000-step target; if the move takes 1.25 s,
                ' CalSpeed is 800, Correction is 1.6, and the entry becomes 500 * 1.6 = 800, i.e.
                ' the entry is simply replaced by the measured rate.
                CalSpeed = MD2TARGET(1) / (TimeStop - TimeStart)
                Correction = CalSpeed / MD2VELOCITY(Indx)
                MD2VELOCITY(Indx) = MD2VELOCITY(Indx) * Correction
            End If
        Next
        ' Only the final MD2STATUS is shown, so a failure on an earlier entry is not reported
        ' separately.
        TextBoxUtilities.Text = "Tweaking done." & MD2STATUS
        Beep()
        MD2OFF()
    End Sub

    Private Sub CheckBoxTeachMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxTeachMode.CheckedChanged
        'optional - show teach mode by changing colors of captions to green
        If CheckBoxTeachMode.Checked Then
            CheckBoxTeachMode.ForeColor = System.Drawing.Color.Green
        Else
            CheckBoxTeachMode.ForeColor = System.Drawing.Color.Black
        End If
    End Sub
    Private Sub ButtonProgramEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonProgramEdit.Click
        'shortcut to sequence editor
        Tabs.SelectedIndex = Tabs.TabPages.IndexOf(TabProgram)
    End Sub
    Private Sub ButtonIOHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonIOHelp.Click
        'Calls help form
        FormHelp.DoHelp("io")
    End Sub

    Private Sub ButtonControlHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonControlHelp.Click
        'Calls help form
        FormHelp.DoHelp("control")
    End Sub
    Private Sub ButtonParametersHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonParametersHelp.Click
        'Calls help form
        FormHelp.DoHelp("parameters")
    End Sub

    Private Sub ButtonControlCalibrate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonControlCalibrate.Click
        'disable motors, then report calibration
        CheckBoxEnabled12.Checked = False
        CheckBoxEnabled34.Checked = False
        CheckBoxEnabled56.Checked = False
        Cursor = Cursors.WaitCursor
        ShowStatus("Please wait 15 seconds while calibrating motor speeds.  Motors will not move . . . . .")
        ' Lets the wait message paint before md2calibrate blocks the UI thread.
        Application.DoEvents()
        md2calibrate()
        ShowStatus("Calibration Done")
        Cursor = Cursors.Default
        ' SetForms runs after calibration, presumably so the controls reflect the new state; the
        ' shown code only shows the call.
        SetForms()
        Beep()
    End Sub

    Private Sub TextBoxMotorNameM1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxMotorNameM1.TextChanged, TextBoxUnitValueM1.TextChanged, TextBoxUnitNameM1.TextChanged, TextBoxBacklashM1.TextChanged, TextBoxSlopeM1.TextChanged, TextBoxMaxSpeedM1.TextChanged, TextBoxMinSpeedM1.TextChanged, TextBoxLimitRM1.TextChanged, TextBoxLimitFM1.TextChanged, TextBoxHomeOffsetM1.TextChanged, CheckBoxHomeDirM1.CheckStateChanged, TextBoxMotorNameM6.TextChanged, TextBoxMotorNameM5.TextChanged, TextBoxMotorNameM4.TextChanged, TextBoxMotorNameM3.TextChanged, TextBoxMotorNameM2.TextChanged, CheckBoxHold.CheckStateChanged, RadioButtonRelative.CheckedChanged, RadioButtonAbsolute.CheckedChanged, RadioButtonDouble.CheckedChanged, RadioButtonSingle.CheckedChanged, RadioButtonHalf.CheckedChanged, CheckBoxHomeDirM6.CheckStateChanged, TextBoxBacklashM6.TextChanged, TextBoxSlopeM6.TextChanged, TextBoxMaxSpeedM6.TextChanged, TextBoxMinSpeedM6.TextChanged, TextBoxLimitRM6.TextChanged, TextBoxLimitFM6.TextChanged, TextBoxHomeOffsetM6.TextChanged, TextBoxUnitValueM6.TextChanged, TextBoxUnitNameM6.TextChanged, CheckBoxHomeDirM5.CheckStateChanged, TextBoxBacklashM5.TextChanged, TextBoxSlopeM5.TextChanged, TextBoxMaxSpeedM5.TextChanged, TextBoxMinSpeedM5.TextChanged, TextBoxLimitRM5.TextChanged, TextBoxLimitFM5.TextChanged, TextBoxHomeOffsetM5.TextChanged, TextBoxUnitValueM5.TextChanged, TextBoxUnitNameM5.TextChanged, CheckBoxHomeDirM4.CheckStateChanged, TextBoxBacklashM4.TextChanged, TextBoxSlopeM4.TextChanged, TextBoxMaxSpeedM4.TextChanged, TextBoxMinSpeedM4.TextChanged, TextBoxLimitRM4.TextChanged, TextBoxLimitFM4.TextChanged, TextBoxHomeOffsetM4.TextChanged, TextBoxUnitValueM4.TextChanged, TextBoxUnitNameM4.TextChanged, CheckBoxHomeDirM3.CheckStateChanged, TextBoxBacklashM3.TextChanged, TextBoxSlopeM3.TextChanged, TextBoxMaxSpeedM3.TextChanged, TextBoxMinSpeedM3.TextChanged, TextBoxLimitRM3.TextChanged, TextBoxLimitFM3.TextChanged, TextBoxHomeOffsetM3.TextChanged, TextBoxUnitValueM3.TextChanged, TextBoxUnitNameM3.TextChanged, CheckBoxHomeDirM2.CheckStateChanged, TextBoxBacklashM2.TextChanged, TextBoxSlopeM2.TextChanged, TextBoxMaxSpeedM2.TextChanged, TextBoxMinSpeedM2.TextChanged, TextBoxLimitRM2.TextChanged, TextBoxLimitFM2.TextChanged, TextBoxHomeOffsetM2.TextChanged, TextBoxUnitValueM2.TextChanged, TextBoxUnitNameM2.TextChanged, TextBoxDistanceM6.TextChanged
        'flag parameter changes and record them in teach mode
        ParametersUnsaved = True
        If CheckBoxTeachMode.Checked Then
            ' sender is typed Object, so .name is resolved late-bound at run time; any sender name
            ' not matched below only sets the unsaved flag.
            If sender.name = "CheckBoxHold" Then
                If CheckBoxHold.Checked Then
                    TextBoxSequence.Text = TextBoxSequence.Text & "MD2HOLD=-1" & vbNewLine
                Else
                    TextBoxSequence.Text = TextBoxSequence.Text & "MD2HOLD=0" & vbNewLine
                End If
            End If
            ' CheckedChanged fires for both the radio button being cleared and the one being set,
            ' so the Checked test records only the newly selected move type.
            If sender.name = "RadioButtonAbsolute" Then
                If RadioButtonAbsolute.Checked Then TextBoxSequence.Text = TextBoxSequence.Text & "MD2MOVETYPE=""A""" & vbNewLine
            End If
            If sender.name = "RadioButtonRelative" Then
                If RadioButtonRelative.Checked Then TextBoxSequence.Text = TextBoxSequence.Text & "MD2MOVETYPE=""R""" & vbNewLine
            End If
            ' A line is appended on every text change, so typing "150" into the box records
            ' MD2MINSPEED(1)=1, then =15, then =150, and the last line wins when the sequence
            ' runs.
            If sender.name = "TextBoxMinSpeedM1" Then TextBoxSequence.Text &= "MD2MINSPEED(1)=" & TextBoxMinSpeedM1.Text & vbNewLine
            If sender.name = "TextBoxMinSpeedM2" Then TextBoxSequence.Text &= "MD2MINSPEED(2)=" & TextBoxMinSpeedM2.Text & vbNewLine
            If sender.name = "TextBoxMinSpeedM3" Then TextBoxSequence.Text &= "MD2MINSPEED(3)=" & TextBoxMinSpeedM3.Text & vbNewLine
            If sender.name = "TextBoxMinSpeedM4" Then TextBoxSequence.Text &= "MD2MINSPEED(4)=" & TextBoxMinSpeedM4.Text & vbNewLine
            If sender.name = "TextBoxMinSpeedM5" Then TextBoxSequence.Text &= "MD2MINSPEED(5)=" & TextBoxMinSpeedM5.Text & vbNewLine
            If sender.name = "TextBoxMinSpeedM6" Then TextBoxSequence.Text &= "MD2MINSPEED(6)=" & TextBoxMinSpeedM6.Text & vbNewLine
            If sender.name = "TextBoxMaxSpeedM1" Then TextBoxSequence.Text &= "MD2MAXSPEED(1)=" & TextBoxMaxSpeedM1.Text & vbNewLine
            If sender.name = "TextBoxMaxSpeedM2" Then TextBoxSequence.Text &= "MD2MAXSPEED(2)=" & TextBoxMaxSpeedM2.Text & vbNewLine
            If sender.name = "TextBoxMaxSpeedM3" Then TextBoxSequence.Text &= "MD2MAXSPEED(3)=" & TextBoxMaxSpeedM3.Text & vbNewLine
            If sender.name = "TextBoxMaxSpeedM4" Then TextBoxSequence.Text &= "MD2MAXSPEED(4)=" & TextBoxMaxSpeedM4.Text & vbNewLine
            If sender.name = "TextBoxMaxSpeedM5" Then TextBoxSequence.Text &= "MD2MAXSPEED(5)=" & TextBoxMaxSpeedM5.Text & vbNewLine
            If sender.name = "TextBoxMaxSpeedM6" Then TextBoxSequence.Text &= "MD2MAXSPEED(6)=" & TextBoxMaxSpeedM6.Text & vbNewLine
            If sender.name = "TextBoxSlopeM1" Then TextBoxSequence.Text &= "MD2SLOPE(1)=" & TextBoxSlopeM1.Text & vbNewLine
            If sender.name = "TextBoxSlopeM2" Then TextBoxSequence.Text &= "MD2SLOPE(2)=" & TextBoxSlopeM2.Text & vbNewLine
            If sender.name = "TextBoxSlopeM3" Then TextBoxSequence.Text &= "MD2SLOPE(3)=" & TextBoxSlopeM3.Text & vbNewLine
            If sender.name = "TextBoxSlopeM4" Then TextBoxSequence.Text &= "MD2SLOPE(4)=" & TextBoxSlopeM4.Text & vbNewLine
            If sender.name = "TextBoxSlopeM5" Then TextBoxSequence.Text &= "MD2SLOPE(5)=" & TextBoxSlopeM5.Text & vbNewLine
            If sender.name = "TextBoxSlopeM6" Then TextBoxSequence.Text &= "MD2SLOPE(6)=" & TextBoxSlopeM6.Text & vbNewLine
            ' Only min speed, max speed, slope and home offset per motor, plus hold and move type,
            ' are written to the sequence; unit, limit, backlash and name changes are not.
            If sender.name = "TextBoxHomeOffsetM1" Then TextBoxSequence.Text &= "MD2HOMEOFFSET(1)=" & TextBoxHomeOffsetM1.Text & vbNewLine
            If sender.name = "TextBoxHomeOffsetM2" Then TextBoxSequence.Text &= "MD2HOMEOFFSET(2)=" & TextBoxHomeOffsetM2.Text & vbNewLine
            If sender.name = "TextBoxHomeOffsetM3" Then TextBoxSequence.Text &= "MD2HOMEOFFSET(3)=" & TextBoxHomeOffsetM3.Text & vbNewLine
            If sender.name = "TextBoxHomeOffsetM4" Then TextBoxSequence.Text &= "MD2HOMEOFFSET(4)=" & TextBoxHomeOffsetM4.Text & vbNewLine
            If sender.name = "TextBoxHomeOffsetM5" Then TextBoxSequence.Text &= "MD2HOMEOFFSET(5)=" & TextBoxHomeOffsetM5.Text & vbNewLine
            If sender.name = "TextBoxHomeOffsetM6" Then TextBoxSequence.Text &= "MD2HOMEOFFSET(6)=" & TextBoxHomeOffsetM6.Text & vbNewLine
        End If
    End Sub

    Private Sub TextBoxSequence_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxSequence.TextChanged
        'flag sequence changes
        SequenceUnsaved = True
        ' The coral save button marks unsaved sequence text; the shown code in this file never
        ' resets the color.
        ButtonSaveSequence.BackColor = System.Drawing.Color.Coral
    End Sub
#End Region

#Region "Calibrate Ports"
    Private Sub ButtonFP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFP.Click
        FindPorts()
    End Sub

    ''' <summary>
    ''' Queries WMI for up to three parallel ports, matches each port's PnP device ID against
    ''' allocated resources to read its starting I/O address, then sorts the three slots by address
    ''' and lists them.
    ''' </summary>
    Public Sub FindPorts()
        'finds LPT addresses (1, 2, 3)
        Dim ErrMesg As String 'error routine message display
        ' Dim(3) gives indices 0 to 3; slots 0 to 2 hold ports and slot 3 is swap space for the
        ' sort below.
        Dim LptName(3) As String 'allow a safety tag
        Dim LptID(3) As String 'allow a safety tag
        Dim Tag As Integer = 0 'port counter
        For Tag = 0 To 2
            LptName(Tag) = ""
            LptID(Tag) = ""
            ' Resetting PortAddress before the query means a failed or empty search leaves unfound
            ' slots at 0.
            PortAddress(Tag) = 0
        Next
        Try
            Dim LptBios As New ManagementObjectSearcher( _
               New ObjectQuery("SELECT * FROM Win32_ParallelPort"))
            Tag = 0
            For Each Port As ManagementObject In LptBios.Get
                LptName(Tag) = Port("Name").ToString
                ' Backslashes are doubled because WMI object path strings, such as the Dependent
                ' reference below, escape them, and the ID must match that form for InStr to find
                ' it.
                LptID(Tag) = Port("PnPDeviceID").ToString.Replace("\", "\\")
                ' Stops after the third port so the fixed three slots are never overrun.
                If Tag = 2 Then Exit For
                Tag += 1
            Next
            'find the addresses
            Dim Adr As New ManagementObjectSearcher( _
                New ObjectQuery("SELECT * From Win32_PnPAllocatedResource"))
            For Tag = 0 To 2
                If LptID(Tag) <> "" Then
                    ' Adr.Get is run again for each found port, and the first allocated resource
                    ' whose Antecedent has a StartingAddress is used, ignoring any later ranges.
                    For Each Part As ManagementObject In Adr.Get
                        If InStr(Part("Dependent"), LptID(Tag)) Then
                            If InStr(Part("Antecedent"), "StartingAddress") Then
                                ' InStr is 1-based, so passing its result to the 0-based Substring
                                ' starts just after the "=", quotes are removed and Val parses the
                                ' rest; an Antecedent ending StartingAddress="888" yields 888,
                                ' shown below as hex 378.
                                PortAddress(Tag) = _
                                    Val(Part("Antecedent").Substring _
                                    (InStr(Part("Antecedent").ToString, "=")).Replace(Chr(34), ""))
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        Catch Ex As Exception
            ' On any WMI failure the message is shown and the sub exits without sorting or
            ' listing, leaving addresses reset above at 0 unless set before the error.
            ErrMesg = "There was an error finding LPT ports." & vbNewLine & vbNewLine
            ErrMesg &= "This could be caused by a missing WMI component." & vbNewLine
            ErrMesg &= "If using Windows 98, run wmi9x.exe from the CD to load WMI." & vbNewLine
            ErrMesg &= "Or, locate ports manually using device manager." & vbNewLine
            ErrMesg &= "See Help for details." & vbNewLine & vbNewLine
            ErrMesg &= "Exception: " & Ex.Message & vbNewLine
            MessageBox.Show(ErrMesg, "Error Finding Ports - ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        'handle devices which send port 3 to correct lpt address ie usb to lpt adapters
        If PortAddress(0) = 0 Then PortAddress(0) = 9999999
        If PortAddress(1) = 0 Then PortAddress(1) = 9999999
        If PortAddress(2) = 0 Then PortAddress(2) = 9999999
        ' Three compare-and-swap steps (slots 1-2, 0-1, 1-2) fully sort three entries, moving name
        ' and ID with the address. Trace: 0, 956, 888 becomes placeholder, 956, 888; then
        ' placeholder, 888, 956; then 888, placeholder, 956; then 888, 956, placeholder, which is
        ' restored to 888, 956, 0.
        If PortAddress(2) < PortAddress(1) Then
            'just in case out of order
            PortAddress(3) = PortAddress(1)
            LptName(3) = LptName(1)
            LptID(3) = LptID(1)
            PortAddress(1) = PortAddress(2)
            LptName(1) = LptName(2)
            LptID(1) = LptID(2)
            PortAddress(2) = PortAddress(3)
            LptName(2) = LptName(3)
            LptID(2) = LptID(3)
        End If
        If PortAddress(1) < PortAddress(0) Then
            ' just in case out of order after end port changed
            PortAddress(3) = PortAddress(0)
            LptName(3) = LptName(0)
            LptID(3) = LptID(0)
            PortAddress(0) = PortAddress(1)
            LptName(0) = LptName(1)
            LptID(0) = LptID(1)
            PortAddress(1) = PortAddress(3)
            LptName(1) = LptName(3)
            LptID(1) = LptID(3)
        End If
        If PortAddress(2) < PortAddress(1) Then
            'just in case out of order after middle port changed
            PortAddress(3) = PortAddress(1)
            LptName(3) = LptName(1)
            LptID(3) = LptID(1)
            PortAddress(1) = PortAddress(2)
            LptName(1) = LptName(2)
            LptID(1) = LptID(2)
            PortAddress(2) = PortAddress(3)
            LptName(2) = LptName(3)
            LptID(2) = LptID(3)
        End If
        If PortAddress(0) = 9999999 Then PortAddress(0) = 0
        If PortAddress(1) = 9999999 Then PortAddress(1) = 0
        If PortAddress(2) = 9999999 Then PortAddress(2) = 0
        'display found
        TextBoxUtilities.Text = "LPT Ports" & vbNewLine & vbNewLine
        For Tag = 0 To 2
            TextBoxUtilities.Text &= "Name: " & LptName(Tag) & vbNewLine
            ' Address is shown in decimal and hex, as device listings usually give port addresses
            ' in hex.
            TextBoxUtilities.Text &= "Addr: " & PortAddress(Tag) & "  (" & Hex(PortAddress(Tag)) & ")" & vbNewLine
            TextBoxUtilities.Text &= "ID: " & LptID(Tag) & vbNewLine & vbNewLine
        Next
    End Sub
#End Region

#Region "Load and Save Data"
    Private Sub MD2xp_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        'Force main program shutdown routing to run.
        If Not CleanedUp Then
            CleanUp()
            e.Cancel = True
        End If
    End Sub
#End Region

End Class
