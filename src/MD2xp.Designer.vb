Partial Class MD2xp
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxPositionPM1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSaveParameters As System.Windows.Forms.Button
    Friend WithEvents ButtonLoadParameters As System.Windows.Forms.Button
    Friend WithEvents TextBoxBacklashM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSlopeM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMaxSpeedM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMinSpeedM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLimitRM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLimitFM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHomeOffsetM1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxHomeDirM1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxMotorNameM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMotorNameM5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMotorNameM4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMotorNameM3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMotorNameM2 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxHold As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxMoveType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonRelative As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAbsolute As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDouble As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxStepType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonSingle As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonHalf As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxHomeDirM6 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxBacklashM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSlopeM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMaxSpeedM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMinSpeedM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLimitRM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLimitFM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHomeOffsetM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUnitValueM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUnitNameM6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPositionPM6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxHomeDirM5 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxBacklashM5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSlopeM5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMaxSpeedM5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMinSpeedM5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLimitRM5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLimitFM5 As System.Windows.Forms.TextBox
End Class
