' Connects the form's I/O, standby, enable and file controls to the MD2 module routines. The
' controls pass work through shared module values such as MD2MOTOR, MD2OUTPUTCODE, MD2SEQUENCE and
' MD2POINTER, and read the result back from MD2STATUS, where "O" is the only value treated as
' success. Each hardware handler follows the same order: set the shared value, call the routine,
' revert its own checkbox if MD2STATUS is not "O", show the status, and in teach mode append a
' matching line to the sequence text box. A timer tick reads inputs, updates labels and home
' buttons, and copies each output checkbox onto its twin, whose change handler is what sends the
' output. The file buttons move parameter and sequence files between dialogs, the module and the
' form, and the run buttons run the whole sequence text or the selection, then place the caret
' where a failed run stopped.
Option Explicit On
Imports MD2xp.ModuleMD2
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.IO

Partial Public Class MD2xp
    Inherits System.Windows.Forms.Form

    '.....IO scan tick

    Private Sub TimerIOScan_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerIOScan.Tick
        ' Shows the caret as a 1-based position, the same counting MD2POINTER uses, so a location
        ' from an abort message can be matched here; a caret at index 0 shows 1.
        LabelCursorLocation.Text = CStr(TextBoxSequence.SelectionStart + 1)

        ' Called before any MD2INPUT element is read below, so the states shown on this tick come
        ' after whatever this call updates.
        MD2INPUTS()

        ' Each enabled pair has its own block, numbered by group: pair 12 uses inputs 11 to 15 and
        ' outputs 11 and 12, pair 34 uses 21 to 25 and 21 and 22, and pair 56 uses 31 to 35 and 31
        ' and 32. A disabled pair's labels keep their last text.
        If MD2ENABLED12 Then
            ' The first two inputs of each group also tint a home button green, input 11 for M1
            ' and 12 for M2; the other three only change their labels.
            If MD2INPUT(11) Then
                LabelInput11.Text = "On"
                ButtonHomeM1.BackColor = Color.PaleGreen
            Else
                LabelInput11.Text = "Off"
                ButtonHomeM1.BackColor = Color.Transparent
            End If

            If MD2INPUT(12) Then
                LabelInput12.Text = "On"
                ButtonHomeM2.BackColor = Color.PaleGreen
            Else
                LabelInput12.Text = "Off"
                ButtonHomeM2.BackColor = Color.Transparent
            End If

            If MD2INPUT(13) Then
                LabelInput13.Text = "On"
            Else
                LabelInput13.Text = "Off"
            End If

            If MD2INPUT(14) Then
                LabelInput14.Text = "On"
            Else
                LabelInput14.Text = "Off"
            End If

            If MD2INPUT(15) Then
                LabelInput15.Text = "On"
            Else
                LabelInput15.Text = "Off"
            End If

            ' Copies CheckBoxOutput11 onto CheckBoxOut11. Assigning a different value raises
            ' CheckBoxOut11_CheckedChanged, which calls MD2OUTPUTS, so a tick where the two boxes
            ' differ sends the output code. When they already match, no event fires and nothing is
            ' sent.
            If CheckBoxOutput11.Checked Then
                CheckBoxOut11.Checked = True
            Else
                CheckBoxOut11.Checked = False
            End If

            If CheckBoxOutput12.Checked Then
                CheckBoxOut12.Checked = True
            Else
                CheckBoxOut12.Checked = False
            End If

        End If

        ' Same pattern as the pair-12 block, shifted to group 2 with home buttons M3 and M4.
        If MD2ENABLED34 Then
            If MD2INPUT(21) Then
                LabelInput21.Text = "On"
                ButtonHomeM3.BackColor = Color.PaleGreen
            Else
                LabelInput21.Text = "Off"
                ButtonHomeM3.BackColor = Color.Transparent
            End If

            If MD2INPUT(22) Then
                LabelInput22.Text = "On"
                ButtonHomeM4.BackColor = Color.PaleGreen
            Else
                LabelInput22.Text = "Off"
                ButtonHomeM4.BackColor = Color.Transparent
            End If

            If MD2INPUT(23) Then
                LabelInput23.Text = "On"
            Else
                LabelInput23.Text = "Off"
            End If

            If MD2INPUT(24) Then
                LabelInput24.Text = "On"
            Else
                LabelInput24.Text = "Off"
            End If

            If MD2INPUT(25) Then
                LabelInput25.Text = "On"
            Else
                LabelInput25.Text = "Off"
            End If

            If CheckBoxOutput21.Checked Then
                CheckBoxOut21.Checked = True
            Else
                CheckBoxOut21.Checked = False
            End If

            If CheckBoxOutput22.Checked Then
                CheckBoxOut22.Checked = True
            Else
                CheckBoxOut22.Checked = False
            End If

        End If

        ' Same pattern again for group 3, with home buttons M5 and M6.
        If MD2ENABLED56 Then
            If MD2INPUT(31) Then
                LabelInput31.Text = "On"
                ButtonHomeM5.BackColor = Color.PaleGreen
            Else
                LabelInput31.Text = "Off"
                ButtonHomeM5.BackColor = Color.Transparent
            End If

            If MD2INPUT(32) Then
                LabelInput32.Text = "On"
                ButtonHomeM6.BackColor = Color.PaleGreen
            Else
                LabelInput32.Text = "Off"
                ButtonHomeM6.BackColor = Color.Transparent
            End If

            If MD2INPUT(33) Then
                LabelInput33.Text = "On"
            Else
                LabelInput33.Text = "Off"
            End If

            If MD2INPUT(34) Then
                LabelInput34.Text = "On"
            Else
                LabelInput34.Text = "Off"
            End If

            If MD2INPUT(35) Then
                LabelInput35.Text = "On"
            Else
                LabelInput35.Text = "Off"
            End If

            If CheckBoxOutput31.Checked Then
                CheckBoxOut31.Checked = True
            Else
                CheckBoxOut31.Checked = False
            End If

            If CheckBoxOutput32.Checked Then
                CheckBoxOut32.Checked = True
            Else
                CheckBoxOut32.Checked = False
            End If

        End If

    End Sub

    '.....Output checkboxes
    Private Sub CheckBoxOut11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOut11.CheckedChanged
        ' MD2OUTPUTCODE packs the output number and its state into three digits: 111 sets output
        ' 11 on (last digit 1) and 110 sets it off. The other handlers use 12x, 21x, 22x, 31x and
        ' 32x the same way.
        If CheckBoxOut11.Checked Then
            ' Keeps the mirror box in step, so the next timer tick, which copies CheckBoxOutput11
            ' onto CheckBoxOut11, does not flip this box back.
            CheckBoxOutput11.Checked = True
            MD2OUTPUTCODE = 111
        Else
            CheckBoxOutput11.Checked = False
            MD2OUTPUTCODE = 110
        End If
        MD2OUTPUTS()

        ' Anything but "O" counts as failure, and both boxes are cleared. If CheckBoxOut11 was
        ' checked, clearing it raises this handler again, which sends code 110 through MD2OUTPUTS.
        ' MD2STATUS then holds that second call's result when ShowStatus runs below.
        If Not MD2STATUS = "O" Then
            CheckBoxOut11.Checked = False
            CheckBoxOutput11.Checked = False
        Else
            If CheckBoxTeachMode.Checked Then
                ' Teach mode records the action as a sequence line, e.g. "MD2OUTPUTCODE=111 :
                ' MD2OUTPUTS", but only when the output call left "O".
                TextBoxSequence.Text &= "MD2OUTPUTCODE=" & MD2OUTPUTCODE & " : MD2OUTPUTS" & vbNewLine
            End If
        End If
        ShowStatus(MD2STATUS)
    End Sub

    ''' <summary>
    ''' Same steps as the output 11 handler, with codes 121 and 120.
    ''' </summary>
    Private Sub CheckBoxOut12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOut12.CheckedChanged
        If CheckBoxOut12.Checked Then
            CheckBoxOutput12.Checked = True
            MD2OUTPUTCODE = 121
        Else
            CheckBoxOutput12.Checked = False
            MD2OUTPUTCODE = 120
        End If
        MD2OUTPUTS()

        If Not MD2STATUS = "O" Then
            CheckBoxOut12.Checked = False
            CheckBoxOutput12.Checked = False
        Else
            If CheckBoxTeachMode.Checked Then
                TextBoxSequence.Text &= "MD2OUTPUTCODE=" & MD2OUTPUTCODE & " : MD2OUTPUTS" & vbNewLine
            End If
        End If
        ShowStatus(MD2STATUS)
    End Sub

    Private Sub CheckBoxOut21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOut21.CheckedChanged
        If CheckBoxOut21.Checked Then
            CheckBoxOutput21.Checked = True
            MD2OUTPUTCODE = 211
        Else
            CheckBoxOutput21.Checked = False
            MD2OUTPUTCODE = 210
        End If
        MD2OUTPUTS()

        If Not MD2STATUS = "O" Then
            CheckBoxOut21.Checked = False
            CheckBoxOutput21.Checked = False
        Else
            If CheckBoxTeachMode.Checked Then
                TextBoxSequence.Text &= "MD2OUTPUTCODE=" & MD2OUTPUTCODE & " : MD2OUTPUTS" & vbNewLine
            End If
        End If
        ShowStatus(MD2STATUS)
    End Sub

    Private Sub CheckBoxOut22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOut22.CheckedChanged
        If CheckBoxOut22.Checked Then
            CheckBoxOutput22.Checked = True
            MD2OUTPUTCODE = 221
        Else
            CheckBoxOutput22.Checked = False
            MD2OUTPUTCODE = 220
        End If
        MD2OUTPUTS()

        If Not MD2STATUS = "O" Then
            CheckBoxOut22.Checked = False
            CheckBoxOutput22.Checked = False
        Else
            If CheckBoxTeachMode.Checked Then
                TextBoxSequence.Text &= "MD2OUTPUTCODE=" & MD2OUTPUTCODE & " : MD2OUTPUTS" & vbNewLine
            End If
        End If
        ShowStatus(MD2STATUS)
    End Sub

    Private Sub CheckBoxOut31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOut31.CheckedChanged
        If CheckBoxOut31.Checked Then
            CheckBoxOutput31.Checked = True
            MD2OUTPUTCODE = 311
        Else
            CheckBoxOutput31.Checked = False
            MD2OUTPUTCODE = 310
        End If
        MD2OUTPUTS()

        If Not MD2STATUS = "O" Then
            CheckBoxOut31.Checked = False
            CheckBoxOutput31.Checked = False
        Else
            If CheckBoxTeachMode.Checked Then
                TextBoxSequence.Text &= "MD2OUTPUTCODE=" & MD2OUTPUTCODE & " : MD2OUTPUTS" & vbNewLine
            End If
        End If
        ShowStatus(MD2STATUS)
    End Sub

    Private Sub CheckBoxOut32_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxOut32.CheckedChanged
        If CheckBoxOut32.Checked Then
            CheckBoxOutput32.Checked = True
            MD2OUTPUTCODE = 321
        Else
            CheckBoxOutput32.Checked = False
            MD2OUTPUTCODE = 320
        End If
        MD2OUTPUTS()

        If Not MD2STATUS = "O" Then
            CheckBoxOut32.Checked = False
            CheckBoxOutput32.Checked = False
        Else
            If CheckBoxTeachMode.Checked Then
                TextBoxSequence.Text &= "MD2OUTPUTCODE=" & MD2OUTPUTCODE & " : MD2OUTPUTS" & vbNewLine
            End If
        End If
        ShowStatus(MD2STATUS)
    End Sub

    Sub ShowStatus(ByVal StatusCode As String)
        ' Maps single-letter status codes to messages; "" and "O" both clear the label.
        If StatusCode = "" Then LabelStatus.Text = ""
        If StatusCode = "O" Then LabelStatus.Text = ""
        If StatusCode = "B" Then LabelStatus.Text = "Bad Parameter"
        If StatusCode = "L" Then LabelStatus.Text = "Soft Limit Exceeded or Limit Switch ON.  Manually resolve limit switch condition."
        If StatusCode = "K" Then LabelStatus.Text = "Motion Cancelled by Keypress.  Position may be Inaccurate."
        If StatusCode = "P" Then LabelStatus.Text = "Port Not Available"
        If StatusCode = "S" Then LabelStatus.Text = "Setup Not Performed"
        If StatusCode = "E" Then LabelStatus.Text = "MD2 Not Enabled"
        If StatusCode = "C" Then LabelStatus.Text = "Calibration Needed"
        If StatusCode = "M" Then LabelStatus.Text = "Moving....    Press CTRL to Cancel."

        ' A one-character code not listed above, e.g. "X", leaves the label unchanged. Any code
        ' longer than one character is shown as it stands, and because this test runs last, its
        ' text is what stays.
        If StatusCode.Length > 1 Then LabelStatus.Text = StatusCode
    End Sub

    '.....Standby checkboxes
    Private Sub CheckBoxStandby12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxStandby12.CheckedChanged
        ' MD2MOTOR is set before the standby call, and the same number is written into the teach
        ' line, e.g. "MD2MOTOR=12 : MD2STANDBYON".
        MD2MOTOR = 12
        If CheckBoxStandby12.Checked Then
            MD2STANDBYON()
        Else : MD2STANDBYOFF()
        End If
        ' Unchecking after a failed standby-on raises this handler again, which sets MD2MOTOR to
        ' 12 and calls MD2STANDBYOFF. MD2STATUS afterwards holds that second call's result, and
        ' that is what ShowStatus and the teach-mode test below see.
        If Not MD2STATUS = "O" Then
            CheckBoxStandby12.Checked = False
        End If
        ShowStatus(MD2STATUS)
        If CheckBoxTeachMode.Checked And MD2STATUS = "O" Then
            TextBoxSequence.Text &= "MD2MOTOR=" & MD2MOTOR & " : MD2STANDBY"
            ' The ON or OFF suffix comes from the box's state after any revert and is appended to
            ' MD2STANDBY, giving MD2STANDBYON or MD2STANDBYOFF.
            If CheckBoxStandby12.Checked Then
                TextBoxSequence.Text &= "ON" & vbNewLine
            Else : TextBoxSequence.Text &= "OFF" & vbNewLine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the pair-12 standby handler, for pair 34.
    ''' </summary>
    Private Sub CheckBoxStandby34_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxStandby34.CheckedChanged
        MD2MOTOR = 34
        If CheckBoxStandby34.Checked Then
            MD2STANDBYON()
        Else : MD2STANDBYOFF()
        End If
        If Not MD2STATUS = "O" Then
            CheckBoxStandby34.Checked = False
        End If
        ShowStatus(MD2STATUS)
        If CheckBoxTeachMode.Checked And MD2STATUS = "O" Then
            TextBoxSequence.Text &= "MD2MOTOR=" & MD2MOTOR & " : MD2STANDBY"
            If CheckBoxStandby34.Checked Then
                TextBoxSequence.Text &= "ON" & vbNewLine
            Else : TextBoxSequence.Text &= "OFF" & vbNewLine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the pair-12 standby handler, for pair 56.
    ''' </summary>
    Private Sub CheckBoxStandby56_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxStandby56.CheckedChanged
        MD2MOTOR = 56
        If CheckBoxStandby56.Checked Then
            MD2STANDBYON()
        Else : MD2STANDBYOFF()
        End If
        If Not MD2STATUS = "O" Then
            CheckBoxStandby56.Checked = False
        End If
        ShowStatus(MD2STATUS)
        If CheckBoxTeachMode.Checked And MD2STATUS = "O" Then
            TextBoxSequence.Text &= "MD2MOTOR=" & MD2MOTOR & " : MD2STANDBY"
            If CheckBoxStandby56.Checked Then
                TextBoxSequence.Text &= "ON" & vbNewLine
            Else : TextBoxSequence.Text &= "OFF" & vbNewLine
            End If
        End If
    End Sub

    '.....Motor enabled checkboxes
    Private Sub CheckBoxEnabled12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEnabled12.CheckedChanged
        ' ManualFlag12 is raised only while this handler unchecks its own box after a failure. The
        ' re-raised CheckedChanged exits here, so the revert does not call MD2OFF.
        If ManualFlag12 = True Then Exit Sub
        MD2MOTOR = 12
        ' Clearing these boxes raises their own handlers when their state changes. A checked
        ' CheckBoxOut11 being cleared sends code 110, and a checked CheckBoxStandby12 being
        ' cleared calls MD2STANDBYOFF with MD2MOTOR set to 12 again. All of this runs before MD2ON
        ' or MD2OFF below, and clearing the CheckBoxOutput boxes stops the timer from re-checking
        ' the outputs.
        CheckBoxOutput11.Checked = False 'reset output checkboxes
        CheckBoxOutput12.Checked = False
        CheckBoxOut11.Checked = False
        CheckBoxOut12.Checked = False
        CheckBoxStandby12.Checked = False
        If CheckBoxEnabled12.Checked Then MD2ON() Else MD2OFF()
        ' The box is unchecked under the flag, so a failed MD2ON leaves the enable box off without
        ' a follow-up MD2OFF call.
        If Not MD2STATUS = "O" Then
            ManualFlag12 = True
            CheckBoxEnabled12.Checked = False
            ManualFlag12 = False
        End If
        ShowStatus(MD2STATUS)
        ' The teach line is "MD2MOTOR=12 : MD2ON" or "MD2MOTOR=12 : MD2OFF", written only after a
        ' call that left "O".
        If CheckBoxTeachMode.Checked And MD2STATUS = "O" Then
            TextBoxSequence.Text &= "MD2MOTOR=" & MD2MOTOR & " : "
            If CheckBoxEnabled12.Checked Then
                TextBoxSequence.Text &= "MD2ON" & vbNewLine
            Else : TextBoxSequence.Text &= "MD2OFF" & vbNewLine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the pair-12 handler, using ManualFlag34, outputs 21 and 22, and CheckBoxStandby34.
    ''' </summary>
    Private Sub CheckBoxEnabled34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEnabled34.CheckedChanged
        If ManualFlag34 = True Then Exit Sub
        MD2MOTOR = 34
        CheckBoxOutput21.Checked = False 'reset output checkboxes
        CheckBoxOutput22.Checked = False
        CheckBoxOut21.Checked = False
        CheckBoxOut22.Checked = False
        CheckBoxStandby34.Checked = False
        If CheckBoxEnabled34.Checked Then MD2ON() Else MD2OFF()
        If Not MD2STATUS = "O" Then
            ManualFlag34 = True
            CheckBoxEnabled34.Checked = False
            ManualFlag34 = False
        End If
        ShowStatus(MD2STATUS)
        If CheckBoxTeachMode.Checked And MD2STATUS = "O" Then
            TextBoxSequence.Text &= "MD2MOTOR=" & MD2MOTOR & " : "
            If CheckBoxEnabled34.Checked Then
                TextBoxSequence.Text &= "MD2ON" & vbNewLine
            Else : TextBoxSequence.Text &= "MD2OFF" & vbNewLine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the pair-12 handler, using ManualFlag56, outputs 31 and 32, and CheckBoxStandby56.
    ''' </summary>
    Private Sub CheckBoxEnabled56_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEnabled56.CheckedChanged
        If ManualFlag56 = True Then Exit Sub
        MD2MOTOR = 56
        CheckBoxOutput31.Checked = False 'reset output checkboxes
        CheckBoxOutput32.Checked = False
        CheckBoxOut31.Checked = False
        CheckBoxOut32.Checked = False
        CheckBoxStandby56.Checked = False
        If CheckBoxEnabled56.Checked Then MD2ON() Else MD2OFF()
        If Not MD2STATUS = "O" Then
            ManualFlag56 = True
            CheckBoxEnabled56.Checked = False
            ManualFlag56 = False
        End If
        ShowStatus(MD2STATUS)
        If CheckBoxTeachMode.Checked And MD2STATUS = "O" Then
            TextBoxSequence.Text &= "MD2MOTOR=" & MD2MOTOR & " : "
            If CheckBoxEnabled56.Checked Then
                TextBoxSequence.Text &= "MD2ON" & vbNewLine
            Else : TextBoxSequence.Text &= "MD2OFF" & vbNewLine
            End If
        End If
    End Sub

    '......................................Parameters and programing.....................................

    '....Load a parameter file....

    Private Sub ButtonLoadParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadParameters.Click
        ' InitialDirectory is reset on every click, so the dialog always opens in the program's
        ' folder.
        OpenFileDialog1.InitialDirectory = Windows.Forms.Application.StartupPath
        OpenFileDialog1.Title = "Load a Parameter File"
        ' FileName is blanked before the dialog opens, so if no file is chosen it stays empty and
        ' the check below skips the load; the dialog's return value is not read.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "MD2xp Parameter File (*.par)|*.par|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            MD2PARFILE = OpenFileDialog1.FileName
            ' MD2PARFILE is set just above. SetForms and SetDistances follow the load, so whatever
            ' they place on the form is taken after MD2PARLOAD has run.
            MD2PARLOAD()
            SetForms()
            SetDistances()
            LabelParameterFile.Text = MD2PARFILE
            ParametersUnsaved = False
        End If
    End Sub

    '....Save a parameter file...

    Private Sub ButtonSaveParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveParameters.Click
        ' With no file name yet, the click is passed to Save As, which calls SetParameters itself
        ' before asking for a name.
        If MD2PARFILE <> "" Then
            SetParameters()
            MD2PARSAVE()
            LabelParameterFile.Text = MD2PARFILE
            ParametersUnsaved = False
        Else : ButtonSaveAsParameters.PerformClick()
        End If
    End Sub

    Private Sub ButtonSaveAsParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveAsParameters.Click
        ' Called before the dialog opens, so it runs even when the user cancels and nothing is
        ' saved.
        SetParameters()
        SaveFileDialog1.InitialDirectory = Windows.Forms.Application.StartupPath
        SaveFileDialog1.Title = "Save a Parameter File"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "Parameter Files (*.par)|*.par|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1

        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName <> "" Then
            MD2PARFILE = SaveFileDialog1.FileName
            MD2PARSAVE()
            LabelParameterFile.Text = MD2PARFILE
            ParametersUnsaved = False
        End If


    End Sub

    '....Load a sequence file...

    Private Sub ButtonLoadSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadSequence.Click
        OpenFileDialog1.InitialDirectory = Windows.Forms.Application.StartupPath
        OpenFileDialog1.Title = "Load a Sequence File"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Sequence Files (*.bas)|*.bas|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        ' The unsaved-changes prompt comes before the dialog. Answering No leaves the current text
        ' and file untouched; any other answer continues to the dialog.
        If SequenceUnsaved Then
            If SequenceUnsavedMessage() = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            MD2SEQFILE = OpenFileDialog1.FileName
            MD2SEQLOAD()
            ' After a load, the box, label, unsaved flag, Save button colour, sequence highlight
            ' and caret are reset together, so the box holds exactly what MD2SEQLOAD left in
            ' MD2SEQUENCE and the caret shows as position 1.
            TextBoxSequence.Text = MD2SEQUENCE
            LabelSequenceFile.Text = MD2SEQFILE
            SequenceUnsaved = False
            ButtonSaveSequence.BackColor = Color.Transparent
            HighlightSequenceButton(0)
            TextBoxSequence.SelectionStart = 0
        End If

    End Sub

    '....Save a sequence file...

    Private Sub ButtonSaveSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveSequence.Click
        If MD2SEQFILE <> "" Then
            ' MD2SEQSAVE is given the text through MD2SEQUENCE, so the box is copied into it
            ' first.
            MD2SEQUENCE = TextBoxSequence.Text
            MD2SEQSAVE()
            LabelSequenceFile.Text = MD2SEQFILE
            SequenceUnsaved = False
            ' The Save button's colour is cleared together with the unsaved flag on every
            ' successful save or load.
            ButtonSaveSequence.BackColor = Color.Transparent
        Else : ButtonSaveAsSequence.PerformClick()
        End If
    End Sub

    Private Sub ButtonSaveAsSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveAsSequence.Click
        SaveFileDialog1.InitialDirectory = Windows.Forms.Application.StartupPath
        SaveFileDialog1.Title = "Save a Sequence File"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "Sequence Files (*.bas)|*.bas|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1

        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName <> "" Then
            MD2SEQFILE = SaveFileDialog1.FileName
            MD2SEQUENCE = TextBoxSequence.Text
            MD2SEQSAVE()
            LabelSequenceFile.Text = MD2SEQFILE
            SequenceUnsaved = False
            ButtonSaveSequence.BackColor = Color.Transparent
        End If


    End Sub


    '...Run a sequence....
    Private Sub ButtonRunSequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRunSequence.Click, ButtonProgramRun.Click
        ' Both the Run Sequence and Program Run buttons come here. The run happens on the UI
        ' thread inside this click, so the wait cursor stays until MD2SEQRUN returns.
        Me.Cursor = Cursors.WaitCursor

        ' The I/O timer is switched on before the run and is not switched off afterwards.
        TimerIOScan.Enabled = True

        ' The run gets the whole box text and a start pointer of 1, the first character; the text
        ' is copied fresh on every click.
        MD2SEQUENCE = TextBoxSequence.Text
        MD2POINTER = 1

        ' Keys.ControlKey is the virtual-key code for Ctrl. The result is thrown away; the call only
        ' clears the key's "pressed since last call" bit, so a Ctrl press from before the run is
        ' not reported to the next reader.
        GetAsyncKeyState(Keys.ControlKey) 'this line checks for whether contol is pressed
        MD2SEQRUN()
        ' SetForms runs after the run whether it succeeded or not.
        SetForms()
        ShowStatus(MD2STATUS)
        If Not MD2STATUS = "O" Then
            ' The message shows LabelStatus as ShowStatus just set it, plus the MD2POINTER and
            ' MD2COMMAND values left by the aborted run. For example, pointer 25 puts the caret at
            ' index 24, just before the 25th character.
            MessageBox.Show("Sequence Aborted" & vbNewLine & Me.LabelStatus.Text & vbNewLine & "Location: " & CStr(MD2POINTER) & vbNewLine & "Command: " & MD2COMMAND, "Sequence Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' SelectionStart counts from 0 while MD2POINTER counts from 1.
            TextBoxSequence.SelectionStart = MD2POINTER - 1
        End If
        ' The cursor is restored on both the success path and the abort path.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonSequenceRunSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSequenceRunSelection.Click

        Me.Cursor = Cursors.WaitCursor

        TimerIOScan.Enabled = True

        ' Only the selected text is run; with nothing selected it is empty.
        MD2SEQUENCE = TextBoxSequence.SelectedText
        ' MD2POINTER here counts from the start of the selection, not from the start of the whole
        ' text, so the caret is placed from the selection's start.
        MD2POINTER = 1
        MD2SEQRUN()
        SetForms()
        ShowStatus(MD2STATUS)
        If Not MD2STATUS = "O" Then
            MessageBox.Show("Sequence Aborted" & vbNewLine & Me.LabelStatus.Text & vbNewLine & "Location: " & CStr(MD2POINTER) & vbNewLine & "Command: " & MD2COMMAND, "Sequence Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Converts the selection-relative pointer to an index in the whole text: a selection
            ' starting at index 100 with MD2POINTER 7 moves the caret to 106.
            TextBoxSequence.SelectionStart += MD2POINTER - 1
        End If
        ' The cursor is restored on both the success path and the abort path.
        Me.Cursor = Cursors.Default
    End Sub

End Class
