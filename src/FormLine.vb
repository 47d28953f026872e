''' <summary>
''' Turns the chosen motor or motor pair, the target text and the absolute or relative mode into the
''' shared MD2 globals, then runs MD2MOVE. It can also append a matching command line to the main
''' form's sequence box. The Move button drives this path. Load makes sure a mode button is set, and
''' Cancel just hides the form. After the move, the main form is refreshed and shows the status
''' MD2MOVE left.
''' </summary>
Public Class FormLine

    Private Sub FormLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Initiate move type
        If RadioButtonLineAbsolute.Checked = False And RadioButtonLineRelative.Checked = False Then
            ' Absolute becomes the default only when neither mode is selected, so any earlier
            ' choice is kept.
            RadioButtonLineAbsolute.Checked = True
        End If

    End Sub

    Private Sub ButtonLineCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLineCancel.Click

        ' Hiding rather than closing keeps the entered values for the next time the form is shown.
        Me.Hide()

    End Sub

    Private Sub ButtonLineMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLineMove.Click

        Dim CommandString As String = ""

        Me.Cursor = Cursors.WaitCursor

        ' MD2MOTOR stays 0 if no motor button is checked. Because each check is a separate If, the
        ' last checked button would win.
        MD2MOTOR = 0
        If RadioButtonLineM1.Checked Then
            ' Val reads only the leading number, so "12.5mm" gives 12.5 and non-numeric text gives
            ' 0. The command string still records the raw text.
            MD2TARGET(1) = Val(TextBoxLineM1.Text)
            MD2MOTOR = 1
            CommandString = "MD2MOTOR=1 : MD2TARGET(1)=" & TextBoxLineM1.Text
        End If

        If RadioButtonLineM2.Checked Then
            MD2MOTOR = 2
            MD2TARGET(2) = Val(TextBoxLineM2.Text)
            CommandString = "MD2MOTOR=2 : MD2TARGET(2)=" & TextBoxLineM2.Text
        End If

        If RadioButtonLineM3.Checked Then
            MD2MOTOR = 3
            MD2TARGET(3) = Val(TextBoxLineM3.Text)
            CommandString = "MD2MOTOR=3 : MD2TARGET(3)=" & TextBoxLineM3.Text
        End If

        If RadioButtonLineM4.Checked Then
            MD2MOTOR = 4
            MD2TARGET(4) = Val(TextBoxLineM4.Text)
            CommandString = "MD2MOTOR=4 : MD2TARGET(4)=" & TextBoxLineM4.Text
        End If

        If RadioButtonLineM5.Checked Then
            MD2MOTOR = 5
            MD2TARGET(5) = Val(TextBoxLineM5.Text)
            CommandString = "MD2MOTOR=5 : MD2TARGET(5)=" & TextBoxLineM5.Text
        End If

        If RadioButtonLineM6.Checked Then
            MD2MOTOR = 6
            MD2TARGET(6) = Val(TextBoxLineM6.Text)
            CommandString = "MD2MOTOR=6 : MD2TARGET(6)=" & TextBoxLineM6.Text
        End If

        If RadioButtonLineM12.Checked = True Then
            ' A pair uses a two-digit code, so 12 moves motors 1 and 2 together, and both of their
            ' targets are filled.
            MD2MOTOR = 12
            MD2TARGET(1) = Val(TextBoxLineM1.Text)
            MD2TARGET(2) = Val(TextBoxLineM2.Text)
            CommandString = "MD2MOTOR=12 : MD2TARGET(1)=" & TextBoxLineM1.Text & " : MD2TARGET(2)=" & TextBoxLineM2.Text
        End If

        If RadioButtonLineM34.Checked = True Then
            MD2MOTOR = 34
            MD2TARGET(3) = Val(TextBoxLineM3.Text)
            MD2TARGET(4) = Val(TextBoxLineM4.Text)
            CommandString = "MD2MOTOR=34 : MD2TARGET(3)=" & TextBoxLineM3.Text & " : MD2TARGET(4)=" & TextBoxLineM4.Text
        End If

        If RadioButtonLineM56.Checked = True Then
            MD2MOTOR = 56
            MD2TARGET(5) = Val(TextBoxLineM5.Text)
            MD2TARGET(6) = Val(TextBoxLineM6.Text)
            CommandString = "MD2MOTOR=56 : MD2TARGET(5)=" & TextBoxLineM5.Text & " : MD2TARGET(6)=" & TextBoxLineM6.Text
        End If

        ' Chr(34) wraps the mode letter in double quotes, giving text like ` : MD2MOVETYPE="R"`.
        CommandString = CommandString & " : MD2MOVETYPE=" & Chr(34)
        If RadioButtonLineRelative.Checked = True Then
            MD2MOVETYPE = "R"
            CommandString = CommandString & "R"
        Else
            MD2MOVETYPE = "A"
            CommandString = CommandString & "A"
        End If
        CommandString = CommandString & Chr(34)

        ' MD2MOVE works from the globals set above, so all of them must be assigned before this
        ' call.
        Call MD2MOVE()
        CommandString = CommandString & " : MD2MOVE"

        Me.Cursor = Cursors.Default

        ' Record to sequence
        If MD2xp.CheckBoxTeachMode.Checked = True And MD2STATUS = "O" Then
            With MD2xp
                ' The command is recorded only in teach mode and only when MD2STATUS is "O" after
                ' the move. The CR LF ending puts each command on its own line.
                .TextBoxSequence.Text &= CommandString & Chr(13) & Chr(10)
            End With
        End If

        ' Update, then show MD2STATUS as MD2MOVE left it
        MD2xp.SetForms()
        MD2xp.ShowStatus(MD2STATUS)

    End Sub

    Private Sub ButtonLineHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLineHelp.Click

        FormHelp.DoHelp("linemoves")

    End Sub
End Class
