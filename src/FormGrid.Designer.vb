<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGrid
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
        Me.GroupBoxGridMotors = New System.Windows.Forms.GroupBox
        Me.RadioButtonGridM56 = New System.Windows.Forms.RadioButton
        Me.RadioButtonGridM34 = New System.Windows.Forms.RadioButton
        Me.RadioButtonGridM12 = New System.Windows.Forms.RadioButton
        Me.ButtonGridCancel = New System.Windows.Forms.Button
        Me.ButtonGridMove = New System.Windows.Forms.Button
        Me.LabelGridBeginX = New System.Windows.Forms.Label
        Me.LabelGridBeginY = New System.Windows.Forms.Label
        Me.LabelGridSpacingX = New System.Windows.Forms.Label
        Me.LabelGridSpacingY = New System.Windows.Forms.Label
        Me.LabelGridTargetX = New System.Windows.Forms.Label
        Me.LabelGridTargetY = New System.Windows.Forms.Label
        Me.TextBoxGridBeginX = New System.Windows.Forms.TextBox
        Me.TextBoxGridBeginY = New System.Windows.Forms.TextBox
        Me.TextBoxGridSpacingX = New System.Windows.Forms.TextBox
        Me.TextBoxGridSpacingY = New System.Windows.Forms.TextBox
        Me.TextBoxGridTargetX = New System.Windows.Forms.TextBox
        Me.TextBoxGridTargetY = New System.Windows.Forms.TextBox
        Me.ButtonGridHelp = New System.Windows.Forms.Button
        Me.GroupBoxGridMotors.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxGridMotors
        '
        Me.GroupBoxGridMotors.Controls.Add(Me.RadioButtonGridM56)
        Me.GroupBoxGridMotors.Controls.Add(Me.RadioButtonGridM34)
        Me.GroupBoxGridMotors.Controls.Add(Me.RadioButtonGridM12)
        Me.GroupBoxGridMotors.Location = New System.Drawing.Point(16, 16)
        Me.GroupBoxGridMotors.Name = "GroupBoxGridMotors"
        Me.GroupBoxGridMotors.Size = New System.Drawing.Size(80, 88)
        Me.GroupBoxGridMotors.TabIndex = 0
        Me.GroupBoxGridMotors.TabStop = False
        Me.GroupBoxGridMotors.Text = "Motors"
        '
        'RadioButtonGridM56
        '
        Me.RadioButtonGridM56.AutoSize = True
        Me.RadioButtonGridM56.Location = New System.Drawing.Point(16, 56)
        Me.RadioButtonGridM56.Name = "RadioButtonGridM56"
        Me.RadioButtonGridM56.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonGridM56.TabIndex = 3
        Me.RadioButtonGridM56.TabStop = True
        Me.RadioButtonGridM56.Text = "5 && 6"
        Me.RadioButtonGridM56.UseVisualStyleBackColor = True
        '
        'RadioButtonGridM34
        '
        Me.RadioButtonGridM34.AutoSize = True
        Me.RadioButtonGridM34.Location = New System.Drawing.Point(16, 40)
        Me.RadioButtonGridM34.Name = "RadioButtonGridM34"
        Me.RadioButtonGridM34.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonGridM34.TabIndex = 2
        Me.RadioButtonGridM34.TabStop = True
        Me.RadioButtonGridM34.Text = "3 && 4"
        Me.RadioButtonGridM34.UseVisualStyleBackColor = True
        '
        'RadioButtonGridM12
        '
        Me.RadioButtonGridM12.AutoSize = True
        Me.RadioButtonGridM12.Location = New System.Drawing.Point(16, 24)
        Me.RadioButtonGridM12.Name = "RadioButtonGridM12"
        Me.RadioButtonGridM12.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonGridM12.TabIndex = 1
        Me.RadioButtonGridM12.TabStop = True
        Me.RadioButtonGridM12.Text = "1 && 2"
        Me.RadioButtonGridM12.UseVisualStyleBackColor = True
        '
        'ButtonGridCancel
        '
        Me.ButtonGridCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonGridCancel.Location = New System.Drawing.Point(104, 176)
        Me.ButtonGridCancel.Name = "ButtonGridCancel"
        Me.ButtonGridCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGridCancel.TabIndex = 11
        Me.ButtonGridCancel.Text = "&Cancel"
        Me.ButtonGridCancel.UseVisualStyleBackColor = True
        '
        'ButtonGridMove
        '
        Me.ButtonGridMove.Location = New System.Drawing.Point(16, 176)
        Me.ButtonGridMove.Name = "ButtonGridMove"
        Me.ButtonGridMove.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGridMove.TabIndex = 10
        Me.ButtonGridMove.Text = "&Move"
        Me.ButtonGridMove.UseVisualStyleBackColor = True
        '
        'LabelGridBeginX
        '
        Me.LabelGridBeginX.Location = New System.Drawing.Point(112, 16)
        Me.LabelGridBeginX.Name = "LabelGridBeginX"
        Me.LabelGridBeginX.Size = New System.Drawing.Size(60, 20)
        Me.LabelGridBeginX.TabIndex = 3
        Me.LabelGridBeginX.Text = "Begin X"
        Me.LabelGridBeginX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelGridBeginY
        '
        Me.LabelGridBeginY.Location = New System.Drawing.Point(112, 40)
        Me.LabelGridBeginY.Name = "LabelGridBeginY"
        Me.LabelGridBeginY.Size = New System.Drawing.Size(60, 20)
        Me.LabelGridBeginY.TabIndex = 4
        Me.LabelGridBeginY.Text = "Begin Y"
        Me.LabelGridBeginY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelGridSpacingX
        '
        Me.LabelGridSpacingX.Location = New System.Drawing.Point(112, 64)
        Me.LabelGridSpacingX.Name = "LabelGridSpacingX"
        Me.LabelGridSpacingX.Size = New System.Drawing.Size(60, 20)
        Me.LabelGridSpacingX.TabIndex = 5
        Me.LabelGridSpacingX.Text = "Spacing X"
        Me.LabelGridSpacingX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelGridSpacingY
        '
        Me.LabelGridSpacingY.Location = New System.Drawing.Point(112, 88)
        Me.LabelGridSpacingY.Name = "LabelGridSpacingY"
        Me.LabelGridSpacingY.Size = New System.Drawing.Size(60, 20)
        Me.LabelGridSpacingY.TabIndex = 6
        Me.LabelGridSpacingY.Text = "Spacing Y"
        Me.LabelGridSpacingY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelGridTargetX
        '
        Me.LabelGridTargetX.Location = New System.Drawing.Point(112, 112)
        Me.LabelGridTargetX.Name = "LabelGridTargetX"
        Me.LabelGridTargetX.Size = New System.Drawing.Size(60, 20)
        Me.LabelGridTargetX.TabIndex = 7
        Me.LabelGridTargetX.Text = "Target X"
        Me.LabelGridTargetX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelGridTargetY
        '
        Me.LabelGridTargetY.Location = New System.Drawing.Point(112, 136)
        Me.LabelGridTargetY.Name = "LabelGridTargetY"
        Me.LabelGridTargetY.Size = New System.Drawing.Size(60, 20)
        Me.LabelGridTargetY.TabIndex = 8
        Me.LabelGridTargetY.Text = "Target Y"
        Me.LabelGridTargetY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxGridBeginX
        '
        Me.TextBoxGridBeginX.Location = New System.Drawing.Point(176, 16)
        Me.TextBoxGridBeginX.Name = "TextBoxGridBeginX"
        Me.TextBoxGridBeginX.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGridBeginX.TabIndex = 4
        '
        'TextBoxGridBeginY
        '
        Me.TextBoxGridBeginY.Location = New System.Drawing.Point(176, 40)
        Me.TextBoxGridBeginY.Name = "TextBoxGridBeginY"
        Me.TextBoxGridBeginY.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGridBeginY.TabIndex = 5
        '
        'TextBoxGridSpacingX
        '
        Me.TextBoxGridSpacingX.Location = New System.Drawing.Point(176, 64)
        Me.TextBoxGridSpacingX.Name = "TextBoxGridSpacingX"
        Me.TextBoxGridSpacingX.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGridSpacingX.TabIndex = 6
        '
        'TextBoxGridSpacingY
        '
        Me.TextBoxGridSpacingY.Location = New System.Drawing.Point(176, 88)
        Me.TextBoxGridSpacingY.Name = "TextBoxGridSpacingY"
        Me.TextBoxGridSpacingY.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGridSpacingY.TabIndex = 7
        '
        'TextBoxGridTargetX
        '
        Me.TextBoxGridTargetX.Location = New System.Drawing.Point(176, 112)
        Me.TextBoxGridTargetX.Name = "TextBoxGridTargetX"
        Me.TextBoxGridTargetX.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGridTargetX.TabIndex = 8
        '
        'TextBoxGridTargetY
        '
        Me.TextBoxGridTargetY.Location = New System.Drawing.Point(176, 136)
        Me.TextBoxGridTargetY.Name = "TextBoxGridTargetY"
        Me.TextBoxGridTargetY.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGridTargetY.TabIndex = 9
        '
        'ButtonGridHelp
        '
        Me.ButtonGridHelp.Location = New System.Drawing.Point(192, 176)
        Me.ButtonGridHelp.Name = "ButtonGridHelp"
        Me.ButtonGridHelp.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGridHelp.TabIndex = 12
        Me.ButtonGridHelp.Text = "&Help"
        Me.ButtonGridHelp.UseVisualStyleBackColor = True
        '
        'FormGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonGridCancel
        Me.ClientSize = New System.Drawing.Size(292, 211)
        Me.Controls.Add(Me.ButtonGridHelp)
        Me.Controls.Add(Me.TextBoxGridTargetY)
        Me.Controls.Add(Me.TextBoxGridTargetX)
        Me.Controls.Add(Me.TextBoxGridSpacingY)
        Me.Controls.Add(Me.TextBoxGridSpacingX)
        Me.Controls.Add(Me.TextBoxGridBeginY)
        Me.Controls.Add(Me.TextBoxGridBeginX)
        Me.Controls.Add(Me.LabelGridTargetY)
        Me.Controls.Add(Me.LabelGridTargetX)
        Me.Controls.Add(Me.LabelGridSpacingY)
        Me.Controls.Add(Me.LabelGridSpacingX)
        Me.Controls.Add(Me.LabelGridBeginY)
        Me.Controls.Add(Me.LabelGridBeginX)
        Me.Controls.Add(Me.ButtonGridMove)
        Me.Controls.Add(Me.ButtonGridCancel)
        Me.Controls.Add(Me.GroupBoxGridMotors)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(300, 245)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 245)
        Me.Name = "FormGrid"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grid Move"
        Me.GroupBoxGridMotors.ResumeLayout(False)
        Me.GroupBoxGridMotors.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxGridMotors As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonGridM56 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGridM34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGridM12 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonGridCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonGridMove As System.Windows.Forms.Button
    Friend WithEvents LabelGridBeginX As System.Windows.Forms.Label
    Friend WithEvents LabelGridBeginY As System.Windows.Forms.Label
    Friend WithEvents LabelGridSpacingX As System.Windows.Forms.Label
    Friend WithEvents LabelGridSpacingY As System.Windows.Forms.Label
    Friend WithEvents LabelGridTargetX As System.Windows.Forms.Label
    Friend WithEvents LabelGridTargetY As System.Windows.Forms.Label
    Friend WithEvents TextBoxGridBeginX As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGridBeginY As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGridSpacingX As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGridSpacingY As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGridTargetX As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGridTargetY As System.Windows.Forms.TextBox
    Friend WithEvents ButtonGridHelp As System.Windows.Forms.Button
End Class
