' Moves one motor, or a pair of motors together, by a relative or absolute distance, and updates
' the shared module state (MD2POSITION, MD2LASTDIR, MD2PATPTR, MD2STATUS) as it goes. When
' calibration mode is off and the pair has a serial port name, the move is sent as a text command
' over that serial port and the routine waits for the board's reply. Otherwise it steps the motors
' itself by writing pattern bytes to a numeric port. Both paths check status, convert distances to
' whole steps with backlash added on a direction change, and put the longer move on the driving
' motor.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Management
Partial Module ModuleMD2
    '*****************************************************************
    '*****************************************************************
    '***                  MOTOR DRIVER 2 STEP MODULE               ***
    '*****************************************************************
    '*****************************************************************

    '*****************************************************************
    '*****************************************************************
    '***                  MOVE MOTORS                              ***
    '*****************************************************************
    '*****************************************************************

    Public Sub MD2MOVE()
        ' a and b hold the step counts of the driving and second motor, m and n their directions
        ' (+1 or -1), and x and y their motor numbers, with y = 0 meaning no second motor.
        Dim a, b, c As Long
        Dim m, n, v, w, x, y, port, outbyte, z, i, q, r As Integer
        Dim s As String
        Dim adouble, bdouble, err As Long
        Dim gg As Single
        Dim FREQ, FREQMIN, FREQMAX, RAMP As Long
        Dim BASEACCEL, BASEADX2, ACCELRATE, ACCELRATEX2, ACCELJERK, ACCELERR As Long
        Dim d As Long
        Dim c4 As Boolean
        ' c4 selects the serial-command path. It is cleared in calibration mode or when the serial
        ' port name for the motor's pair is empty, which leaves the stepping path below.
        c4 = Not MD2CALMODE
        If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And MD2C4PORT12 = "" Then c4 = False
        If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And MD2C4PORT34 = "" Then c4 = False
        If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And MD2C4PORT56 = "" Then c4 = False
        If c4 Then
            ' Status starts as "B" and becomes "O" only for the nine accepted motor numbers
            ' (single motors 1 to 6 and pairs 12, 34, 56). Each later check that returns leaves
            ' its own letter behind.
            MD2STATUS = "B"
            If MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 3 Then MD2STATUS = "O"
            If MD2MOTOR = 4 Or MD2MOTOR = 5 Or MD2MOTOR = 6 Then MD2STATUS = "O"
            If MD2MOTOR = 12 Or MD2MOTOR = 34 Or MD2MOTOR = 56 Then MD2STATUS = "O"
            If MD2STATUS <> "O" Then Return
            MD2STATUS = "E"
            If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And Not MD2ENABLED12 Then Return
            If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And Not MD2ENABLED34 Then Return
            If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And Not MD2ENABLED56 Then Return
            MD2MOVETYPE = UCase(MD2MOVETYPE)
            MD2STATUS = "B"
            If MD2MOVETYPE <> "A" And MD2MOVETYPE <> "R" Then Return
            ' Pair numbers split into two motor indices. A single motor uses index 0 for y, and
            ' slot 0's target, position and units are reset below so its step count comes out as
            ' zero.
            If MD2MOTOR = 1 Then x = 1 : y = 0
            If MD2MOTOR = 2 Then x = 2 : y = 0
            If MD2MOTOR = 12 Then x = 1 : y = 2
            If MD2MOTOR = 3 Then x = 3 : y = 0
            If MD2MOTOR = 4 Then x = 4 : y = 0
            If MD2MOTOR = 34 Then x = 3 : y = 4
            If MD2MOTOR = 5 Then x = 5 : y = 0
            If MD2MOTOR = 6 Then x = 6 : y = 0
            If MD2MOTOR = 56 Then x = 5 : y = 6
            MD2TARGET(0) = 0
            MD2POSITION(0) = 0
            MD2UNITS(0) = 1
            ' In a relative move MD2TARGET is a distance, so the limits are checked against
            ' position plus distance. The count is rounded to whole steps, and the position
            ' advances by exactly those steps, then is snapped to the step grid. Example with 200
            ' units: a distance of 0.0123 gives Int(2.46 + 0.5) = 2 steps, so the position grows
            ' by 0.01.
            If MD2MOVETYPE = "R" Then
                If MD2TARGET(x) + MD2POSITION(x) > MD2LIMITF(x) Then MD2STATUS = "L"
                If MD2TARGET(x) + MD2POSITION(x) < MD2LIMITR(x) Then MD2STATUS = "L"
                If MD2TARGET(y) + MD2POSITION(y) > MD2LIMITF(y) Then MD2STATUS = "L"
                If MD2TARGET(y) + MD2POSITION(y) < MD2LIMITR(y) Then MD2STATUS = "L"
                If MD2STATUS = "L" Then Return
                a = Int(MD2TARGET(x) * MD2UNITS(x) + 0.5)
                b = Int(MD2TARGET(y) * MD2UNITS(y) + 0.5)
                If a < 0 Then m = -1 Else m = 1
                If b < 0 Then n = -1 Else n = 1
                a = Math.Abs(a)
                b = Math.Abs(b)
                MD2POSITION(x) = MD2POSITION(x) + (a * (1 / MD2UNITS(x)) * m)
                MD2POSITION(x) = Int(MD2POSITION(x) * MD2UNITS(x) + 0.5)
                MD2POSITION(x) = MD2POSITION(x) / MD2UNITS(x)
                MD2POSITION(y) = MD2POSITION(y) + (b * (1 / MD2UNITS(y)) * n)
                MD2POSITION(y) = Int(MD2POSITION(y) * MD2UNITS(y) + 0.5)
                MD2POSITION(y) = MD2POSITION(y) / MD2UNITS(y)
            End If
            ' In an absolute move the target itself is checked against the forward and reverse
            ' limits. The step count is the rounded difference from the current position, and the
            ' stored position becomes the target snapped to the step grid.
            If MD2MOVETYPE = "A" Then
                If MD2TARGET(x) > MD2LIMITF(x) Then MD2STATUS = "L"
                If MD2TARGET(x) < MD2LIMITR(x) Then MD2STATUS = "L"
                If MD2TARGET(y) > MD2LIMITF(y) Then MD2STATUS = "L"
                If MD2TARGET(y) < MD2LIMITR(y) Then MD2STATUS = "L"
                If MD2STATUS = "L" Then Return
                a = Int((MD2TARGET(x) - MD2POSITION(x)) * MD2UNITS(x) + 0.5)
                b = Int((MD2TARGET(y) - MD2POSITION(y)) * MD2UNITS(y) + 0.5)
                If a < 0 Then m = -1 Else m = 1
                If b < 0 Then n = -1 Else n = 1
                a = Math.Abs(a)
                b = Math.Abs(b)
                MD2POSITION(x) = MD2TARGET(x)
                MD2POSITION(x) = Int(MD2POSITION(x) * MD2UNITS(x) + 0.5)
                MD2POSITION(x) = MD2POSITION(x) / MD2UNITS(x)
                MD2POSITION(y) = MD2TARGET(y)
                MD2POSITION(y) = Int(MD2POSITION(y) * MD2UNITS(y) + 0.5)
                MD2POSITION(y) = MD2POSITION(y) / MD2UNITS(y)
            End If
            ' A change from the last direction adds the backlash distance, rounded to steps, to
            ' the count. This runs before the swap below, so x and y still name the original
            ' motors.
            If m <> MD2LASTDIR(x) Then
                a = a + Int(MD2BACKLASH(x) * MD2UNITS(x) + 0.5)
                MD2LASTDIR(x) = m
            End If
            If n <> MD2LASTDIR(y) Then
                b = b + Int(MD2BACKLASH(y) * MD2UNITS(y) + 0.5)
                MD2LASTDIR(y) = n
            End If
            ' The larger count is made the first motor by swapping counts, motor numbers and
            ' directions together, so afterwards a is never less than b.
            If a < b Then
                c = a
                a = b
                b = c
                c = x
                x = y
                y = c
                c = m
                m = n
                n = c
            End If
            ' A connector setting of "a" maps the pair's odd motor to channel 1 and its even motor
            ' to 2; any other value maps them to 3 and 4. On each line the Else belongs to the
            ' inner If.
            If x = 1 Then If MD2C4CONNECTOR12 = "a" Then v = 1 Else v = 3
            If x = 2 Then If MD2C4CONNECTOR12 = "a" Then v = 2 Else v = 4
            If y = 1 Then If MD2C4CONNECTOR12 = "a" Then w = 1 Else w = 3
            If y = 2 Then If MD2C4CONNECTOR12 = "a" Then w = 2 Else w = 4
            If x = 3 Then If MD2C4CONNECTOR34 = "a" Then v = 1 Else v = 3
            If x = 4 Then If MD2C4CONNECTOR34 = "a" Then v = 2 Else v = 4
            If y = 3 Then If MD2C4CONNECTOR34 = "a" Then w = 1 Else w = 3
            If y = 4 Then If MD2C4CONNECTOR34 = "a" Then w = 2 Else w = 4
            If x = 5 Then If MD2C4CONNECTOR56 = "a" Then v = 1 Else v = 3
            If x = 6 Then If MD2C4CONNECTOR56 = "a" Then v = 2 Else v = 4
            If y = 5 Then If MD2C4CONNECTOR56 = "a" Then w = 1 Else w = 3
            If y = 6 Then If MD2C4CONNECTOR56 = "a" Then w = 2 Else w = 4
            Try
                ' Builds "!", the board ID, then "m", channel, "f" or "r" and the step count for
                ' the first motor. The same group follows for a second motor, and "n" plus a
                ' carriage return ends the command.
                s = "!"
                If x = 1 Or x = 2 Then s += MD2C4ID12
                If x = 3 Or x = 4 Then s += MD2C4ID34
                If x = 5 Or x = 6 Then s += MD2C4ID56
                s += "m" & v
                If m = 1 Then s += "f" Else s += "r"
                s += a.ToString
                If y > 0 Then
                    s += "m" & w
                    If n = 1 Then s += "f" Else s += "r"
                    s += b.ToString
                End If
                s += "n" & vbCr
                ' The command goes to the pair's serial port, and ReadTo waits for an "a". Replies
                ' are then polled until one contains "o", which leaves the loop so the status
                ' becomes "O", or "l", which returns with "L".
                If x = 1 Or x = 2 Then
                    MD2C4COM12.Write(s)
                    MD2C4COM12.ReadTo("a")
                    Do
                        ' The high bit of GetAsyncKeyState means Ctrl is down now. The "a"
                        ' command is sent to the board before returning.
                        If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                            MD2STATUS = "K"
                            MD2C4COM12.Write("!" & MD2C4ID12 & "a" & vbCr)
                            Return
                        End If
                        If MD2C4COM12.BytesToRead Then
                            s = MD2C4COM12.ReadExisting
                            If s.Contains("o") Then Exit Do
                            If s.Contains("l") Then
                                MD2STATUS = "L"
                                Return
                            End If
                        End If
                    Loop
                End If
                ' Same exchange as above, using the 3/4 pair's port and ID.
                If x = 3 Or x = 4 Then
                    MD2C4COM34.Write(s)
                    MD2C4COM34.ReadTo("a")
                    Do
                        If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                            MD2STATUS = "K"
                            MD2C4COM34.Write("!" & MD2C4ID34 & "a" & vbCr)
                            Return
                        End If
                        If MD2C4COM34.BytesToRead Then
                            s = MD2C4COM34.ReadExisting
                            If s.Contains("o") Then Exit Do
                            If s.Contains("l") Then
                                MD2STATUS = "L"
                                Return
                            End If
                        End If
                    Loop
                End If
                If x = 5 Or x = 6 Then
                    MD2C4COM56.Write(s)
                    MD2C4COM56.ReadTo("a")
                    Do
                        If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then
                            MD2STATUS = "K"
                            MD2C4COM56.Write("!" & MD2C4ID56 & "a" & vbCr)
                            Return
                        End If
                        If MD2C4COM56.BytesToRead Then
                            s = MD2C4COM56.ReadExisting
                            If s.Contains("o") Then Exit Do
                            If s.Contains("l") Then
                                MD2STATUS = "L"
                                Return
                            End If
                        End If
                    Loop
                End If
                MD2STATUS = "O"
            Catch ex As Exception
                ' Any exception raised while talking to the port leaves status "P" in place of
                ' "O".
                MD2STATUS = "P"
            End Try
            Return
        End If
        ' Outside calibration mode, the stepping path needs a nonzero port number for the pair
        ' ("P"), the calibrated flag ("C") and the pair's enable flag ("E"). Calibration mode
        ' skips all three checks.
        If Not MD2CALMODE Then
            MD2STATUS = "P"
            If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And MD2PORT12 = 0 Then Return
            If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And MD2PORT34 = 0 Then Return
            If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And MD2PORT56 = 0 Then Return
            If Not MD2CALIBRATED Then
                MD2STATUS = "C"
                Return
            End If
            MD2STATUS = "E"
            If (MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12) And Not MD2ENABLED12 Then Return
            If (MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34) And Not MD2ENABLED34 Then Return
            If (MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56) And Not MD2ENABLED56 Then Return
        End If
        MD2STATUS = "B"
        If MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 3 Then MD2STATUS = "O"
        If MD2MOTOR = 4 Or MD2MOTOR = 5 Or MD2MOTOR = 6 Then MD2STATUS = "O"
        If MD2MOTOR = 12 Or MD2MOTOR = 34 Or MD2MOTOR = 56 Then MD2STATUS = "O"
        If MD2STATUS <> "O" Then Return
        ' Step type and move type are upper-cased in place, so the shared variables keep the
        ' normalised letter. Anything other than H, D or S, or A or R, returns with "B".
        MD2STEPTYPE = UCase(MD2STEPTYPE)
        If MD2STEPTYPE <> "H" And MD2STEPTYPE <> "D" And MD2STEPTYPE <> "S" Then
            MD2STATUS = "B"
            Return
        End If
        MD2MOVETYPE = UCase(MD2MOVETYPE)
        If MD2MOVETYPE <> "A" And MD2MOVETYPE <> "R" Then
            MD2STATUS = "B"
            Return
        End If
        ' Each motor number picks the numeric port shared by its pair.
        Select Case MD2MOTOR
            Case 1
                port = MD2PORT12
                x = 1 : y = 0
            Case 2
                port = MD2PORT12
                x = 2 : y = 0
            Case 12
                port = MD2PORT12
                x = 1 : y = 2
            Case 3
                port = MD2PORT34
                x = 3 : y = 0
            Case 4
                port = MD2PORT34
                x = 4 : y = 0
            Case 34
                port = MD2PORT34
                x = 3 : y = 4
            Case 5
                port = MD2PORT56
                x = 5 : y = 0
            Case 6
                port = MD2PORT56
                x = 6 : y = 0
            Case 56
                port = MD2PORT56
                x = 5 : y = 6
        End Select
        ' Fills the eight-entry pattern table for the chosen step type. The stepping loop cycles
        ' through it with a pointer masked to 0..7.
        Select Case MD2STEPTYPE
            Case "H"
                MD2STPPAT(0) = 102
                MD2STPPAT(1) = 119
                MD2STPPAT(2) = 51
                MD2STPPAT(3) = 187
                MD2STPPAT(4) = 153
                MD2STPPAT(5) = 221
                MD2STPPAT(6) = 204
                MD2STPPAT(7) = 238
            Case "S"
                MD2STPPAT(0) = 119
                MD2STPPAT(1) = 187
                MD2STPPAT(2) = 221
                MD2STPPAT(3) = 238
                MD2STPPAT(4) = 119
                MD2STPPAT(5) = 187
                MD2STPPAT(6) = 221
                MD2STPPAT(7) = 238
            Case "D"
                MD2STPPAT(0) = 102
                MD2STPPAT(1) = 51
                MD2STPPAT(2) = 153
                MD2STPPAT(3) = 204
                MD2STPPAT(4) = 102
                MD2STPPAT(5) = 51
                MD2STPPAT(6) = 153
                MD2STPPAT(7) = 204
        End Select
        MD2TARGET(0) = 0
        MD2POSITION(0) = 0
        MD2UNITS(0) = 1
        ' Same distance, limit and position arithmetic as in the serial path above.
        If MD2MOVETYPE = "R" Then
            If MD2TARGET(x) + MD2POSITION(x) > MD2LIMITF(x) Then MD2STATUS = "L"
            If MD2TARGET(x) + MD2POSITION(x) < MD2LIMITR(x) Then MD2STATUS = "L"
            If MD2TARGET(y) + MD2POSITION(y) > MD2LIMITF(y) Then MD2STATUS = "L"
            If MD2TARGET(y) + MD2POSITION(y) < MD2LIMITR(y) Then MD2STATUS = "L"
            If MD2STATUS = "L" Then Return
            a = Int(MD2TARGET(x) * MD2UNITS(x) + 0.5)
            b = Int(MD2TARGET(y) * MD2UNITS(y) + 0.5)
            If a < 0 Then m = -1 Else m = 1
            If b < 0 Then n = -1 Else n = 1
            a = Math.Abs(a)
            b = Math.Abs(b)
            MD2POSITION(x) = MD2POSITION(x) + (a * (1 / MD2UNITS(x)) * m)
            MD2POSITION(x) = Int(MD2POSITION(x) * MD2UNITS(x) + 0.5)
            MD2POSITION(x) = MD2POSITION(x) / MD2UNITS(x)
            MD2POSITION(y) = MD2POSITION(y) + (b * (1 / MD2UNITS(y)) * n)
            MD2POSITION(y) = Int(MD2POSITION(y) * MD2UNITS(y) + 0.5)
            MD2POSITION(y) = MD2POSITION(y) / MD2UNITS(y)
        End If
        If MD2MOVETYPE = "A" Then
            If MD2TARGET(x) > MD2LIMITF(x) Then MD2STATUS = "L"
            If MD2TARGET(x) < MD2LIMITR(x) Then MD2STATUS = "L"
            If MD2TARGET(y) > MD2LIMITF(y) Then MD2STATUS = "L"
            If MD2TARGET(y) < MD2LIMITR(y) Then MD2STATUS = "L"
            If MD2STATUS = "L" Then Return
            a = Int((MD2TARGET(x) - MD2POSITION(x)) * MD2UNITS(x) + 0.5)
            b = Int((MD2TARGET(y) - MD2POSITION(y)) * MD2UNITS(y) + 0.5)
            If a < 0 Then m = -1 Else m = 1
            If b < 0 Then n = -1 Else n = 1
            a = Math.Abs(a)
            b = Math.Abs(b)
            MD2POSITION(x) = MD2TARGET(x)
            MD2POSITION(x) = Int(MD2POSITION(x) * MD2UNITS(x) + 0.5)
            MD2POSITION(x) = MD2POSITION(x) / MD2UNITS(x)
            MD2POSITION(y) = MD2TARGET(y)
            MD2POSITION(y) = Int(MD2POSITION(y) * MD2UNITS(y) + 0.5)
            MD2POSITION(y) = MD2POSITION(y) / MD2UNITS(y)
        End If
        ' Only this path flips direction for a motor whose MD2HOMEDIR is -1. The flip happens
        ' before the backlash test, so MD2LASTDIR stores the flipped sign.
        If MD2HOMEDIR(x) = -1 Then m = m * -1
        If MD2HOMEDIR(y) = -1 Then n = n * -1
        If m <> MD2LASTDIR(x) Then
            a = a + Int(MD2BACKLASH(x) * MD2UNITS(x) + 0.5)
            MD2LASTDIR(x) = m
        End If
        If n <> MD2LASTDIR(y) Then
            b = b + Int(MD2BACKLASH(y) * MD2UNITS(y) + 0.5)
            MD2LASTDIR(y) = n
        End If
        If a < b Then
            c = a
            a = b
            b = c
            c = x
            x = y
            y = c
            c = m
            m = n
            n = c
        End If
        ' Bresenham setup: x steps on every pass, and y steps when err is not negative, spreading
        ' b steps of y over a steps of x. Example a = 5, b = 2: err starts at 4 - 5 = -1 and then
        ' runs 3, -3, 1, -5, -1, so y steps on passes 2 and 4.
        adouble = a + a
        bdouble = b + b
        err = bdouble - a
        ' Odd motor numbers own the low four bits of the port byte (mask 15) and even ones the
        ' high four bits (240). q masks the driving motor and r masks the other.
        If x = 1 Or x = 3 Or x = 5 Then q = 15 : r = 240 Else q = 240 : r = 15
        ' In calibration mode MD2MAXSPEED is used directly as the delay count, and no ramp runs (z
        ' = 0, RAMP = 0).
        If MD2CALMODE Then
            z = 0
            RAMP = 0
            FREQ = MD2MAXSPEED(x)
        Else
            i = 1
            ' Finds the first table entry after entry 0 whose velocity does not exceed the requested
            ' speed, then interpolates the delay linearly between entries i-1 and i, as the home
            ' search does. gg is the fraction of the way from i-1 to i.
            Do
                If MD2MINSPEED(x) * MD2UNITS(x) >= MD2VELOCITY(i) Then Exit Do
                i += 1
            Loop Until i > 62
            ' Example: if speed times units is 150, VELOCITY(i-1) is 200 and VELOCITY(i) is 100,
            ' then gg = 0.5 and FREQMIN lies halfway between the two delays.
            gg = (MD2MINSPEED(x) * MD2UNITS(x) - MD2VELOCITY(i - 1)) / (MD2VELOCITY(i) - MD2VELOCITY(i - 1))
            FREQMIN = Int((MD2DELAY(i) - MD2DELAY(i - 1)) * gg + MD2DELAY(i - 1) + 0.5)
            i = 1
            Do
                If MD2MAXSPEED(x) * MD2UNITS(x) >= MD2VELOCITY(i) Then Exit Do
                i += 1
            Loop Until i > 62
            gg = (MD2MAXSPEED(x) * MD2UNITS(x) - MD2VELOCITY(i - 1)) / (MD2VELOCITY(i) - MD2VELOCITY(i - 1))
            FREQMAX = Int((MD2DELAY(i) - MD2DELAY(i - 1)) * gg + MD2DELAY(i - 1) + 0.5)
            ' A larger delay count means a slower step, since each step is followed by FREQ empty
            ' loop passes. With no slope, or when the minimum-speed delay is not above the
            ' maximum-speed one, z = 2 runs the whole move at FREQMAX. Otherwise z = -1 starts at
            ' FREQMIN and accelerates.
            If MD2SLOPE(x) <= 0 Or FREQMIN <= FREQMAX Then
                z = 2
                FREQ = FREQMAX
            Else
                z = -1
                FREQ = FREQMIN
                ' RAMP is the remaining-step count at which deceleration starts. A move shorter
                ' than two full ramps splits at its midpoint so acceleration and deceleration
                ' meet. For example, slope steps of 300 and a = 400 give RAMP = 200.
                If a < MD2SLOPE(x) * MD2UNITS(x) * 2 Then
                    RAMP = Int(a / 2 + 0.5)
                Else
                    RAMP = Int(MD2SLOPE(x) * MD2UNITS(x))
                End If
                BASEACCEL = Int(MD2SLOPE(x) * MD2UNITS(x))
                BASEADX2 = BASEACCEL + BASEACCEL
                ' The delay change FREQMIN - FREQMAX is spread over BASEACCEL steps. ACCELJERK is
                ' the whole part per step, and ACCELERR adds the remaining single counts in
                ' Bresenham fashion. Example: 800 over 300 steps gives ACCELJERK = 2 and ACCELRATE
                ' = 200, so about 200 of each 300 steps change by 3 and the rest by 2.
                ACCELRATE = FREQMIN - FREQMAX
                If ACCELRATE > BASEACCEL Then
                    ACCELJERK = Int(ACCELRATE / BASEACCEL)
                    ACCELRATE = ACCELRATE - BASEACCEL * ACCELJERK
                Else
                    ACCELJERK = 0
                End If
                ACCELRATEX2 = ACCELRATE + ACCELRATE
                ACCELERR = ACCELRATEX2 - BASEACCEL
            End If
        End If
        If GetAsyncKeyState(Keys.ControlKey) Then
        End If
        ' MD2POSITION already holds the end point here, and it stays that way when Ctrl ends the
        ' loop early with "K".
        MD2STATUS = "O"
        While a
            If (GetAsyncKeyState(Keys.ControlKey) And &H8000) = &H8000 Then MD2STATUS = "K" : Exit While
            ' The pattern pointer moves by the direction and wraps with And 7, so 0 - 1 becomes 7.
            ' When y does not step, its bits are copied from what Inp returns for the port, so
            ' that motor's nibble is written again as read.
            MD2PATPTR(x) = (MD2PATPTR(x) + m) And 7
            outbyte = MD2STPPAT(MD2PATPTR(x)) And q
            If err >= 0 Then
                MD2PATPTR(y) = (MD2PATPTR(y) + n) And 7
                outbyte = outbyte Or (MD2STPPAT(MD2PATPTR(y)) And r)
                err -= adouble
            Else
                outbyte = outbyte Or (Inp(port) And r)
            End If
            err += bdouble
            Out(port, outbyte)
            ' An empty loop of FREQ passes is the only delay between steps.
            For d = 1 To FREQ
            Next
            a -= 1
            ' The ramp states are tested in the order 1, 0, -1, so a state set in one block is
            ' first acted on in the next pass. Deceleration adds the same increments that
            ' acceleration subtracts until FREQ reaches FREQMIN; z = 2 then holds the speed.
            If z = 1 Then                               'deceleration ramp
                If FREQ >= FREQMIN Then z = 2
                FREQ += ACCELJERK
                If ACCELERR >= 0 Then FREQ += 1 : ACCELERR -= BASEADX2
                ACCELERR += ACCELRATEX2
            End If
            If z = 0 Then                               'check for start of deceleration
                If a <= RAMP Then z = 1
            End If
            ' If a reaches RAMP before full speed, the move switches to deceleration. Reaching
            ' FREQMAX switches to cruising, and because that test runs last it wins when both
            ' hold.
            If z = -1 Then                              'acceleration ramp
                FREQ -= ACCELJERK
                If ACCELERR >= 0 Then FREQ -= 1 : ACCELERR -= BASEADX2
                ACCELERR += ACCELRATEX2
                If a <= RAMP Then z = 1
                If FREQ <= FREQMAX Then z = 0
            End If
        End While
        ' Without hold, all port bits are set to 1 after the move, followed by a wait of FREQMIN
        ' passes. In calibration mode FREQMIN is still 0, so the wait is empty.
        If Not MD2HOLD Then
            Out(port, 255)
            For d = 1 To FREQMIN
            Next
        End If
    End Sub
End Module
