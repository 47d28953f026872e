Partial Public Class MD2xp
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelParameterFile As System.Windows.Forms.Label

    Private Sub CleanUp()

        Dim cmesg As String = "" ' Clean up message

        If ParametersUnsaved Then cmesg = cmesg & "Parameters have been changed and are unsaved." & vbCrLf

        If SequenceUnsaved Then cmesg = cmesg & "The Sequence has changed and is unsaved." & vbCrLf

        ' One flag per board. Any board still enabled is listed in the exit warning.
        If MD2ENABLED12 Then cmesg = cmesg & "MD2 #1 is still enabled." & vbCrLf

        If MD2ENABLED34 Then cmesg = cmesg & "MD2 #2 is still enabled." & vbCrLf

        If MD2ENABLED56 Then cmesg = cmesg & "MD2 #3 is still enabled." & vbCrLf

        ' The question is only asked when something is unsaved or a board is still enabled. With
        ' nothing to report, the program exits straight away.
        If cmesg <> "" Then ' last chance to cancel the Exit

            cmesg = cmesg & vbCrLf & "Are you sure you want to Exit?"

            ' Yes empties the message so the exit below goes ahead. No leaves it non-empty, so
            ' nothing else happens and the program keeps running.
            If MessageBox.Show(cmesg, "Exit?", _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Warning) = _
                     System.Windows.Forms.DialogResult.Yes Then cmesg = ""

        End If

        If cmesg = "" Then ' Clean up and then exit

            ' This is set before Application.Exit, which raises the forms' closing events, so code
            ' that reads CleanedUp during shutdown already sees True.
            CleanedUp = True

            Application.Exit()

        End If
    End Sub

    Private Sub ButtonInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInfo.Click

        ' Text is appended and never cleared, so each click adds another block of details.
        TextBoxUtilities.Text = TextBoxUtilities.Text & "Company Name: " & Application.CompanyName & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "Product Name: " & Application.ProductName & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "Product Version: " & Application.ProductVersion & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "UserAppDataPath: " & Application.UserAppDataPath & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "LocalUserAppDataPath: " & Application.LocalUserAppDataPath & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "ExecutablePath: " & Application.ExecutablePath & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "CommonAppDataPath: " & Application.CommonAppDataPath & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "StartupPath: " & Application.StartupPath & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "ExecutablePath: " & Application.ExecutablePath & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "Computer Name: " & My.Computer.Name & vbCrLf

        ' AvailablePhysicalMemory is the free physical memory in bytes, not the installed total.
        TextBoxUtilities.Text = TextBoxUtilities.Text & "Physical Memory: " & My.Computer.Info.AvailablePhysicalMemory & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "OS Full Name: " & My.Computer.Info.OSFullName & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "OS Platform: " & My.Computer.Info.OSPlatform & vbCrLf

        TextBoxUtilities.Text = TextBoxUtilities.Text & "OS Version: " & My.Computer.Info.OSVersion & vbCrLf

    End Sub

    ''' <summary>
    ''' Bound to MouseClick, so a single click copies the full sequence path shown in the label.
    ''' </summary>
    Private Sub LabelSequenceFile_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelSequenceFile.MouseClick

        Clipboard.SetText(LabelSequenceFile.Text)

    End Sub

    Private Sub LabelParameterFile_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelParameterFile.MouseClick

        Clipboard.SetText(LabelParameterFile.Text)

    End Sub

    Private Sub ButtonQuickRun1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun1.Click

        QuickRun("1")

    End Sub

    Private Sub ButtonQuickRun2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun2.Click

        QuickRun("2")

    End Sub

    Private Sub ButtonQuickRun3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun3.Click

        QuickRun("3")

    End Sub

    Private Sub ButtonQuickRun4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun4.Click

        QuickRun("4")

    End Sub

    Private Sub ButtonQuickRun5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun5.Click

        QuickRun("5")

    End Sub

    Private Sub ButtonQuickRun6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun6.Click

        QuickRun("6")

    End Sub

    Private Sub ButtonQuickRun7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun7.Click

        QuickRun("7")

    End Sub

    Private Sub ButtonQuickRun8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun8.Click

        QuickRun("8")

    End Sub

    Private Sub ButtonQuickRun9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun9.Click

        QuickRun("9")

    End Sub

    Private Sub ButtonQuickRun10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun10.Click

        QuickRun("10")

    End Sub

    Private Sub ButtonQuickRun11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickRun11.Click

        QuickRun("11")

    End Sub

    ''' <summary>
    ''' QRFN is the quick-run number as text, "1" to "11". It selects the file
    ''' MD2xp&lt;QRFN&gt;.bas.
    ''' </summary>
    Public Sub QuickRun(ByVal QRFN As String)

        ' Check if need to save a changed Sequence first

        If SequenceUnsaved = True Then

            ' The dialog's default button is No, so pressing Enter keeps the unsaved edits and
            ' cancels the run.
            If SequenceUnsavedMessage() = Windows.Forms.DialogResult.No Then Exit Sub

        End If

        ' Here we continue is the Sequence in the Editor
        ' doesne't matter or has been saved

        ' Check if the selected file exists and if not exit the sub

        If Dir(Application.StartupPath & "\md2xp" & QRFN & ".bas") = "" Then

            MessageBox.Show("Sequence file " & "md2xp" & QRFN & ".bas Doesn't Exist" & vbCrLf & _
                        "The file can be created in the Sequence Editor using Save-As", _
                        "Sequence File Doesn't Exist", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)

            Exit Sub

        End If

        ' Define the Sequence file

        MD2SEQFILE = Application.StartupPath & "\MD2xp" & QRFN & ".bas"

        ' Load the Sequence File

        MD2SEQLOAD()

        ' check if the Sequence file loaded properly 

        If MD2STATUS <> "O" Then

            ' No Sequence file loaded, show error message to that effect and exit

            MessageBox.Show("Error Loading file " & "md2xp" & QRFN & ".bas", _
                        "Sequence File Load Error", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)

            Exit Sub

        End If

        ' Highlight the selected Quick Run button

        HighlightSequenceButton(QRFN)

        ' Change the displayed sequence file to the one name displayed
        ' on the window. The user can copy this name to the clip board 
        ' by clicking on it
        ' Make the cursor a watch cursor until the Sequence is compleed
        ' Start an IO output execution

        LabelSequenceFile.Text = MD2SEQFILE

        Me.Cursor = Cursors.WaitCursor

        TimerIOScan.Enabled = True

        ' First load the Sequence into the Editor Text Box

        TextBoxSequence.Text = MD2SEQUENCE

        ' Lets the editor repaint with the new sequence before the run blocks the UI thread.
        Application.DoEvents()

        ' Set a Flag that there are no changes in the Editor's Sequence

        SequenceUnsaved = False

        ' Actually run the Sequence using what's in the Sequence Editor
        ' This is different than the Sequence in the Load Sequence File

        MD2SEQUENCE = TextBoxSequence.Text

        ' The run starts at the first character. MD2POINTER is left where the run stopped, and the
        ' abort message reports it.
        MD2POINTER = 1

        TextBoxSequence.SelectionStart = 0

        ' Make the Save Sequence button transparent just in case it's bright yellow
        ' Unclear why this is necessary but if not done the button remains yellow

        ButtonSaveSequence.BackColor = Color.Transparent

        ' Same again, so the button colour changes are drawn before the run starts.
        Application.DoEvents()

        ' Execute the sequence in the Sequence Editor

        MD2SEQRUN()

        ' Show the new positions and the status

        SetForms()
        ShowStatus(MD2STATUS)

        ' Test the new Status and put up a message if Aborted

        If MD2STATUS <> "O" Then

            MessageBox.Show("Sequence Aborted" & vbCrLf & _
                            LabelStatus.Text & vbCrLf & _
                            "Location: " & MD2POINTER & vbCrLf & _
                            "Command: " & MD2COMMAND, _
                            "Sequence Aborted", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)

            ' Moves the caret to the reported location so the user can see where the sequence
            ' stopped. SelectionStart counts from 0 while MD2POINTER counts from 1.
            TextBoxSequence.SelectionStart = MD2POINTER - 1

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' All buttons are reset first, so at most one quick-run button is ever highlighted.
    ''' </summary>
    Private Sub HighlightSequenceButton(ByVal I As Int32)

        ButtonQuickRun1.BackColor = Color.Transparent

        ButtonQuickRun2.BackColor = Color.Transparent

        ButtonQuickRun3.BackColor = Color.Transparent

        ButtonQuickRun4.BackColor = Color.Transparent

        ButtonQuickRun5.BackColor = Color.Transparent

        ButtonQuickRun6.BackColor = Color.Transparent

        ButtonQuickRun7.BackColor = Color.Transparent

        ButtonQuickRun8.BackColor = Color.Transparent

        ButtonQuickRun9.BackColor = Color.Transparent

        ButtonQuickRun10.BackColor = Color.Transparent

        ButtonQuickRun11.BackColor = Color.Transparent

        If I = 1 Then ButtonQuickRun1.BackColor = Color.SkyBlue

        If I = 2 Then ButtonQuickRun2.BackColor = Color.SkyBlue

        If I = 3 Then ButtonQuickRun3.BackColor = Color.SkyBlue

        If I = 4 Then ButtonQuickRun4.BackColor = Color.SkyBlue

        If I = 5 Then ButtonQuickRun5.BackColor = Color.SkyBlue

        If I = 6 Then ButtonQuickRun6.BackColor = Color.SkyBlue

        If I = 7 Then ButtonQuickRun7.BackColor = Color.SkyBlue

        If I = 8 Then ButtonQuickRun8.BackColor = Color.SkyBlue

        If I = 9 Then ButtonQuickRun9.BackColor = Color.SkyBlue

        If I = 10 Then ButtonQuickRun10.BackColor = Color.SkyBlue

        If I = 11 Then ButtonQuickRun11.BackColor = Color.SkyBlue

    End Sub

    ''' <summary>
    ''' Returns Yes when the user agrees to discard the editor's changes. Callers stop on No.
    ''' </summary>
    Function SequenceUnsavedMessage() As System.Windows.Forms.DialogResult

        Return MessageBox.Show("The current sequence in the editor " & vbCrLf & _
                                                    "has been changed and is unsaved." & vbCrLf & _
                                         vbCrLf & _
                               "Lose these changes?", "Sequence Unsaved", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

    End Function
    Private Sub ButtonHotKeyHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHotKeyHelp.Click

        FormHelp.DoHelp("hotkeys")

    End Sub

    Private Sub ButtonSequenceHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSequenceHelp.Click

        FormHelp.DoHelp("sequences")

    End Sub

    Private Sub ButtonQuickStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQuickStart.Click

        FormHelp.DoHelp("quickstart")

    End Sub

    Private Sub Button_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click

        CleanUp()

    End Sub

    Private Sub ButtonC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonC4.Click

        Dim A As String

        Dim I As Integer

        Dim myPort As IO.Ports.SerialPort

        myPort = New IO.Ports.SerialPort

        myPort.PortName = "COM1"

        myPort.BaudRate = 9600

        myPort.Parity = IO.Ports.Parity.None

        myPort.DataBits = 8

        myPort.StopBits = IO.Ports.StopBits.One

        myPort.Open()

        myPort.ReadTimeout = 1000
        ' The port is closed however the test ends, so a later click can open it again.
        Try

            ' Sends ESC, waits 100 ms, then discards input, so the version reply below isn't mixed
            ' with bytes already waiting on the port.
            myPort.Write(Chr(27))

            System.Threading.Thread.Sleep(100)

            myPort.DiscardInBuffer()

            myPort.Write("!1fv" & Chr(13))

            ' Waits up to 1 s for a carriage return. The text before it is shown as the firmware
            ' version; a controller that is off or silent ends the test with a timeout error.
            A = "C4 Firmware: V" & myPort.ReadTo(Chr(13)) & vbCrLf
            ' The moves below take as long as the controller needs, so their replies have no time
            ' limit.
            myPort.ReadTimeout = IO.Ports.SerialPort.InfiniteTimeout

            MessageBox.Show(A, "C4 Version")

            ' Each of the 255 commands is sent only after the controller answers the previous one with
            ' "o". Other bytes are read and ignored.
            For I = 1 To 255

                myPort.Write("!1m2f339n" & vbCr)

                Do

                    A = Chr(myPort.ReadByte)

                Loop Until A = "o"

            Next

            myPort.Write("!1m2r86445n" & vbCr)


            ' Waits for the same "o" reply after the final command.
            Do

                A = Chr(myPort.ReadByte)

            Loop Until A = "o"
        Finally
            myPort.Close()
        End Try

    End Sub

    ''' <summary>
    ''' All three board port labels open the same settings form. Focus brings it forward if it is
    ''' already open.
    ''' </summary>
    Private Sub ButtonPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPortMD256.Click, LabelPortMD234.Click, LabelPortMD212.Click

        FormPorts.Show()

        FormPorts.Focus()

    End Sub

End Class
