Public Class FormCircle

    'Set the defaults when the form loads
    Private Sub FormCircle_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Set the default motor and move type (commonly changed)
        If RadioButtonCircleM12.Checked = False And RadioButtonCircleM34.Checked = False And RadioButtonCircleM56.Checked = False Then
            ' The default is set only when nothing is checked, so a choice kept from an earlier
            ' showing survives.
            RadioButtonCircleM12.Checked = True
        End If
        If RadioButtonCircleAbsolute.Checked = False And RadioButtonCircleRelative.Checked = False Then
            RadioButtonCircleAbsolute.Checked = True
        End If
    End Sub

    'Dismiss the form
    Private Sub ButtonCircleCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCircleCancel.Click
        ' Hiding keeps this instance, so the entered values remain for the next showing.
        Me.Hide()
    End Sub

    'Move the draw head
    Private Sub ButtonCircleMove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCircleMove.Click
        Dim MySequence As String = ""     'We will build a string to record the action
        'Record what we did
        MySequence = "'Circle Move" & vbCrLf

        Me.Cursor = Cursors.WaitCursor  'Wait
        ' If no motor button is checked, MD2MOTOR stays 0.
        MD2MOTOR = 0
        If RadioButtonCircleM12.Checked Then MD2MOTOR = 12
        If RadioButtonCircleM34.Checked Then MD2MOTOR = 34
        If RadioButtonCircleM56.Checked Then MD2MOTOR = 56
        ' Val reads only the leading number and always uses a period as the decimal separator.
        ' Empty or non-numeric text gives 0, so the move still runs with 0.
        MD2CIRCLECENTERX = Val(TextBoxCircleCenterX.Text)
        MD2CIRCLECENTERY = Val(TextBoxCircleCenterY.Text)
        MD2CIRCLERADIUSX = Val(TextBoxCircleRadiusX.Text)
        MD2CIRCLERADIUSY = Val(TextBoxCircleRadiusY.Text)
        MD2CIRCLESTART = Val(TextBoxCircleStart.Text)
        MD2CIRCLEARC = Val(TextBoxCircleArc.Text)
        MD2CIRCLECHORD = Val(TextBoxCircleChord.Text)

        ' The move type is built before the move, and the rest only after it succeeds. The
        ' recorded order is header, move type, motor, parameters, then MD2CIRCLE.
        MySequence = MySequence & "MD2MOVETYPE=" & Chr(34) 'Append standard quote
        If RadioButtonCircleRelative.Checked Then
            MD2MOVETYPE = "R"                               'Relative
            MySequence = MySequence & "R"                   'Append "R"
        Else
            MD2MOVETYPE = "A"                               'Absolute
            MySequence = MySequence & "A"                   'Append "A"
        End If
        MySequence = MySequence & Chr(34) & vbCrLf          'Append standard quote and new line

        'Execute the move
        MD2CIRCLE()
        Me.Cursor = Cursors.Default                   'Back to normal
        ' Only a move that returned status "O" while teach mode is on is recorded. The values
        ' written are the parsed numbers, so text that did not parse is recorded as 0.
        If MD2xp.CheckBoxTeachMode.Checked = True And MD2STATUS = "O" Then
            MySequence = MySequence & "MD2MOTOR=" & MD2MOTOR & vbCrLf
            MySequence = MySequence & "MD2CIRCLECENTERX=" & MD2CIRCLECENTERX & vbCrLf
            MySequence = MySequence & "MD2CIRCLECENTERY=" & MD2CIRCLECENTERY & vbCrLf
            MySequence = MySequence & "MD2CIRCLERADIUSX=" & MD2CIRCLERADIUSX & vbCrLf
            MySequence = MySequence & "MD2CIRCLERADIUSY=" & MD2CIRCLERADIUSY & vbCrLf
            MySequence = MySequence & "MD2CIRCLESTART=" & MD2CIRCLESTART & vbCrLf
            MySequence = MySequence & "MD2CIRCLEARC=" & MD2CIRCLEARC & vbCrLf
            MySequence = MySequence & "MD2CIRCLECHORD=" & MD2CIRCLECHORD & vbCrLf
            MySequence = MySequence & "MD2CIRCLE" & vbCrLf
            'Add it to the sequence
            MD2xp.TextBoxSequence.Text = MD2xp.TextBoxSequence.Text & MySequence
        End If
        'Adjust the forms for the new parameters
        MD2xp.SetForms()                               'Set the forms based on the available parameters
        MD2xp.ShowStatus(MD2STATUS)
    End Sub

    'Help
    Private Sub ButtonCircleHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCircleHelp.Click
        FormHelp.DoHelp("circlemoves")
    End Sub

    'The parameters have changed
    Private Sub TextBoxCircleCenterX_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
    TextBoxCircleCenterX.TextChanged, TextBoxCircleCenterY.TextChanged, TextBoxCircleRadiusX.TextChanged, TextBoxCircleRadiusY.TextChanged, _
    TextBoxCircleStart.TextChanged, TextBoxCircleArc.TextChanged, TextBoxCircleChord.TextChanged
        ' Any edit to the seven parameter boxes marks the parameters unsaved, even if no move
        ' runs.
        MD2xp.ParametersUnsaved = True  'The parameters are unsaved
    End Sub
End Class
