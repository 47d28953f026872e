' Copies the motor settings from this form's text boxes, check boxes and radio buttons into the
' shared MD2 globals for six motors. It also sends the homing, speed and hold settings to up to
' three serial controllers, each serving one motor pair (1-2, 3-4, 5-6). A controller is contacted
' only when its port name is non-empty, and each command is written, then acknowledged by reading
' up to an "a" before the next one goes out. The work runs in a fixed order: stored values and
' homing commands, then limits and speed commands, then backlash, modes and hold commands, and
' last the circle and grid settings read from two other forms. Selecting any tab reruns all of it.
Option Strict Off
Option Explicit On

Partial Public Class MD2xp
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Val reads a leading number and ignores the rest, so "12mm" stores 12, and empty or
	''' non-numeric text stores 0. No field here is range-checked before it is stored or sent.
	''' </summary>
	Sub SetParameters()
		Dim C1 As String
		MD2MOTORNAME(1) = TextBoxMotorNameM1.Text
		MD2MOTORNAME(2) = TextBoxMotorNameM2.Text
		MD2MOTORNAME(3) = TextBoxMotorNameM3.Text
		MD2MOTORNAME(4) = TextBoxMotorNameM4.Text
		MD2MOTORNAME(5) = TextBoxMotorNameM5.Text
		MD2MOTORNAME(6) = TextBoxMotorNameM6.Text
		MD2POSITION(1) = Val(TextBoxPositionPM1.Text)
		MD2POSITION(2) = Val(TextBoxPositionPM2.Text)
		MD2POSITION(3) = Val(TextBoxPositionPM3.Text)
		MD2POSITION(4) = Val(TextBoxPositionPM4.Text)
		MD2POSITION(5) = Val(TextBoxPositionPM5.Text)
		MD2POSITION(6) = Val(TextBoxPositionPM6.Text)
		MD2TARGET(1) = Val(TextBoxDistanceM1.Text)
		MD2TARGET(2) = Val(TextBoxDistanceM2.Text)
		MD2TARGET(3) = Val(TextBoxDistanceM3.Text)
		MD2TARGET(4) = Val(TextBoxDistanceM4.Text)
		MD2TARGET(5) = Val(TextBoxDistanceM5.Text)
		MD2TARGET(6) = Val(TextBoxDistanceM6.Text)
		MD2UNITNAME(1) = TextBoxUnitNameM1.Text
		MD2UNITNAME(2) = TextBoxUnitNameM2.Text
		MD2UNITNAME(3) = TextBoxUnitNameM3.Text
		MD2UNITNAME(4) = TextBoxUnitNameM4.Text
		MD2UNITNAME(5) = TextBoxUnitNameM5.Text
		MD2UNITNAME(6) = TextBoxUnitNameM6.Text
		MD2UNITS(1) = Val(TextBoxUnitValueM1.Text)
		MD2UNITS(2) = Val(TextBoxUnitValueM2.Text)
		MD2UNITS(3) = Val(TextBoxUnitValueM3.Text)
		MD2UNITS(4) = Val(TextBoxUnitValueM4.Text)
		MD2UNITS(5) = Val(TextBoxUnitValueM5.Text)
		MD2UNITS(6) = Val(TextBoxUnitValueM6.Text)
		MD2HOMEOFFSET(1) = Val(TextBoxHomeOffsetM1.Text)
		MD2HOMEOFFSET(2) = Val(TextBoxHomeOffsetM2.Text)
		MD2HOMEOFFSET(3) = Val(TextBoxHomeOffsetM3.Text)
		MD2HOMEOFFSET(4) = Val(TextBoxHomeOffsetM4.Text)
		MD2HOMEOFFSET(5) = Val(TextBoxHomeOffsetM5.Text)
		MD2HOMEOFFSET(6) = Val(TextBoxHomeOffsetM6.Text)
		' A ticked home-direction box stores 0 and an unticked one stores -1. The homing commands
		' below turn the same tick into "r" and "f", so a stored 0 goes with "r".
		If CheckBoxHomeDirM1.Checked Then MD2HOMEDIR(1) = 0 Else MD2HOMEDIR(1) = -1
		If CheckBoxHomeDirM2.Checked Then MD2HOMEDIR(2) = 0 Else MD2HOMEDIR(2) = -1
		If CheckBoxHomeDirM3.Checked Then MD2HOMEDIR(3) = 0 Else MD2HOMEDIR(3) = -1
		If CheckBoxHomeDirM4.Checked Then MD2HOMEDIR(4) = 0 Else MD2HOMEDIR(4) = -1
		If CheckBoxHomeDirM5.Checked Then MD2HOMEDIR(5) = 0 Else MD2HOMEDIR(5) = -1
		If CheckBoxHomeDirM6.Checked Then MD2HOMEDIR(6) = 0 Else MD2HOMEDIR(6) = -1
		' The globals above are already stored before anything is sent. A failed Write or ReadTo
		' jumps to the empty Catch, which skips the later commands for that port pair, without any
		' message. Each pair has its own Try, so the other pairs still get theirs. The numbers are
		' written with a decimal point whatever the current culture.
		Try
            ' Motors 1 and 2 share one controller, and its connector letter picks the channels.
            ' "a" addresses channels 1 and 2, and any other value, including empty, addresses 3
            ' and 4. Example: with ID 1, connector b, the box unticked and offset text "2.5", the
            ' command is "!1wh3,f,2.5" followed by a carriage return.
            If MD2C4PORT12 <> "" Then
                C1 = "!" & MD2C4ID12 & "wh"
                If MD2C4CONNECTOR12 = "a" Then C1 = C1 & "1," Else C1 = C1 & "3,"
                If CheckBoxHomeDirM1.Checked Then C1 = C1 & "r" Else C1 = C1 & "f"
                ' The offset sent is Val of the text itself, not the stored MD2HOMEOFFSET value,
                ' so any conversion applied when that global was assigned has no effect on what
                ' the controller receives.
                C1 = C1 & "," & Val(TextBoxHomeOffsetM1.Text).ToString(Globalization.CultureInfo.InvariantCulture) & vbCr
                MD2C4COM12.Write(C1)
                ' ReadTo blocks until an "a" arrives and consumes the input up to it, so this
                ' reply is not mistaken for the next command's acknowledgement. How long it waits
                ' depends on the port's read timeout, and a timeout exception lands in the Catch
                ' below.
                MD2C4COM12.ReadTo("a")
                C1 = "!" & MD2C4ID12 & "wh"
                If MD2C4CONNECTOR12 = "a" Then C1 = C1 & "2," Else C1 = C1 & "4,"
                If CheckBoxHomeDirM2.Checked Then C1 = C1 & "r" Else C1 = C1 & "f"
                C1 = C1 & "," & Val(TextBoxHomeOffsetM2.Text).ToString(Globalization.CultureInfo.InvariantCulture) & vbCr
                MD2C4COM12.Write(C1)
                MD2C4COM12.ReadTo("a")
            End If
		Catch
		End Try
		' Motors 3 and 4 follow the same pattern on their own port. A failure here leaves the
		' commands already sent to pair 1-2 in place and does not stop pair 5-6.
		Try
            If MD2C4PORT34 <> "" Then
                C1 = "!" & MD2C4ID34 & "wh"
                If MD2C4CONNECTOR34 = "a" Then C1 = C1 & "1," Else C1 = C1 & "3,"
                If CheckBoxHomeDirM3.Checked Then C1 = C1 & "r" Else C1 = C1 & "f"
                C1 = C1 & "," & Val(TextBoxHomeOffsetM3.Text).ToString(Globalization.CultureInfo.InvariantCulture) & vbCr
                MD2C4COM34.Write(C1)
                MD2C4COM34.ReadTo("a")
                C1 = "!" & MD2C4ID34 & "wh"
                If MD2C4CONNECTOR34 = "a" Then C1 = C1 & "2," Else C1 = C1 & "4,"
                If CheckBoxHomeDirM4.Checked Then C1 = C1 & "r" Else C1 = C1 & "f"
                C1 = C1 & "," & Val(TextBoxHomeOffsetM4.Text).ToString(Globalization.CultureInfo.InvariantCulture) & vbCr
                MD2C4COM34.Write(C1)
                MD2C4COM34.ReadTo("a")
            End If
		Catch
		End Try
		Try
            If MD2C4PORT56 <> "" Then
                C1 = "!" & MD2C4ID56 & "wh"
                If MD2C4CONNECTOR56 = "a" Then C1 = C1 & "1," Else C1 = C1 & "3,"
                If CheckBoxHomeDirM5.Checked Then C1 = C1 & "r" Else C1 = C1 & "f"
                C1 = C1 & "," & Val(TextBoxHomeOffsetM5.Text).ToString(Globalization.CultureInfo.InvariantCulture) & vbCr
                MD2C4COM56.Write(C1)
                MD2C4COM56.ReadTo("a")
                C1 = "!" & MD2C4ID56 & "wh"
                If MD2C4CONNECTOR56 = "a" Then C1 = C1 & "2," Else C1 = C1 & "4,"
                If CheckBoxHomeDirM6.Checked Then C1 = C1 & "r" Else C1 = C1 & "f"
                C1 = C1 & "," & Val(TextBoxHomeOffsetM6.Text).ToString(Globalization.CultureInfo.InvariantCulture) & vbCr
                MD2C4COM56.Write(C1)
                MD2C4COM56.ReadTo("a")
            End If
		Catch
		End Try
		' Limits are only stored here; none of the commands in this method carries them.
		MD2LIMITR(1) = Val(TextBoxLimitRM1.Text)
		MD2LIMITR(2) = Val(TextBoxLimitRM2.Text)
		MD2LIMITR(3) = Val(TextBoxLimitRM3.Text)
		MD2LIMITR(4) = Val(TextBoxLimitRM4.Text)
		MD2LIMITR(5) = Val(TextBoxLimitRM5.Text)
		MD2LIMITR(6) = Val(TextBoxLimitRM6.Text)
		MD2LIMITF(1) = Val(TextBoxLimitFM1.Text)
		MD2LIMITF(2) = Val(TextBoxLimitFM2.Text)
		MD2LIMITF(3) = Val(TextBoxLimitFM3.Text)
		MD2LIMITF(4) = Val(TextBoxLimitFM4.Text)
		MD2LIMITF(5) = Val(TextBoxLimitFM5.Text)
		MD2LIMITF(6) = Val(TextBoxLimitFM6.Text)
		MD2MINSPEED(1) = Val(TextBoxMinSpeedM1.Text)
		MD2MINSPEED(2) = Val(TextBoxMinSpeedM2.Text)
		MD2MINSPEED(3) = Val(TextBoxMinSpeedM3.Text)
		MD2MINSPEED(4) = Val(TextBoxMinSpeedM4.Text)
		MD2MINSPEED(5) = Val(TextBoxMinSpeedM5.Text)
		MD2MINSPEED(6) = Val(TextBoxMinSpeedM6.Text)
		MD2MAXSPEED(1) = Val(TextBoxMaxSpeedM1.Text)
		MD2MAXSPEED(2) = Val(TextBoxMaxSpeedM2.Text)
		MD2MAXSPEED(3) = Val(TextBoxMaxSpeedM3.Text)
		MD2MAXSPEED(4) = Val(TextBoxMaxSpeedM4.Text)
		MD2MAXSPEED(5) = Val(TextBoxMaxSpeedM5.Text)
		MD2MAXSPEED(6) = Val(TextBoxMaxSpeedM6.Text)
		MD2SLOPE(1) = Val(TextBoxSlopeM1.Text)
		MD2SLOPE(2) = Val(TextBoxSlopeM2.Text)
		MD2SLOPE(3) = Val(TextBoxSlopeM3.Text)
		MD2SLOPE(4) = Val(TextBoxSlopeM4.Text)
		MD2SLOPE(5) = Val(TextBoxSlopeM5.Text)
		MD2SLOPE(6) = Val(TextBoxSlopeM6.Text)
		' The "wv" command sends the channel number without a trailing comma, then minimum speed,
		' maximum speed and slope. Example: connector "a" with 100, 800 and 50 in the boxes gives
		' "!<id>wv1,100,800,50" plus a carriage return. Its own Try means a failed homing exchange
		' earlier does not stop this one for the same pair.
		Try
            If MD2C4PORT12 <> "" Then
                C1 = "!" & MD2C4ID12 & "wv"
                If MD2C4CONNECTOR12 = "a" Then C1 = C1 & "1" Else C1 = C1 & "3"
                C1 = C1 & "," & Val(TextBoxMinSpeedM1.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxMaxSpeedM1.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxSlopeM1.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & vbCr
                MD2C4COM12.Write(C1)
                MD2C4COM12.ReadTo("a")
                C1 = "!" & MD2C4ID12 & "wv"
                If MD2C4CONNECTOR12 = "a" Then C1 = C1 & "2" Else C1 = C1 & "4"
                C1 = C1 & "," & Val(TextBoxMinSpeedM2.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxMaxSpeedM2.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxSlopeM2.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & vbCr
                MD2C4COM12.Write(C1)
                MD2C4COM12.ReadTo("a")
            End If
		Catch
		End Try
		' Same speed command for motors 3 and 4 on the second controller.
		Try
            If MD2C4PORT34 <> "" Then
                C1 = "!" & MD2C4ID34 & "wv"
                If MD2C4CONNECTOR34 = "a" Then C1 = C1 & "1" Else C1 = C1 & "3"
                C1 = C1 & "," & Val(TextBoxMinSpeedM3.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxMaxSpeedM3.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxSlopeM3.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & vbCr
                MD2C4COM34.Write(C1)
                MD2C4COM34.ReadTo("a")
                C1 = "!" & MD2C4ID34 & "wv"
                If MD2C4CONNECTOR34 = "a" Then C1 = C1 & "2" Else C1 = C1 & "4"
                C1 = C1 & "," & Val(TextBoxMinSpeedM4.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxMaxSpeedM4.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxSlopeM4.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & vbCr
                MD2C4COM34.Write(C1)
                MD2C4COM34.ReadTo("a")
            End If
		Catch
		End Try
		' Same speed command for motors 5 and 6 on the third controller.
		Try
            If MD2C4PORT56 <> "" Then
                C1 = "!" & MD2C4ID56 & "wv"
                If MD2C4CONNECTOR56 = "a" Then C1 = C1 & "1" Else C1 = C1 & "3"
                C1 = C1 & "," & Val(TextBoxMinSpeedM5.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxMaxSpeedM5.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxSlopeM5.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & vbCr
                MD2C4COM56.Write(C1)
                MD2C4COM56.ReadTo("a")
                C1 = "!" & MD2C4ID56 & "wv"
                If MD2C4CONNECTOR56 = "a" Then C1 = C1 & "2" Else C1 = C1 & "4"
                C1 = C1 & "," & Val(TextBoxMinSpeedM6.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxMaxSpeedM6.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & "," & Val(TextBoxSlopeM6.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                C1 = C1 & vbCr
                MD2C4COM56.Write(C1)
                MD2C4COM56.ReadTo("a")
            End If
		Catch
		End Try
		' Backlash, step type and move type are only stored; none is sent to a controller here.
		MD2BACKLASH(1) = Val(TextBoxBacklashM1.Text)
		MD2BACKLASH(2) = Val(TextBoxBacklashM2.Text)
		MD2BACKLASH(3) = Val(TextBoxBacklashM3.Text)
		MD2BACKLASH(4) = Val(TextBoxBacklashM4.Text)
		MD2BACKLASH(5) = Val(TextBoxBacklashM5.Text)
		MD2BACKLASH(6) = Val(TextBoxBacklashM6.Text)
		' These are plain Ifs, not an Else chain, so if no button in a group is checked the global
		' keeps whatever value it had before.
		If RadioButtonHalf.Checked = True Then MD2STEPTYPE = "H"
		If RadioButtonSingle.Checked = True Then MD2STEPTYPE = "S"
		If RadioButtonDouble.Checked = True Then MD2STEPTYPE = "D"
		If RadioButtonAbsolute.Checked = True Then MD2MOVETYPE = "A"
		If RadioButtonRelative.Checked = True Then MD2MOVETYPE = "R"
		' Hold is stored with the opposite convention to the home direction: ticked gives -1 and
		' unticked gives 0.
		If CheckBoxHold.Checked Then MD2HOLD = -1 Else MD2HOLD = 0
		' The "wk" command has no channel number. It sends "1,5" when hold is on and "0,5" when it
		' is off, and the second field is always 5, whatever the form shows.
		Try
            If MD2C4PORT12 <> "" Then
                C1 = "!" & MD2C4ID12 & "wk"
                If MD2HOLD = 0 Then C1 = C1 & "0,5" Else C1 = C1 & "1,5"
                C1 = C1 & vbCr
				MD2C4COM12.Write (C1)
				MD2C4COM12.ReadTo ("a")
			End If
		Catch
		End Try
		Try
            If MD2C4PORT34 <> "" Then
                C1 = "!" & MD2C4ID34 & "wk"
                If MD2HOLD = 0 Then C1 = C1 & "0,5" Else C1 = C1 & "1,5"
                C1 = C1 & vbCr
                MD2C4COM34.Write (C1)
				MD2C4COM34.ReadTo ("a")
			End If
		Catch
		End Try
		Try
            If MD2C4PORT56 <> "" Then
                C1 = "!" & MD2C4ID56 & "wk"
                If MD2HOLD = 0 Then C1 = C1 & "0,5" Else C1 = C1 & "1,5"
                C1 = C1 & vbCr
                MD2C4COM56.Write (C1)
				MD2C4COM56.ReadTo ("a")
			End If
		Catch
		End Try
		' Set to -1 on every call, whatever the controls hold.
		MD2INTERRUPTS = -1
		' These values are read from the FormCircle and FormGrid default instances. They therefore
		' reflect whatever those boxes contain now, even when those forms are not shown.
		MD2CIRCLECENTERX = Val(FormCircle.TextBoxCircleCenterX.Text)
		MD2CIRCLECENTERY = Val(FormCircle.TextBoxCircleCenterY.Text)
		MD2CIRCLERADIUSX = Val(FormCircle.TextBoxCircleRadiusX.Text)
		MD2CIRCLERADIUSY = Val(FormCircle.TextBoxCircleRadiusY.Text)
		MD2CIRCLESTART = Val(FormCircle.TextBoxCircleStart.Text)
		MD2CIRCLEARC = Val(FormCircle.TextBoxCircleArc.Text)
		MD2CIRCLECHORD = Val(FormCircle.TextBoxCircleChord.Text)
		MD2GRIDBEGINX = Val(FormGrid.TextBoxGridBeginX.Text)
		MD2GRIDBEGINY = Val(FormGrid.TextBoxGridBeginY.Text)
		MD2GRIDSPACEX = Val(FormGrid.TextBoxGridSpacingX.Text)
		MD2GRIDSPACEY = Val(FormGrid.TextBoxGridSpacingY.Text)
		MD2GRIDTARGETX = Val(FormGrid.TextBoxGridTargetX.Text)
		MD2GRIDTARGETY = Val(FormGrid.TextBoxGridTargetY.Text)
	End Sub
	
	''' <summary>
	''' Every tab switch stores all parameters and sends them before SetForms runs. That is up to 15
	''' write-and-acknowledge exchanges, five per configured controller, on the UI thread, so the
	''' tab change waits until each reply arrives or fails.
	''' </summary>
	Private Sub Tabs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tabs.SelectedIndexChanged
		SetParameters
		SetForms
	End Sub
End Class
