' Drives up to six stepper motors in pairs 1-2, 3-4 and 5-6, either by writing step patterns to a
' parallel port through inpout32 or by sending commands to a serial controller. All settings and
' results live in module-level variables: callers set MD2MOTOR, the targets and the other inputs,
' call a routine, then read MD2STATUS, which is set to "O" once a routine's checks pass and to
' another letter when it stops early. md2calibrate times moves of motor 1 to fill the MD2DELAY and
' MD2VELOCITY tables and writes them to a file. The parallel-port path of MD2HOME will not run
' until MD2CALIBRATED is True. MD2CIRCLE and MD2GRID drive a pair as X and Y axes, computing
' absolute targets and handing each point to MD2MOVE.
Partial Module ModuleMD2
    ''' <summary>
    ''' Raw port I/O through inpout32: Inp reads a byte at an address and Out writes one. MD2HOME
    ''' reads sense bits at base+1 and writes step bytes at the base.
    ''' </summary>
    Declare Function Inp Lib "inpout32.dll" Alias "Inp32" (ByVal PortAddress As Integer) As Integer
    Declare Sub Out Lib "inpout32.dll" Alias "Out32" (ByVal PortAddress As Integer, ByVal Value As Integer)

    ''' <summary>
    ''' Masked with &amp;H8000 to see whether Ctrl is held down now; each long wait in this module
    ''' checks it so the user can stop.
    ''' </summary>
    Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Long) As Integer

    ''' <summary>
    ''' Callers choose the motor here before calling a routine: 1-6 for MD2HOME, or 12, 34 or 56 for
    ''' a pair in MD2CIRCLE and MD2GRID.
    ''' </summary>
    Public MD2INTERRUPTS, MD2ENABLED12, MD2ENABLED34, MD2ENABLED56, MD2HOLD, MD2OUTPUTCODE, MD2POINTER, MD2MOTOR As Integer
    ''' <summary>
    ''' MD2STATUS holds a one-letter result. In this module: O once checks pass, B for a bad motor
    ''' or input, E for a disabled pair, P on the port path or a serial failure, C when
    ''' uncalibrated, K for a Ctrl stop and F for a failed calibration write.
    ''' </summary>
    Public MD2NUMBER, MD2CHAR, MD2STATUS, MD2MOVETYPE, MD2STEPTYPE, MD2COMMAND, MD2CMD, MD2SEQUENCE, MD2PARFILE, MD2SEQFILE, MD2CALFILE As String

    Public MD2C4BAUD12 As String
    Public MD2C4BAUD34 As String
    Public MD2C4BAUD56 As String

    ''' <summary>
    ''' Grid origin and spacing per axis; MD2GRIDTARGETX and Y pick a 1-based cell, so cell 1 is the
    ''' origin.
    ''' </summary>
    Public MD2GRIDBEGINX, MD2GRIDBEGINY, MD2GRIDSPACEX, MD2GRIDSPACEY As Single
    Public MD2GRIDTARGETX, MD2GRIDTARGETY As Integer

    ''' <summary>
    ''' Ellipse radii and centre for MD2CIRCLE. Start, arc and chord are whole degrees, and a
    ''' negative arc runs the other way.
    ''' </summary>
    Public MD2CIRCLERADIUSX, MD2CIRCLERADIUSY, MD2CIRCLECENTERX, MD2CIRCLECENTERY As Single
    Public MD2CIRCLESTART, MD2CIRCLEARC, MD2CIRCLECHORD As Integer

    ''' <summary>
    ''' Per-motor factor, indexed 1-6. MD2HOME multiplies it into the home offset and the minimum
    ''' speed.
    ''' </summary>
    Public MD2UNITS(6) As Long
    Public MD2INPUT(35) As Integer
    ''' <summary>
    ''' Calibration table: entry n pairs a delay count with a velocity derived from one timed move.
    ''' Entries 0 to 62 are filled, each doubling the count and halving the velocity of the one
    ''' before.
    ''' </summary>
    Public MD2DELAY(64) As Long
    Public MD2VELOCITY(64) As Double

    Public MD2POSITION(6), MD2TARGET(6), MD2SLOPE(6), MD2MINSPEED(6), MD2MAXSPEED(6), MD2BACKLASH(6), MD2HOMEOFFSET(6), MD2LIMITF(6), MD2LIMITR(6) As Single
    ''' <summary>
    ''' 0 makes the home search step the pattern pointer down (direction -1); any other value steps
    ''' it up.
    ''' </summary>
    Public MD2HOMEDIR(6) As Integer

    Public MD2MOTORNAME(6), MD2UNITNAME(6) As String

    ''' <summary>
    ''' Parallel port base address for each pair. 0 means the pair has no port, and MD2HOME then
    ''' uses the pair's serial controller if one is named.
    ''' </summary>
    Public MD2PORT12, MD2PORT34, MD2PORT56 As Integer
    ''' <summary>
    ''' md2calibrate sets this True only when its status is still O at the end; the port path of
    ''' MD2HOME returns C while it is False.
    ''' </summary>
    Public MD2CALIBRATED As Boolean
    Private MD2CALMODE As Boolean
    Private MD2SEQLOC(99), MD2SEQSTACK(99) As Integer
    Private MD2PTR, MD2OPENP, MD2CLOSEDP, MD2EQUAL, MD2VALIDCHAR, MD2LOOPCOUNT1, MD2LOOPCOUNT2, MD2LOOPCOUNT3, MD2LOOPCOUNT4, MD2LOOPCOUNT5, MD2LOOPCOUNT6, MD2LOOPCOUNT7, MD2LOOPCOUNT8, MD2LOOPCOUNT9, MD2SEQSTACKPOINTER As Integer
    Private MD2VALUE, MD2SUBSCRIPT As String
    Private MD2TIMETEMP As Single
    ''' <summary>
    ''' Eight-byte step pattern table, plus a per-motor pointer into it that is kept between calls,
    ''' so a motor resumes from the pattern it last held. MD2HOME records the direction of its last
    ''' back-off in MD2LASTDIR.
    ''' </summary>
    Private MD2STPPAT(7), MD2PATPTR(6), MD2LASTDIR(6) As Integer

    Public MD2C4COM12, MD2C4COM34, MD2C4COM56 As New IO.Ports.SerialPort

    ''' <summary>
    ''' Timer, the seconds since midnight, counted on past midnight for a wait that began at
    ''' MD2TIMESTART: once Timer has started again from 0, a day is added to it. The start must be
    ''' a Timer reading kept as a Double; rounded to a Single it can lie above a later Timer.
    ''' </summary>
    Public Function MD2TIMERFROM(ByVal MD2TIMESTART As Double) As Double
        Dim MD2NOW As Double = Microsoft.VisualBasic.Timer
        If MD2NOW < MD2TIMESTART Then MD2NOW = MD2NOW + 86400
        Return MD2NOW
    End Function

    ''' <summary>
    ''' Times 100-unit relative moves of motor 1, doubling the delay count each pass, then builds
    ''' the whole 63-entry table from one measured pass and saves it. Motor 1's settings are copied
    ''' to locals first and restored at the end.
    ''' </summary>
    Public Sub md2calibrate()
        If MD2CALFILE = "" Then MD2CALFILE = "MD2xp.cal"
        Dim MD2MOTIONTYPE, MD2FILE, MD2TIME As Integer
        Dim MD2START, MD2IDLE, MD2MOVEVEL, MD2MOVETIME As Single
        Dim MD2UNITS1, MD2UNITS2, MD2TIMER, MD2TIMER1, MD2TIMER2, MD2LASTTIMER, MD2DIFTIMER1, MD2DIFTIMER2, MD2DELAY1 As Long
        Dim MD2VELOCITY1 As Double
        Dim MD2MOTOR1 As Integer = MD2MOTOR
        Dim MD2MOVETYPE1 As String = MD2MOVETYPE
        Dim MD2SLOPE1, MD2BACKLASH1, MD2CHORDERROR1, MD2UNITS11, MD2LIMITF1, MD2LIMITR1, MD2TARGET1, MD2POSITION1, MD2MAXSPEED1 As Single
        MD2SLOPE1 = MD2SLOPE(1)
        MD2BACKLASH1 = MD2BACKLASH(1)
        MD2UNITS11 = MD2UNITS(1)
        MD2LIMITF1 = MD2LIMITF(1)
        MD2LIMITR1 = MD2LIMITR(1)
        MD2TARGET1 = MD2TARGET(1)
        MD2POSITION1 = MD2POSITION(1)
        MD2MAXSPEED1 = MD2MAXSPEED(1)
        MD2MOTOR = 1
        MD2MOVETYPE = "R"
        ' Zero slope and backlash, a unit factor of 1 and limits of ±2e9 hold only for the timing
        ' passes; the saved values come back after the file is written.
        MD2SLOPE(1) = 0
        MD2TARGET(1) = 100
        MD2BACKLASH(1) = 0
        MD2UNITS(1) = 1
        MD2LIMITF(1) = 2000000000
        MD2LIMITR(1) = -2000000000
        MD2CALMODE = True
        MD2STATUS = "O"
        Call MD2OFF()
        ' Pass n tries a count of 2^n, e.g. 1,048,576 for n = 20. The loop stops at the first pass
        ' whose move takes 4 seconds or more, as read through Long variables that round Timer to
        ' whole seconds.
        For MD2FILE = 0 To 62
            MD2POSITION(1) = 0
            MD2DELAY1 = 2 ^ MD2FILE
            MD2MAXSPEED(1) = MD2DELAY1
            MD2LASTTIMER = Microsoft.VisualBasic.Timer
            While (MD2LASTTIMER = Microsoft.VisualBasic.Timer)
            End While
            MD2LASTTIMER = Microsoft.VisualBasic.Timer
            MD2MOVE()
            MD2TIMER = Microsoft.VisualBasic.Timer
            If MD2TIMER <> MD2LASTTIMER Then
                ' Velocity is 100 over the elapsed whole seconds; a pass that ends within the same
                ' second keeps the previous value.
                MD2VELOCITY1 = MD2TARGET(1) / (MD2TIMER - MD2LASTTIMER)
            End If
            If (MD2TIMER - MD2LASTTIMER >= 4) Then
                Exit For
            End If
        Next
        ' The anchor entry is two passes back. With a stop at n = 20, velocity 100/4 = 25 becomes
        ' 100, and count 1,048,576 becomes 262,144 at index 18. If no pass reached 4 seconds, the
        ' For leaves n at 63, so the anchor is 61.
        MD2VELOCITY1 = MD2VELOCITY1 * 4
        MD2DELAY1 = MD2DELAY1 / 4
        MD2FILE = MD2FILE - 2
        ' MD2TIME, MD2TIMER and MD2TIMETEMP only stash the anchor's count, index and velocity, so
        ' the upward fill starts from the same point after the downward fill changes them.
        MD2TIME = MD2DELAY1
        MD2TIMER = MD2FILE
        MD2TIMETEMP = MD2VELOCITY1
        ' Downward fill from the anchor to index 0: each step halves the count and doubles the
        ' velocity, so in the example index 17 gets 131,072 and 200.
        Do
            MD2DELAY(MD2FILE) = MD2DELAY1
            MD2VELOCITY(MD2FILE) = MD2VELOCITY1
            If (MD2FILE = 0) Then
                Exit Do
            End If
            MD2FILE = MD2FILE - 1
            MD2DELAY1 = MD2DELAY1 / 2
            MD2VELOCITY1 = MD2VELOCITY1 * 2
        Loop
        MD2DELAY1 = MD2TIME
        MD2FILE = MD2TIMER
        MD2VELOCITY1 = MD2TIMETEMP
        ' Upward fill to index 62: each entry doubles the count and halves the velocity, giving
        ' 524,288 and 50 at index 19 in the example.
        Do
            If (MD2FILE = 62) Then
                Exit Do
            End If
            MD2FILE = MD2FILE + 1
            MD2DELAY1 = 2 * MD2DELAY1
            MD2VELOCITY1 = MD2VELOCITY1 / 2
            MD2DELAY(MD2FILE) = MD2DELAY1
            MD2VELOCITY(MD2FILE) = MD2VELOCITY1
        Loop
        ' A failed open or write sets status F, and Resume Next carries on to the restore. The
        ' settings are still put back, and MD2CALIBRATED ends False.
        On Error GoTo MD2FILEERROR
        MD2FILE = FreeFile()
        FileOpen(MD2FILE, MD2CALFILE, OpenMode.Output)
        For MD2TIME = 0 To 62
            ' One line per entry, written as count,velocity.
            Print(MD2FILE, MD2DELAY(MD2TIME) & "," & MD2VELOCITY(MD2TIME) & vbCrLf)
        Next
        FileClose(MD2FILE)
        On Error GoTo 0
        MD2CALMODE = False
        ' Calibrated only if nothing during the passes or the write changed the status from O.
        If MD2STATUS <> "O" Then MD2CALIBRATED = False Else MD2CALIBRATED = True
        MD2MOVETYPE = MD2MOVETYPE1
        MD2MOTOR = MD2MOTOR1
        MD2SLOPE(1) = MD2SLOPE1
        MD2BACKLASH(1) = MD2BACKLASH1
        MD2UNITS(1) = MD2UNITS11
        MD2LIMITF(1) = MD2LIMITF1
        MD2LIMITR(1) = MD2LIMITR1
        MD2TARGET(1) = MD2TARGET1
        MD2POSITION(1) = MD2POSITION1
        MD2MAXSPEED(1) = MD2MAXSPEED1
        Exit Sub

MD2FILEERROR:
        MD2STATUS = "F"
        Resume Next
    End Sub

    ''' <summary>
    ''' Moves a motor pair along an elliptic arc as a chain of MD2MOVE calls, one point every
    ''' MD2CIRCLECHORD degrees, then a last call at the exact end angle. Any failed check leaves
    ''' status B and moves nothing.
    ''' </summary>
    Public Sub MD2CIRCLE()
        MD2STATUS = "B"
        If MD2MOTOR <> 12 And MD2MOTOR <> 34 And MD2MOTOR <> 56 Then Exit Sub
        ' The arc must be nonzero and at most 360 degrees either way, the chord 1 to 180 and the
        ' start 0 to 360.
        If MD2CIRCLEARC = 0 Or Math.Abs(MD2CIRCLEARC) > 360 Then Exit Sub
        If MD2CIRCLECHORD <= 0 Or MD2CIRCLECHORD > 180 Then Exit Sub
        If MD2CIRCLESTART > 360 Or MD2CIRCLESTART < 0 Then Exit Sub
        MD2MOVETYPE = UCase(MD2MOVETYPE)
        If MD2MOVETYPE <> "A" And MD2MOVETYPE <> "R" Then Exit Sub
        MD2STATUS = "O"
        Dim MD2MOVETYPE1 As String
        Dim MD2MOTOR1, MD2MOTOR2, MD2HOLD1, MD2ANGLE, MD2END As Integer
        Dim MD2ANGLER, MD2CNTRX, MD2CNTRY, MD2SLOPE1, MD2SLOPE2, MD2MAXSPEED1, MD2MAXSPEED2 As Single
        If MD2MOTOR = 12 Then
            MD2MOTOR1 = 1
            MD2MOTOR2 = 2
        End If
        If MD2MOTOR = 34 Then
            MD2MOTOR1 = 3
            MD2MOTOR2 = 4
        End If
        If MD2MOTOR = 56 Then
            MD2MOTOR1 = 5
            MD2MOTOR2 = 6
        End If
        MD2MOVETYPE1 = MD2MOVETYPE
        MD2SLOPE1 = MD2SLOPE(MD2MOTOR1)
        MD2SLOPE2 = MD2SLOPE(MD2MOTOR2)
        MD2MAXSPEED1 = MD2MAXSPEED(MD2MOTOR1)
        MD2MAXSPEED2 = MD2MAXSPEED(MD2MOTOR2)
        MD2HOLD1 = MD2HOLD
        ' For R, the centre is an offset from the pair's current positions; for A, it is used as
        ' given. Either way, each point is then sent as an absolute target.
        If MD2MOVETYPE = "R" Then
            MD2CNTRX = MD2POSITION(MD2MOTOR1) + MD2CIRCLECENTERX
            MD2CNTRY = MD2POSITION(MD2MOTOR2) + MD2CIRCLECENTERY
        Else
            MD2CNTRX = MD2CIRCLECENTERX
            MD2CNTRY = MD2CIRCLECENTERY
        End If
        MD2MOVETYPE = "A"
        ' During the arc, each axis gets zero slope, its MD2MINSPEED as top speed, and MD2HOLD
        ' True. All of these, with the move type, are restored afterwards.
        MD2SLOPE(MD2MOTOR1) = 0
        MD2SLOPE(MD2MOTOR2) = 0
        MD2MAXSPEED(MD2MOTOR1) = MD2MINSPEED(MD2MOTOR1)
        MD2MAXSPEED(MD2MOTOR2) = MD2MINSPEED(MD2MOTOR2)
        MD2HOLD = True
        MD2END = MD2CIRCLESTART + MD2CIRCLEARC
        MD2ANGLE = MD2CIRCLESTART
        ' Example: start 0, arc 90, chord 40 visits 0, 40 and 80; 120 passes the end, so the final
        ' move goes to 90. Any status other than O from a move stops the walk and skips the final
        ' move.
        If MD2CIRCLEARC > 0 Then
            Do
                Call MD2CIRCLEDO(MD2ANGLER, MD2ANGLE, MD2MOTOR1, MD2MOTOR2, MD2CNTRX, MD2CNTRY)
                If MD2STATUS <> "O" Then Exit Do
                MD2ANGLE = MD2ANGLE + MD2CIRCLECHORD
                If MD2ANGLE >= MD2END Then Exit Do
            Loop
        Else
            ' Negative arcs walk down: start 90, arc -90, chord 45 gives 90 and 45, then 0 meets
            ' the end and the final move goes to 0.
            Do
                Call MD2CIRCLEDO(MD2ANGLER, MD2ANGLE, MD2MOTOR1, MD2MOTOR2, MD2CNTRX, MD2CNTRY)
                If MD2STATUS <> "O" Then Exit Do
                MD2ANGLE = MD2ANGLE - MD2CIRCLECHORD
                If MD2ANGLE <= MD2END Then Exit Do
            Loop
        End If
        If MD2STATUS = "O" Then
            MD2ANGLE = MD2END
            Call MD2CIRCLEDO(MD2ANGLER, MD2ANGLE, MD2MOTOR1, MD2MOTOR2, MD2CNTRX, MD2CNTRY)
        End If
        MD2MOVETYPE = MD2MOVETYPE1
        MD2SLOPE(MD2MOTOR1) = MD2SLOPE1
        MD2SLOPE(MD2MOTOR2) = MD2SLOPE2
        MD2MAXSPEED(MD2MOTOR1) = MD2MAXSPEED1
        MD2MAXSPEED(MD2MOTOR2) = MD2MAXSPEED2
        MD2HOLD = MD2HOLD1
        ' With hold off, &HFF is written to the pair's parallel port, when it has one, after the
        ' settings are restored.
        If Not MD2HOLD Then
            If MD2MOTOR = 12 And MD2PORT12 <> 0 Then Out(MD2PORT12, &HFF)
            If MD2MOTOR = 34 And MD2PORT34 <> 0 Then Out(MD2PORT34, &HFF)
            If MD2MOTOR = 56 And MD2PORT56 <> 0 Then Out(MD2PORT56, &HFF)
        End If
    End Sub

    ''' <summary>
    ''' Puts one point of the ellipse into the pair's targets, X by cosine and Y by sine, and moves
    ''' there; the radian angle is passed back through MD2ANGLER. Example: radii 10 and 5, centre
    ''' (2, 3) and angle 90 give targets of about 2 and 8.
    ''' </summary>
    Public Sub MD2CIRCLEDO(ByRef MD2ANGLER As Single, ByRef MD2ANGLE As Integer, ByRef MD2MOTOR1 As Integer, ByRef MD2MOTOR2 As Integer, ByRef MD2CNTRX As Single, ByRef MD2CNTRY As Single)
        ' Turns the whole-degree angle into radians for Math.Cos and Math.Sin.
        MD2ANGLER = MD2ANGLE * 0.017453333333333335
        MD2TARGET(MD2MOTOR1) = MD2CIRCLERADIUSX * Math.Cos(MD2ANGLER) + MD2CNTRX
        MD2TARGET(MD2MOTOR2) = MD2CIRCLERADIUSY * Math.Sin(MD2ANGLER) + MD2CNTRY
        Call MD2MOVE()
    End Sub

    ''' <summary>
    ''' Moves a motor pair to one cell of a regular grid, always as an absolute move, and then
    ''' restores the caller's move type; a motor other than 12, 34 or 56 leaves status B.
    ''' </summary>
    Public Sub MD2GRID()
        MD2STATUS = "B"
        If MD2MOTOR <> 12 And MD2MOTOR <> 34 And MD2MOTOR <> 56 Then Exit Sub
        MD2STATUS = "O"
        Dim MD2MOVETYPE1 As String
        Dim MD2MOTOR1, MD2MOTOR2 As Integer
        If MD2MOTOR = 12 Then
            MD2MOTOR1 = 1
            MD2MOTOR2 = 2
        End If
        If MD2MOTOR = 34 Then
            MD2MOTOR1 = 3
            MD2MOTOR2 = 4
        End If
        If MD2MOTOR = 56 Then
            MD2MOTOR1 = 5
            MD2MOTOR2 = 6
        End If
        ' Cell n sits n-1 spacings from the origin: origin 5, spacing 2.5 and cell 3 give 5 + 2 ×
        ' 2.5 = 10.
        MD2TARGET(MD2MOTOR1) = MD2GRIDBEGINX + (MD2GRIDTARGETX - 1) * MD2GRIDSPACEX
        MD2TARGET(MD2MOTOR2) = MD2GRIDBEGINY + (MD2GRIDTARGETY - 1) * MD2GRIDSPACEY
        MD2MOVETYPE1 = MD2MOVETYPE
        MD2MOVETYPE = "A"
        MD2MOVE()
        MD2MOVETYPE = MD2MOVETYPE1
    End Sub

    ''' <summary>
    ''' Homes one motor, 1-6. If the pair has a parallel port, it steps the motor until the sense
    ''' bit changes, backs off and moves the home offset; otherwise a named serial controller is
    ''' told to home and the routine waits for its reply. The position is zeroed only when the
    ''' status is still O at the end.
    ''' </summary>
    Public Sub MD2HOME()

        Dim TEMPPORT As Integer
        Dim MD2MASK, MD2KEEP, MD2SENSE, MD2BYTE, MD2DIR As Integer
        Dim MD2FILE, MD2DELAY1, MD2MOVES, MD2MOVES1 As Long
        Dim MD2STEPPATTERNPRCNT As Single
        Dim KEY2 As String
        MD2STATUS = "E"
        ' E is left if the motor's pair is disabled; B then stays for any motor outside 1-6.
        If (MD2MOTOR = 1 Or MD2MOTOR = 2) And Not MD2ENABLED12 Then Exit Sub
        If (MD2MOTOR = 3 Or MD2MOTOR = 4) And Not MD2ENABLED34 Then Exit Sub
        If (MD2MOTOR = 5 Or MD2MOTOR = 6) And Not MD2ENABLED56 Then Exit Sub
        MD2STATUS = "B"
        If MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 3 Then
            MD2STATUS = "O"
        End If
        If MD2MOTOR = 4 Or MD2MOTOR = 5 Or MD2MOTOR = 6 Then
            MD2STATUS = "O"
        End If
        If MD2STATUS <> "O" Then Exit Sub
        If MD2MOTOR = 1 Or MD2MOTOR = 2 Then
            ' A set parallel port takes priority over the serial controller.
            If MD2PORT12 <> 0 Then GoTo MD2ADC
            If MD2C4PORT12 <> "" Then
                Try
                    If MD2C4CONNECTOR12 = "a" Then
                        ' Command is !, the controller ID, h and an axis number, ended by CR. +
                        ' binds tighter than &, so the sum is made before joining: connector a
                        ' gives axis 1 or 2, any other connector gives 3 or 4.
                        MD2C4COM12.Write("!" & MD2C4ID12 & "h" & MD2MOTOR & vbCr)
                    Else
                        MD2C4COM12.Write("!" & MD2C4ID12 & "h" & MD2MOTOR + 2 & vbCr)
                    End If

                    ' Waits for the controller's "o". &H8000 means Ctrl is held
                    ' now. Ctrl sends "a" and leaves with status K without zeroing the position.
                    Do
                        If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                            MD2STATUS = "K"
                            MD2C4COM12.Write("a")
                            Exit Sub
                        End If
                        If MD2C4COM12.BytesToRead > 0 Then
                            KEY2 = Chr(MD2C4COM12.ReadByte())
                            If KEY2 = "o" Then
                                Exit Do
                            End If
                        End If
                    Loop
                    MD2STATUS = "O"
                Catch ex As Exception
                    ' A serial error during the write or the read gives P; the direction is still
                    ' recorded below, but the position is kept.
                    MD2STATUS = "P"
                End Try
                ' MD2LASTDIR is set opposite to the search's step sign: HOMEDIR 0 gives 1.
                If MD2HOMEDIR(MD2MOTOR) = 0 Then
                    MD2LASTDIR(MD2MOTOR) = 1
                Else
                    MD2LASTDIR(MD2MOTOR) = -1
                End If
                If MD2STATUS = "O" Then MD2POSITION(MD2MOTOR) = 0
                Exit Sub
            End If
        End If
        If MD2MOTOR = 3 Or MD2MOTOR = 4 Then
            If MD2PORT34 <> 0 Then GoTo MD2ADC
            If MD2C4PORT34 <> "" Then
                Try
                    If MD2C4CONNECTOR34 = "a" Then
                        ' Motors 3 and 4 map to axis 1 or 2 on connector a and to 3 or 4
                        ' otherwise, the same scheme as the first pair.
                        MD2C4COM34.Write("!" & MD2C4ID34 & "h" & MD2MOTOR - 2 & vbCr)
                    Else
                        MD2C4COM34.Write("!" & MD2C4ID34 & "h" & MD2MOTOR & vbCr)
                    End If

                    Do
                        If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                            MD2STATUS = "K"
                            MD2C4COM34.Write("a")
                            Exit Sub
                        End If
                        If MD2C4COM34.BytesToRead > 0 Then
                            KEY2 = Chr(MD2C4COM34.ReadByte())
                            If KEY2 = "o" Then
                                Exit Do
                            End If
                        End If
                    Loop
                    MD2STATUS = "O"
                Catch ex As Exception
                    MD2STATUS = "P"
                End Try
                If MD2HOMEDIR(MD2MOTOR) = 0 Then
                    MD2LASTDIR(MD2MOTOR) = 1
                Else
                    MD2LASTDIR(MD2MOTOR) = -1
                End If
                If MD2STATUS = "O" Then MD2POSITION(MD2MOTOR) = 0
                Exit Sub
            End If
        End If
        If MD2MOTOR = 5 Or MD2MOTOR = 6 Then
            If MD2PORT56 <> 0 Then GoTo MD2ADC
            If MD2C4PORT56 <> "" Then
                Try
                    If MD2C4CONNECTOR56 = "a" Then
                        ' Motors 5 and 6 likewise map to axes 1-2 on connector a and 3-4
                        ' otherwise.
                        MD2C4COM56.Write("!" & MD2C4ID56 & "h" & MD2MOTOR - 4 & vbCr)
                    Else
                        MD2C4COM56.Write("!" & MD2C4ID56 & "h" & MD2MOTOR - 2 & vbCr)
                    End If

                    Do
                        If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                            MD2STATUS = "K"
                            MD2C4COM56.Write("a")
                            Exit Sub
                        End If
                        If MD2C4COM56.BytesToRead > 0 Then
                            KEY2 = Chr(MD2C4COM56.ReadByte())
                            If KEY2 = "o" Then
                                Exit Do
                            End If
                        End If
                    Loop
                    MD2STATUS = "O"
                Catch ex As Exception
                    MD2STATUS = "P"
                End Try
                If MD2HOMEDIR(MD2MOTOR) = 0 Then
                    MD2LASTDIR(MD2MOTOR) = 1
                Else
                    MD2LASTDIR(MD2MOTOR) = -1
                End If
                If MD2STATUS = "O" Then MD2POSITION(MD2MOTOR) = 0
                Exit Sub
            End If
        End If
        ' Neither a parallel port nor a serial controller is set for this pair.
        MD2STATUS = "B"
        Exit Sub
MD2ADC:
        MD2STATUS = "P"
        If (MD2MOTOR = 1 Or MD2MOTOR = 2) And MD2PORT12 = 0 Then
            Exit Sub
        End If
        If (MD2MOTOR = 3 Or MD2MOTOR = 4) And MD2PORT34 = 0 Then
            Exit Sub
        End If
        If (MD2MOTOR = 5 Or MD2MOTOR = 6) And MD2PORT56 = 0 Then
            Exit Sub
        End If
        ' The port path needs the velocity table for its delay, so it will not run while
        ' MD2CALIBRATED is False.
        If MD2CALIBRATED = False Then
            MD2STATUS = "C"
            Exit Sub
        End If
        MD2STEPTYPE = UCase(MD2STEPTYPE)
        If MD2STEPTYPE <> "H" And MD2STEPTYPE <> "D" And MD2STEPTYPE <> "S" Then
            MD2STATUS = "B"
            Exit Sub
        End If
        MD2STATUS = "O"
        ' Each table has eight entries, so one three-bit pointer serves all step types; the S and
        ' D tables repeat their first four bytes.
        Select Case MD2STEPTYPE
            Case "H"
                'half step
                MD2STPPAT(0) = &H66
                MD2STPPAT(1) = &H77
                MD2STPPAT(2) = &H33
                MD2STPPAT(3) = &HBB
                MD2STPPAT(4) = &H99
                MD2STPPAT(5) = &HDD
                MD2STPPAT(6) = &HCC
                MD2STPPAT(7) = &HEE
            Case "S"
                'single step
                MD2STPPAT(0) = &H77
                MD2STPPAT(1) = &HBB
                MD2STPPAT(2) = &HDD
                MD2STPPAT(3) = &HEE
                MD2STPPAT(4) = &H77
                MD2STPPAT(5) = &HBB
                MD2STPPAT(6) = &HDD
                MD2STPPAT(7) = &HEE
            Case "D"
                'double step
                MD2STPPAT(0) = &H66
                MD2STPPAT(1) = &H33
                MD2STPPAT(2) = &H99
                MD2STPPAT(3) = &HCC
                MD2STPPAT(4) = &H66
                MD2STPPAT(5) = &H33
                MD2STPPAT(6) = &H99
                MD2STPPAT(7) = &HCC
        End Select
        If (MD2MOTOR = 1 Or MD2MOTOR = 2) Then
            TEMPPORT = MD2PORT12
        End If
        If (MD2MOTOR = 3 Or MD2MOTOR = 4) Then
            TEMPPORT = MD2PORT34
        End If
        If (MD2MOTOR = 5 Or MD2MOTOR = 6) Then
            TEMPPORT = MD2PORT56
        End If
        ' Odd motors write the low nibble and keep the high one from the port's current value;
        ' even motors do the reverse. Each motor also has its own sense bit, read at base+1.
        If MD2MOTOR = 1 Or MD2MOTOR = 3 Or MD2MOTOR = 5 Then
            MD2MASK = &HF
            MD2KEEP = &HF0
            MD2SENSE = &H20
        Else
            MD2MASK = &HF0
            MD2KEEP = &HF
            MD2SENSE = &H10
        End If
        ' Finds the first entry whose velocity is at or below the motor's minimum speed times its
        ' unit factor, then interpolates the delay count between that entry and the one before.
        For MD2FILE = 1 To 64
            If MD2MINSPEED(MD2MOTOR) * MD2UNITS(MD2MOTOR) >= MD2VELOCITY(MD2FILE) Then Exit For
        Next
        ' Example: velocities 800 and 400 at entries 4 and 5, counts 16 and 32, and speed 600 give
        ' a fraction of (600-800)/(400-800) = 0.5 and a count of Int(16 × 0.5 + 16 + 0.5) = 24.
        MD2STEPPATTERNPRCNT = CSng((MD2MINSPEED(MD2MOTOR) * MD2UNITS(MD2MOTOR) - MD2VELOCITY(MD2FILE - 1)) / (MD2VELOCITY(MD2FILE) - MD2VELOCITY(MD2FILE - 1)))
        MD2DELAY1 = Int((MD2DELAY(MD2FILE) - MD2DELAY(MD2FILE - 1)) * MD2STEPPATTERNPRCNT + MD2DELAY(MD2FILE - 1) + 0.5)
        ' HOMEDIR 0 steps the pattern pointer down during the search; the back-off and the offset
        ' then step the other way.
        If MD2HOMEDIR(MD2MOTOR) = 0 Then
            MD2DIR = -1
        Else
            MD2DIR = 1
        End If
        If GetAsyncKeyState(Keys.ControlKey) <> 0 Then
        End If
        ' Searches while the sense bit reads set, one pattern step per pass; a held Ctrl ends the
        ' search with status K.
        Do While (Inp(TEMPPORT + 1) And MD2SENSE) <> 0
            If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                MD2STATUS = "K"
                Exit Do
            End If
            ' And 7 wraps the pointer: stepping down from 0 gives -1 And 7 = 7.
            MD2PATPTR(MD2MOTOR) = (MD2PATPTR(MD2MOTOR) + MD2DIR) And 7
            MD2BYTE = MD2STPPAT(MD2PATPTR(MD2MOTOR)) And MD2MASK
            ' Only this motor's nibble changes; the other motor's nibble is read back from the
            ' port and kept.
            MD2BYTE = MD2BYTE Or (Inp(TEMPPORT) And MD2KEEP)
            Out(TEMPPORT, MD2BYTE)
            ' The empty count is the delay that the calibration table relates to a velocity.
            For MD2MOVES = 1 To MD2DELAY1
            Next
        Loop
        ' Backs off the opposite way until the sense bit is set again. After a Ctrl abort
        ' (status K) neither this nor the offset runs, and the position is not zeroed.
        Do While (Inp(TEMPPORT + 1) And MD2SENSE) = 0 And MD2STATUS <> "K"
            If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                MD2STATUS = "K"
                Exit Do
            End If
            MD2PATPTR(MD2MOTOR) = (MD2PATPTR(MD2MOTOR) - MD2DIR) And 7
            MD2BYTE = MD2STPPAT(MD2PATPTR(MD2MOTOR)) And MD2MASK
            MD2BYTE = MD2BYTE Or (Inp(TEMPPORT) And MD2KEEP)
            Out(TEMPPORT, MD2BYTE)
            For MD2MOVES = 1 To MD2DELAY1
            Next
        Loop
        ' The offset becomes whole steps, with Int rounding down: 1.5 units at a factor of 200
        ' gives 300 steps in the back-off direction.
        MD2MOVES = Int(MD2HOMEOFFSET(MD2MOTOR) * MD2UNITS(MD2MOTOR))
        Do While MD2MOVES <> 0 And MD2STATUS <> "K"
            If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                MD2STATUS = "K"
                Exit Do
            End If
            MD2PATPTR(MD2MOTOR) = (MD2PATPTR(MD2MOTOR) - MD2DIR) And 7
            MD2BYTE = MD2STPPAT(MD2PATPTR(MD2MOTOR)) And MD2MASK
            MD2BYTE = MD2BYTE Or (Inp(TEMPPORT) And MD2KEEP)
            Out(TEMPPORT, MD2BYTE)
            For MD2MOVES1 = 1 To MD2DELAY1
            Next
            MD2MOVES = MD2MOVES - 1
        Loop
        ' The direction is recorded even after a Ctrl stop; only the zeroing depends on status O.
        If MD2HOMEDIR(MD2MOTOR) = 0 Then
            MD2LASTDIR(MD2MOTOR) = 1
        Else
            MD2LASTDIR(MD2MOTOR) = -1
        End If
        If MD2STATUS = "O" Then MD2POSITION(MD2MOTOR) = 0
        ' With hold off, the whole byte is set to &HFF, which also rewrites the other motor's
        ' nibble on this port.
        If Not MD2HOLD Then
            Out(TEMPPORT, &HFF)
        End If
    End Sub

End Module
