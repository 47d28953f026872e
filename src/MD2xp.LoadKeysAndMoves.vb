' Ties the main form's startup, keyboard shortcuts and manual motor controls to the shared MD2
' motion routines for up to six motors. On load it refuses to run a second copy. When the form is
' shown it loads calibration, parameters and a default sequence, fills the forms, and starts the
' I/O scan timer. Key presses and button clicks set the shared MD2MOTOR, MD2TARGET and MD2MOVETYPE
' values before calling MD2MOVE or MD2HOME. The I/O timer is paused during each move, and teach
' mode can append each successful move to the sequence text.
Imports System.Management


Partial Public Class MD2xp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses on MoveMotor and ButtonHome_Click bind these buttons, so
    ''' one handler serves every motor and direction.
    ''' </summary>
    Friend WithEvents TextBoxDistanceM4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDistanceM3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDistanceM2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDistanceM1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonReverseM1 As System.Windows.Forms.Button
    Friend WithEvents ButtonHomeM1 As System.Windows.Forms.Button
    Friend WithEvents ButtonForwardM4 As System.Windows.Forms.Button
    Friend WithEvents ButtonForwardM3 As System.Windows.Forms.Button
    Friend WithEvents ButtonForwardM2 As System.Windows.Forms.Button
    Friend WithEvents ButtonReverseM4 As System.Windows.Forms.Button
    Friend WithEvents ButtonReverseM3 As System.Windows.Forms.Button
    Friend WithEvents ButtonReverseM2 As System.Windows.Forms.Button
    Friend WithEvents ButtonHomeM4 As System.Windows.Forms.Button
    Friend WithEvents ButtonHomeM3 As System.Windows.Forms.Button
    Friend WithEvents ButtonHomeM2 As System.Windows.Forms.Button
    Friend WithEvents ButtonForwardM1 As System.Windows.Forms.Button
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ButtonHomeM5 As System.Windows.Forms.Button
    Friend WithEvents ButtonForwardM6 As System.Windows.Forms.Button
    Friend WithEvents TextBoxDistanceM5 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonForwardM5 As System.Windows.Forms.Button

#Region " Load, Show, KeyUp, KeyDown Events "

    Private Sub MD2xp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetProcessesByName also returns this process, so an upper bound above zero means at
        ' least two copies are running. End then stops this copy before any file is loaded.
        If UBound(Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            MessageBox.Show("MD2xp Already Running" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "If another instance of MD2xp is locked up, " & Chr(13) & Chr(10) & "access the windows task manager by pressing" & Chr(13) & Chr(10) & "ctrl-alt-delete and end the MD2xp process.", "MD2xp Already Running")
            End
        End If
    End Sub

    Private Sub MD2xp_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Shown runs after the form is visible, so the startup steps below can show message boxes
        ' and status text over a drawn window.
        Me.Text = Me.Text & " -- " & Vers   'add version to the form caption
        ShowStatus(Me.Text)


        '---- Load default calibration file ----
        MD2CALFILE = "MD2xp.cal"
        ' Calibration is loaded before the parameters; the MD2VELOCITY(0) check further down
        ' depends on what this call reads.
        MD2SETUP()  'setup load file path and read calibration values


        '---- Load default parameters file ----
        MD2PARFILE = Application.StartupPath & "\MD2xp.par"
        MD2PARLOAD()    'read in the parameters

        ' The forms are filled only after the parameter load so they show the loaded values.
        ' ParametersUnsaved is cleared afterwards so the freshly loaded values count as saved.
        SetForms()
        SetDistances()
        ParametersUnsaved = False


        '---- Load the sequence program if one is found and highlight the Run Stop Button ----
        MD2SEQFILE = Application.StartupPath & "\MD2xp1.bas"
        MD2SEQLOAD()    'Load default sequence
        ' A status of "O" after the sequence load highlights the run button; any other status
        ' leaves it plain.
        If MD2STATUS = "O" Then
            HighlightSequenceButton(1)
        Else
            HighlightSequenceButton(0)
        End If
        TextBoxSequence.Text = MD2SEQUENCE
        SequenceUnsaved = False
        ButtonSaveSequence.BackColor = Color.Transparent


        '---- remove utility tab, set initial status ----
        Tabs.TabPages.Remove(TabUtilities)
        ' The utilities tab stays hidden until Ctrl+Alt+U adds it back in MD2xp_KeyDown.
        Tabs.SelectedIndex = Tabs.TabPages.IndexOf(TabControl)


        '---- Alert the user if any problems ----
        If MD2VELOCITY(0) = 0 Then
            ' A zero first velocity is taken as missing calibration. The calibrate button is
            ' greyed and its click handler is run at once.
            ButtonControlCalibrate.ForeColor = Color.Gray
            ButtonControlCalibrate_Click(ButtonControlCalibrate, e)
        End If
        ' The If/ElseIf chain shows at most one alert. When all three port addresses are zero, the
        ' empty first branch shows nothing.
        If MD2PORT12 = 0 And MD2PORT34 = 0 And MD2PORT56 = 0 Then
        ElseIf MD2VELOCITY(0) = 0 Then
            CalibrationMessage()
        ElseIf MD2PARFILE = "" Then
            ParFileMessage()
        End If


        ' The I/O timer starts only after all loading is done. MoveMotor and ButtonHome_Click
        ' pause it during each move.
        TimerIOScan.Enabled = True    'start reading I/O status
    End Sub

    Private Sub MD2xp_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub

    ''' <summary>
    ''' Each block below is tested on its own against the modifier flags. A key that matches more
    ''' than one block runs all of them, in the order written.
    ''' </summary>
    Sub MD2xp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Txt As String
        '---------- MOVE MOTOR --------
        If e.Shift = True And e.Alt = False And e.Control = False Then
            ' Shift+F1 through F12 jog one unit. The distance text is swapped to "1" and put back
            ' after the move. Example: with "250" in the motor 1 box, Shift+F1 moves motor 1 by -1
            ' and the box shows "250" again.
            If e.KeyCode = Keys.F1 Then
                Txt = TextBoxDistanceM1.Text
                TextBoxDistanceM1.Text = "1"
                MoveMotor(ButtonReverseM1, e)
                TextBoxDistanceM1.Text = Txt
            End If
            If e.KeyCode = Keys.F2 Then
                Txt = TextBoxDistanceM1.Text
                TextBoxDistanceM1.Text = "1"
                MoveMotor(ButtonForwardM1, e)
                TextBoxDistanceM1.Text = Txt
            End If
            If e.KeyCode = Keys.F3 Then
                Txt = TextBoxDistanceM2.Text
                TextBoxDistanceM2.Text = "1"
                MoveMotor(ButtonReverseM2, e)
                TextBoxDistanceM2.Text = Txt
            End If
            If e.KeyCode = Keys.F4 Then
                Txt = TextBoxDistanceM2.Text
                TextBoxDistanceM2.Text = "1"
                MoveMotor(ButtonForwardM2, e)
                TextBoxDistanceM2.Text = Txt
            End If
            If e.KeyCode = Keys.F5 Then
                Txt = TextBoxDistanceM3.Text
                TextBoxDistanceM3.Text = "1"
                MoveMotor(ButtonReverseM3, e)
                TextBoxDistanceM3.Text = Txt
            End If
            If e.KeyCode = Keys.F6 Then
                Txt = TextBoxDistanceM3.Text
                TextBoxDistanceM3.Text = "1"
                MoveMotor(ButtonForwardM3, e)
                TextBoxDistanceM3.Text = Txt
            End If
            If e.KeyCode = Keys.F7 Then
                Txt = TextBoxDistanceM4.Text
                TextBoxDistanceM4.Text = "1"
                MoveMotor(ButtonReverseM4, e)
                TextBoxDistanceM4.Text = Txt
            End If
            If e.KeyCode = Keys.F8 Then
                Txt = TextBoxDistanceM4.Text
                TextBoxDistanceM4.Text = "1"
                MoveMotor(ButtonForwardM4, e)
                TextBoxDistanceM4.Text = Txt
            End If
            If e.KeyCode = Keys.F9 Then
                Txt = TextBoxDistanceM5.Text
                TextBoxDistanceM5.Text = "1"
                MoveMotor(ButtonReverseM5, e)
                TextBoxDistanceM5.Text = Txt
            End If
            If e.KeyCode = Keys.F10 Then
                Txt = TextBoxDistanceM5.Text
                TextBoxDistanceM5.Text = "1"
                MoveMotor(ButtonForwardM5, e)
                TextBoxDistanceM5.Text = Txt
            End If
            If e.KeyCode = Keys.F11 Then
                Txt = TextBoxDistanceM6.Text
                TextBoxDistanceM6.Text = "1"
                MoveMotor(ButtonReverseM6, e)
                TextBoxDistanceM6.Text = Txt
            End If
            If e.KeyCode = Keys.F12 Then
                Txt = TextBoxDistanceM6.Text
                TextBoxDistanceM6.Text = "1"
                MoveMotor(ButtonForwardM6, e)
                TextBoxDistanceM6.Text = Txt
            End If
        End If

        ' Unmodified F1 through F12 pair up per motor: the odd key moves in reverse, the even key
        ' moves forward, each by the distance in that motor's box.
        If e.Shift = False And e.Alt = False And e.Control = False Then
            If e.KeyCode = Keys.F1 Then MoveMotor(ButtonReverseM1, e)
            If e.KeyCode = Keys.F2 Then MoveMotor(ButtonForwardM1, e)
            If e.KeyCode = Keys.F3 Then MoveMotor(ButtonReverseM2, e)
            If e.KeyCode = Keys.F4 Then MoveMotor(ButtonForwardM2, e)
            If e.KeyCode = Keys.F5 Then MoveMotor(ButtonReverseM3, e)
            If e.KeyCode = Keys.F6 Then MoveMotor(ButtonForwardM3, e)
            If e.KeyCode = Keys.F7 Then MoveMotor(ButtonReverseM4, e)
            If e.KeyCode = Keys.F8 Then MoveMotor(ButtonForwardM4, e)
            If e.KeyCode = Keys.F9 Then MoveMotor(ButtonReverseM5, e)
            If e.KeyCode = Keys.F10 Then MoveMotor(ButtonForwardM5, e)
            If e.KeyCode = Keys.F11 Then MoveMotor(ButtonReverseM6, e)
            If e.KeyCode = Keys.F12 Then MoveMotor(ButtonForwardM6, e)
        End If

        '---------- CHANGE TABS -------------
        If e.Control = True And e.Alt = True And e.Shift = False Then
            ' Hiding the tab returns to the first page. Showing it appends it as the last page and
            ' selects it.
            If e.KeyCode = Keys.U Then        'show or hide utility tab
                If Tabs.TabPages.Contains(TabUtilities) Then
                    Tabs.TabPages.Remove(TabUtilities)
                    Tabs.SelectedIndex = 0
                Else
                    Tabs.TabPages.Add(TabUtilities)
                    Tabs.SelectedIndex = Tabs.TabPages.IndexOf(TabUtilities)
                End If
            End If
        End If

        '--------- ABOUT ----------
        If e.Control = True And e.Alt = True And e.Shift = False Then
            If e.KeyCode = Keys.A Then        'about
                MessageBox.Show("The MD2 Dual Stepper Motor System" & Chr(13) & Chr(10) & _
                                "and the MD2xp program were created" & Chr(13) & Chr(10) & _
                                "by Dratara Lannetia  --  LannetiaRobotics.com." & Chr(13) & Chr(10) & _
                                "Version: " & Vers, "About")
            End If
        End If

        '--------- SELECT TAB  -------------
        If e.KeyCode = Keys.T And e.Alt = True And e.Control = False And e.Shift = False Then 'T   Change Tabs
            ' Alt+T cycles and wraps. Example: with three tabs and index 2 selected, the next
            ' index is 0.
            If Tabs.SelectedIndex = Tabs.TabCount - 1 Then
                Tabs.SelectedIndex = 0
            Else
                Tabs.SelectedIndex += 1
            End If
        End If

        '--------- HOMING -----------
        If e.Shift = False And e.Alt = True And e.Control = False Then 'force home
            ' Alt+1 to Alt+6 home a single motor. Alt+7, 8 and 9 home the pairs 1-2, 3-4 and 5-6
            ' one after the other, since ButtonHome_Click returns only after MD2HOME does.
            If e.KeyCode = Keys.D1 Then ButtonHome_Click(Me.ButtonHomeM1, e)
            If e.KeyCode = Keys.D2 Then ButtonHome_Click(Me.ButtonHomeM2, e)
            If e.KeyCode = Keys.D3 Then ButtonHome_Click(Me.ButtonHomeM3, e)
            If e.KeyCode = Keys.D4 Then ButtonHome_Click(Me.ButtonHomeM4, e)
            If e.KeyCode = Keys.D5 Then ButtonHome_Click(Me.ButtonHomeM5, e)
            If e.KeyCode = Keys.D6 Then ButtonHome_Click(Me.ButtonHomeM6, e)
            If e.KeyCode = Keys.D7 Then ButtonHome_Click(Me.ButtonHomeM1, e) : ButtonHome_Click(Me.ButtonHomeM2, e)
            If e.KeyCode = Keys.D8 Then ButtonHome_Click(Me.ButtonHomeM3, e) : ButtonHome_Click(Me.ButtonHomeM4, e)
            If e.KeyCode = Keys.D9 Then ButtonHome_Click(Me.ButtonHomeM5, e) : ButtonHome_Click(Me.ButtonHomeM6, e)
        End If

        '-------- PARAMETER TAB -------------
        If Tabs.SelectedIndex = Tabs.TabPages.IndexOf(TabParameters) Then      'parameter tab selected
            If e.Shift = False And e.Alt = False And e.Control = True Then
                If e.KeyCode = Keys.S Then ButtonSaveParameters.PerformClick() 'ctlr+s save parameters
                If e.KeyCode = Keys.L Then ButtonLoadParameters.PerformClick() 'ctrl+L load Parameters
            End If
        End If

        '-------- PROGRAM TAB ------------
        If Tabs.SelectedIndex = Tabs.TabPages.IndexOf(TabProgram) Then         'program tab selected
            If e.Shift = False And e.Alt = False And e.Control = True Then
                If e.KeyCode = Keys.S Then ButtonSaveSequence.PerformClick()   'ctrl+s  save sequence program
                If e.KeyCode = Keys.L Then ButtonLoadSequence.PerformClick()   'ctrl+l  Load sequence program
            End If
            If e.Shift = False And e.Alt = True And e.Control = False Then
                If e.KeyCode = Keys.R Then ButtonRunSequence.PerformClick()    'alt+r   Run
                If e.KeyCode = Keys.F Then ButtonSequenceRunFrom.PerformClick() 'alt+f  Run from
                If e.KeyCode = Keys.S Then ButtonSequenceRunSelection.PerformClick() 'alt+s  run selection
            End If
        End If

        '----------  CONTROL TAB  -------------
        If e.Shift = False And e.Alt = True And e.Control = False Then
            ' Any Alt key combination clears the status line here, even when no quick-run key
            ' matches.
            ShowStatus("")
            If e.KeyCode = Keys.F1 Then ButtonQuickRun1_Click(Me.ButtonQuickRun1, e)
            If e.KeyCode = Keys.F2 Then ButtonQuickRun2_Click(Me.ButtonQuickRun2, e)
            If e.KeyCode = Keys.F3 Then ButtonQuickRun3_Click(Me.ButtonQuickRun3, e)
            If e.KeyCode = Keys.F5 Then ButtonQuickRun5_Click(Me.ButtonQuickRun5, e)
            If e.KeyCode = Keys.F6 Then ButtonQuickRun6_Click(Me.ButtonQuickRun6, e)
            If e.KeyCode = Keys.F7 Then ButtonQuickRun7_Click(Me.ButtonQuickRun7, e)
            If e.KeyCode = Keys.F8 Then ButtonQuickRun8_Click(Me.ButtonQuickRun8, e)
            If e.KeyCode = Keys.F9 Then ButtonQuickRun9_Click(Me.ButtonQuickRun9, e)
            If e.KeyCode = Keys.F10 Then ButtonQuickRun10_Click(Me.ButtonQuickRun10, e)
            If e.KeyCode = Keys.F11 Then ButtonQuickRun11_Click(Me.ButtonQuickRun11, e)
        End If

    End Sub

    Private Sub PortMessage()
        MessageBox.Show("Parallel port addresses need to be set." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Set addresses in the parameter tab." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Use the Find button to help locate ports." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Each MD2 system operates 2 motors and requires" & Chr(13) & Chr(10) & _
                        "one parallel printer port (LPT port)." & Chr(13) & Chr(10) & _
                        "Up to 3 MD2 systems can be used with this program." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "To find addresses manually in Windows XP - " & Chr(13) & Chr(10) & _
                        "  Windows Start button, Control Panel, System icon," & Chr(13) & Chr(10) & _
                        "  Hardware Tab, Device Manager button, COM & LPT ports," & Chr(13) & Chr(10) & _
                        "  Select LPT ports, resources tab. " & Chr(13) & Chr(10) & _
                        "  Use the first address shown.  Example: 378 or DD80" & Chr(13) & Chr(10) & _
                        "  Enter the address into the Port field." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "See Help for details." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "Incorrect addresses may cause computer lock-up.", "Port Addresses Need to be Set")
    End Sub

    Private Sub ParFileMessage()
        ShowStatus("No parameter file loaded")
        MessageBox.Show("No Parameter File Loaded." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "The MD2xp.par motor parameter file" & Chr(13) & Chr(10) & _
                        "was not found." & Chr(13) & Chr(10) & _
                        "Parameters are set to defaults.", "No Parameter File Loaded")
    End Sub

    Private Sub CalibrationMessage()
        MessageBox.Show("No calibration file found." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                        "A calibration file is needed to control motor speeds." & Chr(13) & Chr(10) & _
                        "Click the Calibrate button on the Control Tab Screen.", "Calibration Needed")
    End Sub

#End Region

#Region " Move, Home, Distances, and Quick Buttons "

    ''' <summary>
    ''' All twelve direction buttons share this handler. The button name picks the motor and the
    ''' sign of the target, and the move is always relative.
    ''' </summary>
    Private Sub MoveMotor(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ButtonReverseM6.Click, ButtonReverseM5.Click, ButtonReverseM4.Click, ButtonReverseM3.Click, ButtonReverseM2.Click, ButtonReverseM1.Click, _
    ButtonForwardM6.Click, ButtonForwardM5.Click, ButtonForwardM4.Click, ButtonForwardM3.Click, ButtonForwardM2.Click, ButtonForwardM1.Click

        Dim TempMoveType As String

        ' SetParameters runs before the move so the current form values are used by MD2MOVE.
        SetParameters()
        ' MD2MOVETYPE is forced to "R" for the jog and restored before the forms are refreshed. This
        ' keeps the setting that sequences or other moves use.
        TempMoveType = MD2MOVETYPE
        If sender.name = "ButtonReverseM1" Then
            ' Val reads the leading number and gives 0 for text with none. Math.Abs discards any
            ' sign the user typed, so the button alone sets direction. Example: "-5" in a reverse
            ' box gives a target of -5, and in a forward box gives +5.
            MD2MOTOR = 1 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM1.Text)) * -1
        End If
        If sender.name = "ButtonForwardM1" Then
            MD2MOTOR = 1 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM1.Text))
        End If
        If sender.name = "ButtonReverseM2" Then
            MD2MOTOR = 2 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM2.Text)) * -1
        End If
        If sender.name = "ButtonForwardM2" Then
            MD2MOTOR = 2 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM2.Text))
        End If
        If sender.name = "ButtonReverseM3" Then
            MD2MOTOR = 3 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM3.Text)) * -1
        End If
        If sender.name = "ButtonForwardM3" Then
            MD2MOTOR = 3 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM3.Text))
        End If
        If sender.name = "ButtonReverseM4" Then
            MD2MOTOR = 4 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM4.Text)) * -1
        End If
        If sender.name = "ButtonForwardM4" Then
            MD2MOTOR = 4 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM4.Text))
        End If
        If sender.name = "ButtonReverseM5" Then
            MD2MOTOR = 5 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM5.Text)) * -1
        End If
        If sender.name = "ButtonForwardM5" Then
            MD2MOTOR = 5 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM5.Text))
        End If
        If sender.name = "ButtonReverseM6" Then
            MD2MOTOR = 6 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM6.Text)) * -1
        End If
        If sender.name = "ButtonForwardM6" Then
            MD2MOTOR = 6 : MD2TARGET(MD2MOTOR) = Math.Abs(Val(TextBoxDistanceM6.Text))
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The I/O timer is stopped so its scan cannot run while MD2MOVE is driving the motors.
        ' DoEvents lets the "M" status paint before the move begins.
        TimerIOScan.Enabled = False

        ShowStatus("M")
        Application.DoEvents()
        ' Focus is moved to the status label, away from the clicked button or distance box.
        LabelStatus.Focus()

        MD2MOVETYPE = "R"
        MD2MOVE()       'move relative
        MD2MOVETYPE = TempMoveType

        Me.Cursor = Cursors.Default
        TimerIOScan.Enabled = True
        ' The forms are refreshed only after MD2MOVETYPE has been restored, so they show the saved
        ' move type rather than the forced "R".
        SetForms()
        ShowStatus(MD2STATUS)

        ' The teach line is built before the absolute-value step below, so the target keeps its
        ' sign. Example: motor 2 reversed by 10 appends MD2MOTOR=2 : MD2TARGET(2)=-10 :
        ' MD2MOVETYPE="R" : MD2MOVE.
        If CheckBoxTeachMode.Checked = True And MD2STATUS = "O" Then
            TextBoxSequence.Text = TextBoxSequence.Text & "MD2MOTOR=" & MD2MOTOR & " : MD2TARGET(" & MD2MOTOR & ")=" & MD2TARGET(MD2MOTOR) & " : MD2MOVETYPE=""R"" : MD2MOVE" & Chr(13) & Chr(10)

        End If

        ' The targets are turned back into magnitudes after the move, so a reverse move leaves no
        ' negative value in MD2TARGET for whatever reads it next.
        MD2TARGET(1) = Math.Abs(MD2TARGET(1))   'temp control for blank form
        MD2TARGET(2) = Math.Abs(MD2TARGET(2))   'temp control for blank form
        MD2TARGET(3) = Math.Abs(MD2TARGET(3))   'temp control for blank form
        MD2TARGET(4) = Math.Abs(MD2TARGET(4))   'temp control for blank form
        MD2TARGET(5) = Math.Abs(MD2TARGET(5))   'temp control for blank form
        MD2TARGET(6) = Math.Abs(MD2TARGET(6))   'temp control for blank form
    End Sub

    ''' <summary>
    ''' The motor number comes from the last character of the button name. Example: ButtonHomeM3
    ''' gives "3", so MD2MOTOR = 3. This works only while motor numbers are a single digit.
    ''' </summary>
    Private Sub ButtonHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ButtonHomeM6.Click, ButtonHomeM5.Click, ButtonHomeM4.Click, ButtonHomeM3.Click, ButtonHomeM2.Click, ButtonHomeM1.Click

        ' MD2MOTOR is set before SetParameters, unlike in MoveMotor, where it is set afterwards.
        MD2MOTOR = Val(Microsoft.VisualBasic.Right(sender.name, 1))
        SetParameters()

        Me.Cursor = Cursors.WaitCursor
        TimerIOScan.Enabled = False

        ShowStatus("M")
        Application.DoEvents()

        ' The cursor, timer and status handling around this call match MoveMotor, so homing also
        ' holds off the I/O scan until it returns.
        MD2HOME()       'move to home

        Me.Cursor = Cursors.Default
        TimerIOScan.Enabled = True
        SetForms()
        ShowStatus(MD2STATUS)

        ' Only a home that ends with status "O" is recorded, as a motor assignment followed by an
        ' MD2HOME call.
        If CheckBoxTeachMode.Checked = True And MD2STATUS = "O" Then
            TextBoxSequence.Text = TextBoxSequence.Text & "MD2MOTOR=" & MD2MOTOR & " : MD2HOME" & Chr(13) & Chr(10)
        End If
    End Sub

    ''' <summary>
    ''' Copies each motor's numeric target into its distance box, using implicit conversion to text.
    ''' Startup calls it after the parameter load, so the boxes begin with the loaded targets.
    ''' </summary>
    Public Sub SetDistances()
        TextBoxDistanceM1.Text = MD2TARGET(1)
        TextBoxDistanceM2.Text = MD2TARGET(2)
        TextBoxDistanceM3.Text = MD2TARGET(3)
        TextBoxDistanceM4.Text = MD2TARGET(4)
        TextBoxDistanceM5.Text = MD2TARGET(5)
        TextBoxDistanceM6.Text = MD2TARGET(6)
    End Sub

#End Region


End Class
