' Switches one group of MD2MOTOR values (1, 2 or 12; 3, 4 or 34; 5, 6 or 56) on or off, through a
' parallel port address, a serial C4 port, or both, and reports the result in MD2STATUS as "O",
' "P" or "B". MD2ON writes to the base address and base+2, then opens the group's SerialPort or
' borrows one already open for the same port name. MD2OFF writes two values to base+2 with a short
' wait between them, sends two commands over the serial link and then either closes the connection
' or drops only its own reference. The three groups share module state: the enabled flags (-1 on,
' 0 off) and the SerialPort variables, which can point at one object when port names match.
' MD2OFF's serial calls expect MD2ON to have opened the link first.
Partial Module ModuleMD2

    ''' <summary>
    ''' Every path inside a matched group ends with Exit Sub, so only the first matching group runs
    ''' and later groups are never reached by fall-through.
    ''' </summary>
    Sub MD2OFF()

        If MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12 Then
            ' With neither a parallel address nor a C4 port name set there is nothing to switch
            ' off, so the status becomes "B" and the enabled flag keeps its value.
            If MD2PORT12 = 0 And MD2C4PORT12 = "" Then
                MD2STATUS = "B"
                Exit Sub
            Else
                ' The parallel part runs first; with both kinds configured, the serial part below
                ' then runs as well and sets the status again.
                If MD2PORT12 <> 0 Then
                    Out(MD2PORT12 + 2, 4)
                    Dim StartTime As Double
                    ' Timer counts seconds since midnight, and the start is kept as read, so this busy-waits
                    ' about 0.2 s between the two control-register writes, also across midnight.
                    StartTime = Microsoft.VisualBasic.Timer
                    Do Until MD2TIMERFROM(StartTime) > StartTime + 0.2
                    Loop
                    Out(MD2PORT12 + 2, 12)
                    MD2ENABLED12 = 0
                    MD2STATUS = "O"
                    ' A parallel-only setup stops here with status "O".
                    If MD2C4PORT12 = "" Then Exit Sub
                End If

                ' The status is set to "O" before the commands, so only a failed write or read
                ' changes it, to "P".
                If MD2C4PORT12 <> "" Then
                    MD2STATUS = "O"
                    Try
                        ' The connector letter picks which two commands are sent. A value other
                        ' than "a" or "b" sends nothing, but the pair is still marked off and its
                        ' port released.
                        If MD2C4CONNECTOR12 = "a" Then
                            ' If MD2ON never opened this SerialPort, Write throws because the port
                            ' is closed, and the catch turns that into status "P".
                            MD2C4COM12.Write("!" & MD2C4ID12 & "we10" & vbCr)
                            ' ReadTo blocks until "a" arrives or the 300 ms ReadTimeout set in
                            ' MD2ON runs out. A timeout or other failure skips any remaining
                            ' command and ends with status "P", though the pair is still marked
                            ' off.
                            MD2C4COM12.ReadTo("a")
                            MD2C4COM12.Write("!" & MD2C4ID12 & "we20" & vbCr)
                            MD2C4COM12.ReadTo("a")
                        End If

                        If MD2C4CONNECTOR12 = "b" Then
                            MD2C4COM12.Write("!" & MD2C4ID12 & "we30" & vbCr)
                            MD2C4COM12.ReadTo("a")
                            MD2C4COM12.Write("!" & MD2C4ID12 & "we40" & vbCr)
                            MD2C4COM12.ReadTo("a")
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try

                    ' Cleared whatever the serial result; the same release check run for another
                    ' group in a later MD2OFF call reads this flag to decide whether a shared port
                    ' may close.
                    MD2ENABLED12 = 0

                    ' The connection is closed only when neither other pair with a matching port
                    ' name is still enabled.
                    If MD2C4PORT12 = MD2C4PORT34 Then
                        ' With the 0 and -1 values this module stores, Not flips the flag.
                        ' Example: groups 12 and 34 name the same port, MD2ENABLED34 is -1 and
                        ' group 56 uses another port, so the condition is false, the port stays
                        ' open and group 34 keeps the live object.
                        If Not MD2ENABLED34 And (MD2C4PORT12 <> MD2C4PORT56 Or MD2ENABLED56 = 0) Then
                            Try
                                MD2C4COM12.Close()
                            Catch ex As Exception
                            End Try
                            ' Close goes through MD2C4COM12, which MD2ON may have pointed at the
                            ' same object as MD2C4COM34, so the other variable is also given a
                            ' new, unopened SerialPort and neither keeps the closed one.
                            MD2C4COM34 = Nothing
                            MD2C4COM34 = New IO.Ports.SerialPort
                        End If
                        ' Replaced even when the port stays open; this drops only group 12's
                        ' reference, and the other group keeps using the shared object.
                        MD2C4COM12 = Nothing
                        MD2C4COM12 = New IO.Ports.SerialPort
                    ElseIf MD2C4PORT12 = MD2C4PORT56 Then
                        If Not MD2ENABLED56 Then
                            Try
                                MD2C4COM12.Close()
                            Catch ex As Exception
                            End Try
                            MD2C4COM56 = Nothing
                            MD2C4COM56 = New IO.Ports.SerialPort
                        End If
                        MD2C4COM12 = Nothing
                        MD2C4COM12 = New IO.Ports.SerialPort
                    Else
                        ' No other group names this port, so it is closed outright; errors from
                        ' Close are ignored so the reset below still happens.
                        Try
                            MD2C4COM12.Close()
                        Catch ex As Exception
                        End Try
                        MD2C4COM12 = Nothing
                        MD2C4COM12 = New IO.Ports.SerialPort
                    End If
                    Exit Sub

                End If
            End If
        End If

        ' Same sequence as the first group, using the 34 fields; its sharing checks look at groups
        ' 12 and 56.
        If MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34 Then
            If MD2PORT34 = 0 And MD2C4PORT34 = "" Then
                MD2STATUS = "B"
                Exit Sub
            Else
                If MD2PORT34 <> 0 Then
                    Out(MD2PORT34 + 2, 4)
                    Dim StartTime As Double
                    StartTime = Microsoft.VisualBasic.Timer
                    Do Until MD2TIMERFROM(StartTime) > StartTime + 0.2
                    Loop
                    Out(MD2PORT34 + 2, 12)
                    MD2ENABLED34 = 0
                    MD2STATUS = "O"
                    If MD2C4PORT34 = "" Then Exit Sub
                End If

                ' Runs after the parallel part when both are configured, as in the first group.
                If MD2C4PORT34 <> "" Then
                    MD2STATUS = "O"
                    Try
                        If MD2C4CONNECTOR34 = "a" Then
                            MD2C4COM34.Write("!" & MD2C4ID34 & "we10" & vbCr)
                            MD2C4COM34.ReadTo("a")
                            MD2C4COM34.Write("!" & MD2C4ID34 & "we20" & vbCr)
                            MD2C4COM34.ReadTo("a")
                        End If

                        If MD2C4CONNECTOR34 = "b" Then
                            MD2C4COM34.Write("!" & MD2C4ID34 & "we30" & vbCr)
                            MD2C4COM34.ReadTo("a")
                            MD2C4COM34.Write("!" & MD2C4ID34 & "we40" & vbCr)
                            MD2C4COM34.ReadTo("a")
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try

                    MD2ENABLED34 = 0

                    ' Group 12 is tested before group 56, so when all three names match, the 56
                    ' condition is folded into the first branch.
                    If MD2C4PORT34 = MD2C4PORT12 Then
                        If Not MD2ENABLED12 And (MD2C4PORT34 <> MD2C4PORT56 Or MD2ENABLED56 = 0) Then
                            Try
                                MD2C4COM34.Close()
                            Catch ex As Exception
                            End Try
                            MD2C4COM12 = Nothing
                            MD2C4COM12 = New IO.Ports.SerialPort
                        End If
                        MD2C4COM34 = Nothing
                        MD2C4COM34 = New IO.Ports.SerialPort
                    ElseIf MD2C4PORT34 = MD2C4PORT56 Then
                        If Not MD2ENABLED56 Then
                            Try
                                MD2C4COM34.Close()
                            Catch ex As Exception
                            End Try
                            MD2C4COM56 = Nothing
                            MD2C4COM56 = New IO.Ports.SerialPort
                        End If
                        MD2C4COM34 = Nothing
                        MD2C4COM34 = New IO.Ports.SerialPort
                    Else
                        Try
                            MD2C4COM34.Close()
                        Catch ex As Exception
                        End Try
                        MD2C4COM34 = Nothing
                        MD2C4COM34 = New IO.Ports.SerialPort
                    End If
                    Exit Sub

                End If
            End If
        End If

        ' Same sequence again, using the 56 fields, with sharing checks against groups 12 and 34.
        If MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56 Then
            If MD2PORT56 = 0 And MD2C4PORT56 = "" Then
                MD2STATUS = "B"
                Exit Sub
            Else
                If MD2PORT56 <> 0 Then
                    Out(MD2PORT56 + 2, 4)
                    Dim StartTime As Double
                    StartTime = Microsoft.VisualBasic.Timer
                    Do Until MD2TIMERFROM(StartTime) > StartTime + 0.2
                    Loop
                    Out(MD2PORT56 + 2, 12)
                    MD2ENABLED56 = 0
                    MD2STATUS = "O"
                    If MD2C4PORT56 = "" Then Exit Sub
                End If

                If MD2C4PORT56 <> "" Then
                    MD2STATUS = "O"
                    Try
                        If MD2C4CONNECTOR56 = "a" Then
                            MD2C4COM56.Write("!" & MD2C4ID56 & "we10" & vbCr)
                            MD2C4COM56.ReadTo("a")
                            MD2C4COM56.Write("!" & MD2C4ID56 & "we20" & vbCr)
                            MD2C4COM56.ReadTo("a")
                        End If

                        If MD2C4CONNECTOR56 = "b" Then
                            MD2C4COM56.Write("!" & MD2C4ID56 & "we30" & vbCr)
                            MD2C4COM56.ReadTo("a")
                            MD2C4COM56.Write("!" & MD2C4ID56 & "we40" & vbCr)
                            MD2C4COM56.ReadTo("a")
                        End If
                    Catch ex As Exception
                        MD2STATUS = "P"
                    End Try

                    MD2ENABLED56 = 0

                    ' Example: groups 56 and 12 share a name, MD2ENABLED12 is 0 and group 34 uses
                    ' the same name but is at -1, so the port stays open for group 34.
                    If MD2C4PORT56 = MD2C4PORT12 Then
                        If Not MD2ENABLED12 And (MD2C4PORT56 <> MD2C4PORT34 Or MD2ENABLED34 = 0) Then
                            Try
                                MD2C4COM56.Close()
                            Catch ex As Exception
                            End Try
                            MD2C4COM12 = Nothing
                            MD2C4COM12 = New IO.Ports.SerialPort
                        End If
                        MD2C4COM56 = Nothing
                        MD2C4COM56 = New IO.Ports.SerialPort
                    ElseIf MD2C4PORT56 = MD2C4PORT34 Then
                        If Not MD2ENABLED34 Then
                            Try
                                MD2C4COM56.Close()
                            Catch ex As Exception
                            End Try
                            MD2C4COM34 = Nothing
                            MD2C4COM34 = New IO.Ports.SerialPort
                        End If
                        MD2C4COM56 = Nothing
                        MD2C4COM56 = New IO.Ports.SerialPort
                    Else
                        Try
                            MD2C4COM56.Close()
                        Catch ex As Exception
                        End Try
                        MD2C4COM56 = Nothing
                        MD2C4COM56 = New IO.Ports.SerialPort
                    End If
                    Exit Sub

                End If
            End If
        End If

' Reached only when MD2MOTOR matches none of the nine values tested above.
MD2B:
        MD2STATUS = "B"
    End Sub

    ''' <summary>
    ''' Selects one group by MD2MOTOR through an ElseIf chain whose final Else sets "B" for any
    ''' other value.
    ''' </summary>
    Sub MD2ON()
        Dim i As Integer

        If MD2MOTOR = 1 Or MD2MOTOR = 2 Or MD2MOTOR = 12 Then
            If MD2PORT12 = 0 And MD2C4PORT12 = "" Then
                MD2STATUS = "B"
                Exit Sub
            Else
                ' Starting at "P" means a C4 port that fails to open leaves "P"; each successful
                ' branch below replaces it with "O".
                MD2STATUS = "P"
                If MD2PORT12 <> 0 Then
                    ' Both writes go out back to back, without the timed wait that MD2OFF puts
                    ' between its two writes.
                    Out(MD2PORT12, 255)
                    Out(MD2PORT12 + 2, 5)
                    MD2ENABLED12 = -1
                    MD2STATUS = "O"
                End If

                ' When both kinds are configured, the parallel part is already on here, so a
                ' serial failure below leaves MD2ENABLED12 at -1 while the status reads "P".
                If MD2C4PORT12 <> "" Then
                    ' Another group with the same port name and an open connection is reused, so
                    ' both variables refer to one SerialPort and the port is not opened twice.
                    ' Example: MD2C4PORT12 and MD2C4PORT34 hold one name and group 34 is on, so
                    ' MD2ON for motor 1 sets MD2C4COM12 to MD2C4COM34 and returns with "O".
                    If MD2C4PORT12 = MD2C4PORT34 And MD2C4COM34.IsOpen Then
                        MD2C4COM12 = MD2C4COM34
                        MD2ENABLED12 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    ElseIf MD2C4PORT12 = MD2C4PORT56 And MD2C4COM56.IsOpen Then
                        MD2C4COM12 = MD2C4COM56
                        MD2ENABLED12 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    Else
                        Try
                            ' An already open MD2C4COM12 is kept as it is, and only the flag and
                            ' status are set.
                            If MD2C4COM12.IsOpen = False Then
                                MD2C4COM12.PortName = MD2C4PORT12
                                ' Val turns the stored baud text into a number; text without
                                ' leading digits gives 0, which the BaudRate setter rejects with
                                ' an exception that ends in status "P".
                                MD2C4COM12.BaudRate = Val(MD2C4BAUD12)
                                MD2C4COM12.Parity = IO.Ports.Parity.None
                                MD2C4COM12.DataBits = 8
                                MD2C4COM12.StopBits = IO.Ports.StopBits.One
                                MD2C4COM12.Open()
                                ' Set once the port is open; the 300 ms write limit also bounds
                                ' the 20 writes below and MD2OFF's command writes.
                                MD2C4COM12.ReadTimeout = 300
                                MD2C4COM12.WriteTimeout = 300
                                'check port 20x
                                For i = 1 To 20
                                    ' Twenty bytes of character code 8 are sent, then whatever
                                    ' reply has already arrived is read and thrown away, so it
                                    ' cannot satisfy a later ReadTo in MD2OFF.
                                    MD2C4COM12.Write(Chr(8))
                                Next
                                If MD2C4COM12.BytesToRead > 0 Then MD2C4COM12.ReadExisting()
                            End If
                        Catch ex As Exception
                            ' Exiting here skips setting MD2ENABLED12, so a group set up with only
                            ' a C4 port keeps its previous flag value.
                            MD2STATUS = "P"
                            Exit Sub
                        End Try

                        MD2ENABLED12 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    End If

                End If
            End If

        ElseIf MD2MOTOR = 3 Or MD2MOTOR = 4 Or MD2MOTOR = 34 Then
            ' Same sequence as the first group, using the 34 fields.
            If MD2PORT34 = 0 And MD2C4PORT34 = "" Then
                MD2STATUS = "B"
                Exit Sub
            Else
                MD2STATUS = "P"
                If MD2PORT34 <> 0 Then
                    Out(MD2PORT34, 255)
                    Out(MD2PORT34 + 2, 5)
                    MD2ENABLED34 = -1
                    MD2STATUS = "O"
                End If

                If MD2C4PORT34 <> "" Then
                    ' Group 12 is checked before group 56, so if both share the name and are open,
                    ' group 12's object is taken.
                    If MD2C4PORT34 = MD2C4PORT12 And MD2C4COM12.IsOpen Then
                        MD2C4COM34 = MD2C4COM12
                        MD2ENABLED34 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    ElseIf MD2C4PORT34 = MD2C4PORT56 And MD2C4COM56.IsOpen Then
                        MD2C4COM34 = MD2C4COM56
                        MD2ENABLED34 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    Else
                        Try
                            If MD2C4COM34.IsOpen = False Then
                                MD2C4COM34.PortName = MD2C4PORT34
                                MD2C4COM34.BaudRate = Val(MD2C4BAUD34)
                                MD2C4COM34.Parity = IO.Ports.Parity.None
                                MD2C4COM34.DataBits = 8
                                MD2C4COM34.StopBits = IO.Ports.StopBits.One
                                MD2C4COM34.Open()
                                MD2C4COM34.ReadTimeout = 300
                                MD2C4COM34.WriteTimeout = 300
                                'check port 20x
                                For i = 1 To 20
                                    MD2C4COM34.Write(Chr(8))
                                Next
                                If MD2C4COM34.BytesToRead > 0 Then MD2C4COM34.ReadExisting()
                            End If
                        Catch ex As Exception
                            MD2STATUS = "P"
                            Exit Sub
                        End Try

                        MD2ENABLED34 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    End If

                End If
            End If

        ElseIf MD2MOTOR = 5 Or MD2MOTOR = 6 Or MD2MOTOR = 56 Then
            ' Same sequence as the first group, using the 56 fields.
            If MD2PORT56 = 0 And MD2C4PORT56 = "" Then
                MD2STATUS = "B"
                Exit Sub
            Else
                MD2STATUS = "P"
                If MD2PORT56 <> 0 Then
                    Out(MD2PORT56, 255)
                    Out(MD2PORT56 + 2, 5)
                    MD2ENABLED56 = -1
                    MD2STATUS = "O"
                End If

                If MD2C4PORT56 <> "" Then
                    ' Group 12 is checked before group 34, as in the other groups.
                    If MD2C4PORT56 = MD2C4PORT12 And MD2C4COM12.IsOpen Then
                        MD2C4COM56 = MD2C4COM12
                        MD2ENABLED56 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    ElseIf MD2C4PORT56 = MD2C4PORT34 And MD2C4COM34.IsOpen Then
                        MD2C4COM56 = MD2C4COM34
                        MD2ENABLED56 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    Else
                        Try
                            If MD2C4COM56.IsOpen = False Then
                                MD2C4COM56.PortName = MD2C4PORT56
                                MD2C4COM56.BaudRate = Val(MD2C4BAUD56)
                                MD2C4COM56.Parity = IO.Ports.Parity.None
                                MD2C4COM56.DataBits = 8
                                MD2C4COM56.StopBits = IO.Ports.StopBits.One
                                MD2C4COM56.Open()
                                MD2C4COM56.ReadTimeout = 300
                                MD2C4COM56.WriteTimeout = 300
                                'check port 20x
                                For i = 1 To 20
                                    MD2C4COM56.Write(Chr(8))
                                Next
                                If MD2C4COM56.BytesToRead > 0 Then MD2C4COM56.ReadExisting()
                            End If
                        Catch ex As Exception
                            MD2STATUS = "P"
                            Exit Sub
                        End Try

                        MD2ENABLED56 = -1
                        MD2STATUS = "O"
                        Exit Sub
                    End If

                End If
            End If

        Else
' Any other MD2MOTOR value only sets "B"; no port is written or opened.
MD2B:
            MD2STATUS = "B"
            Exit Sub
        End If
    End Sub

End Module
