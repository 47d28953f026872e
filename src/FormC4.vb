''' <summary>
''' Runs a serial-connected C4 controller from a Windows form: it lists COM ports and IDs 1 to 9,
''' sets a controller's ID after confirmation, and offers a small terminal where keystrokes go to
''' the port and TimerC4 echoes replies into TextBoxC4. All traffic goes through MD2xp.C4Port,
''' opened by FormPorts.OpenComPort, and the terminal timer starts only when the text box is
''' entered. The firmware update checks an Intel HEX file and gets the device into its bootloader
''' with InBootloader and an escape "fu" command. It then erases and streams data bytes in 256-byte
''' pages, using ACMD to send a page address and mCMD to send "m" after each full or final partial
''' page. Each bootloader command waits for a one-byte reply before the next is sent.
''' </summary>
Public Class FormC4
    Public SelectedC4HexFile As String
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub FormC4_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' application form load
        ' put default text in update message label
        LabelC4UpdateMessage.ForeColor = Drawing.Color.Black
        LabelC4UpdateMessage.Text = "1. Download file from CytaVia.com to Desktop." & vbCrLf
        LabelC4UpdateMessage.Text &= "2. Select file with the Select File button." & vbCrLf
        LabelC4UpdateMessage.Text &= "3. Click the Update C4 button."
        '  list of com ports
        For k = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            ComboBoxC4Port.Items.Add(My.Computer.Ports.SerialPortNames(k))
        Next
        ' With no ports found nothing is selected, and later calls receive Nothing as the port.
        If ComboBoxC4Port.Items.Count > 0 Then ComboBoxC4Port.SelectedIndex = 0
        ' populate id combobox at 1
        For i = 1 To 9
            ComboBoxC4ID.Items.Add(i)
        Next
        ' Index 0 selects ID 1, the first of the nine IDs added above.
        ComboBoxC4ID.SelectedIndex = 0
        ' make sure all motors are off
        MD2MOTOR = 1
        MD2OFF()
        MD2MOTOR = 3
        MD2OFF()
        MD2MOTOR = 5
        MD2OFF()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    'Checks the connection to a C4 Controller on a given COM port and ID number.
    Public Sub ButtonC4Check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC4Check.Click
        ' Stopping the terminal poll keeps TimerC4_Tick from reading the port while the test runs.
        TimerC4.Stop()
        FormPorts.TestC4Port(ComboBoxC4Port.SelectedItem, ComboBoxC4ID.SelectedItem)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' The timer is stopped before the port is closed, so no further tick polls a closed port.
        TimerC4.Stop()
        FormPorts.CloseComPort()
        Me.Close()
        Me.Dispose()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub TextBoxC4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxC4.Enter
        ' open com port and start timer
        If FormPorts.OpenComPort(ComboBoxC4Port.SelectedItem, True) Then
            ' Polling starts only if the open succeeded; a failed open leaves the terminal without
            ' echo.
            TimerC4.Start()
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub TimerC4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerC4.Tick
        Try
            ' Carriage returns from the device become CR LF so each reply shows on its own line;
            ' any exception is ignored so the next tick simply tries again.
            If MD2xp.C4Port.BytesToRead > 0 Then TextBoxC4.AppendText(MD2xp.C4Port.ReadExisting.Replace(vbCr, vbCrLf))
        Catch ex As Exception
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub FormC4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' send character to c4 on keypress
        Try
            ' On a write failure the port is reopened, but the keystroke that failed is not sent
            ' again.
            MD2xp.C4Port.Write(e.KeyChar)
        Catch ex As Exception
            ' open com port and start timer
            FormPorts.OpenComPort(ComboBoxC4Port.SelectedItem, True)
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    'Sends an ID number to a C4 Controller, after displaying a message requesting confirmation. 
    Private Sub ButtonSetID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetID.Click
        Dim buffer As String
        ' buffer holds the prompt text here and is reused below for device replies.
        buffer = "Are you sure you wish to set C4's ID to " & ComboBoxC4ID.SelectedItem & " ?"
        buffer &= vbCrLf & vbCrLf
        buffer &= "Make sure only one C4 Controller is connected to " & ComboBoxC4Port.SelectedItem
        If MessageBox.Show(buffer, "Confirm ID Set", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
            ' user clicked ok
            If FormPorts.OpenComPort(ComboBoxC4Port.SelectedItem, True) Then
                ' open whatever comm port is selected
                ' clear text from C4 comm port
                MD2xp.C4Port.Write("wi1" & vbCr)   'set c4 back to factory default, change to set 1
                ' The 100 ms pause gives the device time to answer before BytesToRead is checked;
                ' a reply arriving later is not seen here.
                System.Threading.Thread.Sleep(100)
                ' This reply is read only to drain the port, so it is not mistaken for the answer
                ' to the ID command.
                If MD2xp.C4Port.BytesToRead > 0 Then buffer = MD2xp.C4Port.ReadExisting
                MD2xp.C4Port.Write("!!wi" & ComboBoxC4ID.SelectedItem & vbCr)   ' select ID
                System.Threading.Thread.Sleep(100)
                buffer = If(MD2xp.C4Port.BytesToRead > 0, MD2xp.C4Port.ReadExisting(), "")
                ' Only an exact single "a" reply counts as success; anything else, including no
                ' reply (empty string), is shown to the user.
                If buffer <> "a" Then
                    MsgBox("ID Set Response is " & buffer)
                Else
                    MsgBox("ID Set")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler has an empty body, so leaving or deactivating the form neither stops the timer
    ''' nor closes the port.
    ''' </summary>
    Private Sub FormC4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave, MyBase.Deactivate, MyBase.LostFocus
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ButtonC4Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC4Browse.Click
        OpenFileDialogC4.InitialDirectory = (Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        OpenFileDialogC4.Title = "Select C4.hex for C4 Firmware Update"
        ' Clearing FileName first means a cancelled dialog leaves it empty, and the previous
        ' selection is kept.
        OpenFileDialogC4.FileName = ""
        OpenFileDialogC4.Filter = "C4 hex File (*.hex)|*.hex|All files (*.*)|*.*"
        OpenFileDialogC4.FilterIndex = 1
        OpenFileDialogC4.ShowDialog()
        If OpenFileDialogC4.FileName <> "" Then SelectedC4HexFile = OpenFileDialogC4.FileName
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ButtonC4Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC4Update.Click
        Dim filedata As String
        Dim sr As System.IO.StreamReader
        Try
            If SelectedC4HexFile = "" Then  ' no file selected by browse button
                ' With nothing browsed, the update defaults to c4.hex on the current user's
                ' Desktop.
                SelectedC4HexFile = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\c4.hex"
            End If
            ' The whole file is read into one string; the parser below walks it one character at a
            ' time.
            sr = New System.IO.StreamReader(SelectedC4HexFile)
            filedata = sr.ReadToEnd
            sr.Close()
        Catch ex As Exception
            Dim buffer As String
            buffer = "Error reading C4 hex file" & vbCrLf & SelectedC4HexFile
            MessageBox.Show(buffer, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try
        ' make sure the c4 file is good, check 2 things, file should always start with a colon and record type is always 01
        If filedata.Length = 0 OrElse filedata.Substring(0, 1) <> ":" Then
            MessageBox.Show("Hex file data does not begin with a colon", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Only the first record is checked. Index 0 must be ":" and index 7, the first digit of
        ' the record type in ":LLAAAATT", must be "0", so a file starting ":10000000" passes.
        If filedata.Length < 8 OrElse filedata.Substring(7, 1) <> "0" Then
            MessageBox.Show("Invalid record type in hex file data", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        '  open com port and try to enter bootloader
        LabelC4UpdateMessage.ForeColor = Drawing.Color.Red
        LabelC4UpdateMessage.Text = "Updating C4 firmware . . ."
        ' The update runs on the UI thread, so DoEvents is needed for the label to repaint before
        ' the blocking serial work.
        Application.DoEvents()
        ' open com port and make sure c4 is in bootloader code
        Try
            ' A failed open is turned into an exception so the catch below reports the failure.
            If Not FormPorts.OpenComPort(ComboBoxC4Port.SelectedItem, False) Then
                ' open whatever comm port is selected 
                Throw New ArgumentException("System.DevideByZeroException")
            End If
            Dim msg As String
            Dim bootloaderversion As Integer
            Do
                ' InBootloader returns a nonzero version only when the device answers "V" with a
                ' number.
                bootloaderversion = InBootloader()
                If bootloaderversion = 0 Then
                    ' not in bootloader, try to get in
                    ' enable flash update
                    MD2xp.C4Port.DiscardInBuffer() 'clean the buffer
                    ' The Flash update command is ESC !0fu  * is from dropdown box
                    ' start with Esc
                    ' where AID is the ID of the addressed device.
                    ' char(27) +"!"+Addressed Device ID +"fu" +(chr 13)
                    MD2xp.C4Port.Write(Chr(27) & "!" & ComboBoxC4ID.SelectedItem & "fu" & vbCr)
                    LabelC4UpdateMessage.Text &= " ."
                    Application.DoEvents()
                    ' The first sleep lets the device act on the flash-update command. The lone
                    ' ESC and the discard then clear whatever the device echoed, before the check
                    ' is repeated.
                    System.Threading.Thread.Sleep(400) ' give devices time to respond
                    MD2xp.C4Port.Write(Chr(27))
                    System.Threading.Thread.Sleep(200)
                    MD2xp.C4Port.DiscardInBuffer() 'clean the buffer
                    ' see if c4 made it into bootloader
                    bootloaderversion = InBootloader()
                    If bootloaderversion = 0 Then
                        msg = "To start C4 Firmware update:" & vbCrLf
                        msg &= "Power C4 off, then back on," & vbCrLf
                        msg &= "Then press OK within 2 seconds"
                        ' OK restarts the loop so the check runs again after the power cycle.
                        ' Cancel leaves the method before the wait cursor is set, so no cleanup is
                        ' skipped.
                        If MessageBox.Show(msg, "Power Cycle C4 Required", MessageBoxButtons.OKCancel, MessageBoxIcon.None) = Windows.Forms.DialogResult.OK Then
                            ' wait for C4 to restart bootloader
                            Continue Do
                        Else
                            Exit Sub
                        End If
                    End If
                End If
                ' Reached once a version is nonzero, either on the first check or after the "fu"
                ' command.
                Exit Do
            Loop
            Me.Cursor = Cursors.WaitCursor
            ' in bootloader, send data
            Dim ADR As Integer
            Dim BYT As String
            Dim REC As Integer
            Dim DAT As Integer
            Dim CDAT As Integer
            Dim SUMCHK As Integer
            Dim PB As Integer
            Dim C4pageSIZE As Integer
            Dim offset As Integer
            Dim PAGEADDRESS As Integer
            Dim idx As Integer
            Dim databuf(1) As Byte
            ' Bytes are grouped into 256-byte pages; offset counts how many bytes of the current
            ' page have been sent.
            C4pageSIZE = 256
            offset = 0
            '-----------------------------------------------------------------------------
            LabelC4UpdateMessage.Text &= vbCrLf & "Bootloader V" & bootloaderversion.ToString.Substring(0, 1) & "." & bootloaderversion.ToString.Substring(1, 1)
            Application.DoEvents()
            LabelC4UpdateMessage.Text &= "  Erasing"
            Application.DoEvents()
            UPROG("Erasing")
            ' Each command byte is followed by a blocking ReadByte for the device's
            ' acknowledgment. If the port has a read timeout, a silent device raises an exception
            ' that lands in the catch below.
            MD2xp.C4Port.Write("e")
            BYT = MD2xp.C4Port.ReadByte
            LabelC4UpdateMessage.Text &= "-done"
            Application.DoEvents()
            UPROG("-done")

            'send "z" to protect the bootloader section of flash from being overwritten (do last)
            '"Z" does not protect the bootloader section of flash from being overwritten
            If SelectedC4HexFile.Contains("s.hex") Then
                MD2xp.C4Port.Write("Z")
            Else
                MD2xp.C4Port.Write("z")
            End If
            BYT = MD2xp.C4Port.ReadByte
            '-----------------------------------------------------------------------------
            LabelC4UpdateMessage.Text &= vbCrLf & "Progress: "
            Application.DoEvents()
            ' PB counts down from 10 and appends one number to the label for each tenth of the
            ' file passed.
            PB = 10
            idx = 0
            SUMCHK = 0
            ' Each ":" starts a record header: two hex digits of byte count (DAT), four of address
            ' (ADR) and two of record type (REC). The following data digits are consumed two bytes
            ' per pass. Once DAT reaches zero, the checksum and line-end characters are skipped
            ' one at a time until the next ":".
            While idx < filedata.Length
                If filedata(idx) = ":" Then
                    UPROG(vbCrLf & ": ")
                    idx += 1
                    If idx >= filedata.Length Then Exit While
                    BYT = filedata(idx)
                    idx += 1
                    If idx >= filedata.Length Then Exit While
                    BYT &= filedata(idx)
                    idx += 1
                    ' For ":10010000..." the count is 0x10, giving 16 data bytes and so 8 passes
                    ' of two bytes each.
                    DAT = Convert.ToInt32(BYT, 16)
                    UPROG(Hex(DAT).PadLeft(2, "0") & " ")
                    If idx >= filedata.Length Then Exit While
                    BYT = filedata(idx)
                    idx += 1
                    If idx >= filedata.Length Then Exit While
                    BYT &= filedata(idx)
                    idx += 1
                    If idx >= filedata.Length Then Exit While
                    BYT &= filedata(idx)
                    idx += 1
                    If idx >= filedata.Length Then Exit While
                    BYT &= filedata(idx)
                    idx += 1
                    ' ADR is a byte address; it advances by 2 per pass but is used only when a new
                    ' page starts.
                    ADR = Convert.ToInt32(BYT, 16)
                    UPROG(Hex(ADR).PadLeft(4, "0") & " ")
                    If idx >= filedata.Length Then Exit While
                    BYT = filedata(idx)
                    idx += 1
                    If idx >= filedata.Length Then Exit While
                    BYT &= filedata(idx)
                    idx += 1
                    REC = Convert.ToInt32(BYT, 16)
                    UPROG(Hex(REC).PadLeft(2, "0"))
                End If

                ' see if record type is 1 - end of data
                If REC = 1 Then
                    ' data loaded and checked, write last bits of data
                    If offset > 0 Then
                        ' A partial page is addressed and committed only if bytes are pending, so
                        ' a file ending on a page boundary sends nothing extra here.
                        ACMD(PAGEADDRESS)
                        mCMD()
                    End If
                    Exit While
                End If
                ' Non-data characters (checksum digits, CR, LF) advance idx by one until a new
                ' header sets DAT again.
                If DAT <= 0 Then
                    idx += 1
                    Continue While
                End If
                ' get data, write it to c4, check it
                If offset = 0 Then
                    ' The first byte of each page fixes its address; later bytes are placed by
                    ' count only, not by their record's address.
                    PAGEADDRESS = ADR
                    ACMD(PAGEADDRESS)
                End If
                BYT = filedata(idx)
                idx += 1
                If idx >= filedata.Length Then Exit While
                BYT &= filedata(idx)
                idx += 1
                CDAT = Convert.ToInt32(BYT, 16)
                ' Each pass sends two bytes, the first with "c" and the second with "C", and each
                ' waits for a one-byte reply.
                MD2xp.C4Port.Write("c")
                databuf(0) = CDAT And 255
                MD2xp.C4Port.Write(databuf, 0, 1)
                BYT = MD2xp.C4Port.ReadByte
                UPROG(vbCrLf & "c=" & Hex(CDAT))
                '
                BYT = filedata(idx)
                idx += 1
                If idx >= filedata.Length Then Exit While
                BYT &= filedata(idx)
                idx += 1
                CDAT = Convert.ToInt32(BYT, 16)
                MD2xp.C4Port.Write("C")
                databuf(0) = CDAT And 255
                MD2xp.C4Port.Write(databuf, 0, 1)
                BYT = MD2xp.C4Port.ReadByte
                UPROG(vbCrLf & "C=" & Hex(CDAT))
                '
                DAT -= 2
                ADR += 2
                offset += 2
                SUMCHK += 2
                ' After 128 two-byte passes the page is full: the address is sent again, then "m",
                ' and a new page starts on the next data byte.
                If offset = C4pageSIZE Then
                    ACMD(PAGEADDRESS)
                    mCMD()
                    offset = 0
                End If
                ' update progress
                If idx > (10 - PB) * (filedata.Length / 10) Then
                    LabelC4UpdateMessage.Text &= PB.ToString & "."
                    Application.DoEvents()
                    PB -= 1
                End If
            End While
            ' The label text is replaced rather than appended, which drops the progress numbers.
            LabelC4UpdateMessage.Text = vbCrLf & "C4 Firmware Update Complete."
            LabelC4UpdateMessage.Text &= vbCrLf & SUMCHK & " Bytes sent."
            UPROG("Done")
            'exit
            MD2xp.C4Port.Write("E")
        Catch excpt As Exception
            ' Any failure, including a serial timeout or a bad hex digit in Convert.ToInt32, ends
            ' the update here with the port-check advice.
            UPROG(vbCrLf & "Error: " & excpt.ToString)
            UPROG("Done")
            LabelC4UpdateMessage.Text = vbCrLf & "C4 Firmware Update Failed." & vbCrLf
            LabelC4UpdateMessage.Text &= "Check port setting, ID, power, cable."
        End Try
        ' The sound and cursor reset run after both success and failure.
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
        Me.Cursor = Cursors.Default
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub mCMD()
        Dim BYT As String
        ' Sends "m" and blocks until the device returns one byte.
        MD2xp.C4Port.Write("m")
        BYT = MD2xp.C4Port.ReadByte
        UPROG(vbCrLf & "m ========================================")
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ACMD(ByVal PAGEADDRESS As UInt16)
        Dim databuf(1) As Byte
        Dim PA As Integer
        Dim BYT As String
        MD2xp.C4Port.Write("A")
        ' The byte address is halved to a word address and sent high byte first. For example,
        ' 0x0300 gives PA = 0x0180, so 0x01 is sent and then 0x80, followed by a one-byte wait.
        PA = PAGEADDRESS / 2
        databuf(0) = ((PA And 65280) / 256)
        MD2xp.C4Port.Write(databuf, 0, 1)
        UPROG(vbCrLf & "A=" & Hex(databuf(0)) & " ")
        databuf(0) = PA And 255
        MD2xp.C4Port.Write(databuf, 0, 1)
        BYT = MD2xp.C4Port.ReadByte
        UPROG(Hex(databuf(0)) & "-----------------")
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub flashverify()
        Dim ADD As Int16
        Dim databuf() As Byte
        Dim PA As Int16
        Dim BYT As String
        Dim TR As String
        Dim DT As String
        Dim n As Integer
        ' Creates or overwrites debugflash.txt in the current working directory, writing only this
        ' header.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter("debugflash.txt")
        sw.Write(vbCrLf & "Flash Memory Verify" & vbCrLf)
        sw.Close()
        TR = ""
        BYT = ""
        DT = ""
        ReDim databuf(1)
        PA = 0
        ADD = 0
        n = 0
        ' Four ESC characters and a 200 ms pause, followed by a buffer discard, so that no earlier
        ' output remains before the address command.
        MD2xp.C4Port.Write(Chr(27))
        MD2xp.C4Port.Write(Chr(27))
        MD2xp.C4Port.Write(Chr(27))
        MD2xp.C4Port.Write(Chr(27))
        System.Threading.Thread.Sleep(200)
        MD2xp.C4Port.DiscardInBuffer()
        TR = ""
        ADD = 0 ' set start address to 0
        MD2xp.C4Port.Write("A")
        ' Reads from address 0 using the same halved word address and high-then-low byte order as
        ' ACMD.
        PA = ADD / 2
        databuf(0) = (PA / 256) And 255
        MD2xp.C4Port.Write(databuf, 0, 1)
        '
        databuf(0) = PA And 255
        MD2xp.C4Port.Write(databuf, 0, 1)
        DT = MD2xp.C4Port.ReadByte '----------------------------
        ' Reads 600 bytes as 300 "R" commands of two bytes each. n starts at 16 and drops by 2 per
        ' word, so each line holds 8 words behind a four-digit hex address.
        While ADD < 600
            If n = 0 Then
                n = 16
                TR &= vbCrLf
                TR &= Hex(((ADD And 65280) / 256)).PadLeft(2, "0")
                TR &= Hex(ADD And 255).PadLeft(2, "0")
                TR &= " "
            End If
            MD2xp.C4Port.Write("R")
            BYT = MD2xp.C4Port.ReadByte
            DT = MD2xp.C4Port.ReadByte
            ' The second byte read is printed before the first, so each word appears in the
            ' reverse of its arrival order.
            TR &= Hex(DT).PadLeft(2, "0") & " "
            TR &= Hex(BYT).PadLeft(2, "0") & " "
            n -= 2
            ADD += 2
        End While
        MsgBox(TR)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub UPROG(ByVal S As String)
        ' Every progress trace string in the update path passes through here; the body only checks
        ' for "Done", so nothing is shown or stored.
        If S = "Done" Then
            Exit Sub
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Function InBootloader() As Integer
        Dim rs As Integer
        Dim s As String
        Try
            ' Stale input is discarded first so the reply read after "V" belongs to this request
            ' alone.
            MD2xp.C4Port.DiscardInBuffer() 'clean the buffer
            MD2xp.C4Port.Write("V")
            System.Threading.Thread.Sleep(200)
            s = If(MD2xp.C4Port.BytesToRead > 0, MD2xp.C4Port.ReadExisting, "")
            ' Val reads the leading number of the reply, so "12" followed by CR gives 12, while
            ' empty or non-numeric text gives 0.
            rs = Val(s)  'return bootloader version, =0 if not in bootloader
            Return rs
        Catch ex As Exception
            ' A port error also returns 0, so callers treat it the same as a device that is not in
            ' its bootloader.
            Return 0  ' if an error occurs return 0
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub ButtonC4Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC4Help.Click
        ' Opens the shared help form at its "Ports" topic.
        FormHelp.DoHelp("Ports")
    End Sub
End Class
