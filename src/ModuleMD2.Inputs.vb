' Refreshes the MD2INPUT flags, fifteen slots in three groups of five (11–15, 21–25, 31–35), from
' up to three parallel ports and up to three serial devices. All slots are cleared first. The
' parallel ports then mark active inputs with -1. The serial devices run last and write an
' explicit -1 or 0 into each slot they read, so their result replaces the parallel one for that
' slot. A failed serial exchange is ignored, and its slots keep whatever the earlier steps left.
Imports System.IO.Ports
Partial Module ModuleMD2
    Public Sub MD2INPUTS()
        'decode all inputs for the mapping area
        Dim C4AREA As String
        ' Clearing first means any slot with no configured source reads 0 (False), while -1 is
        ' VB's True.
        MD2INPUT(11) = 0
        MD2INPUT(12) = 0
        MD2INPUT(13) = 0
        MD2INPUT(14) = 0
        MD2INPUT(15) = 0
        MD2INPUT(21) = 0
        MD2INPUT(22) = 0
        MD2INPUT(23) = 0
        MD2INPUT(24) = 0
        MD2INPUT(25) = 0
        MD2INPUT(31) = 0
        MD2INPUT(32) = 0
        MD2INPUT(33) = 0
        MD2INPUT(34) = 0
        MD2INPUT(35) = 0
        '--->PARALLEL LPT PORT 12
        If MD2PORT12 <> 0 Then
            ' The status register at base+1 is read separately for each input. Bits 32 and 16 are
            ' active-low; bits 128, 64 and 8 are active-high. Example: a status of 136 (128+8)
            ' with bits 32 and 16 clear turns on inputs 1, 2, 3 and 5, and leaves input 4 off.
            If (Inp(MD2PORT12 + 1) And 32) = 0 Then MD2INPUT(11) = -1       'input 1
            If (Inp(MD2PORT12 + 1) And 16) = 0 Then MD2INPUT(12) = -1       'input 2
            If (Inp(MD2PORT12 + 1) And 128) <> 0 Then MD2INPUT(13) = -1     'input 3
            If (Inp(MD2PORT12 + 1) And 64) <> 0 Then MD2INPUT(14) = -1      'input 4
            If (Inp(MD2PORT12 + 1) And 8) <> 0 Then MD2INPUT(15) = -1       'input 5
        End If
        ' Same bit layout for the second port, written to slots 21–25.
        If MD2PORT34 <> 0 Then
            If (Inp(MD2PORT34 + 1) And 32) = 0 Then MD2INPUT(21) = -1       'input 1
            If (Inp(MD2PORT34 + 1) And 16) = 0 Then MD2INPUT(22) = -1       'input 2
            If (Inp(MD2PORT34 + 1) And 128) <> 0 Then MD2INPUT(23) = -1     'input 3
            If (Inp(MD2PORT34 + 1) And 64) <> 0 Then MD2INPUT(24) = -1      'input 4
            If (Inp(MD2PORT34 + 1) And 8) <> 0 Then MD2INPUT(25) = -1       'input 5
        End If
        ' Same bit layout for the third port, written to slots 31–35.
        If MD2PORT56 <> 0 Then
            If (Inp(MD2PORT56 + 1) And 32) = 0 Then MD2INPUT(31) = -1       'input 1
            If (Inp(MD2PORT56 + 1) And 16) = 0 Then MD2INPUT(32) = -1       'input 2
            If (Inp(MD2PORT56 + 1) And 128) <> 0 Then MD2INPUT(33) = -1     'input 3
            If (Inp(MD2PORT56 + 1) And 64) <> 0 Then MD2INPUT(34) = -1      'input 4
            If (Inp(MD2PORT56 + 1) And 8) <> 0 Then MD2INPUT(35) = -1       'input 5
        End If
        '--->COM4COM PORT 12
        If MD2C4PORT12 <> "" Then
            ' Any exception is swallowed here, for example an index past the end of a short reply.
            ' Slots already written keep their new values, and the rest keep their earlier ones.
            Try
                ' Connector "a" takes five flags, from characters 0, 1, 4, 5 and 6. Example: the
                ' reply "1100101" gives inputs 1, 2, 3 and 5 on, and input 4 off.
                If MD2C4CONNECTOR12 = "a" Then
                    ' The query is "!", the id, "i" and CR. ReadTo returns the text before the CR
                    ' and drops the CR.
                    MD2C4COM12.Write("!" & MD2C4ID12 & "i" + vbCr)         'send command
                    C4AREA = MD2C4COM12.ReadTo(vbCr)                    'get reply, to [CR]
                    If C4AREA(0) = "1" Then MD2INPUT(11) = -1 Else MD2INPUT(11) = 0  'input 1
                    If C4AREA(1) = "1" Then MD2INPUT(12) = -1 Else MD2INPUT(12) = 0  'input 2
                    If C4AREA(4) = "1" Then MD2INPUT(13) = -1 Else MD2INPUT(13) = 0  'input 3
                    If C4AREA(5) = "1" Then MD2INPUT(14) = -1 Else MD2INPUT(14) = 0  'input 4
                    If C4AREA(6) = "1" Then MD2INPUT(15) = -1 Else MD2INPUT(15) = 0  'input 5
                Else
                    MD2C4COM12.Write("!" & MD2C4ID12 & "i" + vbCr)         'send command
                    C4AREA = MD2C4COM12.ReadTo(vbCr)                    'get reply, to [CR]
                    ' Any other connector reads only characters 2 and 3, into inputs 1 and 2.
                    ' Inputs 3–5 keep their parallel or cleared values.
                    If C4AREA(2) = "1" Then MD2INPUT(11) = -1 Else MD2INPUT(11) = 0  'input 1
                    If C4AREA(3) = "1" Then MD2INPUT(12) = -1 Else MD2INPUT(12) = 0  'input 2
                End If
            Catch ex As Exception
            End Try
        End If
        '--->COM4COM PORT 34
        If MD2C4PORT34 <> "" Then
            ' Same exchange and character positions for the second group, slots 21–25.
            Try
                If MD2C4CONNECTOR34 = "a" Then
                    MD2C4COM34.Write("!" & MD2C4ID34 & "i" + vbCr)         'send command
                    C4AREA = MD2C4COM34.ReadTo(vbCr)                    'get reply, to [CR]
                    If C4AREA(0) = "1" Then MD2INPUT(21) = -1 Else MD2INPUT(21) = 0  'input 1
                    If C4AREA(1) = "1" Then MD2INPUT(22) = -1 Else MD2INPUT(22) = 0  'input 2
                    If C4AREA(4) = "1" Then MD2INPUT(23) = -1 Else MD2INPUT(23) = 0  'input 3
                    If C4AREA(5) = "1" Then MD2INPUT(24) = -1 Else MD2INPUT(24) = 0  'input 4
                    If C4AREA(6) = "1" Then MD2INPUT(25) = -1 Else MD2INPUT(25) = 0  'input 5
                Else
                    MD2C4COM34.Write("!" & MD2C4ID34 & "i" + vbCr)         'send command
                    C4AREA = MD2C4COM34.ReadTo(vbCr)                    'get reply, to [CR]
                    If C4AREA(2) = "1" Then MD2INPUT(21) = -1 Else MD2INPUT(21) = 0  'input 1
                    If C4AREA(3) = "1" Then MD2INPUT(22) = -1 Else MD2INPUT(22) = 0  'input 2
                End If
            Catch ex As Exception
            End Try
        End If
        '--->COM4COM PORT 56
        If MD2C4PORT56 <> "" Then
            ' Same exchange and character positions for the third group, slots 31–35.
            Try
                If MD2C4CONNECTOR56 = "a" Then
                    MD2C4COM56.Write("!" & MD2C4ID56 & "i" + vbCr)         'send command
                    C4AREA = MD2C4COM56.ReadTo(vbCr)                    'get reply, to [CR]
                    If C4AREA(0) = "1" Then MD2INPUT(31) = -1 Else MD2INPUT(31) = 0  'input 1
                    If C4AREA(1) = "1" Then MD2INPUT(32) = -1 Else MD2INPUT(32) = 0  'input 2
                    If C4AREA(4) = "1" Then MD2INPUT(33) = -1 Else MD2INPUT(33) = 0  'input 3
                    If C4AREA(5) = "1" Then MD2INPUT(34) = -1 Else MD2INPUT(34) = 0  'input 4
                    If C4AREA(6) = "1" Then MD2INPUT(35) = -1 Else MD2INPUT(35) = 0  'input 5
                Else
                    MD2C4COM56.Write("!" & MD2C4ID56 & "i" + vbCr)         'send command
                    C4AREA = MD2C4COM56.ReadTo(vbCr)                    'get reply, to [CR]
                    If C4AREA(2) = "1" Then MD2INPUT(31) = -1 Else MD2INPUT(31) = 0  'input 1
                    If C4AREA(3) = "1" Then MD2INPUT(32) = -1 Else MD2INPUT(32) = 0  'input 2
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
End Module
