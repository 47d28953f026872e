Public Class FormPorts

    ' Form configures the ports the MD2s are connected to

    Private Sub FormPorts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim A As Integer

        ' Add standard values to the drop down boxes:
        ' COM Ports, Port Address, Baud Rates, ID's, Motor Numbers

        ' Fill COM ports list with available COMports
        For A = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            ComboBoxComPortMD212.Items.Add(My.Computer.Ports.SerialPortNames(A))
            ComboBoxComPortMD234.Items.Add(My.Computer.Ports.SerialPortNames(A))
            ComboBoxComPortMD256.Items.Add(My.Computer.Ports.SerialPortNames(A))
        Next A
        ' SelectedIndex = 0 would throw on an empty list, so it is set only when at least one COM
        ' port was found. All three lists hold the same names.
        If ComboBoxComPortMD212.Items.Count > 0 Then
            ComboBoxComPortMD212.SelectedIndex = 0
            ComboBoxComPortMD234.SelectedIndex = 0
            ComboBoxComPortMD256.SelectedIndex = 0
        End If


        ' Fill ID drop down lists 1 - 9
        For A = 1 To 9
            ' The items are Integer values 1 to 9, and TestC4Port receives them as the ID. With no
            ' selection, SelectedItem is Nothing and arrives as ID 0.
            ComboBoxIDMD212.Items.Add(A)
            ComboBoxIDMD234.Items.Add(A)
            ComboBoxIDMD256.Items.Add(A)
        Next A
        ComboBoxIDMD212.SelectedIndex = 0
        ComboBoxIDMD234.SelectedIndex = 0
        ComboBoxIDMD256.SelectedIndex = 0


        ' Fill motor drop down lists
        ComboBoxMotorsMD212.Items.Add("1 & 2")
        ComboBoxMotorsMD212.Items.Add("3 & 4")
        ComboBoxMotorsMD212.SelectedIndex = 0

        ComboBoxMotorsMD234.Items.Add("1 & 2")
        ComboBoxMotorsMD234.Items.Add("3 & 4")
        ComboBoxMotorsMD234.SelectedIndex = 0

        ComboBoxMotorsMD256.Items.Add("1 & 2")
        ComboBoxMotorsMD256.Items.Add("3 & 4")
        ComboBoxMotorsMD256.SelectedIndex = 0


        ' Select None for each port
        RadioButtonPortMD212none.Checked = True
        RadioButtonPortMD234none.Checked = True
        RadioButtonPortMD256none.Checked = True

        ' Calculate the activite options for the radio buttons
        PortType1_CheckedChanged(sender, e)
        PortType2_CheckedChanged(sender, e)
        PortType3_CheckedChanged(sender, e)

        ' Set current settings on the form
        SetForm()

    End Sub

    Private Sub SetForm()
        'Takes the current program settings and sets the controls on the form

        'MD212 Current connections:
        If MD2PORT12 <> 0 Then
            'Uses parallel port directly
            RadioButtonPortMD212pp.Checked = True
            ' Shown in hex so it matches the parsing on save, e.g. 888 shows as "378".
            TextBoxPortAddressMD212.Text = Hex(Val(MD2PORT12))
        ElseIf MD2C4PORT12 <> "" Then
            ' Uses C4 control box through com port
            RadioButtonPortMD212c4.Checked = True
            ComboBoxComPortMD212.Text = MD2C4PORT12
            ComboBoxIDMD212.Text = MD2C4ID12
            ' Only "a" shows as "1 & 2". Every other stored value, including empty, shows "3 & 4".
            If MD2C4CONNECTOR12 = "a" Then ComboBoxMotorsMD212.Text = "1 & 2" Else ComboBoxMotorsMD212.Text = "3 & 4"
        Else
            ' No port specified yet
            RadioButtonPortMD212none.Checked = True
        End If

        'MD234 Current connections:
        If MD2PORT34 <> 0 Then
            ' The second and third boards follow the same rules as the first.
            RadioButtonPortMD234pp.Checked = True
            TextBoxPortAddressMD234.Text = Hex(Val(MD2PORT34))
        ElseIf MD2C4PORT34 <> "" Then
            RadioButtonPortMD234c4.Checked = True
            ComboBoxComPortMD234.Text = MD2C4PORT34
            ComboBoxIDMD234.Text = MD2C4ID34
            If MD2C4CONNECTOR34 = "a" Then ComboBoxMotorsMD234.Text = "1 & 2" Else ComboBoxMotorsMD234.Text = "3 & 4"
        Else
            ' No port specified yet
            RadioButtonPortMD234none.Checked = True
        End If

        'MD256 Current connections:
        If MD2PORT56 <> 0 Then
            RadioButtonPortMD256pp.Checked = True
            TextBoxPortAddressMD256.Text = Hex(Val(MD2PORT56))
        ElseIf MD2C4PORT56 <> "" Then
            RadioButtonPortMD256c4.Checked = True
            ComboBoxComPortMD256.Text = MD2C4PORT56
            ComboBoxIDMD256.Text = MD2C4ID56
            If MD2C4CONNECTOR56 = "a" Then ComboBoxMotorsMD256.Text = "1 & 2" Else ComboBoxMotorsMD256.Text = "3 & 4"
        Else
            ' No port specified yet
            RadioButtonPortMD256none.Checked = True
        End If

    End Sub

    Private Sub PortType1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPortMD212pp.CheckedChanged, RadioButtonPortMD212c4.CheckedChanged, RadioButtonPortMD212none.CheckedChanged
        ' Activate or Deactivate options for each radio button

        If RadioButtonPortMD212c4.Checked = True Then
            ButtonPortsTestMD212.Visible = True
            ' All three groups share one hint label, so the hint shows whichever group changed
            ' last.
            ShowHintC4()
            LabelParametersMD212.Text = "Serial Port to C4"
            LabelPortMD21.Text = "COM Port"
            TextBoxPortAddressMD212.Visible = False
            LabelIDMD21.Visible = True
            LabelMotorsMD21.Visible = True
            ComboBoxComPortMD212.Visible = True
            ComboBoxIDMD212.Visible = True
            ComboBoxMotorsMD212.Visible = True
        End If

        If RadioButtonPortMD212pp.Checked = True Then
            ButtonPortsTestMD212.Visible = False
            ShowHintPP()
            LabelParametersMD212.Text = "Parallel Port to MD2"
            LabelPortMD21.Text = "Address"
            TextBoxPortAddressMD212.Visible = True
            LabelIDMD21.Visible = False
            LabelMotorsMD21.Visible = False
            ComboBoxComPortMD212.Visible = False
            ComboBoxIDMD212.Visible = False
            ComboBoxMotorsMD212.Visible = False
        End If

        If RadioButtonPortMD212none.Checked = True Then
            ButtonPortsTestMD212.Visible = False
            ShowHintNone()
            LabelParametersMD212.Text = ""
            LabelPortMD21.Text = ""
            TextBoxPortAddressMD212.Visible = False
            LabelIDMD21.Visible = False
            LabelMotorsMD21.Visible = False
            ComboBoxComPortMD212.Visible = False
            ComboBoxIDMD212.Visible = False
            ComboBoxMotorsMD212.Visible = False
        End If

    End Sub

    Private Sub PortType2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPortMD234pp.CheckedChanged, RadioButtonPortMD234c4.CheckedChanged, RadioButtonPortMD234none.CheckedChanged
        ' Activate or Deactivate options for each radio button

        If RadioButtonPortMD234c4.Checked = True Then
            ButtonPortsTestMD234.Visible = True
            ShowHintC4()
            LabelParametersMD234.Text = "Serial Port to C4"
            LabelPortMD22.Text = "COM Port"
            TextBoxPortAddressMD234.Visible = False
            LabelIDMD22.Visible = True
            LabelMotorsMD22.Visible = True
            ComboBoxComPortMD234.Visible = True
            ComboBoxIDMD234.Visible = True
            ComboBoxMotorsMD234.Visible = True
        End If

        If RadioButtonPortMD234pp.Checked = True Then
            ButtonPortsTestMD234.Visible = False
            ShowHintPP()
            LabelParametersMD234.Text = "Parallel Port to MD2"
            LabelPortMD22.Text = "Address"
            TextBoxPortAddressMD234.Visible = True
            LabelIDMD22.Visible = False
            LabelMotorsMD22.Visible = False
            ComboBoxComPortMD234.Visible = False
            ComboBoxIDMD234.Visible = False
            ComboBoxMotorsMD234.Visible = False
        End If

        If RadioButtonPortMD234none.Checked = True Then
            ButtonPortsTestMD234.Visible = False
            ShowHintNone()
            LabelParametersMD234.Text = ""
            LabelPortMD22.Text = ""
            TextBoxPortAddressMD234.Visible = False
            LabelIDMD22.Visible = False
            LabelMotorsMD22.Visible = False
            ComboBoxComPortMD234.Visible = False
            ComboBoxIDMD234.Visible = False
            ComboBoxMotorsMD234.Visible = False
        End If

    End Sub

    Private Sub PortType3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPortMD256pp.CheckedChanged, RadioButtonPortMD256c4.CheckedChanged, RadioButtonPortMD256none.CheckedChanged
        ' Activate or Deactivate options for each radio button

        If RadioButtonPortMD256c4.Checked = True Then
            ButtonPortsTestMD256.Visible = True
            ShowHintC4()
            LabelParametersMD256.Text = "Serial Port to C4"
            LabelPortMD23.Text = "COM Port"
            TextBoxPortAddressMD256.Visible = False
            LabelIDMD23.Visible = True
            LabelMotorsMD23.Visible = True
            ComboBoxComPortMD256.Visible = True
            ComboBoxIDMD256.Visible = True
            ComboBoxMotorsMD256.Visible = True
        End If

        If RadioButtonPortMD256pp.Checked = True Then
            ButtonPortsTestMD256.Visible = False
            ShowHintPP()
            LabelParametersMD256.Text = "Parallel Port to MD2"
            LabelPortMD23.Text = "Address"
            TextBoxPortAddressMD256.Visible = True
            LabelIDMD23.Visible = False
            LabelMotorsMD23.Visible = False
            ComboBoxComPortMD256.Visible = False
            ComboBoxIDMD256.Visible = False
            ComboBoxMotorsMD256.Visible = False
        End If

        If RadioButtonPortMD256none.Checked = True Then
            ButtonPortsTestMD256.Visible = False
            ShowHintNone()
            LabelParametersMD256.Text = ""
            LabelPortMD23.Text = ""
            TextBoxPortAddressMD256.Visible = False
            LabelIDMD23.Visible = False
            LabelMotorsMD23.Visible = False
            ComboBoxComPortMD256.Visible = False
            ComboBoxIDMD256.Visible = False
            ComboBoxMotorsMD256.Visible = False
        End If

    End Sub

    Private Sub ShowHintPP()
        'Displays text to inform user how to connect parallel port
        LabelPortsHint1.Visible = True
        LabelPortsHint.Text = "Enter the parallel printer (LPT) port address in hexadecimal." & vbCrLf & _
                                              "Common addresses are 378, 278, 3bc" & vbCrLf & _
                                              "Click the Search button to automatically search for available ports."
    End Sub

    Private Sub ShowHintC4()
        'Displays text to inform user how to connect C4
        LabelPortsHint1.Visible = True
        LabelPortsHint.Text = "Select the serial COM port name the C4 Controller is connected to." & vbCrLf & _
                              "Set ID to 1 unless multiple C4 Controllers are sharing a COM port." & vbCrLf & _
                              "Select which Motors port on the C4 Controller the MD2 will be connected to."
    End Sub

    Private Sub ShowHintNone()
        'Displays text to inform user how to connect to MD2

        LabelPortsHint1.Visible = False
        LabelPortsHint.Text = "Select the connection type for each MD2 (pair of motors)." & vbCrLf & _
                              "MD2 motor drivers can be connected directly to a parallel printer port (LPT)," & vbCrLf & _
                              "or through a C4 controller connected to a serial port (COM)  - or USB with a converter cable."
    End Sub

    Private Sub ButtonPortHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortHelp.Click
        FormHelp.DoHelp("Ports")
    End Sub

    Private Sub ButtonPortsFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortsFind.Click
        ' Automatically locates LPT ports from operating system on first three ports
        Dim Message As String

        Me.Cursor = Cursors.WaitCursor
        MD2xp.FindPorts()
        Me.Cursor = Cursors.Default

        ' Only the first three PortAddress entries are checked, and 0 means no port was found in
        ' that slot.
        If MD2xp.PortAddress(0) = 0 And MD2xp.PortAddress(1) = 0 And MD2xp.PortAddress(2) = 0 Then
            Message = "No LPT ports were automatically found through the operating system." & vbCrLf
            Message += "This may not mean that none exist." & vbCrLf
            Message += "See Help to manually find addresses."
            MessageBox.Show(Message, "Port Addresses", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Message = "These LPT port address(es) were found:" & vbCrLf & vbCrLf
            ' Addresses are listed in hex, the same form the address box expects.
            If MD2xp.PortAddress(0) <> 0 Then Message += "             " & Hex(MD2xp.PortAddress(0)) & vbCrLf
            If MD2xp.PortAddress(1) <> 0 Then Message += "             " & Hex(MD2xp.PortAddress(1)) & vbCrLf
            If MD2xp.PortAddress(2) <> 0 Then Message += "             " & Hex(MD2xp.PortAddress(2)) & vbCrLf
            Message += vbCrLf
            Message += "They might be candidates to control the MD2." & vbCrLf & vbCrLf
            Message += "See Help for details." & vbCrLf & vbCrLf
            Message += "Don't forget to save parameters after setting." & vbCrLf & vbCrLf
            Message += "Incorrect addresses may cause computer lock-up." & vbCrLf & vbCrLf
            MessageBox.Show(Message, "Port Addresses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub ButtonPortsC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortsC4.Click
        ' View/modify C4 Settings
        FormC4.Show()
        ' Focus brings the C4 window forward if it is already open. This also deactivates this
        ' dialog, which saves the current choices.
        FormC4.Focus()
    End Sub

    Private Sub ButtonPortsTest1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortsTestMD212.Click
        'Tests C4 connection

        ' Set motors high in case problems with com port
        MD2MOTOR = 1
        ' Motors 1, 3 and 5 are switched off before the COM port is probed, whichever board is
        ' being tested.
        MD2OFF()
        MD2MOTOR = 3
        MD2OFF()
        MD2MOTOR = 5
        MD2OFF()

        ' With no COM port listed, Port arrives as Nothing, the open fails, and the "could not be
        ' opened" message is shown.
        TestC4Port(ComboBoxComPortMD212.SelectedItem, ComboBoxIDMD212.SelectedItem)
    End Sub

    Private Sub ButtonPortsTest2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortsTestMD234.Click
        'Tests C4 connection

        ' Set motors high in case problems with com port
        MD2MOTOR = 1
        MD2OFF()
        MD2MOTOR = 3
        MD2OFF()
        MD2MOTOR = 5
        MD2OFF()

        TestC4Port(ComboBoxComPortMD234.SelectedItem, ComboBoxIDMD234.SelectedItem)
    End Sub

    Private Sub ButtonPortsTest3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortsTestMD256.Click
        'Tests C4 connection

        ' Set motors high in case problems with com port
        MD2MOTOR = 1
        MD2OFF()
        MD2MOTOR = 3
        MD2OFF()
        MD2MOTOR = 5
        MD2OFF()

        TestC4Port(ComboBoxComPortMD256.SelectedItem, ComboBoxIDMD256.SelectedItem)
    End Sub

    Private Sub ButtonPortsOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPortsOK.Click
        ' Exit form
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' This runs whenever the dialog loses focus, including when a test message box or the C4
    ''' utilities window appears. So the COM port is closed and the choices are saved at those
    ''' moments too.
    ''' </summary>
    Private Sub FormPorts_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Save selections when focus is shifted elsewhere
        CloseComPort()


        ' Parameters Port 1
        If RadioButtonPortMD212none.Checked = True Then
            ' Clearing all four values makes SetForm choose None for this board next time.
            MD2PORT12 = 0                                                       ' LPT Port address
            MD2C4PORT12 = ""                                                    ' Serial COM port name
            MD2C4ID12 = ""                                                      ' ID
            MD2C4CONNECTOR12 = ""                                               ' C4 Connector a or b
        End If

        If RadioButtonPortMD212pp.Checked = True Then
            ' The address is parsed as hexadecimal, e.g. "378" gives 888. Empty or non-hex text
            ' stores 0, and SetForm then shows this board as None.
            Try : MD2PORT12 = Convert.ToInt32(TextBoxPortAddressMD212.Text, 16) : Catch : MD2PORT12 = 0 : End Try
            MD2C4PORT12 = ""
            MD2C4ID12 = ""
            MD2C4CONNECTOR12 = ""
        End If

        ' Only a C4 choice sets the baud value. The None and parallel choices leave it unchanged.
        If RadioButtonPortMD212c4.Checked = True Then
            MD2PORT12 = 0
            ' SelectedItem, not Text, is stored. A name typed in or restored by SetForm that is
            ' not in the list gives Nothing here.
            MD2C4PORT12 = ComboBoxComPortMD212.SelectedItem
            MD2C4ID12 = ComboBoxIDMD212.SelectedItem
            MD2C4BAUD12 = 9600
            ' The "1 & 2" entry maps to connector "a", and anything else maps to "b". SetForm
            ' reverses this.
            If ComboBoxMotorsMD212.Text.Contains("1") Then MD2C4CONNECTOR12 = "a" Else MD2C4CONNECTOR12 = "b"
        End If

        ' Parameters Port 2
        If RadioButtonPortMD234none.Checked = True Then
            MD2PORT34 = 0
            MD2C4PORT34 = ""
            MD2C4ID34 = ""
            MD2C4CONNECTOR34 = ""
        End If

        If RadioButtonPortMD234pp.Checked = True Then
            Try : MD2PORT34 = Convert.ToInt32(TextBoxPortAddressMD234.Text, 16) : Catch : MD2PORT34 = 0 : End Try
            MD2C4PORT34 = ""
            MD2C4ID34 = ""
            MD2C4CONNECTOR34 = ""
        End If

        If RadioButtonPortMD234c4.Checked = True Then
            MD2PORT34 = 0
            MD2C4PORT34 = ComboBoxComPortMD234.SelectedItem
            MD2C4ID34 = ComboBoxIDMD234.SelectedItem
            MD2C4BAUD34 = 9600
            If ComboBoxMotorsMD234.Text.Contains("1") Then MD2C4CONNECTOR34 = "a" Else MD2C4CONNECTOR34 = "b"
        End If

        ' Parameters Port 3
        If RadioButtonPortMD256none.Checked = True Then
            MD2PORT56 = 0
            MD2C4PORT56 = ""
            MD2C4ID56 = ""
            MD2C4CONNECTOR56 = ""
        End If

        If RadioButtonPortMD256pp.Checked = True Then
            Try : MD2PORT56 = Convert.ToInt32(TextBoxPortAddressMD256.Text, 16) : Catch : MD2PORT56 = 0 : End Try
            MD2C4PORT56 = ""
            MD2C4ID56 = ""
            MD2C4CONNECTOR56 = ""
        End If

        If RadioButtonPortMD256c4.Checked = True Then
            MD2PORT56 = 0
            MD2C4PORT56 = ComboBoxComPortMD256.SelectedItem
            MD2C4ID56 = ComboBoxIDMD256.SelectedItem
            MD2C4BAUD56 = 9600
            If ComboBoxMotorsMD256.Text.Contains("1") Then MD2C4CONNECTOR56 = "a" Else MD2C4CONNECTOR56 = "b"
        End If

        ' Set Parameters on main form
        MD2xp.SetForms()

    End Sub

    Public Sub TestC4Port(ByVal Port As String, ByVal ID As Integer)
        ' Check to see if we can communicate with C4 board

        Dim Message As String
        Dim TestResult As String

        ' ErrorFlag is False so the generic error box is suppressed and the test shows its own
        ' failure text below.
        If OpenComPort(Port, False) Then
            ' Port was open
            MD2xp.C4Port.DiscardInBuffer()

            ' Test for differnence between C4 Firmware Rev 4 and Rev 5 or earlier
            ' Rev 5 returns nothing for bad command, Rev 4 returns carriage return
            MD2xp.C4Port.Write("!" & ID & vbCr)
            ' The reply gets 100 ms to arrive before BytesToRead is checked. A slower reply is
            ' treated as no reply.
            Threading.Thread.Sleep(100)
            ' No character returned is a Rev 5 board or a wrong ID (commands sent to a wrong ID don't
            ' get responses); a Revision 4 or less board returns one. Either way the "fp" probe below
            ' decides.
            MD2xp.C4Port.DiscardInBuffer()
            MD2xp.C4Port.Write("!" & ID & "fp" & vbCr)
            Threading.Thread.Sleep(100)
            If MD2xp.C4Port.BytesToRead = 0 Then
                ' No response, Good sign
            Else
                ' Response of some kind, see if it is a "C"
                TestResult = Chr(MD2xp.C4Port.ReadChar)
                If TestResult <> "C" Then
                    ' Not a "C"
                Else
                    If MD2xp.C4Port.BytesToRead = 0 Then
                        ' No response after "C"
                    Else
                        ' There is another letter...
                        TestResult = Chr(MD2xp.C4Port.ReadChar)
                        If TestResult <> "4" Then
                            ' Not a "4"
                        Else
                            ' Second letter is a C...4, too high a probability it is a C4 board
                            MD2xp.C4Port.DiscardInBuffer()
                            Message = "C4 Connection Working" & vbCrLf & vbCrLf

                            ' Get Product name from ID
                            MD2xp.C4Port.Write("!" & ID & "fp" & vbCr)
                            ' ReadTo waits for the carriage return and drops it from the
                            ' returned text, so each line of the message ends cleanly.
                            Message += "Product: " & MD2xp.C4Port.ReadTo(vbCr) & vbCrLf

                            ' Get Product Description from ID
                            MD2xp.C4Port.Write("!" & ID & "fd" & vbCr)
                            Message += "Description: " & MD2xp.C4Port.ReadTo(vbCr) & vbCrLf

                            ' Get Firmware Version from ID
                            MD2xp.C4Port.Write("!" & ID & "fv" & vbCr)
                            Message += "Firmware: V" & MD2xp.C4Port.ReadTo(vbCr) & vbCrLf

                            MessageBox.Show(Message, "C4 Connection Test", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Reponse of some kind, wrong ID or wrong port
            Message = "Connection not made." & vbCrLf & vbCrLf
            Message += Port & " was opened successfully," & vbCrLf
            Message += "but C4 did not respond using ID " & ID & "." & vbCrLf
            Message += "Check cables and try another COM port or ID"
            MessageBox.Show(Message, "C4 Connection Test", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            ' Port could not be opened
            Message = "Connection not made." & vbCrLf & vbCrLf
            Message += Port & " could not be opened." & vbCrLf
            Message += "Possibly it does not exist or is opened by another program." & vbCrLf
            Message += "Try another COM port."
            MessageBox.Show(Message, "C4 Connection Test", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Function OpenComPort(ByVal Port As String, ByVal ErrorFlag As Boolean) As Boolean
        ' Tries to open the Port "COMx"
        ' Returns True if successful
        ' Shows an error message if ErrorFlag = True and the port cannot be opened

        ' If Open, and already the port, just return true

        If MD2xp.C4Port.IsOpen = True Then
            ' An open port with the requested name is reused as is, and the opening command below
            ' is not resent.
            If MD2xp.C4Port.PortName = Port Then Return True

            ' Port was open, but not the requested port
            Try
                MD2xp.C4Port.Close()
            Catch ex As Exception
                ' Do Nothing!
            End Try
        End If

        Try
            ' SerialPort rejects a PortName change while the port is open. If the Close above
            ' failed, this throws, is caught, and the function returns False.
            MD2xp.C4Port.PortName = Port
            ' Fixed at 9600 8N1, matching the baud saved with each C4 choice when the form loses
            ' focus.
            MD2xp.C4Port.BaudRate = 9600
            MD2xp.C4Port.Parity = IO.Ports.Parity.None
            MD2xp.C4Port.DataBits = 8
            MD2xp.C4Port.StopBits = IO.Ports.StopBits.One
            MD2xp.C4Port.Open()
            ' Drain first character
            MD2xp.C4Port.Write("!!a" & vbCr)
            Threading.Thread.Sleep(100)
            MD2xp.C4Port.DiscardInBuffer()
        Catch ex As Exception
            If ErrorFlag Then MessageBox.Show("Unable to Open COM Port " & Port, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns False and shows a message only if Close throws. A port that is already closed counts
    ''' as success.
    ''' </summary>
    Function CloseComPort() As Boolean
        ' Tries to close the Com Port

        ' Test to see if open
        Try
            If MD2xp.C4Port.IsOpen Then MD2xp.C4Port.Close()
        Catch ex As Exception
            MessageBox.Show("Error closing COM Port", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try

        Return True
    End Function

End Class
