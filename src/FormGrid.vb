''' <summary>
''' Dialog that reads a motor pair and grid begin, spacing and target values into shared MD2
''' globals, then runs MD2GRID. If teach mode is on and the status is "O" after the move, the same
''' assignments and an MD2GRID line are appended to MD2xp's sequence text. MD2xp is refreshed
''' afterwards in every case.
''' </summary>
Public Class FormGrid

    Private Sub FormGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Makes the 1/2 pair the default on first load, so a move always has a pair selected.
        If RadioButtonGridM12.Checked = False And _
           RadioButtonGridM34.Checked = False And _
           RadioButtonGridM56.Checked = False Then
            RadioButtonGridM12.Checked = True
        End If

    End Sub

    Private Sub ButtonGridCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGridCancel.Click

        ' Hiding keeps the form and its entered values for the next time it is shown.
        Me.Hide()

    End Sub

    Private Sub ButtonGridMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGridMove.Click

        Dim S As String

        S = "'Grid Move" & vbCrLf
        Me.Cursor = Cursors.WaitCursor

        ' Reset first so that MD2MOTOR stays 0 if no button is checked.
        MD2MOTOR = 0

        If RadioButtonGridM12.Checked = True Then MD2MOTOR = 12
        If RadioButtonGridM34.Checked = True Then MD2MOTOR = 34
        If RadioButtonGridM56.Checked = True Then MD2MOTOR = 56

        ' Val takes only the leading number, so "12abc" gives 12 and non-numeric text gives 0.
        MD2GRIDBEGINX = Val(TextBoxGridBeginX.Text)
        MD2GRIDBEGINY = Val(TextBoxGridBeginY.Text)
        MD2GRIDSPACEX = Val(TextBoxGridSpacingX.Text)
        MD2GRIDSPACEY = Val(TextBoxGridSpacingY.Text)
        MD2GRIDTARGETX = Val(TextBoxGridTargetX.Text)
        MD2GRIDTARGETY = Val(TextBoxGridTargetY.Text)

        Call MD2GRID()

        Me.Cursor = Cursors.Default

        ' Records the parsed values rather than the raw text.
        If MD2xp.CheckBoxTeachMode.Checked = True And MD2STATUS = "O" Then
            S = S & "MD2MOTOR=" & CStr(MD2MOTOR) & vbCrLf
            S = S & "MD2GRIDBEGINX=" & CStr(MD2GRIDBEGINX) & vbCrLf
            S = S & "MD2GRIDBEGINY=" & CStr(MD2GRIDBEGINY) & vbCrLf
            S = S & "MD2GRIDSPACEX=" & CStr(MD2GRIDSPACEX) & vbCrLf
            S = S & "MD2GRIDSPACEY=" & CStr(MD2GRIDSPACEY) & vbCrLf
            S = S & "MD2GRIDTARGETX=" & CStr(MD2GRIDTARGETX) & vbCrLf
            S = S & "MD2GRIDTARGETY=" & CStr(MD2GRIDTARGETY) & vbCrLf

            S = S & "MD2GRID" & vbCrLf

            MD2xp.TextBoxSequence.Text = MD2xp.TextBoxSequence.Text & S
        End If

        MD2xp.SetForms()
        MD2xp.ShowStatus(MD2STATUS)

    End Sub


    Private Sub ButtonGridHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGridHelp.Click

        FormHelp.DoHelp("gridmove")

    End Sub

    Private Sub TextBoxGridBeginX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxGridBeginY.TextChanged, TextBoxGridBeginX.TextChanged, TextBoxGridTargetY.TextChanged, TextBoxGridTargetX.TextChanged, TextBoxGridSpacingY.TextChanged, TextBoxGridSpacingX.TextChanged

        MD2xp.ParametersUnsaved = True

    End Sub

End Class
