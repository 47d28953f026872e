' Copies the global motor-controller settings into this form's controls and into the circle and
' grid macro forms. Each setting is a six-element global array read at indexes 1 to 6. The method
' then works out control state from those settings: whether each motor pair's move group is
' enabled, the calibration button colour, the no-ports warning and the enable boxes for each pair.
' Checking or clearing boxes can run their change handlers, so MD2STATUS is saved first and
' restored last. Call it after the globals have been loaded or changed, because it only reads them
' and never writes them back.
Partial Public Class MD2xp
    Inherits System.Windows.Forms.Form

    Public Sub SetForms()

        'Set forms and status bits from global values

        ' The box handlers below run MD2ON, MD2OFF and the like when a box changes, and set
        ' MD2STATUS. The caller's status is put back at the end, so it still shows the caller's
        ' own result.
        Dim KeptStatus As String = MD2STATUS

        'Set C4 parameter screen
        TextBoxMotorNameM1.Text = MD2MOTORNAME(1) 'Set motor names
        ' Array indexes 1 to 6 match the M1 to M6 suffixes on the controls. Index 0 is not read by
        ' this block.
        TextBoxMotorNameM2.Text = MD2MOTORNAME(2)
        TextBoxMotorNameM3.Text = MD2MOTORNAME(3)
        TextBoxMotorNameM4.Text = MD2MOTORNAME(4)
        TextBoxMotorNameM5.Text = MD2MOTORNAME(5)
        TextBoxMotorNameM6.Text = MD2MOTORNAME(6)

        ' Positions are also copied to the C3 move screen further down, so both screens show the
        ' same values after each call.
        TextBoxPositionPM1.Text = MD2POSITION(1) 'Set positions
        TextBoxPositionPM2.Text = MD2POSITION(2)
        TextBoxPositionPM3.Text = MD2POSITION(3)
        TextBoxPositionPM4.Text = MD2POSITION(4)
        TextBoxPositionPM5.Text = MD2POSITION(5)
        TextBoxPositionPM6.Text = MD2POSITION(6)

        TextBoxUnitNameM1.Text = MD2UNITNAME(1) 'Set unit names
        TextBoxUnitNameM2.Text = MD2UNITNAME(2)
        TextBoxUnitNameM3.Text = MD2UNITNAME(3)
        TextBoxUnitNameM4.Text = MD2UNITNAME(4)
        TextBoxUnitNameM5.Text = MD2UNITNAME(5)
        TextBoxUnitNameM6.Text = MD2UNITNAME(6)

        TextBoxUnitValueM1.Text = MD2UNITS(1) 'Set units
        TextBoxUnitValueM2.Text = MD2UNITS(2)
        TextBoxUnitValueM3.Text = MD2UNITS(3)
        TextBoxUnitValueM4.Text = MD2UNITS(4)
        TextBoxUnitValueM5.Text = MD2UNITS(5)
        TextBoxUnitValueM6.Text = MD2UNITS(6)

        TextBoxHomeOffsetM1.Text = MD2HOMEOFFSET(1) 'Set home offset
        TextBoxHomeOffsetM2.Text = MD2HOMEOFFSET(2)
        TextBoxHomeOffsetM3.Text = MD2HOMEOFFSET(3)
        TextBoxHomeOffsetM4.Text = MD2HOMEOFFSET(4)
        TextBoxHomeOffsetM5.Text = MD2HOMEOFFSET(5)
        TextBoxHomeOffsetM6.Text = MD2HOMEOFFSET(6)

        TextBoxLimitRM1.Text = MD2LIMITR(1) 'Set rev limit
        TextBoxLimitRM2.Text = MD2LIMITR(2)
        TextBoxLimitRM3.Text = MD2LIMITR(3)
        TextBoxLimitRM4.Text = MD2LIMITR(4)
        TextBoxLimitRM5.Text = MD2LIMITR(5)
        TextBoxLimitRM6.Text = MD2LIMITR(6)

        TextBoxLimitFM1.Text = MD2LIMITF(1) 'Set fwd limit
        TextBoxLimitFM2.Text = MD2LIMITF(2)
        TextBoxLimitFM3.Text = MD2LIMITF(3)
        TextBoxLimitFM4.Text = MD2LIMITF(4)
        TextBoxLimitFM5.Text = MD2LIMITF(5)
        TextBoxLimitFM6.Text = MD2LIMITF(6)

        TextBoxMinSpeedM1.Text = MD2MINSPEED(1) 'Set min speed
        TextBoxMinSpeedM2.Text = MD2MINSPEED(2)
        TextBoxMinSpeedM3.Text = MD2MINSPEED(3)
        TextBoxMinSpeedM4.Text = MD2MINSPEED(4)
        TextBoxMinSpeedM5.Text = MD2MINSPEED(5)
        TextBoxMinSpeedM6.Text = MD2MINSPEED(6)

        TextBoxMaxSpeedM1.Text = MD2MAXSPEED(1) 'Set max speed
        TextBoxMaxSpeedM2.Text = MD2MAXSPEED(2)
        TextBoxMaxSpeedM3.Text = MD2MAXSPEED(3)
        TextBoxMaxSpeedM4.Text = MD2MAXSPEED(4)
        TextBoxMaxSpeedM5.Text = MD2MAXSPEED(5)
        TextBoxMaxSpeedM6.Text = MD2MAXSPEED(6)

        TextBoxSlopeM1.Text = MD2SLOPE(1) 'Set slope
        TextBoxSlopeM2.Text = MD2SLOPE(2)
        TextBoxSlopeM3.Text = MD2SLOPE(3)
        TextBoxSlopeM4.Text = MD2SLOPE(4)
        TextBoxSlopeM5.Text = MD2SLOPE(5)
        TextBoxSlopeM6.Text = MD2SLOPE(6)

        TextBoxBacklashM1.Text = MD2BACKLASH(1) 'Set backlash
        TextBoxBacklashM2.Text = MD2BACKLASH(2)
        TextBoxBacklashM3.Text = MD2BACKLASH(3)
        TextBoxBacklashM4.Text = MD2BACKLASH(4)
        TextBoxBacklashM5.Text = MD2BACKLASH(5)
        TextBoxBacklashM6.Text = MD2BACKLASH(6)

        ' A box is checked only when the direction is exactly 0. Any other value, for example 1,
        ' clears it.
        If MD2HOMEDIR(1) = 0 Then CheckBoxHomeDirM1.Checked = True Else CheckBoxHomeDirM1.Checked = False 'Set home dir
        If MD2HOMEDIR(2) = 0 Then CheckBoxHomeDirM2.Checked = True Else CheckBoxHomeDirM2.Checked = False
        If MD2HOMEDIR(3) = 0 Then CheckBoxHomeDirM3.Checked = True Else CheckBoxHomeDirM3.Checked = False
        If MD2HOMEDIR(4) = 0 Then CheckBoxHomeDirM4.Checked = True Else CheckBoxHomeDirM4.Checked = False
        If MD2HOMEDIR(5) = 0 Then CheckBoxHomeDirM5.Checked = True Else CheckBoxHomeDirM5.Checked = False
        If MD2HOMEDIR(6) = 0 Then CheckBoxHomeDirM6.Checked = True Else CheckBoxHomeDirM6.Checked = False

        ' If MD2STEPTYPE is none of H, S or D, no radio button is set here and the previous
        ' selection stays. The move type below works the same way for anything other than A or R.
        If MD2STEPTYPE = "H" Then RadioButtonHalf.Checked = True 'Set step type
        If MD2STEPTYPE = "S" Then RadioButtonSingle.Checked = True
        If MD2STEPTYPE = "D" Then RadioButtonDouble.Checked = True

        If MD2MOVETYPE = "A" Then RadioButtonAbsolute.Checked = True 'Set move type
        If MD2MOVETYPE = "R" Then RadioButtonRelative.Checked = True

        ' Hold is checked only for exactly -1, the Visual Basic value of True. A stored 1 leaves
        ' the box cleared.
        If MD2HOLD = -1 Then CheckBoxHold.Checked = True Else CheckBoxHold.Checked = False 'Set hold

        ' Each label is set in up to three steps, and each later step overwrites the one before. A
        ' C4 port wins over a numeric port when both are set. For example, MD2PORT12 = 888 with no
        ' C4 port gives "Port 378 Hex", because Hex turns 888 into "378".
        LabelPortMD212.Text = "Click to set port"
        If Not (MD2PORT12 = 0) Then LabelPortMD212.Text = "Port " & Hex(Val(MD2PORT12)) & " Hex"
        If MD2C4PORT12 <> "" Then LabelPortMD212.Text = "C4 " & MD2C4PORT12 & "," & MD2C4ID12 & "," & MD2C4CONNECTOR12
        LabelPortMD234.Text = "Click to set port"
        If Not (MD2PORT34 = 0) Then LabelPortMD234.Text = "Port " & Hex(Val(MD2PORT34)) & " Hex"
        If MD2C4PORT34 <> "" Then LabelPortMD234.Text = "C4 " & MD2C4PORT34 & "," & MD2C4ID34 & "," & MD2C4CONNECTOR34
        LabelPortMD256.Text = "Click to set port"
        If Not (MD2PORT56 = 0) Then LabelPortMD256.Text = "Port " & Hex(Val(MD2PORT56)) & " Hex"
        If MD2C4PORT56 <> "" Then LabelPortMD256.Text = "C4 " & MD2C4PORT56 & "," & MD2C4ID56 & "," & MD2C4CONNECTOR56


        ' Shows the current parameter and sequence file names as stored in the globals.
        LabelParameterFile.Text = MD2PARFILE 'Set parameter file name
        LabelSequenceFile.Text = MD2SEQFILE 'Set sequence file name

        'Set C3 move screen
        LabelNameDisplayM1.Text = MD2MOTORNAME(1)
        ' The move screen reuses the motor names and unit names from the same arrays as the
        ' parameter screen.
        LabelNameDisplayM2.Text = MD2MOTORNAME(2)
        LabelNameDisplayM3.Text = MD2MOTORNAME(3)
        LabelNameDisplayM4.Text = MD2MOTORNAME(4)
        LabelNameDisplayM5.Text = MD2MOTORNAME(5)
        LabelNameDisplayM6.Text = MD2MOTORNAME(6)

        LabelUnitsDisplayM1.Text = MD2UNITNAME(1)
        LabelUnitsDisplayM2.Text = MD2UNITNAME(2)
        LabelUnitsDisplayM3.Text = MD2UNITNAME(3)
        LabelUnitsDisplayM4.Text = MD2UNITNAME(4)
        LabelUnitsDisplayM5.Text = MD2UNITNAME(5)
        LabelUnitsDisplayM6.Text = MD2UNITNAME(6)

        TextBoxPositionM1.Text = MD2POSITION(1)
        TextBoxPositionM2.Text = MD2POSITION(2)
        TextBoxPositionM3.Text = MD2POSITION(3)
        TextBoxPositionM4.Text = MD2POSITION(4)
        TextBoxPositionM5.Text = MD2POSITION(5)
        TextBoxPositionM6.Text = MD2POSITION(6)

        'Set circle macro
        FormCircle.TextBoxCircleCenterX.Text = MD2CIRCLECENTERX
        ' The macro forms' boxes are refreshed every time this method runs, whether or not those
        ' forms are on screen.
        FormCircle.TextBoxCircleCenterY.Text = MD2CIRCLECENTERY
        FormCircle.TextBoxCircleRadiusX.Text = MD2CIRCLERADIUSX
        FormCircle.TextBoxCircleRadiusY.Text = MD2CIRCLERADIUSY
        FormCircle.TextBoxCircleStart.Text = MD2CIRCLESTART
        FormCircle.TextBoxCircleArc.Text = MD2CIRCLEARC
        FormCircle.TextBoxCircleChord.Text = MD2CIRCLECHORD

        'Set grid macro
        FormGrid.TextBoxGridBeginX.Text = MD2GRIDBEGINX
        FormGrid.TextBoxGridBeginY.Text = MD2GRIDBEGINY
        FormGrid.TextBoxGridSpacingX.Text = MD2GRIDSPACEX
        FormGrid.TextBoxGridSpacingY.Text = MD2GRIDSPACEY
        FormGrid.TextBoxGridTargetX.Text = MD2GRIDTARGETX
        FormGrid.TextBoxGridTargetY.Text = MD2GRIDTARGETY

        ' A pair's move group is enabled when either connection type is set, using the same
        ' conditions that decide the port label text above. For example, MD2PORT34 = 0 with
        ' MD2C4PORT34 = "" disables GroupBoxMove2.
        If (MD2PORT12 <> 0) Or (MD2C4PORT12 <> "") Then GroupBoxMove1.Enabled = True Else GroupBoxMove1.Enabled = False
        If (MD2PORT34 <> 0) Or (MD2C4PORT34 <> "") Then GroupBoxMove2.Enabled = True Else GroupBoxMove2.Enabled = False
        If (MD2PORT56 <> 0) Or (MD2C4PORT56 <> "") Then GroupBoxMove3.Enabled = True Else GroupBoxMove3.Enabled = False

        ' ShowStatus is called with an empty string before the no-ports check, so when no
        ' connection is set, the warning below is the last message passed.
        ShowStatus("")

        'Set calibration button
        If (MD2VELOCITY(0) = 0) Then ButtonControlCalibrate.ForeColor = Color.Red Else ButtonControlCalibrate.ForeColor = Color.Gray
        ButtonControlCalibrate.Hide()

        'Set no ports error
        If (MD2PORT12 = 0) And (MD2PORT34 = 0) And (MD2PORT56 = 0) And (MD2C4PORT12 = "") And (MD2C4PORT34 = "") And (MD2C4PORT56 = "") Then
            ShowStatus("MD2 connection types need to be set on the Parameter screen")
            LabelPortAddress.ForeColor = Color.Red
        Else
            LabelPortAddress.ForeColor = Color.Black
        End If

        'Set enable checkbox
        If Not MD2ENABLED12 Then
            CheckBoxEnabled12.Checked = False
            CheckBoxStandby12.Checked = False
            CheckBoxOut11.Checked = False
            CheckBoxOut12.Checked = False
        Else
            CheckBoxEnabled12.Checked = True
        End If
        If Not MD2ENABLED34 Then
            CheckBoxEnabled34.Checked = False
            CheckBoxStandby34.Checked = False
            CheckBoxOut21.Checked = False
            CheckBoxOut22.Checked = False
        Else
            CheckBoxEnabled34.Checked = True
        End If
        If Not MD2ENABLED56 Then
            CheckBoxEnabled56.Checked = False
            CheckBoxStandby56.Checked = False
            CheckBoxOut31.Checked = False
            CheckBoxOut32.Checked = False
        Else
            CheckBoxEnabled56.Checked = True
        End If

        ' Puts back the status captured at the start, after every box change above has had its
        ' chance to change MD2STATUS.
        MD2STATUS = KeptStatus
    End Sub

End Class
