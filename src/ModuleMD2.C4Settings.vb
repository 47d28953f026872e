' Builds a text command from the per-axis values MD2MINSPEED, MD2MAXSPEED and MD2SLOPE for one of
' six axes and sends it over one of three serial connections, each shared by a pair of axes. Axes
' 1 and 2 go through MD2C4COM12, 3 and 4 through MD2C4COM34, and 5 and 6 through MD2C4COM56. After
' each write the code waits for an "a" reply before returning. The port, ID and connector fields
' must be set before MD2SEQSETVEL is called.
Imports System.IO.Ports
Module ModuleMD2
    ''' <summary>
    ''' A non-empty port name is the only gate the shown code checks before using a pair's
    ''' connection. If it is empty, nothing is sent for either axis of that pair.
    ''' </summary>
    Public MD2C4PORT12 As String
    Public MD2C4PORT34 As String
    Public MD2C4PORT56 As String
    ''' <summary>
    ''' The ID is placed right after "!" in each command, so both axes of a pair address the same
    ''' device.
    ''' </summary>
    Public MD2C4ID12 As String
    Public MD2C4ID34 As String
    Public MD2C4ID56 As String
    ''' <summary>
    ''' Connector "a" maps the pair to channels 1 and 2. Any other value, including empty, maps it
    ''' to channels 3 and 4.
    ''' </summary>
    Public MD2C4CONNECTOR12 As String
    Public MD2C4CONNECTOR34 As String
    Public MD2C4CONNECTOR56 As String

    ''' <summary>
    ''' M selects at most one of the six blocks. An M outside 1 to 6 sends nothing and leaves
    ''' MD2STATUS unchanged, and a successful send does not change MD2STATUS either.
    ''' </summary>
    Public Sub MD2SEQSETVEL(ByVal M As Integer)
        Dim CADENA As String = ""
        ' Any exception, including a read timeout or a closed port, sets status "P", so the caller
        ' knows that the profile was not sent.
        Try
            If M = 1 And MD2C4PORT12 <> "" Then
                CADENA = "!" & MD2C4ID12 & "wv"
                ' Odd axes take the first channel of the chosen set. Axis 1 with connector "a"
                ' gets "1", with any other connector "3".
                If MD2C4CONNECTOR12 = "a" Then
                    CADENA = CADENA & "1"
                Else
                    CADENA = CADENA & "3"
                End If

                ' With ID "01", connector "a", min 10, max 200 and slope 5 this builds
                ' "!01wv1,10,200,5" and a carriage return. The numbers are written with a decimal
                ' point whatever the current culture, so a fraction adds no comma.
                CADENA = CADENA & "," & MD2MINSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2MAXSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2SLOPE(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & Chr(13)
                ' The command must end with Chr(13), appended just above.
                MD2C4COM12.Write(CADENA)
                ' ReadTo blocks until "a" arrives, so calls to this method run one at a time. The
                ' reply text is discarded, and only its arrival matters.
                MD2C4COM12.ReadTo("a")
            End If
            ' Even axes take the second channel. Axis 2 with connector "a" gets "2", otherwise
            ' "4".
            If M = 2 And MD2C4PORT12 <> "" Then
                CADENA = "!" & MD2C4ID12 & "wv"
                If MD2C4CONNECTOR12 = "a" Then
                    CADENA = CADENA & "2"
                Else
                    CADENA = CADENA & "4"
                End If

                CADENA = CADENA & "," & MD2MINSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2MAXSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2SLOPE(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & Chr(13)
                MD2C4COM12.Write(CADENA)
                MD2C4COM12.ReadTo("a")
            End If
            ' This block repeats the axis 1 logic with the 34 fields. For example, M = 4 with
            ' connector "b" starts the command with "!", the value of MD2C4ID34, "wv4".
            If M = 3 And MD2C4PORT34 <> "" Then
                CADENA = "!" & MD2C4ID34 & "wv"
                If MD2C4CONNECTOR34 = "a" Then
                    CADENA = CADENA & "1"
                Else
                    CADENA = CADENA & "3"
                End If

                CADENA = CADENA & "," & MD2MINSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2MAXSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2SLOPE(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & Chr(13)
                MD2C4COM34.Write(CADENA)
                MD2C4COM34.ReadTo("a")
            End If
            If M = 4 And MD2C4PORT34 <> "" Then
                CADENA = "!" & MD2C4ID34 & "wv"
                If MD2C4CONNECTOR34 = "a" Then
                    CADENA = CADENA & "2"
                Else
                    CADENA = CADENA & "4"
                End If

                CADENA = CADENA & "," & MD2MINSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2MAXSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2SLOPE(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & Chr(13)
                MD2C4COM34.Write(CADENA)
                MD2C4COM34.ReadTo("a")
            End If
            ' Axes 5 and 6 follow the same pattern on MD2C4COM56, using the 56 ID and connector.
            If M = 5 And MD2C4PORT56 <> "" Then
                CADENA = "!" & MD2C4ID56 & "wv"
                If MD2C4CONNECTOR56 = "a" Then
                    CADENA = CADENA & "1"
                Else
                    CADENA = CADENA & "3"
                End If

                CADENA = CADENA & "," & MD2MINSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2MAXSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2SLOPE(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & Chr(13)
                MD2C4COM56.Write(CADENA)
                MD2C4COM56.ReadTo("a")
            End If
            If M = 6 And MD2C4PORT56 <> "" Then
                CADENA = "!" & MD2C4ID56 & "wv"
                If MD2C4CONNECTOR56 = "a" Then
                    CADENA = CADENA & "2"
                Else
                    CADENA = CADENA & "4"
                End If

                CADENA = CADENA & "," & MD2MINSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2MAXSPEED(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & "," & MD2SLOPE(M).ToString(Globalization.CultureInfo.InvariantCulture)
                CADENA = CADENA & Chr(13)
                MD2C4COM56.Write(CADENA)
                MD2C4COM56.ReadTo("a")
            End If
        Catch
            MD2STATUS = "P"
        End Try
    End Sub
End Module
