<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCircle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonCircleMove = New System.Windows.Forms.Button
        Me.ButtonCircleCancel = New System.Windows.Forms.Button
        Me.GroupBoxCircleMotor = New System.Windows.Forms.GroupBox
        Me.RadioButtonCircleM56 = New System.Windows.Forms.RadioButton
        Me.RadioButtonCircleM34 = New System.Windows.Forms.RadioButton
        Me.RadioButtonCircleM12 = New System.Windows.Forms.RadioButton
        Me.GroupBoxCircleType = New System.Windows.Forms.GroupBox
        Me.RadioButtonCircleRelative = New System.Windows.Forms.RadioButton
        Me.RadioButtonCircleAbsolute = New System.Windows.Forms.RadioButton
        Me.LabelCircleCenterX = New System.Windows.Forms.Label
        Me.LabelCircleCenterY = New System.Windows.Forms.Label
        Me.LabelCircleRadiusX = New System.Windows.Forms.Label
        Me.LabelCircleRadiusY = New System.Windows.Forms.Label
        Me.LabelCircleStart = New System.Windows.Forms.Label
        Me.LabelCircleArc = New System.Windows.Forms.Label
        Me.TextBoxCircleCenterX = New System.Windows.Forms.TextBox
        Me.TextBoxCircleCenterY = New System.Windows.Forms.TextBox
        Me.TextBoxCircleRadiusX = New System.Windows.Forms.TextBox
        Me.TextBoxCircleRadiusY = New System.Windows.Forms.TextBox
        Me.TextBoxCircleStart = New System.Windows.Forms.TextBox
        Me.TextBoxCircleArc = New System.Windows.Forms.TextBox
        Me.ButtonCircleHelp = New System.Windows.Forms.Button
        Me.LabelCircleChord = New System.Windows.Forms.Label
        Me.TextBoxCircleChord = New System.Windows.Forms.TextBox
        Me.GroupBoxCircleMotor.SuspendLayout()
        Me.GroupBoxCircleType.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCircleMove
        '
        Me.ButtonCircleMove.Location = New System.Drawing.Point(16, 208)
        Me.ButtonCircleMove.Name = "ButtonCircleMove"
        Me.ButtonCircleMove.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCircleMove.TabIndex = 13
        Me.ButtonCircleMove.Text = "&Move"
        Me.ButtonCircleMove.UseVisualStyleBackColor = True
        '
        'ButtonCircleCancel
        '
        Me.ButtonCircleCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCircleCancel.Location = New System.Drawing.Point(112, 208)
        Me.ButtonCircleCancel.Name = "ButtonCircleCancel"
        Me.ButtonCircleCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCircleCancel.TabIndex = 14
        Me.ButtonCircleCancel.Text = "&Cancel"
        Me.ButtonCircleCancel.UseVisualStyleBackColor = True
        '
        'GroupBoxCircleMotor
        '
        Me.GroupBoxCircleMotor.Controls.Add(Me.RadioButtonCircleM56)
        Me.GroupBoxCircleMotor.Controls.Add(Me.RadioButtonCircleM34)
        Me.GroupBoxCircleMotor.Controls.Add(Me.RadioButtonCircleM12)
        Me.GroupBoxCircleMotor.Location = New System.Drawing.Point(8, 16)
        Me.GroupBoxCircleMotor.Name = "GroupBoxCircleMotor"
        Me.GroupBoxCircleMotor.Size = New System.Drawing.Size(96, 72)
        Me.GroupBoxCircleMotor.TabIndex = 2
        Me.GroupBoxCircleMotor.TabStop = False
        Me.GroupBoxCircleMotor.Text = "Motors"
        '
        'RadioButtonCircleM56
        '
        Me.RadioButtonCircleM56.AutoSize = True
        Me.RadioButtonCircleM56.Location = New System.Drawing.Point(16, 48)
        Me.RadioButtonCircleM56.Name = "RadioButtonCircleM56"
        Me.RadioButtonCircleM56.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonCircleM56.TabIndex = 3
        Me.RadioButtonCircleM56.TabStop = True
        Me.RadioButtonCircleM56.Text = "5 && 6"
        Me.RadioButtonCircleM56.UseVisualStyleBackColor = True
        '
        'RadioButtonCircleM34
        '
        Me.RadioButtonCircleM34.AutoSize = True
        Me.RadioButtonCircleM34.Location = New System.Drawing.Point(16, 32)
        Me.RadioButtonCircleM34.Name = "RadioButtonCircleM34"
        Me.RadioButtonCircleM34.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonCircleM34.TabIndex = 2
        Me.RadioButtonCircleM34.TabStop = True
        Me.RadioButtonCircleM34.Text = "3 && 4"
        Me.RadioButtonCircleM34.UseVisualStyleBackColor = True
        '
        'RadioButtonCircleM12
        '
        Me.RadioButtonCircleM12.AutoSize = True
        Me.RadioButtonCircleM12.Location = New System.Drawing.Point(16, 16)
        Me.RadioButtonCircleM12.Name = "RadioButtonCircleM12"
        Me.RadioButtonCircleM12.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonCircleM12.TabIndex = 1
        Me.RadioButtonCircleM12.TabStop = True
        Me.RadioButtonCircleM12.Text = "1 && 2"
        Me.RadioButtonCircleM12.UseVisualStyleBackColor = True
        '
        'GroupBoxCircleType
        '
        Me.GroupBoxCircleType.Controls.Add(Me.RadioButtonCircleRelative)
        Me.GroupBoxCircleType.Controls.Add(Me.RadioButtonCircleAbsolute)
        Me.GroupBoxCircleType.Location = New System.Drawing.Point(8, 104)
        Me.GroupBoxCircleType.Name = "GroupBoxCircleType"
        Me.GroupBoxCircleType.Size = New System.Drawing.Size(96, 56)
        Me.GroupBoxCircleType.TabIndex = 3
        Me.GroupBoxCircleType.TabStop = False
        Me.GroupBoxCircleType.Text = "Move Type"
        '
        'RadioButtonCircleRelative
        '
        Me.RadioButtonCircleRelative.AutoSize = True
        Me.RadioButtonCircleRelative.Location = New System.Drawing.Point(16, 32)
        Me.RadioButtonCircleRelative.Name = "RadioButtonCircleRelative"
        Me.RadioButtonCircleRelative.Size = New System.Drawing.Size(64, 17)
        Me.RadioButtonCircleRelative.TabIndex = 5
        Me.RadioButtonCircleRelative.TabStop = True
        Me.RadioButtonCircleRelative.Text = "Relative"
        Me.RadioButtonCircleRelative.UseVisualStyleBackColor = True
        '
        'RadioButtonCircleAbsolute
        '
        Me.RadioButtonCircleAbsolute.AutoSize = True
        Me.RadioButtonCircleAbsolute.Location = New System.Drawing.Point(16, 16)
        Me.RadioButtonCircleAbsolute.Name = "RadioButtonCircleAbsolute"
        Me.RadioButtonCircleAbsolute.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonCircleAbsolute.TabIndex = 4
        Me.RadioButtonCircleAbsolute.TabStop = True
        Me.RadioButtonCircleAbsolute.Text = "Absolute"
        Me.RadioButtonCircleAbsolute.UseVisualStyleBackColor = True
        '
        'LabelCircleCenterX
        '
        Me.LabelCircleCenterX.Location = New System.Drawing.Point(128, 16)
        Me.LabelCircleCenterX.Name = "LabelCircleCenterX"
        Me.LabelCircleCenterX.Size = New System.Drawing.Size(60, 20)
        Me.LabelCircleCenterX.TabIndex = 4
        Me.LabelCircleCenterX.Text = "Center X"
        Me.LabelCircleCenterX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCircleCenterY
        '
        Me.LabelCircleCenterY.Location = New System.Drawing.Point(128, 40)
        Me.LabelCircleCenterY.Name = "LabelCircleCenterY"
        Me.LabelCircleCenterY.Size = New System.Drawing.Size(60, 20)
        Me.LabelCircleCenterY.TabIndex = 5
        Me.LabelCircleCenterY.Text = "Center Y"
        Me.LabelCircleCenterY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCircleRadiusX
        '
        Me.LabelCircleRadiusX.Location = New System.Drawing.Point(128, 64)
        Me.LabelCircleRadiusX.Name = "LabelCircleRadiusX"
        Me.LabelCircleRadiusX.Size = New System.Drawing.Size(60, 20)
        Me.LabelCircleRadiusX.TabIndex = 6
        Me.LabelCircleRadiusX.Text = "Radius X"
        Me.LabelCircleRadiusX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCircleRadiusY
        '
        Me.LabelCircleRadiusY.Location = New System.Drawing.Point(128, 88)
        Me.LabelCircleRadiusY.Name = "LabelCircleRadiusY"
        Me.LabelCircleRadiusY.Size = New System.Drawing.Size(60, 20)
        Me.LabelCircleRadiusY.TabIndex = 7
        Me.LabelCircleRadiusY.Text = "Radius Y"
        Me.LabelCircleRadiusY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCircleStart
        '
        Me.LabelCircleStart.Location = New System.Drawing.Point(128, 112)
        Me.LabelCircleStart.Name = "LabelCircleStart"
        Me.LabelCircleStart.Size = New System.Drawing.Size(60, 20)
        Me.LabelCircleStart.TabIndex = 8
        Me.LabelCircleStart.Text = "Start Angle"
        Me.LabelCircleStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCircleArc
        '
        Me.LabelCircleArc.Location = New System.Drawing.Point(128, 136)
        Me.LabelCircleArc.Name = "LabelCircleArc"
        Me.LabelCircleArc.Size = New System.Drawing.Size(60, 20)
        Me.LabelCircleArc.TabIndex = 9
        Me.LabelCircleArc.Text = "Arc Angle"
        Me.LabelCircleArc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxCircleCenterX
        '
        Me.TextBoxCircleCenterX.Location = New System.Drawing.Point(192, 16)
        Me.TextBoxCircleCenterX.Name = "TextBoxCircleCenterX"
        Me.TextBoxCircleCenterX.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCircleCenterX.TabIndex = 6
        '
        'TextBoxCircleCenterY
        '
        Me.TextBoxCircleCenterY.Location = New System.Drawing.Point(192, 40)
        Me.TextBoxCircleCenterY.Name = "TextBoxCircleCenterY"
        Me.TextBoxCircleCenterY.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCircleCenterY.TabIndex = 7
        '
        'TextBoxCircleRadiusX
        '
        Me.TextBoxCircleRadiusX.Location = New System.Drawing.Point(192, 64)
        Me.TextBoxCircleRadiusX.Name = "TextBoxCircleRadiusX"
        Me.TextBoxCircleRadiusX.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCircleRadiusX.TabIndex = 8
        '
        'TextBoxCircleRadiusY
        '
        Me.TextBoxCircleRadiusY.Location = New System.Drawing.Point(192, 88)
        Me.TextBoxCircleRadiusY.Name = "TextBoxCircleRadiusY"
        Me.TextBoxCircleRadiusY.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCircleRadiusY.TabIndex = 9
        '
        'TextBoxCircleStart
        '
        Me.TextBoxCircleStart.Location = New System.Drawing.Point(192, 112)
        Me.TextBoxCircleStart.Name = "TextBoxCircleStart"
        Me.TextBoxCircleStart.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCircleStart.TabIndex = 10
        '
        'TextBoxCircleArc
        '
        Me.TextBoxCircleArc.Location = New System.Drawing.Point(192, 136)
        Me.TextBoxCircleArc.Name = "TextBoxCircleArc"
        Me.TextBoxCircleArc.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCircleArc.TabIndex = 11
        '
        'ButtonCircleHelp
        '
        Me.ButtonCircleHelp.Location = New System.Drawing.Point(208, 208)
        Me.ButtonCircleHelp.Name = "ButtonCircleHelp"
        Me.ButtonCircleHelp.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCircleHelp.TabIndex = 15
        Me.ButtonCircleHelp.Text = "&Help"
        Me.ButtonCircleHelp.UseVisualStyleBackColor = True
        '
        'LabelCircleChord
        '
        Me.LabelCircleChord.Location = New System.Drawing.Point(120, 160)
        Me.LabelCircleChord.Name = "LabelCircleChord"
        Me.LabelCircleChord.Size = New System.Drawing.Size(68, 20)
        Me.LabelCircleChord.TabIndex = 17
        Me.LabelCircleChord.Text = "Chord Angle"
        Me.LabelCircleChord.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxCircleChord
        '
        Me.TextBoxCircleChord.Location = New System.Drawing.Point(192, 160)
        Me.TextBoxCircleChord.Name = "TextBoxCircleChord"
        Me.TextBoxCircleChord.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCircleChord.TabIndex = 12
        '
        'FormCircle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.ButtonCircleCancel
        Me.ClientSize = New System.Drawing.Size(302, 241)
        Me.Controls.Add(Me.TextBoxCircleChord)
        Me.Controls.Add(Me.LabelCircleChord)
        Me.Controls.Add(Me.ButtonCircleHelp)
        Me.Controls.Add(Me.TextBoxCircleArc)
        Me.Controls.Add(Me.TextBoxCircleStart)
        Me.Controls.Add(Me.TextBoxCircleRadiusY)
        Me.Controls.Add(Me.TextBoxCircleRadiusX)
        Me.Controls.Add(Me.TextBoxCircleCenterY)
        Me.Controls.Add(Me.TextBoxCircleCenterX)
        Me.Controls.Add(Me.LabelCircleArc)
        Me.Controls.Add(Me.LabelCircleStart)
        Me.Controls.Add(Me.LabelCircleRadiusY)
        Me.Controls.Add(Me.LabelCircleRadiusX)
        Me.Controls.Add(Me.LabelCircleCenterY)
        Me.Controls.Add(Me.LabelCircleCenterX)
        Me.Controls.Add(Me.GroupBoxCircleType)
        Me.Controls.Add(Me.GroupBoxCircleMotor)
        Me.Controls.Add(Me.ButtonCircleCancel)
        Me.Controls.Add(Me.ButtonCircleMove)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(310, 275)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(310, 275)
        Me.Name = "FormCircle"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Circle Move"
        Me.GroupBoxCircleMotor.ResumeLayout(False)
        Me.GroupBoxCircleMotor.PerformLayout()
        Me.GroupBoxCircleType.ResumeLayout(False)
        Me.GroupBoxCircleType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCircleMove As System.Windows.Forms.Button
    Friend WithEvents ButtonCircleCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCircleMotor As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonCircleM56 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCircleM34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCircleM12 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxCircleType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonCircleRelative As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCircleAbsolute As System.Windows.Forms.RadioButton
    Friend WithEvents LabelCircleCenterX As System.Windows.Forms.Label
    Friend WithEvents LabelCircleCenterY As System.Windows.Forms.Label
    Friend WithEvents LabelCircleRadiusX As System.Windows.Forms.Label
    Friend WithEvents LabelCircleRadiusY As System.Windows.Forms.Label
    Friend WithEvents LabelCircleStart As System.Windows.Forms.Label
    Friend WithEvents LabelCircleArc As System.Windows.Forms.Label
    Friend WithEvents TextBoxCircleCenterX As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCircleCenterY As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCircleRadiusX As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCircleRadiusY As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCircleStart As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCircleArc As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCircleHelp As System.Windows.Forms.Button
    Friend WithEvents LabelCircleChord As System.Windows.Forms.Label
    Friend WithEvents TextBoxCircleChord As System.Windows.Forms.TextBox
End Class
