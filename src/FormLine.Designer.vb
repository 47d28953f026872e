<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLine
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
        Me.ButtonLineMove = New System.Windows.Forms.Button
        Me.ButtonLineCancel = New System.Windows.Forms.Button
        Me.GroupBoxLineMotor = New System.Windows.Forms.GroupBox
        Me.RadioButtonLineM56 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM34 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM12 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM6 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM5 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM4 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM3 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM2 = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineM1 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelLineM6 = New System.Windows.Forms.Label
        Me.TextBoxLineM6 = New System.Windows.Forms.TextBox
        Me.LabelLineM5 = New System.Windows.Forms.Label
        Me.TextBoxLineM5 = New System.Windows.Forms.TextBox
        Me.LabelLineM4 = New System.Windows.Forms.Label
        Me.TextBoxLineM4 = New System.Windows.Forms.TextBox
        Me.LabelLineM3 = New System.Windows.Forms.Label
        Me.TextBoxLineM3 = New System.Windows.Forms.TextBox
        Me.LabelLineM2 = New System.Windows.Forms.Label
        Me.TextBoxLineM2 = New System.Windows.Forms.TextBox
        Me.LabelLineM1 = New System.Windows.Forms.Label
        Me.TextBoxLineM1 = New System.Windows.Forms.TextBox
        Me.GroupBoxLineMoveType = New System.Windows.Forms.GroupBox
        Me.RadioButtonLineRelative = New System.Windows.Forms.RadioButton
        Me.RadioButtonLineAbsolute = New System.Windows.Forms.RadioButton
        Me.ButtonLineHelp = New System.Windows.Forms.Button
        Me.GroupBoxLineMotor.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxLineMoveType.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonLineMove
        '
        Me.ButtonLineMove.Location = New System.Drawing.Point(8, 256)
        Me.ButtonLineMove.Name = "ButtonLineMove"
        Me.ButtonLineMove.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLineMove.TabIndex = 18
        Me.ButtonLineMove.Text = "&Move"
        Me.ButtonLineMove.UseVisualStyleBackColor = True
        '
        'ButtonLineCancel
        '
        Me.ButtonLineCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonLineCancel.Location = New System.Drawing.Point(88, 256)
        Me.ButtonLineCancel.Name = "ButtonLineCancel"
        Me.ButtonLineCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLineCancel.TabIndex = 19
        Me.ButtonLineCancel.Text = "&Cancel"
        Me.ButtonLineCancel.UseVisualStyleBackColor = True
        '
        'GroupBoxLineMotor
        '
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM56)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM34)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM12)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM6)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM5)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM4)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM3)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM2)
        Me.GroupBoxLineMotor.Controls.Add(Me.RadioButtonLineM1)
        Me.GroupBoxLineMotor.Location = New System.Drawing.Point(16, 8)
        Me.GroupBoxLineMotor.Name = "GroupBoxLineMotor"
        Me.GroupBoxLineMotor.Size = New System.Drawing.Size(80, 176)
        Me.GroupBoxLineMotor.TabIndex = 2
        Me.GroupBoxLineMotor.TabStop = False
        Me.GroupBoxLineMotor.Text = "Motors"
        '
        'RadioButtonLineM56
        '
        Me.RadioButtonLineM56.AutoSize = True
        Me.RadioButtonLineM56.Location = New System.Drawing.Point(16, 152)
        Me.RadioButtonLineM56.Name = "RadioButtonLineM56"
        Me.RadioButtonLineM56.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonLineM56.TabIndex = 9
        Me.RadioButtonLineM56.TabStop = True
        Me.RadioButtonLineM56.Text = "5 && 6"
        Me.RadioButtonLineM56.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM34
        '
        Me.RadioButtonLineM34.AutoSize = True
        Me.RadioButtonLineM34.Location = New System.Drawing.Point(16, 136)
        Me.RadioButtonLineM34.Name = "RadioButtonLineM34"
        Me.RadioButtonLineM34.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonLineM34.TabIndex = 8
        Me.RadioButtonLineM34.TabStop = True
        Me.RadioButtonLineM34.Text = "3 && 4"
        Me.RadioButtonLineM34.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM12
        '
        Me.RadioButtonLineM12.AutoSize = True
        Me.RadioButtonLineM12.Location = New System.Drawing.Point(16, 120)
        Me.RadioButtonLineM12.Name = "RadioButtonLineM12"
        Me.RadioButtonLineM12.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonLineM12.TabIndex = 7
        Me.RadioButtonLineM12.TabStop = True
        Me.RadioButtonLineM12.Text = "1 && 2"
        Me.RadioButtonLineM12.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM6
        '
        Me.RadioButtonLineM6.AutoSize = True
        Me.RadioButtonLineM6.Location = New System.Drawing.Point(16, 104)
        Me.RadioButtonLineM6.Name = "RadioButtonLineM6"
        Me.RadioButtonLineM6.Size = New System.Drawing.Size(31, 17)
        Me.RadioButtonLineM6.TabIndex = 6
        Me.RadioButtonLineM6.TabStop = True
        Me.RadioButtonLineM6.Text = "6"
        Me.RadioButtonLineM6.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM5
        '
        Me.RadioButtonLineM5.AutoSize = True
        Me.RadioButtonLineM5.Location = New System.Drawing.Point(16, 88)
        Me.RadioButtonLineM5.Name = "RadioButtonLineM5"
        Me.RadioButtonLineM5.Size = New System.Drawing.Size(31, 17)
        Me.RadioButtonLineM5.TabIndex = 5
        Me.RadioButtonLineM5.TabStop = True
        Me.RadioButtonLineM5.Text = "5"
        Me.RadioButtonLineM5.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM4
        '
        Me.RadioButtonLineM4.AutoSize = True
        Me.RadioButtonLineM4.Location = New System.Drawing.Point(16, 72)
        Me.RadioButtonLineM4.Name = "RadioButtonLineM4"
        Me.RadioButtonLineM4.Size = New System.Drawing.Size(31, 17)
        Me.RadioButtonLineM4.TabIndex = 4
        Me.RadioButtonLineM4.TabStop = True
        Me.RadioButtonLineM4.Text = "4"
        Me.RadioButtonLineM4.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM3
        '
        Me.RadioButtonLineM3.AutoSize = True
        Me.RadioButtonLineM3.Location = New System.Drawing.Point(16, 56)
        Me.RadioButtonLineM3.Name = "RadioButtonLineM3"
        Me.RadioButtonLineM3.Size = New System.Drawing.Size(31, 17)
        Me.RadioButtonLineM3.TabIndex = 3
        Me.RadioButtonLineM3.TabStop = True
        Me.RadioButtonLineM3.Text = "3"
        Me.RadioButtonLineM3.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM2
        '
        Me.RadioButtonLineM2.AutoSize = True
        Me.RadioButtonLineM2.Location = New System.Drawing.Point(16, 40)
        Me.RadioButtonLineM2.Name = "RadioButtonLineM2"
        Me.RadioButtonLineM2.Size = New System.Drawing.Size(31, 17)
        Me.RadioButtonLineM2.TabIndex = 2
        Me.RadioButtonLineM2.TabStop = True
        Me.RadioButtonLineM2.Text = "2"
        Me.RadioButtonLineM2.UseVisualStyleBackColor = True
        '
        'RadioButtonLineM1
        '
        Me.RadioButtonLineM1.AutoSize = True
        Me.RadioButtonLineM1.Location = New System.Drawing.Point(16, 24)
        Me.RadioButtonLineM1.Name = "RadioButtonLineM1"
        Me.RadioButtonLineM1.Size = New System.Drawing.Size(31, 17)
        Me.RadioButtonLineM1.TabIndex = 1
        Me.RadioButtonLineM1.TabStop = True
        Me.RadioButtonLineM1.Text = "1"
        Me.RadioButtonLineM1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelLineM6)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineM6)
        Me.GroupBox1.Controls.Add(Me.LabelLineM5)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineM5)
        Me.GroupBox1.Controls.Add(Me.LabelLineM4)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineM4)
        Me.GroupBox1.Controls.Add(Me.LabelLineM3)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineM3)
        Me.GroupBox1.Controls.Add(Me.LabelLineM2)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineM2)
        Me.GroupBox1.Controls.Add(Me.LabelLineM1)
        Me.GroupBox1.Controls.Add(Me.TextBoxLineM1)
        Me.GroupBox1.Location = New System.Drawing.Point(104, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 176)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Target Positions"
        '
        'LabelLineM6
        '
        Me.LabelLineM6.Location = New System.Drawing.Point(8, 146)
        Me.LabelLineM6.Name = "LabelLineM6"
        Me.LabelLineM6.Size = New System.Drawing.Size(16, 16)
        Me.LabelLineM6.TabIndex = 11
        Me.LabelLineM6.Text = "6"
        Me.LabelLineM6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineM6
        '
        Me.TextBoxLineM6.Location = New System.Drawing.Point(24, 144)
        Me.TextBoxLineM6.Name = "TextBoxLineM6"
        Me.TextBoxLineM6.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLineM6.TabIndex = 15
        '
        'LabelLineM5
        '
        Me.LabelLineM5.Location = New System.Drawing.Point(8, 122)
        Me.LabelLineM5.Name = "LabelLineM5"
        Me.LabelLineM5.Size = New System.Drawing.Size(16, 16)
        Me.LabelLineM5.TabIndex = 9
        Me.LabelLineM5.Text = "5"
        Me.LabelLineM5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineM5
        '
        Me.TextBoxLineM5.Location = New System.Drawing.Point(24, 120)
        Me.TextBoxLineM5.Name = "TextBoxLineM5"
        Me.TextBoxLineM5.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLineM5.TabIndex = 14
        '
        'LabelLineM4
        '
        Me.LabelLineM4.Location = New System.Drawing.Point(8, 98)
        Me.LabelLineM4.Name = "LabelLineM4"
        Me.LabelLineM4.Size = New System.Drawing.Size(16, 16)
        Me.LabelLineM4.TabIndex = 7
        Me.LabelLineM4.Text = "4"
        Me.LabelLineM4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineM4
        '
        Me.TextBoxLineM4.Location = New System.Drawing.Point(24, 96)
        Me.TextBoxLineM4.Name = "TextBoxLineM4"
        Me.TextBoxLineM4.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLineM4.TabIndex = 13
        '
        'LabelLineM3
        '
        Me.LabelLineM3.Location = New System.Drawing.Point(8, 74)
        Me.LabelLineM3.Name = "LabelLineM3"
        Me.LabelLineM3.Size = New System.Drawing.Size(16, 16)
        Me.LabelLineM3.TabIndex = 5
        Me.LabelLineM3.Text = "3"
        Me.LabelLineM3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineM3
        '
        Me.TextBoxLineM3.Location = New System.Drawing.Point(24, 72)
        Me.TextBoxLineM3.Name = "TextBoxLineM3"
        Me.TextBoxLineM3.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLineM3.TabIndex = 12
        '
        'LabelLineM2
        '
        Me.LabelLineM2.Location = New System.Drawing.Point(8, 50)
        Me.LabelLineM2.Name = "LabelLineM2"
        Me.LabelLineM2.Size = New System.Drawing.Size(16, 16)
        Me.LabelLineM2.TabIndex = 3
        Me.LabelLineM2.Text = "2"
        Me.LabelLineM2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineM2
        '
        Me.TextBoxLineM2.Location = New System.Drawing.Point(24, 48)
        Me.TextBoxLineM2.Name = "TextBoxLineM2"
        Me.TextBoxLineM2.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLineM2.TabIndex = 11
        '
        'LabelLineM1
        '
        Me.LabelLineM1.Location = New System.Drawing.Point(8, 26)
        Me.LabelLineM1.Name = "LabelLineM1"
        Me.LabelLineM1.Size = New System.Drawing.Size(16, 16)
        Me.LabelLineM1.TabIndex = 1
        Me.LabelLineM1.Text = "1"
        Me.LabelLineM1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineM1
        '
        Me.TextBoxLineM1.Location = New System.Drawing.Point(24, 24)
        Me.TextBoxLineM1.Name = "TextBoxLineM1"
        Me.TextBoxLineM1.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLineM1.TabIndex = 10
        '
        'GroupBoxLineMoveType
        '
        Me.GroupBoxLineMoveType.Controls.Add(Me.RadioButtonLineRelative)
        Me.GroupBoxLineMoveType.Controls.Add(Me.RadioButtonLineAbsolute)
        Me.GroupBoxLineMoveType.Location = New System.Drawing.Point(80, 192)
        Me.GroupBoxLineMoveType.Name = "GroupBoxLineMoveType"
        Me.GroupBoxLineMoveType.Size = New System.Drawing.Size(104, 56)
        Me.GroupBoxLineMoveType.TabIndex = 18
        Me.GroupBoxLineMoveType.TabStop = False
        Me.GroupBoxLineMoveType.Text = "Move Type"
        '
        'RadioButtonLineRelative
        '
        Me.RadioButtonLineRelative.AutoSize = True
        Me.RadioButtonLineRelative.Location = New System.Drawing.Point(16, 32)
        Me.RadioButtonLineRelative.Name = "RadioButtonLineRelative"
        Me.RadioButtonLineRelative.Size = New System.Drawing.Size(64, 17)
        Me.RadioButtonLineRelative.TabIndex = 17
        Me.RadioButtonLineRelative.TabStop = True
        Me.RadioButtonLineRelative.Text = "Relative"
        Me.RadioButtonLineRelative.UseVisualStyleBackColor = True
        '
        'RadioButtonLineAbsolute
        '
        Me.RadioButtonLineAbsolute.AutoSize = True
        Me.RadioButtonLineAbsolute.Location = New System.Drawing.Point(16, 16)
        Me.RadioButtonLineAbsolute.Name = "RadioButtonLineAbsolute"
        Me.RadioButtonLineAbsolute.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonLineAbsolute.TabIndex = 16
        Me.RadioButtonLineAbsolute.TabStop = True
        Me.RadioButtonLineAbsolute.Text = "Absolute"
        Me.RadioButtonLineAbsolute.UseVisualStyleBackColor = True
        '
        'ButtonLineHelp
        '
        Me.ButtonLineHelp.Location = New System.Drawing.Point(168, 256)
        Me.ButtonLineHelp.Name = "ButtonLineHelp"
        Me.ButtonLineHelp.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLineHelp.TabIndex = 20
        Me.ButtonLineHelp.Text = "&Help"
        Me.ButtonLineHelp.UseVisualStyleBackColor = True
        '
        'FormLine
        '
        Me.AcceptButton = Me.ButtonLineMove
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonLineCancel
        Me.ClientSize = New System.Drawing.Size(254, 288)
        Me.Controls.Add(Me.ButtonLineHelp)
        Me.Controls.Add(Me.GroupBoxLineMoveType)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxLineMotor)
        Me.Controls.Add(Me.ButtonLineCancel)
        Me.Controls.Add(Me.ButtonLineMove)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(262, 322)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(262, 322)
        Me.Name = "FormLine"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Line Move"
        Me.GroupBoxLineMotor.ResumeLayout(False)
        Me.GroupBoxLineMotor.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxLineMoveType.ResumeLayout(False)
        Me.GroupBoxLineMoveType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonLineMove As System.Windows.Forms.Button
    Friend WithEvents ButtonLineCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBoxLineMotor As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonLineM56 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM34 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineM1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelLineM6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineM6 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLineM5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineM5 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLineM4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineM4 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLineM3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineM3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLineM2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineM2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLineM1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineM1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxLineMoveType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonLineRelative As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLineAbsolute As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonLineHelp As System.Windows.Forms.Button
End Class
