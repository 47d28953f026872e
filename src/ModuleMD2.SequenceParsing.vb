' Indexes "$NN" labels in MD2SEQUENCE, parses "=" values and "(...)" subscripts out of MD2CMD, and
' keeps a 100-slot wraparound integer stack. MD2SEQSCAN must run before MD2SEQGETLOCATION reads
' the MD2SEQLOC table. MD2SEQRUNPARS and MD2SEQRUNVALID share MD2NUMBER as their working string.
Partial Module ModuleMD2
    Public Sub MD2SEQSCAN()
        Dim I As Integer
        ' Labels that are never found point to the sequence length.
        For I = 0 To 99
            MD2SEQLOC(I) = Len(MD2SEQUENCE)
        Next I
        For I = 1 To Len(MD2SEQUENCE)
            If Mid(MD2SEQUENCE, I, 1) = "$" Then
                ' For example, "$07" at position 4 sets MD2SEQLOC(7) to 4, and the skip by 2
                ' resumes after the digits.
                MD2SEQLOC(CInt(Val(Mid(MD2SEQUENCE, I + 1, 2)))) = I
                I = I + 2
            End If
        Next I
    End Sub
    Public Function MD2SEQGETLOCATION(ByVal L As String) As Integer
        ' Removing "$" lets "$07" and "07" both find slot 7.
        Return MD2SEQLOC(CInt(Val(L.Replace("$", ""))))
    End Function
    Public Sub MD2SEQRUNPARS()
        MD2VALUE = ""
        MD2SUBSCRIPT = ""
        MD2EQUAL = InStr(MD2CMD, "=")
        If MD2EQUAL <> 0 Then
            MD2NUMBER = Microsoft.VisualBasic.Right(MD2CMD, Len(MD2CMD) - MD2EQUAL)
            MD2SEQRUNVALID()
            If MD2NUMBER <> "" Then MD2VALUE = MD2NUMBER
        End If
        MD2OPENP = InStr(MD2CMD, "(")
        If MD2OPENP = 0 Then Exit Sub
        MD2CLOSEDP = InStr(MD2CMD, ")")
        If MD2CLOSEDP = 0 Then Exit Sub
        If MD2CLOSEDP < MD2OPENP Then Exit Sub
        If MD2CLOSEDP = MD2OPENP + 1 Then Exit Sub
        MD2NUMBER = Mid(MD2CMD, MD2OPENP + 1, MD2CLOSEDP - MD2OPENP - 1)
        MD2SEQRUNVALID()
        If MD2NUMBER = "" Then Exit Sub
        ' A non-integer such as "2.5" leaves MD2SUBSCRIPT empty.
        If Val(MD2NUMBER) <> Int(Val(MD2NUMBER)) Then Exit Sub
        MD2SUBSCRIPT = MD2NUMBER
    End Sub
    Public Sub MD2SEQRUNVALID()
        If MD2NUMBER = "" Then Exit Sub
        Dim MD2VALIDLEN As Integer = Len(MD2NUMBER)
        ' Only "-", "." and digits (codes 45–57 except 47) pass; anything else empties MD2NUMBER.
        For MD2VALIDCHAR = 1 To MD2VALIDLEN
            If Asc(Mid(MD2NUMBER, MD2VALIDCHAR, 1)) > 57 Then
                MD2NUMBER = ""
                Exit Sub
            End If
            If Asc(Mid(MD2NUMBER, MD2VALIDCHAR, 1)) < 45 Then
                MD2NUMBER = ""
                Exit Sub
            End If
            If Asc(Mid(MD2NUMBER, MD2VALIDCHAR, 1)) = 47 Then
                MD2NUMBER = ""
                Exit Sub
            End If
        Next MD2VALIDCHAR
    End Sub
    Public Sub MD2SEQPUSH(ByVal I As Integer)
        MD2SEQSTACK(MD2SEQSTACKPOINTER) = I
        MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER + 1
        ' The pointer wraps, so the 101st push overwrites slot 0.
        If MD2SEQSTACKPOINTER > 99 Then MD2SEQSTACKPOINTER = 0
    End Sub
    Public Function MD2SEQPOP() As Integer
        MD2SEQSTACKPOINTER = MD2SEQSTACKPOINTER - 1
        If MD2SEQSTACKPOINTER < 0 Then MD2SEQSTACKPOINTER = 99
        Return MD2SEQSTACK(MD2SEQSTACKPOINTER)
    End Function
End Module
