Partial Module ModuleMD2

	Public Sub MD2PARSAVE()
		' Save parameters to a *.par file. This file is ASCII text with commas as delimiters,
		' quotes around text fields and one record per line.
		Dim FileID As Integer
		Dim MOTOR As Integer

		MD2STATUS = "O"
		' On an error the handler sets "F" and resumes at the next statement, so the remaining
		' writes are still attempted.
		On Error GoTo PARSAVEERR
		FileID = FreeFile()
		FileOpen(FileID, MD2PARFILE, OpenMode.Output)

		' Each Print continues the current record. Only the CrLf ends it, so the field order on
		' each line is the file layout.
		Print(FileID, ControlChars.Quote & MD2PARFILE & ControlChars.Quote & ",")
		Print(FileID, CStr(MD2HOLD) & ",")
		Print(FileID, CStr(MD2INTERRUPTS) & ",")
		Print(FileID, CStr(MD2MOTOR) & ",")
		Print(FileID, MD2MOVETYPE & ",")
		Print(FileID, MD2STEPTYPE & ControlChars.CrLf)

		' Six motor records, one per line, each starting with its motor number.
		For MOTOR = 1 To 6
			' After the first failed write no further motor records are attempted.
			If MD2STATUS = "F" Then Exit For
			Print(FileID, CStr(MOTOR) & ",")
			Print(FileID, CStr(MD2BACKLASH(MOTOR)) & ",")
			Print(FileID, CStr(MD2HOMEDIR(MOTOR)) & ",")
			Print(FileID, CStr(MD2HOMEOFFSET(MOTOR)) & ",")
			Print(FileID, CStr(MD2LIMITF(MOTOR)) & ",")
			Print(FileID, CStr(MD2LIMITR(MOTOR)) & ",")
			Print(FileID, CStr(MD2MAXSPEED(MOTOR)) & ",")
			Print(FileID, CStr(MD2MINSPEED(MOTOR)) & ",")
			Print(FileID, ControlChars.Quote & MD2MOTORNAME(MOTOR) & ControlChars.Quote & ",")
			Print(FileID, CStr(MD2POSITION(MOTOR)) & ",")
			Print(FileID, CStr(MD2SLOPE(MOTOR)) & ",")
			Print(FileID, CStr(MD2TARGET(MOTOR)) & ",")
			Print(FileID, CStr(MD2UNITS(MOTOR)) & ",")
			Print(FileID, ControlChars.Quote & MD2UNITNAME(MOTOR) & ControlChars.Quote & ",")
			Print(FileID, CStr(MD2PATPTR(MOTOR)) & ",")
			Print(FileID, CStr(MD2LASTDIR(MOTOR)) & ControlChars.CrLf)
		Next

		Print(FileID, CStr(MD2GRIDBEGINX) & ",")
		Print(FileID, CStr(MD2GRIDBEGINY) & ",")
		Print(FileID, CStr(MD2GRIDSPACEX) & ",")
		Print(FileID, CStr(MD2GRIDSPACEY) & ",")
		Print(FileID, CStr(MD2GRIDTARGETX) & ",")
		Print(FileID, CStr(MD2GRIDTARGETY) & ControlChars.CrLf)

		Print(FileID, CStr(MD2CIRCLERADIUSX) & ",")
		Print(FileID, CStr(MD2CIRCLERADIUSY) & ",")
		Print(FileID, CStr(MD2CIRCLECENTERX) & ",")
		Print(FileID, CStr(MD2CIRCLECENTERY) & ",")
		Print(FileID, CStr(MD2CIRCLESTART) & ",")
		Print(FileID, CStr(MD2CIRCLEARC) & ",")
		Print(FileID, CStr(MD2CIRCLECHORD) & ControlChars.CrLf)

		Print(FileID, CStr(MD2PORT12) & ",")
		Print(FileID, CStr(MD2PORT34) & ",")
		Print(FileID, CStr(MD2PORT56) & ControlChars.CrLf)

		Print(FileID, MD2C4PORT12 & ",")
		Print(FileID, MD2C4PORT34 & ",")
		Print(FileID, MD2C4PORT56 & ControlChars.CrLf)

		Print(FileID, MD2C4ID12 & ",")
		Print(FileID, MD2C4ID34 & ",")
		Print(FileID, MD2C4ID56 & ControlChars.CrLf)

		Print(FileID, MD2C4CONNECTOR12 & ",")
		Print(FileID, MD2C4CONNECTOR34 & ",")
		Print(FileID, MD2C4CONNECTOR56 & ControlChars.CrLf)

		Print(FileID, MD2C4BAUD12 & ",")
		Print(FileID, MD2C4BAUD34 & ",")
		Print(FileID, MD2C4BAUD56 & ControlChars.CrLf)

		FileClose(FileID)
		On Error GoTo 0
		Exit Sub

PARSAVEERR:
		MD2STATUS = "F"
		Resume Next

	End Sub

	Public Sub MD2SEQLOAD()
		' Load a stepper pulse sequence commands from an ASCII text file. Final status flag will be set to "O"
		' if the open and load were successful. Otherwise, the "F" status will be returned on file open errors.

		Dim FileID As Integer
		Dim RowString As String

		MD2STATUS = "O"
		MD2SEQUENCE = ""
		On Error GoTo SEQLOADERR
		FileID = FreeFile()
		FileOpen(FileID, MD2SEQFILE, OpenMode.Input)
		Do While Not EOF(FileID)
			RowString = LineInput(FileID)
			' Every line is rebuilt with CrLf, so a loaded sequence always ends in a terminator.
			' An empty file gives "" with status "O".
			MD2SEQUENCE = MD2SEQUENCE & RowString & ControlChars.CrLf
		Loop
		FileClose(FileID)
		On Error GoTo 0
		Exit Sub

SEQLOADERR:
		MD2STATUS = "F"

	End Sub

	Public Sub MD2SEQSAVE()
		' Save a stepper pulse sequence command to an ASCII text file.

		Dim FileID As Integer

		MD2STATUS = "O"

		On Error GoTo SEQSAVEERR
		FileID = FreeFile()
		FileOpen(FileID, MD2SEQFILE, OpenMode.Output)

		' Print adds no line end of its own, so the text is written exactly as held in
		' MD2SEQUENCE.
		Print(FileID, MD2SEQUENCE)

		FileClose(FileID)
		On Error GoTo 0
		Exit Sub

SEQSAVEERR:
		MD2STATUS = "F"
		Resume Next

	End Sub

	Public Sub MD2SETUP()
		' This procedure initializes the transfer variables to default "known" values before any
		' other subroutine is invoked. Also, it loads the calibration file into the MD2DELAY and
		' MD2VELOCITY arrays.

		Dim LOOP1 As Integer

		'  This section sets the initial default values for the global variables

		For MD2MOTOR = 1 To 6
			' Str puts a leading space before a positive number, so the names come out as "# 1" to
			' "# 6".
			MD2MOTORNAME(MD2MOTOR) = "#" & Str(MD2MOTOR)
			MD2BACKLASH(MD2MOTOR) = 0
			MD2HOMEOFFSET(MD2MOTOR) = 0
			MD2HOMEDIR(MD2MOTOR) = 0
			MD2LIMITF(MD2MOTOR) = 1000000
			MD2LIMITR(MD2MOTOR) = 0
			MD2LASTDIR(MD2MOTOR) = 1
			MD2POSITION(MD2MOTOR) = 0
			MD2PATPTR(MD2MOTOR) = 0
			MD2TARGET(MD2MOTOR) = 400
			MD2MINSPEED(MD2MOTOR) = 200
			MD2MAXSPEED(MD2MOTOR) = 800
			MD2SLOPE(MD2MOTOR) = 200
			MD2UNITS(MD2MOTOR) = 1
			MD2UNITNAME(MD2MOTOR) = "Steps"
		Next

		' MD2MOTOR served as the loop counter and is 7 here, so it has to be reset to a valid
		' motor.
		MD2MOTOR = 1
		MD2MOVETYPE = "R"
		MD2STEPTYPE = "H"
		MD2STATUS = "O"
		MD2HOLD = 0	    '0  means return control when pulses are completed
		MD2INTERRUPTS = -1   'enable all the IRQ interrupts (taking control away from basic)

		' Set MD2STATUS = "C" if an error condition STEPSETUP procedures below

		If MD2PARFILE = "" Then MD2PARFILE = "MD2xp.par"
		MD2SEQFILE = ""
		If MD2CALFILE = "" Then MD2CALFILE = "MD2xp.cal"
		MD2CALMODE = False

		MD2GRIDBEGINX = 0!
		MD2GRIDBEGINY = 0!
		MD2GRIDSPACEX = 1!
		MD2GRIDSPACEY = 1!
		MD2GRIDTARGETX = 0
		MD2GRIDTARGETY = 0

		MD2CIRCLERADIUSX = 1!
		MD2CIRCLERADIUSY = 1!
		MD2CIRCLECENTERX = 1!
		MD2CIRCLECENTERY = 1!
		MD2CIRCLESTART = 0
		MD2CIRCLEARC = 360
		MD2CIRCLECHORD = 1

		MD2PORT12 = 0
		MD2PORT34 = 0
		MD2PORT56 = 0

		MD2C4PORT12 = ""
		MD2C4PORT34 = ""
		MD2C4PORT56 = ""

		MD2C4ID12 = ""
		MD2C4ID34 = ""
		MD2C4ID56 = ""

		MD2C4CONNECTOR12 = ""
		MD2C4CONNECTOR34 = ""
		MD2C4CONNECTOR56 = ""

		MD2C4BAUD12 = "9600"
		MD2C4BAUD34 = "9600"
		MD2C4BAUD56 = "9600"

		MD2STATUS = "O"

		' The calibration file has the following order and format. Each line consists of an int or long
		' value and a double precision or single precision value which is delimited by a comma. The file
		' contains 63 lines. The first value on each line corresponds to the MD2DELAY variable and the
		' second value corresponds to the "real" or calibrated value of MD2VELOCITY.

		On Error GoTo CALLOADERR
		Dim FileID As Integer
		FileID = FreeFile()
		' A missing file is not an error. It leaves the table zeroed and the status "C".
		If Dir(MD2CALFILE) <> "" Then
			FileOpen(FileID, MD2CALFILE, OpenMode.Input)

			' Indices 0 to 62 hold 63 delay and velocity pairs, one pair per line.
			For LOOP1 = 0 To 62 'an array of 63 lines is expected
				' Reading stops at the first bad value or read error, because both set the status
				' to "C".
				If MD2STATUS <> "O" Then Exit For
				Input(CInt(FileID), MD2DELAY(LOOP1))
				Input(CInt(FileID), MD2VELOCITY(LOOP1))
				' A single non-positive value marks the whole table unusable.
				If MD2DELAY(LOOP1) <= 0 Then MD2STATUS = "C"
				If MD2VELOCITY(LOOP1) <= 0 Then MD2STATUS = "C"
			Next LOOP1
		Else
			' Cal file does NOT exist
			MD2STATUS = "C"
		End If

		FileClose(FileID)
		' This clears indices 0 to 63, so both arrays need at least 64 entries.
		If MD2STATUS <> "O" Then
			For LOOP1 = 0 To 63
				MD2DELAY(LOOP1) = 0
				MD2VELOCITY(LOOP1) = 0
			Next LOOP1

			MD2CALIBRATED = False
		Else
			' MD2CALIBRATED is True only when all 63 pairs were read and every value is positive.
			MD2CALIBRATED = True
		End If

		On Error GoTo 0
		Exit Sub

CALLOADERR:
		MD2STATUS = "C"
		Resume Next

	End Sub

	Public Sub MD2STANDBYOFF()
		'-------------------------------------------------------------------------------------
		'This procedure is called with the MD2MOTOR global variable (1-6, 12, 34 or 56) to switch
		'the standby of the selected motor pair off.
		'MD2STATUS returns "B" for an invalid motor, "E" if the motor pair is not enabled,
		'"P" on a port error and "O" otherwise.

		'perform a bounds test on MD2MOTOR and set STATUS flag if necessary
		MD2STATUS = "B"
		If MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 3 Then MD2STATUS = "O"
		If MD2MOTOR = 4 Or MD2MOTOR = 5 Or MD2MOTOR = 6 Then MD2STATUS = "O"
		If MD2MOTOR = 12 Or MD2MOTOR = 34 Or MD2MOTOR = 56 Then MD2STATUS = "O"
		If MD2STATUS <> "O" Then Exit Sub

		'If the motor pair is not enabled then EXIT the procedure

		MD2STATUS = "E"
		If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And Not MD2ENABLED12 Then Exit Sub
		If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And Not MD2ENABLED34 Then Exit Sub
		If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And Not MD2ENABLED56 Then Exit Sub

		'Legacy Direct Hardware Ports
		MD2STATUS = "O"
		' A direct port address wins over a serial device, so a pair with both configured never
		' reaches the serial branch.
		If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And (MD2PORT12 <> 0) Then
			' Read-modify-write of the register at base + 2: only bit 2 (&H4) is set and the other
			' bits keep their current state.
			Out(MD2PORT12 + 2, Inp(MD2PORT12 + 2) Or &H4)
			Exit Sub
		End If
		If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And (MD2PORT34 <> 0) Then
			Out(MD2PORT34 + 2, Inp(MD2PORT34 + 2) Or &H4)
			Exit Sub
		End If
		If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And (MD2PORT56 <> 0) Then
			Out(MD2PORT56 + 2, Inp(MD2PORT56 + 2) Or &H4)
			Exit Sub
		End If

		'Serial Command Line Digital I/O
		If (MD2C4PORT12 <> "") And (MD2MOTOR = 12 Or MD2MOTOR = 1 Or MD2MOTOR = 2) Then
			Try
				' ReadTo blocks until an "a" arrives. A timeout or closed port raises an
				' exception, which is reported as "P".
				MD2C4COM12.Write("!" & MD2C4ID12 & "wy0" & vbCr)
				MD2C4COM12.ReadTo("a")
			Catch ex As Exception
				MD2STATUS = "P"
			End Try
			Exit Sub
		End If

		If (MD2C4PORT34 <> "") And (MD2MOTOR = 34 Or MD2MOTOR = 3 Or MD2MOTOR = 4) Then
			Try
				MD2C4COM34.Write("!" & MD2C4ID34 & "wy0" & vbCr)
				MD2C4COM34.ReadTo("a")
			Catch ex As Exception
				MD2STATUS = "P"
			End Try
			Exit Sub
		End If

		If (MD2C4PORT56 <> "") And (MD2MOTOR = 56 Or MD2MOTOR = 5 Or MD2MOTOR = 6) Then
			Try
				MD2C4COM56.Write("!" & MD2C4ID56 & "wy0" & vbCr)
				MD2C4COM56.ReadTo("a")
			Catch ex As Exception
				MD2STATUS = "P"
			End Try
			Exit Sub
		End If

		' Reached only when the pair is enabled but has neither a direct port nor a serial port
		' configured.
		MD2STATUS = "P"

	End Sub

	Public Sub MD2STANDBYON()
		'-------------------------------------------------------------------------------------
		'This procedure is called with the MD2MOTOR global variable (1-6, 12, 34 or 56) to switch
		'the standby of the selected motor pair on.
		'MD2STATUS returns "B" for an invalid motor, "E" if the motor pair is not enabled,
		'"P" on a port error and "O" otherwise.

		'perform a bounds test on MD2MOTOR and set STATUS flag if necessary
		MD2STATUS = "B"
		If MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 3 Then MD2STATUS = "O"
		If MD2MOTOR = 4 Or MD2MOTOR = 5 Or MD2MOTOR = 6 Then MD2STATUS = "O"
		If MD2MOTOR = 12 Or MD2MOTOR = 34 Or MD2MOTOR = 56 Then MD2STATUS = "O"
		If MD2STATUS <> "O" Then Exit Sub

		'If the motor pair is not enabled then EXIT the procedure

		MD2STATUS = "E"
		If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And Not MD2ENABLED12 Then Exit Sub
		If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And Not MD2ENABLED34 Then Exit Sub
		If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And Not MD2ENABLED56 Then Exit Sub

		'Legacy Direct Hardware Ports
		MD2STATUS = "O"
		If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And (MD2PORT12 <> 0) Then
			' Masking with &HFB clears only bit 2, the inverse of the &H4 set by MD2STANDBYOFF.
			Out(MD2PORT12 + 2, Inp(MD2PORT12 + 2) And &HFB)
			Exit Sub
		End If
		If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And (MD2PORT34 <> 0) Then
			Out(MD2PORT34 + 2, Inp(MD2PORT34 + 2) And &HFB)
			Exit Sub
		End If
		If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And (MD2PORT56 <> 0) Then
			Out(MD2PORT56 + 2, Inp(MD2PORT56 + 2) And &HFB)
			Exit Sub
		End If

		'Serial Command Line Digital I/O
		If (MD2C4PORT12 <> "") And (MD2MOTOR = 12 Or MD2MOTOR = 1 Or MD2MOTOR = 2) Then
			Try
				MD2C4COM12.Write("!" & MD2C4ID12 & "wy1" & vbCr)
				MD2C4COM12.ReadTo("a")
			Catch ex As Exception
				MD2STATUS = "P"
			End Try
			Exit Sub
		End If

		If (MD2C4PORT34 <> "") And (MD2MOTOR = 34 Or MD2MOTOR = 3 Or MD2MOTOR = 4) Then
			Try
				MD2C4COM34.Write("!" & MD2C4ID34 & "wy1" & vbCr)
				MD2C4COM34.ReadTo("a")
			Catch ex As Exception
				MD2STATUS = "P"
			End Try
			Exit Sub
		End If

		If (MD2C4PORT56 <> "") And (MD2MOTOR = 56 Or MD2MOTOR = 5 Or MD2MOTOR = 6) Then
			Try
				MD2C4COM56.Write("!" & MD2C4ID56 & "wy1" & vbCr)
				MD2C4COM56.ReadTo("a")
			Catch ex As Exception
				MD2STATUS = "P"
			End Try

			Exit Sub
		End If

		MD2STATUS = "P"

	End Sub

	Public Sub MD2SEQRUN()

		'This procedure calls the MD2SEQSCAN subroutine to scan the commands residing in the MD2SEQUENCE
		'variable. The MD2SEQRUNDO procedure is then called for each command built into MD2COMMAND.
		'The run stops when MD2STATUS is not "O", when the command END is reached or at the end of
		'the sequence.

		MD2COMMAND = ""
		' "B" is what the caller sees when the sequence is empty or the pointer is already past
		' its end.
		MD2STATUS = "B"
		'Check and ignore if sequence is empty
		If MD2SEQUENCE = "" Then Exit Sub

		' MD2POINTER is 1-based for Mid and carries over between calls. Zero means start from the
		' beginning.
		If MD2POINTER = 0 Then MD2POINTER = 1
		'... then terminate the subroutine if the pointer is past the end of the sequence
		If MD2POINTER > Len(MD2SEQUENCE) Then Exit Sub

		'1.0 Starting at the character pointed to by MD2POINTER scan the MD2SEQUENCE string
		'... variable one character at a time. If the character is a tick or dollar sign then
		'... ignore all characters until a linefeed, formfeed or carriage return occurs.
		'... A linefeed, formfeed, carriage return or colon forces the command to be executed.

		MD2SEQSCAN()

		'Build each command from the sequence, skipping text following tics

		Do
			MD2CHAR = Mid(MD2SEQUENCE, MD2POINTER, 1)
			MD2POINTER += 1

			If (MD2CHAR = "'") Or (MD2CHAR = "$") Then
				Do
					' A comment that ends the text ends like one closed by a carriage return.
					If MD2POINTER > Len(MD2SEQUENCE) Then MD2CHAR = ControlChars.Cr : Exit Do
					MD2CHAR = Mid(MD2SEQUENCE, MD2POINTER, 1)
					MD2POINTER += 1
					' The terminator that ends a comment is kept in MD2CHAR, so it falls through
					' and runs whatever was built before the tick or dollar sign.
					If MD2CHAR = ControlChars.Lf Then Exit Do
					If MD2CHAR = ControlChars.FormFeed Then Exit Do
					If MD2CHAR = ControlChars.Cr Then Exit Do
				Loop
			End If

			' With CrLf line ends the Lf after a Cr runs MD2SEQRUNDO again with an empty
			' MD2COMMAND, so MD2SEQRUNDO has to accept an empty command.
			If (MD2CHAR <> ControlChars.Lf) Then
				If (MD2CHAR <> ControlChars.FormFeed) Then
					If (MD2CHAR <> ControlChars.Cr) Then
						If (MD2CHAR <> ":") Then
							MD2COMMAND = MD2COMMAND & MD2CHAR
							' The last character of the sequence still runs its command even
							' without a trailing terminator.
							If MD2POINTER <= Len(MD2SEQUENCE) Then Continue Do
						End If
					End If
				End If
			End If

			'Run a command from the sequence

			MD2SEQRUNDO()
			If MD2STATUS <> "O" Then Exit Do
			' The command is compared exactly as built, so spaces around END keep it from stopping
			' the run.
			If MD2COMMAND = "END" Then Exit Do
			If MD2POINTER > Len(MD2SEQUENCE) Then Exit Do
			MD2COMMAND = ""

		Loop

	End Sub

End Module
