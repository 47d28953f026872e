Partial Module ModuleMD2

    'MD2 sequences are collections of multiple commands to be executed serially.
    'MD2SEQ commands look for the availability of more than one motor before executing.
    'even non-motor commands should act as if a motor is present in the controller so the PC can call a subroutine with an axis command
    'This means that itcoudl take and execute one motor on controller 1 then one on controller 2.
    'Most are stand-alone (such as grid), but can be part of a sequence
    '
    Public Sub MD2SEQRUNDO()

        'replaces md2commands.vb
        'in the sequence parsing:
        'each command statement is a macro command
        'needs to parse for macro commands and values for each { } set.
        'should recognize FOR loops
        'The command state should be index and length of LOOP'd sequences
        'when done with the last element of a loop, should go back to the first element of the loop, but only the first time 
        '(the last element should then increment a counter that will be used by the first element when returning.
        'each looped command statement must keep the value by holding the previous position as a long as the end element is not arrived and
        'the beginning element is not arrived:
        '   a command in a loop first looks for the end of the loop.
        '   if the end is not found; it then looks at the last motor value to see if we are re-entering a loop or arriving at the end the first time. 
        '       if it is the first time, it queues up the command at that last position... only goes to the next on the second entry

        'NOT a command in a loop first looks for the beginning of a loop
        '   if the begining is not found, it then looks at the last motor value to see if we are re-entering a loop or arriving at the begining the first time. 
        '       if it is the first time, it sets the state to let the next through on the second entry

        MD2STATUS = "B"
        Dim MD2SENDSTRING As String

        'detect end of the sequence
        If MD2COMMAND = "" Then
            'exit subroutine and stop if there are no more command statements.
            MD2STATUS = "O"      'this should stop the stepping sequence
            Exit Sub             'leave the timer routine
        End If

        ' MD2CMD is rebuilt from scratch on each call. Without this reset, the previous step's
        ' text would be prefixed to the new one.
        MD2CMD = ""
        'remove all unwanted characters so each Md2cmd has a square bracket pair with a command and optional value between and NO other brackets
        For MD2PTR = 1 To Len(MD2COMMAND) 'chr 32 is blank, 
            ' Every character is uppercased before the compares below, so script words match in
            ' any case. Values kept as text, such as file names, move types and raw controller
            ' commands, are also sent on uppercased.
            MD2CHAR = UCase(Mid(MD2COMMAND, MD2PTR, 1))
            'keep only regular ascii characters that might make up a command or value... sometimes cortex is set to ascii 0 or 1 or else it sends more than MD2COMMAND.
            If Asc(MD2CHAR) > 34 And Asc(MD2CHAR) < 128 Then MD2CMD = MD2CMD + MD2CHAR 'strip and return all control characters 
            ' Raw controller commands begin with "!" (as in "!1wk0,5" below), so 33 is kept even
            ' though the range above starts at 35. Space (32) and double quote (34) are always
            ' dropped, which also removes spaces and quotes from file names and motor names.
            If Asc(MD2CHAR) = 33 Then MD2CMD = MD2CMD + MD2CHAR 'but include the exclamation point (its ascii value is 33)
        Next

        'now, if nothing is left of the command, then this is the end of the sequence:
        'this is a double check on the condition we tested for at the beginning of this sub.... 
        'we do it again after strip control characters and unwanted other characters because after this process
        'This section can also detect an illegal command that will not execute... 
        'whose result should cause the system to stop the sequence and attempt to recover, returning or displaying the error or exception.

        'MD2cmd should now contain only one square bracket pair with a command statement or value in it... remove all other characters, 
        'such as quotes and parenthesis
        MD2SEQRUNPARS()

        'detect the end of a sequence... look for the string
        If MD2CMD = "" Then
            'exit subroutine and stop if there are no more command statements.
            MD2STATUS = "O"      'this should stop the stepping sequence
            ' Both empty checks end with "O". A non-empty step that matches none of the branches
            ' below falls through with MD2STATUS still "B".
            Exit Sub             'leave the timer routine

        ElseIf MD2CMD = "MD2MOVE" Then 'update notification
            'this will always execute the next command... first time or loop iteration, so just do it
            'update MD2MOVETYPE, MD2POSITION(), MD2STEPTYPE, MD2UNITS
            'if sequence is parsed properly, the other parameters must be validated before we get to the sequence... (using Form Arrays)
            Call MD2MOVE() 'MD2MOVE modifies MD2POINTER directly
        ElseIf MD2CMD = "MD2HOME" Then
            Call MD2HOME()
        ElseIf MD2CMD = "MD2ON" Then
            Call MD2ON()
        ElseIf MD2CMD = "MD2OFF" Then
            Call MD2OFF()
        ElseIf MD2CMD = "MD2SETUP" Then
            Call MD2SETUP()
        ElseIf MD2CMD = "MD2PARLOAD" Then
            Call MD2PARLOAD() 'load application parameters from DB in new record #1 
        ElseIf MD2CMD = "MD2PARSAVE" Then
            Call MD2PARSAVE() ' save application parameters to DB in #1
        ElseIf MD2CMD = "MD2OUTPUTS" Then
            Call MD2OUTPUTS()
        ElseIf MD2CMD = "MD2CIRCLE" Then
            Call MD2CIRCLE()
        ElseIf MD2CMD = "MD2GRID" Then
            Call MD2GRID()

        ElseIf MD2CMD = "MD2STANDBYON" Then
            Call MD2STANDBYON()

        ElseIf MD2CMD = "MD2STANDBYOFF" Then
            Call MD2STANDBYOFF()

        ElseIf MD2CMD = "END" Then
            'this ends the sequence
            MD2POINTER = Len(MD2SEQUENCE)
            ' Parks MD2POINTER at the length of MD2SEQUENCE, the end of the script text, and sets
            ' "O".
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "SENDC412" Then
            ' Strips the 8-character prefix. For example, "SENDC412!1WK0,5" sends "!1WK0,5"
            ' followed by a carriage return.
            MD2SENDSTRING = Right(MD2CMD, Len(MD2CMD) - 8)
            MD2SENDSTRING = MD2SENDSTRING.Trim(" "c)
            'send a control 412 command
            Try
                MD2C4COM12.Write(MD2SENDSTRING & Chr(13)) 'activate the move... hold will then stop the sequencer by setting hold 1
                ' ReadExisting returns only what is already buffered and discards it, so a reply
                ' to this raw command is not left in the buffer for a later read.
                If MD2C4COM12.BytesToRead > 0 Then MD2C4COM12.ReadExisting() 'ignore an error status from controller
            Catch ex As Exception
                'if this catch happens, then the communication with the device is broken and is not talking; could be noisy environment
                MD2STATUS = "P"
                ' A failed write leaves status "P" instead of "O" and returns before the success
                ' line below.
                Exit Sub
            End Try
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "SENDC434" Then
            MD2SENDSTRING = Right(MD2CMD, Len(MD2CMD) - 8)
            MD2SENDSTRING = MD2SENDSTRING.Trim(" "c)
            'send a control 434 command
            Try
                MD2C4COM34.Write(MD2SENDSTRING & Chr(13)) 'activate the move... hold will then stop the sequencer by setting hold 1
                If MD2C4COM34.BytesToRead > 0 Then MD2C4COM34.ReadExisting() 'ignore an error status from controller
            Catch ex As Exception
                'if this catch happens, then the communication with the device is broken and is not talking; could be noisy environment
                MD2STATUS = "P"
                Exit Sub
            End Try
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "SENDC456" Then
            MD2SENDSTRING = Right(MD2CMD, Len(MD2CMD) - 8)
            MD2SENDSTRING = MD2SENDSTRING.Trim(" "c)
            'send a control 456 command
            Try
                MD2C4COM56.Write(MD2SENDSTRING & Chr(13)) 'activate the move... hold will then stop the sequencer by setting hold 1
                If MD2C4COM56.BytesToRead > 0 Then MD2C4COM56.ReadExisting() 'ignore an error status from controller
            Catch ex As Exception
                'if this catch happens, then the communication with the device is broken and is not talking; could be noisy environment
                MD2STATUS = "P"
                Exit Sub
            End Try
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 4) = "GOTO" Then
            ' Any step starting with GOTO lands here. For example, "GOTO12" passes Val("12") = 12
            ' to MD2SEQGETLOCATION, and a non-numeric remainder passes 0.
            MD2POINTER = MD2SEQGETLOCATION(Val(Right(MD2CMD, Len(MD2CMD) - 4)))
            'the notification system will reset the status when it returns
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 5) = "GOSUB" Then
            ' The current pointer is saved before the jump so RETURN can restore it.
            MD2SEQPUSH(MD2POINTER) 'put the current location on the stack
            MD2POINTER = MD2SEQGETLOCATION(Val(Right(MD2CMD, Len(MD2CMD) - 5)))
            'the notification system will reset the status when it returns
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 6) = "RETURN" Then
            MD2POINTER = MD2SEQPOP 'pop the address from the stack
            'the notification system will reset the status when it returns
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP1" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT1 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                ' On the last pass the loop top pushed by MD2LOOPCOUNT1= is dropped by lowering
                ' the stack pointer, and an index below 0 wraps to 99. GOSUB pushes onto this same
                ' stack through MD2SEQPUSH. A loop end reached before a GOSUB inside the loop has
                ' returned would therefore read the return address as the loop top.
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                ' Example: with MD2LOOPCOUNT1=3 the body runs three times. This end marker sees 3
                ' and jumps back, then sees 2 and jumps back, then sees 1 and falls through. A
                ' count of 0 or less still runs the body once. The jump reads MD2SEQSTACK at
                ' MD2SEQSTACKPOINTER - 1 without moving the pointer, so the saved loop top stays
                ' there for the next pass.
                MD2LOOPCOUNT1 = MD2LOOPCOUNT1 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...
        ElseIf Left(MD2CMD, 8) = "MD2LOOP2" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT2 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                ' Works the same as MD2LOOP1 but uses its own counter. Nested loops need different
                ' numbers, because reusing one would overwrite the outer count. The match checks
                ' only 8 characters, so a step named MD2LOOP10 would be taken as MD2LOOP1.
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT2 = MD2LOOPCOUNT2 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP3" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT3 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT3 = MD2LOOPCOUNT3 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP4" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT4 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT4 = MD2LOOPCOUNT4 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP5" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT5 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT5 = MD2LOOPCOUNT5 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP6" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT6 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT6 = MD2LOOPCOUNT6 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP7" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT7 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT7 = MD2LOOPCOUNT7 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP8" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT8 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT8 = MD2LOOPCOUNT8 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 8) = "MD2LOOP9" Then
            'if this is not the end of the loop
            'return to the beginning, otherwise, check the loop count
            If MD2LOOPCOUNT9 <= 1 Then
                'first, decrement the stack pointer if this is the last time
                MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
                If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
            Else
                MD2LOOPCOUNT9 = MD2LOOPCOUNT9 - 1 'decrement the counter for each iteration
                'now pop the address from the stack
                MD2POINTER = MD2SEQSTACK(MD2SEQSTACKPOINTER - 1)
            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf MD2CMD = "RESTART" Then
            MD2STATUS = "O" 'end of steps notification
            ' Only the pointer returns to the first character. Loop counters, the stack and all
            ' settings keep their values.
            MD2POINTER = 1 'Reset the pointer to the first step so the next round will be the first step in the sequence

        ElseIf Left(MD2CMD, 14) = "MD2WAIT4INPUT(" Then
            If MD2SUBSCRIPT = "" Then Exit Sub 'does nothing if there is no value
            'begin wait here for the requested input to be available, when it is, set MD2INPUT() where the index is the subscript and its value is the input bit's value... see how to read inputs with the sleep command

            'begin here: look at input setting and compare; if requested state not acheived, exit sub without changing the pointer.... if it is achieved update the input array and then reset pointer and status to O
            'look for the inputs until it is set to the state value... if it is, break the loop and go to the next statement...
            Do
                ' This busy-waits on the calling thread, rereading all inputs, until MD2INPUT at
                ' the subscript reads -1 (True). Nothing else ends the loop.
                MD2INPUTS() 'maybe this could be smarter and look only for one input instead of all 8 each and every time.
                'for sequence control, the system is not worried about an unexpected change, just waiting for a trigger or change in state.
                If MD2INPUT(Val(MD2SUBSCRIPT)) = -1 Then Exit Do
            Loop

            MD2STATUS = "O" 'end of steps notification

        ElseIf Left(MD2CMD, 5) = "SLEEP" Then

            'this jumps up to a certain point in the program maybe asynchronously
            If Val(Right(MD2CMD, Len(MD2CMD) - 5)) = 0 Then
                'infinit sleep is zero seconds... waits for ctrl key to be pressed (used in debug only)
                Do
                Loop Until GetAsyncKeyState(Keys.ControlKey)
                ' Waiting for the Ctrl key to be released as well keeps one press
                ' from also satisfying a following zero-length SLEEP. A non-numeric argument gives
                ' Val 0 and also lands in this key wait.
                Do
                Loop While GetAsyncKeyState(Keys.ControlKey)

            Else

                'Set the start time
                Dim MD2SLEEPSTART As Double = Microsoft.VisualBasic.Timer
                ' Timer counts seconds since midnight. For example, "SLEEP2.5" spins until Timer
                ' passes the start value plus 2.5, blocking this thread the whole time, also
                ' across midnight.
                Do
                Loop Until MD2TIMERFROM(MD2SLEEPSTART) > (MD2SLEEPSTART + Val(Right(MD2CMD, Len(MD2CMD) - 5)))

            End If
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

        ElseIf Left(MD2CMD, 4) = "BEEP" Then
            Beep()
            MD2STATUS = "O" 'reset the sequence pointer to see if we have another command here...

            'Next, reset the loop counters with their new value

        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT1=" Then
            ' An empty value exits with MD2STATUS still "B", as every early exit in this Sub does.
            ' Only completed steps set "O".
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT1 = Val(MD2VALUE)

            ' The matching end marker jumps back to this saved pointer, and only that marker
            ' removes the entry.
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT2=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT2 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT3=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT3 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT4=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT4 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT5=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT5 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT6=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT6 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT7=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT7 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT8=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT8 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2LOOPCOUNT9=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2LOOPCOUNT9 = Val(MD2VALUE)
            MD2SEQPUSH(MD2POINTER) 'along with starting a loop, we need to put the top of the loop on the stack
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 9) = "MD2MOTOR=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2MOTOR = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2INTERRUPTS=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2INTERRUPTS = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 8) = "MD2HOLD=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2HOLD = Val(MD2VALUE)
            ' Status is set to "O" before the port writes, so the sequence moves on even when a
            ' write or read fails. Any nonzero value selects the "wk1,5" branch.
            MD2STATUS = "O"
            'here we add the command to affect system hold status
            Try
                If MD2HOLD = 0 Then
                    ' A controller whose port name is empty is skipped.
                    If MD2C4PORT12 <> "" Then
                        MD2C4COM12.Write("!" & MD2C4ID12 & "wk0,5" & Chr(13)) 'activate the move... hold will then stop the sequencer by setting hold 1
                        ' ReadTo blocks until an "a" arrives or the port's read timeout raises an
                        ' exception. Any exception skips the ports after this one in the list, and
                        ' it is swallowed by the empty Catch.
                        MD2C4COM12.ReadTo("a")
                    End If
                    If MD2C4PORT34 <> "" Then
                        MD2C4COM34.Write("!" & MD2C4ID34 & "wk0,5" & Chr(13)) 'activate the move... hold will then stop the sequencer by setting hold 1
                        MD2C4COM34.ReadTo("a")
                    End If
                    If MD2C4PORT56 <> "" Then
                        MD2C4COM56.Write("!" & MD2C4ID56 & "wk0,5" & Chr(13)) 'activate the move... hold will then stop the sequencer by setting hold 1
                        MD2C4COM56.ReadTo("a")
                    End If
                Else
                    If MD2C4PORT12 <> "" Then
                        MD2C4COM12.Write("!" & MD2C4ID12 & "wk1,5" & Chr(13)) 'deactivate the move (hold)... 
                        MD2C4COM12.ReadTo("a")
                    End If
                    If MD2C4PORT34 <> "" Then
                        MD2C4COM34.Write("!" & MD2C4ID34 & "wk1,5" & Chr(13)) 'deactivate the move (hold)... 
                        MD2C4COM34.ReadTo("a")
                    End If
                    If MD2C4PORT56 <> "" Then
                        MD2C4COM56.Write("!" & MD2C4ID56 & "wk1,5" & Chr(13)) 'deactivate the move (hold)... 
                        MD2C4COM56.ReadTo("a")
                    End If
                End If
            Catch
                'do nothing here... the program will timeout and warn us that the motor did not move to position
            End Try

        ElseIf Left(MD2CMD, 12) = "MD2MOVETYPE=" Then
            ' The text after "=" is stored as it is, with no empty check, unlike the numeric
            ' settings.
            MD2MOVETYPE = Right(MD2CMD, Len(MD2CMD) - 12)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 12) = "MD2STEPTYPE=" Then
            MD2STEPTYPE = Right(MD2CMD, Len(MD2CMD) - 12)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2OUTPUTCODE=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2OUTPUTCODE = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 11) = "MD2PARFILE=" Then
            ' The name arrives uppercased, with spaces and quotes already removed by the filter
            ' above.
            MD2PARFILE = Right(MD2CMD, Len(MD2CMD) - 11)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 11) = "MD2CALFILE=" Then
            MD2CALFILE = Right(MD2CMD, Len(MD2CMD) - 11)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 17) = "MD2CIRCLERADIUSX=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2CIRCLERADIUSX = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 17) = "MD2CIRCLERADIUSY=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2CIRCLERADIUSY = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 17) = "MD2CIRCLECENTERX=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2CIRCLECENTERX = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 17) = "MD2CIRCLECENTERY=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2CIRCLECENTERY = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 15) = "MD2CIRCLESTART=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2CIRCLESTART = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 13) = "MD2CIRCLEARC=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2CIRCLEARC = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 15) = "MD2CIRCLECHORD=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2CIRCLECHORD = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 14) = "MD2GRIDBEGINX=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2GRIDBEGINX = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 14) = "MD2GRIDBEGINY=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2GRIDBEGINY = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2GRIDSPACEX=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2GRIDSPACEX = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 14) = "MD2GRIDSPACEY=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2GRIDSPACEY = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 15) = "MD2GRIDTARGETX=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2GRIDTARGETX = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 15) = "MD2GRIDTARGETY=" Then
            If MD2VALUE = "" Then Exit Sub
            MD2GRIDTARGETY = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 12) = "MD2BACKLASH(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            ' The subscript and value are both read with Val. A non-numeric subscript gives index
            ' 0.
            MD2BACKLASH(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 11) = "MD2HOMEDIR(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2HOMEDIR(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 14) = "MD2HOMEOFFSET(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2HOMEOFFSET(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 10) = "MD2LIMITF(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2LIMITF(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 10) = "MD2LIMITR(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2LIMITR(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 12) = "MD2MAXSPEED(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2MAXSPEED(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            ' Speed and slope changes are passed to MD2SEQSETVEL for the same motor subscript
            ' right away, which sets "P" when the controller does not take them. Position,
            ' target and limit settings are only stored.
            MD2STATUS = "O"
            MD2SEQSETVEL(Val(MD2SUBSCRIPT))
        ElseIf Left(MD2CMD, 12) = "MD2MINSPEED(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2MINSPEED(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
            MD2SEQSETVEL(Val(MD2SUBSCRIPT))
        ElseIf Left(MD2CMD, 13) = "MD2MOTORNAME(" Then
            If MD2SUBSCRIPT = "" Then Exit Sub
            ' The offset 16 is the 13 characters of "MD2MOTORNAME(" plus a one-digit subscript,
            ' ")" and "=". For example, "MD2MOTORNAME(1)=XAXIS" gives "XAXIS". The offset assumes
            ' a single-digit subscript.
            MD2MOTORNAME(Val(MD2SUBSCRIPT)) = Right(MD2CMD, Len(MD2CMD) - 16)
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 12) = "MD2POSITION(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2POSITION(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 9) = "MD2SLOPE(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2SLOPE(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
            MD2SEQSETVEL(Val(MD2SUBSCRIPT))
        ElseIf Left(MD2CMD, 10) = "MD2TARGET(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            MD2TARGET(Val(MD2SUBSCRIPT)) = Val(MD2VALUE)
            MD2STATUS = "O"
        ElseIf Left(MD2CMD, 9) = "MD2UNITS(" Then
            If MD2VALUE = "" Or MD2SUBSCRIPT = "" Then Exit Sub
            ' Int rounds down, so 2.7 gives 2 and -2.5 gives -3.
            MD2UNITS(Val(MD2SUBSCRIPT)) = Int(Val(MD2VALUE))
            MD2STATUS = "O"

        ElseIf Left(MD2CMD, 12) = "MD2UNITNAME(" Then
            If MD2SUBSCRIPT = "" Then Exit Sub
            ' The offset 15 is the 12 characters of "MD2UNITNAME(" plus a one-digit subscript, ")"
            ' and "=". For example, "MD2UNITNAME(2)=MM" gives "MM".
            MD2UNITNAME(Val(MD2SUBSCRIPT)) = Right(MD2CMD, Len(MD2CMD) - 15)
            MD2STATUS = "O"

        End If
    End Sub


End Module
