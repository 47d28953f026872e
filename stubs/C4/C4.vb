' Stand-in for a C4 controller, the serial box that drives MD2 boards for MD2xp. It reads the
' program's bytes on standard input and answers on standard output; socat links it to a serial
' port (see start.sh). Commands start "!" and the ID ("!!" for any ID) and end with CR, in either
' case; a command for another ID gets no answer. Settings answer "a"; a move answers "a", then "o"
' when its steps are done at the set speed; a home answers "o"; "i" answers the inputs; "fp", "fd"
' and "fv" the product, description and version; other commands get no answer, as on firmware
' 5; "fu" enters the bootloader, whose one-letter commands each answer one byte. Every command is
' appended to a log.
' Settings (environment): C4_LOG, the log file (c4.log); C4_INPUTS, a file whose first line holds
' the input digits (c4.inputs; all off when missing).
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading

Module C4
    Private ReadOnly Incoming As New BlockingCollection(Of Integer)
    Private Output As Stream
    Private Log As StreamWriter
    Private InputsFile As String
    Private Id As String = "1"
    Private ReadOnly Position(4) As Long
    Private ReadOnly Speed() As Double = {0, 1000, 1000, 1000, 1000}
    Private Moving As Boolean
    Private MoveEnd As DateTime
    Private Bootloader As Boolean
    Private ReadOnly Flash(65535) As Byte
    Private FlashAddress As Integer

    Sub Main()
        Dim Input = Console.OpenStandardInput()
        Output = Console.OpenStandardOutput()
        Log = New StreamWriter(If(Environment.GetEnvironmentVariable("C4_LOG"), "c4.log"), True) With {.AutoFlush = True}
        InputsFile = If(Environment.GetEnvironmentVariable("C4_INPUTS"), "c4.inputs")
        Dim Reader As New Thread(Sub()
                                     Dim B = Input.ReadByte()
                                     Do While B >= 0
                                         Incoming.Add(B)
                                         B = Input.ReadByte()
                                     Loop
                                     Incoming.CompleteAdding()
                                 End Sub) With {.IsBackground = True}
        Reader.Start()
        Dim Line As New Text.StringBuilder
        Do
            Dim B As Integer
            If Not Incoming.TryTake(B, If(Moving, 5, Timeout.Infinite)) Then
                If Incoming.IsCompleted Then Exit Do
                If Moving AndAlso Now >= MoveEnd Then Moving = False : Send("o")
                Continue Do
            End If
            If Bootloader Then
                BootCommand(Chr(B))
            ElseIf B = 27 Then
                Line.Clear()
            ElseIf B = 8 Then
                If Line.Length > 0 Then Line.Length -= 1
            ElseIf B = 13 Then
                Execute(Line.ToString())
                Line.Clear()
            ElseIf B = Asc("a") And Line.Length = 0 Then
                Log.WriteLine("a")
                Moving = False
            ElseIf B <> 10 Then
                If B = Asc("!") And Line.Length > 0 And Not Line.ToString().StartsWith("!") Then Line.Clear()
                Line.Append(Chr(B))
            End If
        Loop
    End Sub

    Private Sub Send(ByVal Text As String)
        Dim Bytes = Text.Select(Function(C) CByte(AscW(C))).ToArray()
        Output.Write(Bytes, 0, Bytes.Length)
        Output.Flush()
    End Sub

    Private Function Take() As Integer
        Return Incoming.Take()
    End Function

    Private Sub Execute(ByVal Text As String)
        Log.WriteLine(Text)
        If Not Text.StartsWith("!") Then Exit Sub
        Dim Command = Text.Substring(1)
        If Command.StartsWith("!") Then
            Command = Command.Substring(1)
        ElseIf Command.StartsWith(Id) Then
            Command = Command.Substring(Id.Length)
        Else
            Exit Sub
        End If
        Command = Command.ToLowerInvariant()
        If Command.StartsWith("a") Then
            Moving = False
        ElseIf Command = "fp" Then
            Send("C4" & vbCr)
        ElseIf Command = "fd" Then
            Send("Stand-in C4 controller" & vbCr)
        ElseIf Command = "fv" Then
            Send("5.0" & vbCr)
        ElseIf Command = "fu" Then
            Bootloader = True
        ElseIf Command = "i" Then
            Dim Digits = "00000000"
            If File.Exists(InputsFile) Then Digits = File.ReadAllLines(InputsFile).FirstOrDefault()
            Send(Digits & vbCr)
        ElseIf Command.StartsWith("wi") Then
            Id = Command.Substring(2)
            Send("a")
        ElseIf Command.StartsWith("wv") Then
            Dim Values = Command.Substring(2).Split(","c)
            If Values.Length > 2 Then Speed(CInt(Val(Values(0))) And 3) = Math.Max(1, Val(Values(2)))
            Send("a")
        ElseIf Command.StartsWith("w") Or Command.StartsWith("o") Then
            Send("a")
        ElseIf Command.StartsWith("m") Then
            Dim Seconds As Double = 0
            For Each Axis As Match In Regex.Matches(Command, "m([1-4])([fr])(\d+)")
                Dim Motor = CInt(Axis.Groups(1).Value), Steps = CLng(Axis.Groups(3).Value)
                Position(Motor) += If(Axis.Groups(2).Value = "f", Steps, -Steps)
                Seconds = Math.Max(Seconds, Steps / Speed(Motor))
            Next
            Send("a")
            StartMotion(Seconds)
        ElseIf Command.StartsWith("h") Then
            Dim Motor = CInt(Val(Command.Substring(1))) And 3
            StartMotion(Math.Abs(Position(Motor)) / Speed(Motor))
            Position(Motor) = 0
        End If
    End Sub

    Private Sub StartMotion(ByVal Seconds As Double)
        Moving = True
        MoveEnd = Now.AddSeconds(Seconds)
    End Sub

    Private Sub BootCommand(ByVal Command As Char)
        Select Case Command
            Case "V"c
                Log.WriteLine("boot V")
                Send("12")
            Case "e"c, "z"c, "Z"c
                If Command = "e"c Then Array.Clear(Flash, 0, Flash.Length)
                Log.WriteLine("boot " & Command)
                Send(vbCr)
            Case "A"c
                FlashAddress = (Take() * 256 + Take()) * 2
                Log.WriteLine("boot A " & Hex(FlashAddress))
                Send(vbCr)
            Case "c"c, "C"c
                Dim Data = Take()
                Flash(FlashAddress And &HFFFF) = Data
                FlashAddress += 1
                Log.WriteLine("boot " & Command & " " & Hex(Data))
                Send(vbCr)
            Case "m"c
                Log.WriteLine("boot m")
                Send(vbCr)
            Case "E"c
                Log.WriteLine("boot E")
                Bootloader = False
        End Select
    End Sub
End Module
