' Drives one of two digital outputs on a chosen motor pair, and loads the module's settings from a
' parameter file, reporting each result through the shared MD2STATUS flag. MD2OUTPUTS decodes
' MD2OUTPUTCODE and, for that pair, flips one bit in the register at the parallel base address
' plus 2. It can also send a text command to the serial controller and wait for its "a" reply.
' MD2PARLOAD reads the file field by field, in a fixed order, into module globals. Those globals
' include the port bases, serial port names, controller IDs and connector letters that MD2OUTPUTS
' reads. Both routines reset MD2STATUS to "O" on entry, so callers must check it after every call.
Partial Module ModuleMD2


    'Serial ports

    Public Sub MD2OUTPUTS()

        ' Status codes: "O" = done, "E" = outputs disabled for that pair, "P" = unsupported
        ' connector or no answer from the controller. The load routine sets "F" for a bad file.
        MD2STATUS = "O"

        'Assign bit pattern for selected port
        If MD2OUTPUTCODE = 110 Then
            ' Codes have three digits: the hundreds digit picks the pair (1 for 12, 2 for 34, 3
            ' for 56), the tens digit picks output 1 or 2, and the units digit picks state 0 or 1,
            ' so 110 is pair 12, output 1, state 0. A disabled pair stops here with "E" before any
            ' port is touched.
            If MD2ENABLED12 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT12 = 0 Then Out(MD2PORT12 + 2, (Inp(MD2PORT12 + 2) And &HF7))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT12 = "" Then
                    ' The parallel step just above reads base+2 and writes it back with And &HF7,
                    ' clearing only bit 3, so &H0C becomes &H04. That write has already happened
                    ' when this serial branch runs, so a "P" result can follow a changed parallel
                    ' bit.
                    Try
                        ' Only connector "a" is handled; any other letter ends the routine with
                        ' "P" and sends no command.
                        If MD2C4CONNECTOR12 = "a" Then
                            ' The command is "!", the controller ID, "o", the output number, a
                            ' comma, the state and a carriage return; with an ID of 3 this sends
                            ' "!3o1,0" followed by CR.
                            MD2C4COM12.Write("!" & MD2C4ID12 & "o1,0" & Chr(13))
                            ' Blocks until "a" arrives. A timeout or closed port throws, and the
                            ' Catch sets status "P", since the controller may not have switched.
                            MD2C4COM12.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Write failures, such as a SerialPort that was never opened, also land
                        ' here and give "P".
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 111 Then
            ' Output 1 on: Or &H8 sets bit 3 and keeps the others, so a read of &H04 is written
            ' back as &H0C; the serial command carries state 1.
            If MD2ENABLED12 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT12 = 0 Then Out(MD2PORT12 + 2, (Inp(MD2PORT12 + 2) Or &H8))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT12 = "" Then
                    Try
                        If MD2C4CONNECTOR12 = "a" Then
                            ' ReadTo consumes incoming data up to and including the "a",
                            ' discarding whatever came before it.
                            MD2C4COM12.Write("!" & MD2C4ID12 & "o1,1" & Chr(13))
                            MD2C4COM12.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 120 Then
            ' Output 2 uses bit 1 instead of bit 3: And &HFD clears it, so &H06 is written back as
            ' &H04, and the serial command names output 2.
            If MD2ENABLED12 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT12 = 0 Then Out(MD2PORT12 + 2, (Inp(MD2PORT12 + 2) And &HFD))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT12 = "" Then
                    Try
                        If MD2C4CONNECTOR12 = "a" Then
                            MD2C4COM12.Write("!" & MD2C4ID12 & "o2,0" & Chr(13))
                            MD2C4COM12.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 121 Then
            ' Or &H2 sets bit 1, so &H04 is written back as &H06.
            If MD2ENABLED12 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT12 = 0 Then Out(MD2PORT12 + 2, (Inp(MD2PORT12 + 2) Or &H2))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT12 = "" Then
                    Try
                        If MD2C4CONNECTOR12 = "a" Then
                            MD2C4COM12.Write("!" & MD2C4ID12 & "o2,1" & Chr(13))
                            MD2C4COM12.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 210 Then
            ' Codes 210 to 221 repeat the 1xx logic for pair 34, using its own enable flag,
            ' parallel base, serial port object, ID and connector letter.
            If MD2ENABLED34 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT34 = 0 Then Out(MD2PORT34 + 2, (Inp(MD2PORT34 + 2) And &HF7))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT34 = "" Then
                    Try
                        If MD2C4CONNECTOR34 = "a" Then
                            MD2C4COM34.Write("!" & MD2C4ID34 & "o1,0" & Chr(13))
                            MD2C4COM34.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 211 Then
            If MD2ENABLED34 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT34 = 0 Then Out(MD2PORT34 + 2, (Inp(MD2PORT34 + 2) Or &H8))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT34 = "" Then
                    Try
                        If MD2C4CONNECTOR34 = "a" Then
                            MD2C4COM34.Write("!" & MD2C4ID34 & "o1,1" & Chr(13))
                            MD2C4COM34.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 220 Then
            If MD2ENABLED34 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT34 = 0 Then Out(MD2PORT34 + 2, (Inp(MD2PORT34 + 2) And &HFD))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT34 = "" Then
                    Try
                        If MD2C4CONNECTOR34 = "a" Then
                            MD2C4COM34.Write("!" & MD2C4ID34 & "o2,0" & Chr(13))
                            MD2C4COM34.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 221 Then
            If MD2ENABLED34 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT34 = 0 Then Out(MD2PORT34 + 2, (Inp(MD2PORT34 + 2) Or &H2))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT34 = "" Then
                    Try
                        If MD2C4CONNECTOR34 = "a" Then
                            MD2C4COM34.Write("!" & MD2C4ID34 & "o2,1" & Chr(13))
                            MD2C4COM34.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 310 Then
            ' Codes 310 to 321 repeat the same logic for pair 56.
            If MD2ENABLED56 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT56 = 0 Then Out(MD2PORT56 + 2, (Inp(MD2PORT56 + 2) And &HF7))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT56 = "" Then
                    Try
                        If MD2C4CONNECTOR56 = "a" Then
                            MD2C4COM56.Write("!" & MD2C4ID56 & "o1,0" & Chr(13))
                            MD2C4COM56.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 311 Then
            If MD2ENABLED56 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT56 = 0 Then Out(MD2PORT56 + 2, (Inp(MD2PORT56 + 2) Or &H8))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT56 = "" Then
                    Try
                        If MD2C4CONNECTOR56 = "a" Then
                            MD2C4COM56.Write("!" & MD2C4ID56 & "o1,1" & Chr(13))
                            MD2C4COM56.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 320 Then
            If MD2ENABLED56 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT56 = 0 Then Out(MD2PORT56 + 2, (Inp(MD2PORT56 + 2) And &HFD))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT56 = "" Then
                    Try
                        If MD2C4CONNECTOR56 = "a" Then
                            MD2C4COM56.Write("!" & MD2C4ID56 & "o2,0" & Chr(13))
                            MD2C4COM56.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        ElseIf MD2OUTPUTCODE = 321 Then
            ' Last recognised code; any MD2OUTPUTCODE outside these twelve branches falls through
            ' the empty Else, leaving every port untouched and the status at "O".
            If MD2ENABLED56 = 0 Then
                MD2STATUS = "E"
            Else
                'Output bit pattern for Parallel port
                If Not MD2PORT56 = 0 Then Out(MD2PORT56 + 2, (Inp(MD2PORT56 + 2) Or &H2))
                'Output bit pattern for COM4 port
                If Not MD2C4PORT56 = "" Then
                    Try
                        If MD2C4CONNECTOR56 = "a" Then
                            MD2C4COM56.Write("!" & MD2C4ID56 & "o2,1" & Chr(13))
                            MD2C4COM56.ReadTo("a")
                        Else
                            MD2STATUS = "P"
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try
                End If
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Loads settings from the file named by MD2PARFILE. The order of reads is the file format: six
    ''' header fields, then 16 fields for each of six axes, then 28 grid, circle and port fields,
    ''' 130 in all, so adding or moving a read shifts every later field.
    ''' </summary>
    Public Sub MD2PARLOAD()

        Dim FileNum As Int32
        Dim I As Int32
        ' Takes the per-axis placeholder field; it is read only to keep the later fields in
        ' position.
        Dim ReservedField As Int32
        ' Receives the file's first field, which is read and then not used.
        Dim SavedFileName As String = ""

        MD2STATUS = "O"

        ' With Resume Next at the handler, a failed open or read sets "F" and carries on at the
        ' next statement instead of aborting, so FileClose is still reached.
        On Error GoTo PARLOADERROR
        FileNum = FreeFile()
        FileOpen(FileNum, MD2PARFILE, OpenMode.Input)

        ' Each Input takes the next delimited value and converts it to the type of the target
        ' variable.
        Input(FileNum, SavedFileName)
        Input(FileNum, MD2HOLD)
        Input(FileNum, MD2INTERRUPTS)
        Input(FileNum, MD2MOTOR)
        Input(FileNum, MD2MOVETYPE)
        Input(FileNum, MD2STEPTYPE)

        ' Hold must be 0 or -1, the values Visual Basic uses for False and True.
        If MD2HOLD <> 0 And MD2HOLD <> -1 Then
            MD2STATUS = "F"
        End If
        ' Move type must be exactly "A" or "R".
        If MD2MOVETYPE <> "A" And MD2MOVETYPE <> "R" Then
            MD2STATUS = "F"
        End If

        ' Checks run only after the whole header is read, and each axis is checked at the top of
        ' the next pass. So a bad value in axis 3 still reads the rest of axis 3 before the loop
        ' stops: axes 1 to 3 keep their new values, and 4 to 6 keep their old ones.
        For I = 1 To 6
            If MD2STATUS <> "O" Then Exit For
            Input(FileNum, ReservedField) 'Reserved for obsolete MD2ENABLED
            Input(FileNum, MD2BACKLASH(I))
            Input(FileNum, MD2HOMEDIR(I))
            Input(FileNum, MD2HOMEOFFSET(I))
            Input(FileNum, MD2LIMITF(I))
            Input(FileNum, MD2LIMITR(I))
            Input(FileNum, MD2MAXSPEED(I))
            ' Max speed, min speed, slope and units must be non-negative; zero passes.
            If MD2MAXSPEED(I) < 0 Then
                MD2STATUS = "F"
            End If
            Input(FileNum, MD2MINSPEED(I))
            If MD2MINSPEED(I) < 0 Then
                MD2STATUS = "F"
            End If
            Input(FileNum, MD2MOTORNAME(I))
            Input(FileNum, MD2POSITION(I))
            Input(FileNum, MD2SLOPE(I))
            If MD2SLOPE(I) < 0 Then
                MD2STATUS = "F"
            End If
            Input(FileNum, MD2TARGET(I))
            Input(FileNum, MD2UNITS(I))
            If MD2UNITS(I) < 0 Then
                MD2STATUS = "F"
            End If
            Input(FileNum, MD2UNITNAME(I))
            Input(FileNum, MD2PATPTR(I))
            Input(FileNum, MD2LASTDIR(I))
        Next

        ' A failed check leaves the rest of the file unread, since its fields no longer line up.
        If MD2STATUS = "O" Then
            ' Fields from here on include the port settings used by MD2OUTPUTS, so a rejected file
            ' leaves the previous port configuration in place.
            Input(FileNum, MD2GRIDBEGINX)
            Input(FileNum, MD2GRIDBEGINY)
            Input(FileNum, MD2GRIDSPACEX)
            Input(FileNum, MD2GRIDSPACEY)
            Input(FileNum, MD2GRIDTARGETX)
            Input(FileNum, MD2GRIDTARGETY)
            Input(FileNum, MD2CIRCLERADIUSX)
            Input(FileNum, MD2CIRCLERADIUSY)
            Input(FileNum, MD2CIRCLECENTERX)
            Input(FileNum, MD2CIRCLECENTERY)
            Input(FileNum, MD2CIRCLESTART)
            Input(FileNum, MD2CIRCLEARC)
            Input(FileNum, MD2CIRCLECHORD)
            Input(FileNum, MD2PORT12)
            Input(FileNum, MD2PORT34)
            Input(FileNum, MD2PORT56)
            Input(FileNum, MD2C4PORT12)
            Input(FileNum, MD2C4PORT34)
            Input(FileNum, MD2C4PORT56)
            Input(FileNum, MD2C4ID12)
            Input(FileNum, MD2C4ID34)
            Input(FileNum, MD2C4ID56)
            Input(FileNum, MD2C4CONNECTOR12)
            Input(FileNum, MD2C4CONNECTOR34)
            Input(FileNum, MD2C4CONNECTOR56)
            Input(FileNum, MD2C4BAUD12)
            Input(FileNum, MD2C4BAUD34)
            Input(FileNum, MD2C4BAUD56)
        End If
        ' Reached on success and on failure alike, since the handler resumes after the failing
        ' statement rather than leaving the routine.
        FileClose(FileNum)

        On Error GoTo 0
        Exit Sub

PARLOADERROR:
        ' Errors such as a missing file, a read past the end of the file, or text in a numeric
        ' field arrive here.
        MD2STATUS = "F"
        ' Execution resumes after the failing statement, so the remaining reads of the current
        ' step still run, but every later status check now sees "F".
        Resume Next

    End Sub
End Module
