<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPorts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LabelPortsHint = New System.Windows.Forms.Label
        Me.GroupBoxPortMD212 = New System.Windows.Forms.GroupBox
        Me.ButtonPortsTestMD212 = New System.Windows.Forms.Button
        Me.RadioButtonPortMD212none = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.RadioButtonPortMD212pp = New System.Windows.Forms.RadioButton
        Me.TextBoxPortAddressMD212 = New System.Windows.Forms.TextBox
        Me.RadioButtonPortMD212c4 = New System.Windows.Forms.RadioButton
        Me.LabelParametersMD212 = New System.Windows.Forms.Label
        Me.LabelMotorsMD21 = New System.Windows.Forms.Label
        Me.ComboBoxMotorsMD212 = New System.Windows.Forms.ComboBox
        Me.LabelIDMD21 = New System.Windows.Forms.Label
        Me.LabelPortMD21 = New System.Windows.Forms.Label
        Me.ComboBoxIDMD212 = New System.Windows.Forms.ComboBox
        Me.ComboBoxComPortMD212 = New System.Windows.Forms.ComboBox
        Me.GroupBoxPortMD234 = New System.Windows.Forms.GroupBox
        Me.ButtonPortsTestMD234 = New System.Windows.Forms.Button
        Me.RadioButtonPortMD234none = New System.Windows.Forms.RadioButton
        Me.TextBoxPortAddressMD234 = New System.Windows.Forms.TextBox
        Me.LabelParametersMD234 = New System.Windows.Forms.Label
        Me.LabelMotorsMD22 = New System.Windows.Forms.Label
        Me.ComboBoxMotorsMD234 = New System.Windows.Forms.ComboBox
        Me.LabelIDMD22 = New System.Windows.Forms.Label
        Me.LabelPortMD22 = New System.Windows.Forms.Label
        Me.ComboBoxIDMD234 = New System.Windows.Forms.ComboBox
        Me.ComboBoxComPortMD234 = New System.Windows.Forms.ComboBox
        Me.RadioButtonPortMD234c4 = New System.Windows.Forms.RadioButton
        Me.RadioButtonPortMD234pp = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBoxPortMD256 = New System.Windows.Forms.GroupBox
        Me.ButtonPortsTestMD256 = New System.Windows.Forms.Button
        Me.RadioButtonPortMD256none = New System.Windows.Forms.RadioButton
        Me.TextBoxPortAddressMD256 = New System.Windows.Forms.TextBox
        Me.LabelParametersMD256 = New System.Windows.Forms.Label
        Me.LabelMotorsMD23 = New System.Windows.Forms.Label
        Me.ComboBoxMotorsMD256 = New System.Windows.Forms.ComboBox
        Me.LabelIDMD23 = New System.Windows.Forms.Label
        Me.LabelPortMD23 = New System.Windows.Forms.Label
        Me.ComboBoxIDMD256 = New System.Windows.Forms.ComboBox
        Me.ComboBoxComPortMD256 = New System.Windows.Forms.ComboBox
        Me.RadioButtonPortMD256c4 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.RadioButtonPortMD256pp = New System.Windows.Forms.RadioButton
        Me.ButtonPortHelp = New System.Windows.Forms.Button
        Me.ButtonPortsOK = New System.Windows.Forms.Button
        Me.ButtonPortsFind = New System.Windows.Forms.Button
        Me.ButtonPortsC4 = New System.Windows.Forms.Button
        Me.LabelPortsHint1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxPortMD212.SuspendLayout()
        Me.GroupBoxPortMD234.SuspendLayout()
        Me.GroupBoxPortMD256.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelPortsHint
        '
        Me.LabelPortsHint.AutoSize = True
        Me.LabelPortsHint.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelPortsHint.Location = New System.Drawing.Point(56, 16)
        Me.LabelPortsHint.Name = "LabelPortsHint"
        Me.LabelPortsHint.Size = New System.Drawing.Size(439, 26)
        Me.LabelPortsHint.TabIndex = 1
        Me.LabelPortsHint.Text = "MD2 motor drivers can be connected directly to a parallel printer port (LPT)," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or throug" & _
            "h a C4 controller connected to a serial port (COM)  - or USB with a converter cab" & _
            "le."
        '
        'GroupBoxPortMD212
        '
        Me.GroupBoxPortMD212.Controls.Add(Me.ButtonPortsTestMD212)
        Me.GroupBoxPortMD212.Controls.Add(Me.RadioButtonPortMD212none)
        Me.GroupBoxPortMD212.Controls.Add(Me.Label4)
        Me.GroupBoxPortMD212.Controls.Add(Me.RadioButtonPortMD212pp)
        Me.GroupBoxPortMD212.Controls.Add(Me.TextBoxPortAddressMD212)
        Me.GroupBoxPortMD212.Controls.Add(Me.RadioButtonPortMD212c4)
        Me.GroupBoxPortMD212.Controls.Add(Me.LabelParametersMD212)
        Me.GroupBoxPortMD212.Controls.Add(Me.LabelMotorsMD21)
        Me.GroupBoxPortMD212.Controls.Add(Me.ComboBoxMotorsMD212)
        Me.GroupBoxPortMD212.Controls.Add(Me.LabelIDMD21)
        Me.GroupBoxPortMD212.Controls.Add(Me.LabelPortMD21)
        Me.GroupBoxPortMD212.Controls.Add(Me.ComboBoxIDMD212)
        Me.GroupBoxPortMD212.Controls.Add(Me.ComboBoxComPortMD212)
        Me.GroupBoxPortMD212.Location = New System.Drawing.Point(24, 64)
        Me.GroupBoxPortMD212.Name = "GroupBoxPortMD212"
        Me.GroupBoxPortMD212.Size = New System.Drawing.Size(168, 232)
        Me.GroupBoxPortMD212.TabIndex = 2
        Me.GroupBoxPortMD212.TabStop = False
        Me.GroupBoxPortMD212.Text = "MD2 #1  (Motors 1 && 2)"
        '
        'ButtonPortsTestMD212
        '
        Me.ButtonPortsTestMD212.Location = New System.Drawing.Point(56, 200)
        Me.ButtonPortsTestMD212.Name = "ButtonPortsTestMD212"
        Me.ButtonPortsTestMD212.Size = New System.Drawing.Size(56, 24)
        Me.ButtonPortsTestMD212.TabIndex = 11
        Me.ButtonPortsTestMD212.Text = "Test"
        Me.ToolTip1.SetToolTip(Me.ButtonPortsTestMD212, "Test C4 Communications")
        Me.ButtonPortsTestMD212.UseVisualStyleBackColor = True
        '
        'RadioButtonPortMD212none
        '
        Me.RadioButtonPortMD212none.AutoSize = True
        Me.RadioButtonPortMD212none.Location = New System.Drawing.Point(24, 40)
        Me.RadioButtonPortMD212none.Name = "RadioButtonPortMD212none"
        Me.RadioButtonPortMD212none.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonPortMD212none.TabIndex = 11
        Me.RadioButtonPortMD212none.TabStop = True
        Me.RadioButtonPortMD212none.Text = "None"
        Me.RadioButtonPortMD212none.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Connection"
        '
        'RadioButtonPortMD212pp
        '
        Me.RadioButtonPortMD212pp.AutoSize = True
        Me.RadioButtonPortMD212pp.Location = New System.Drawing.Point(24, 56)
        Me.RadioButtonPortMD212pp.Name = "RadioButtonPortMD212pp"
        Me.RadioButtonPortMD212pp.Size = New System.Drawing.Size(124, 17)
        Me.RadioButtonPortMD212pp.TabIndex = 1
        Me.RadioButtonPortMD212pp.TabStop = True
        Me.RadioButtonPortMD212pp.Text = "Direct to Parallel Port"
        Me.RadioButtonPortMD212pp.UseVisualStyleBackColor = True
        '
        'TextBoxPortAddressMD212
        '
        Me.TextBoxPortAddressMD212.Location = New System.Drawing.Point(88, 122)
        Me.TextBoxPortAddressMD212.Name = "TextBoxPortAddressMD212"
        Me.TextBoxPortAddressMD212.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxPortAddressMD212.TabIndex = 0
        '
        'RadioButtonPortMD212c4
        '
        Me.RadioButtonPortMD212c4.AutoSize = True
        Me.RadioButtonPortMD212c4.Location = New System.Drawing.Point(24, 72)
        Me.RadioButtonPortMD212c4.Name = "RadioButtonPortMD212c4"
        Me.RadioButtonPortMD212c4.Size = New System.Drawing.Size(106, 17)
        Me.RadioButtonPortMD212c4.TabIndex = 1
        Me.RadioButtonPortMD212c4.TabStop = True
        Me.RadioButtonPortMD212c4.Text = "Serial Port via C4"
        Me.RadioButtonPortMD212c4.UseVisualStyleBackColor = True
        '
        'LabelParametersMD212
        '
        Me.LabelParametersMD212.AutoSize = True
        Me.LabelParametersMD212.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParametersMD212.Location = New System.Drawing.Point(16, 104)
        Me.LabelParametersMD212.Name = "LabelParametersMD212"
        Me.LabelParametersMD212.Size = New System.Drawing.Size(100, 13)
        Me.LabelParametersMD212.TabIndex = 0
        Me.LabelParametersMD212.Text = "Serial Port to C4"
        '
        'LabelMotorsMD21
        '
        Me.LabelMotorsMD21.Location = New System.Drawing.Point(8, 170)
        Me.LabelMotorsMD21.Name = "LabelMotorsMD21"
        Me.LabelMotorsMD21.Size = New System.Drawing.Size(72, 21)
        Me.LabelMotorsMD21.TabIndex = 2
        Me.LabelMotorsMD21.Text = "Motors Port"
        Me.LabelMotorsMD21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxMotorsMD212
        '
        Me.ComboBoxMotorsMD212.FormattingEnabled = True
        Me.ComboBoxMotorsMD212.Location = New System.Drawing.Point(88, 170)
        Me.ComboBoxMotorsMD212.Name = "ComboBoxMotorsMD212"
        Me.ComboBoxMotorsMD212.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxMotorsMD212.TabIndex = 4
        '
        'LabelIDMD21
        '
        Me.LabelIDMD21.Location = New System.Drawing.Point(8, 146)
        Me.LabelIDMD21.Name = "LabelIDMD21"
        Me.LabelIDMD21.Size = New System.Drawing.Size(72, 21)
        Me.LabelIDMD21.TabIndex = 1
        Me.LabelIDMD21.Text = "C4 ID"
        Me.LabelIDMD21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPortMD21
        '
        Me.LabelPortMD21.Location = New System.Drawing.Point(8, 122)
        Me.LabelPortMD21.Name = "LabelPortMD21"
        Me.LabelPortMD21.Size = New System.Drawing.Size(72, 21)
        Me.LabelPortMD21.TabIndex = 6
        Me.LabelPortMD21.Text = "Port"
        Me.LabelPortMD21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxIDMD212
        '
        Me.ComboBoxIDMD212.FormattingEnabled = True
        Me.ComboBoxIDMD212.Location = New System.Drawing.Point(88, 146)
        Me.ComboBoxIDMD212.Name = "ComboBoxIDMD212"
        Me.ComboBoxIDMD212.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxIDMD212.TabIndex = 3
        '
        'ComboBoxComPortMD212
        '
        Me.ComboBoxComPortMD212.FormattingEnabled = True
        Me.ComboBoxComPortMD212.Location = New System.Drawing.Point(88, 122)
        Me.ComboBoxComPortMD212.Name = "ComboBoxComPortMD212"
        Me.ComboBoxComPortMD212.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxComPortMD212.TabIndex = 1
        '
        'GroupBoxPortMD234
        '
        Me.GroupBoxPortMD234.Controls.Add(Me.ButtonPortsTestMD234)
        Me.GroupBoxPortMD234.Controls.Add(Me.RadioButtonPortMD234none)
        Me.GroupBoxPortMD234.Controls.Add(Me.TextBoxPortAddressMD234)
        Me.GroupBoxPortMD234.Controls.Add(Me.LabelParametersMD234)
        Me.GroupBoxPortMD234.Controls.Add(Me.LabelMotorsMD22)
        Me.GroupBoxPortMD234.Controls.Add(Me.ComboBoxMotorsMD234)
        Me.GroupBoxPortMD234.Controls.Add(Me.LabelIDMD22)
        Me.GroupBoxPortMD234.Controls.Add(Me.LabelPortMD22)
        Me.GroupBoxPortMD234.Controls.Add(Me.ComboBoxIDMD234)
        Me.GroupBoxPortMD234.Controls.Add(Me.ComboBoxComPortMD234)
        Me.GroupBoxPortMD234.Controls.Add(Me.RadioButtonPortMD234c4)
        Me.GroupBoxPortMD234.Controls.Add(Me.RadioButtonPortMD234pp)
        Me.GroupBoxPortMD234.Controls.Add(Me.Label1)
        Me.GroupBoxPortMD234.Location = New System.Drawing.Point(208, 64)
        Me.GroupBoxPortMD234.Name = "GroupBoxPortMD234"
        Me.GroupBoxPortMD234.Size = New System.Drawing.Size(168, 232)
        Me.GroupBoxPortMD234.TabIndex = 3
        Me.GroupBoxPortMD234.TabStop = False
        Me.GroupBoxPortMD234.Text = "MD2 #2  (Motors 3 && 4)"
        '
        'ButtonPortsTestMD234
        '
        Me.ButtonPortsTestMD234.Location = New System.Drawing.Point(56, 200)
        Me.ButtonPortsTestMD234.Name = "ButtonPortsTestMD234"
        Me.ButtonPortsTestMD234.Size = New System.Drawing.Size(56, 24)
        Me.ButtonPortsTestMD234.TabIndex = 17
        Me.ButtonPortsTestMD234.Text = "Test"
        Me.ToolTip1.SetToolTip(Me.ButtonPortsTestMD234, "Test C4 Communications")
        Me.ButtonPortsTestMD234.UseVisualStyleBackColor = True
        '
        'RadioButtonPortMD234none
        '
        Me.RadioButtonPortMD234none.AutoSize = True
        Me.RadioButtonPortMD234none.Location = New System.Drawing.Point(24, 40)
        Me.RadioButtonPortMD234none.Name = "RadioButtonPortMD234none"
        Me.RadioButtonPortMD234none.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonPortMD234none.TabIndex = 12
        Me.RadioButtonPortMD234none.TabStop = True
        Me.RadioButtonPortMD234none.Text = "None"
        Me.RadioButtonPortMD234none.UseVisualStyleBackColor = True
        '
        'TextBoxPortAddressMD234
        '
        Me.TextBoxPortAddressMD234.Location = New System.Drawing.Point(88, 122)
        Me.TextBoxPortAddressMD234.Name = "TextBoxPortAddressMD234"
        Me.TextBoxPortAddressMD234.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxPortAddressMD234.TabIndex = 10
        '
        'LabelParametersMD234
        '
        Me.LabelParametersMD234.AutoSize = True
        Me.LabelParametersMD234.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParametersMD234.Location = New System.Drawing.Point(16, 104)
        Me.LabelParametersMD234.Name = "LabelParametersMD234"
        Me.LabelParametersMD234.Size = New System.Drawing.Size(100, 13)
        Me.LabelParametersMD234.TabIndex = 9
        Me.LabelParametersMD234.Text = "Serial Port to C4"
        '
        'LabelMotorsMD22
        '
        Me.LabelMotorsMD22.Location = New System.Drawing.Point(8, 170)
        Me.LabelMotorsMD22.Name = "LabelMotorsMD22"
        Me.LabelMotorsMD22.Size = New System.Drawing.Size(72, 21)
        Me.LabelMotorsMD22.TabIndex = 13
        Me.LabelMotorsMD22.Text = "Motors Port"
        Me.LabelMotorsMD22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxMotorsMD234
        '
        Me.ComboBoxMotorsMD234.FormattingEnabled = True
        Me.ComboBoxMotorsMD234.Location = New System.Drawing.Point(88, 170)
        Me.ComboBoxMotorsMD234.Name = "ComboBoxMotorsMD234"
        Me.ComboBoxMotorsMD234.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxMotorsMD234.TabIndex = 15
        '
        'LabelIDMD22
        '
        Me.LabelIDMD22.Location = New System.Drawing.Point(8, 146)
        Me.LabelIDMD22.Name = "LabelIDMD22"
        Me.LabelIDMD22.Size = New System.Drawing.Size(72, 21)
        Me.LabelIDMD22.TabIndex = 11
        Me.LabelIDMD22.Text = "C4 ID"
        Me.LabelIDMD22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPortMD22
        '
        Me.LabelPortMD22.Location = New System.Drawing.Point(8, 122)
        Me.LabelPortMD22.Name = "LabelPortMD22"
        Me.LabelPortMD22.Size = New System.Drawing.Size(72, 21)
        Me.LabelPortMD22.TabIndex = 16
        Me.LabelPortMD22.Text = "Port"
        Me.LabelPortMD22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxIDMD234
        '
        Me.ComboBoxIDMD234.FormattingEnabled = True
        Me.ComboBoxIDMD234.Location = New System.Drawing.Point(88, 146)
        Me.ComboBoxIDMD234.Name = "ComboBoxIDMD234"
        Me.ComboBoxIDMD234.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxIDMD234.TabIndex = 14
        '
        'ComboBoxComPortMD234
        '
        Me.ComboBoxComPortMD234.FormattingEnabled = True
        Me.ComboBoxComPortMD234.Location = New System.Drawing.Point(88, 122)
        Me.ComboBoxComPortMD234.Name = "ComboBoxComPortMD234"
        Me.ComboBoxComPortMD234.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxComPortMD234.TabIndex = 12
        '
        'RadioButtonPortMD234c4
        '
        Me.RadioButtonPortMD234c4.AutoSize = True
        Me.RadioButtonPortMD234c4.Location = New System.Drawing.Point(24, 72)
        Me.RadioButtonPortMD234c4.Name = "RadioButtonPortMD234c4"
        Me.RadioButtonPortMD234c4.Size = New System.Drawing.Size(106, 17)
        Me.RadioButtonPortMD234c4.TabIndex = 8
        Me.RadioButtonPortMD234c4.TabStop = True
        Me.RadioButtonPortMD234c4.Text = "Serial Port via C4"
        Me.RadioButtonPortMD234c4.UseVisualStyleBackColor = True
        '
        'RadioButtonPortMD234pp
        '
        Me.RadioButtonPortMD234pp.AutoSize = True
        Me.RadioButtonPortMD234pp.Location = New System.Drawing.Point(24, 56)
        Me.RadioButtonPortMD234pp.Name = "RadioButtonPortMD234pp"
        Me.RadioButtonPortMD234pp.Size = New System.Drawing.Size(124, 17)
        Me.RadioButtonPortMD234pp.TabIndex = 8
        Me.RadioButtonPortMD234pp.TabStop = True
        Me.RadioButtonPortMD234pp.Text = "Direct to Parallel Port"
        Me.RadioButtonPortMD234pp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Connection"
        '
        'GroupBoxPortMD256
        '
        Me.GroupBoxPortMD256.Controls.Add(Me.ButtonPortsTestMD256)
        Me.GroupBoxPortMD256.Controls.Add(Me.RadioButtonPortMD256none)
        Me.GroupBoxPortMD256.Controls.Add(Me.TextBoxPortAddressMD256)
        Me.GroupBoxPortMD256.Controls.Add(Me.LabelParametersMD256)
        Me.GroupBoxPortMD256.Controls.Add(Me.LabelMotorsMD23)
        Me.GroupBoxPortMD256.Controls.Add(Me.ComboBoxMotorsMD256)
        Me.GroupBoxPortMD256.Controls.Add(Me.LabelIDMD23)
        Me.GroupBoxPortMD256.Controls.Add(Me.LabelPortMD23)
        Me.GroupBoxPortMD256.Controls.Add(Me.ComboBoxIDMD256)
        Me.GroupBoxPortMD256.Controls.Add(Me.ComboBoxComPortMD256)
        Me.GroupBoxPortMD256.Controls.Add(Me.RadioButtonPortMD256c4)
        Me.GroupBoxPortMD256.Controls.Add(Me.Label5)
        Me.GroupBoxPortMD256.Controls.Add(Me.RadioButtonPortMD256pp)
        Me.GroupBoxPortMD256.Location = New System.Drawing.Point(392, 64)
        Me.GroupBoxPortMD256.Name = "GroupBoxPortMD256"
        Me.GroupBoxPortMD256.Size = New System.Drawing.Size(168, 232)
        Me.GroupBoxPortMD256.TabIndex = 4
        Me.GroupBoxPortMD256.TabStop = False
        Me.GroupBoxPortMD256.Text = "MD2 #3  (Motors 5 && 6)"
        '
        'ButtonPortsTestMD256
        '
        Me.ButtonPortsTestMD256.Location = New System.Drawing.Point(56, 200)
        Me.ButtonPortsTestMD256.Name = "ButtonPortsTestMD256"
        Me.ButtonPortsTestMD256.Size = New System.Drawing.Size(56, 24)
        Me.ButtonPortsTestMD256.TabIndex = 19
        Me.ButtonPortsTestMD256.Text = "Test"
        Me.ToolTip1.SetToolTip(Me.ButtonPortsTestMD256, "Test C4 Communications")
        Me.ButtonPortsTestMD256.UseVisualStyleBackColor = True
        '
        'RadioButtonPortMD256none
        '
        Me.RadioButtonPortMD256none.AutoSize = True
        Me.RadioButtonPortMD256none.Location = New System.Drawing.Point(24, 40)
        Me.RadioButtonPortMD256none.Name = "RadioButtonPortMD256none"
        Me.RadioButtonPortMD256none.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonPortMD256none.TabIndex = 17
        Me.RadioButtonPortMD256none.TabStop = True
        Me.RadioButtonPortMD256none.Text = "None"
        Me.RadioButtonPortMD256none.UseVisualStyleBackColor = True
        '
        'TextBoxPortAddressMD256
        '
        Me.TextBoxPortAddressMD256.Location = New System.Drawing.Point(88, 122)
        Me.TextBoxPortAddressMD256.Name = "TextBoxPortAddressMD256"
        Me.TextBoxPortAddressMD256.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxPortAddressMD256.TabIndex = 12
        '
        'LabelParametersMD256
        '
        Me.LabelParametersMD256.AutoSize = True
        Me.LabelParametersMD256.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelParametersMD256.Location = New System.Drawing.Point(16, 104)
        Me.LabelParametersMD256.Name = "LabelParametersMD256"
        Me.LabelParametersMD256.Size = New System.Drawing.Size(100, 13)
        Me.LabelParametersMD256.TabIndex = 11
        Me.LabelParametersMD256.Text = "Serial Port to C4"
        '
        'LabelMotorsMD23
        '
        Me.LabelMotorsMD23.Location = New System.Drawing.Point(8, 170)
        Me.LabelMotorsMD23.Name = "LabelMotorsMD23"
        Me.LabelMotorsMD23.Size = New System.Drawing.Size(72, 21)
        Me.LabelMotorsMD23.TabIndex = 15
        Me.LabelMotorsMD23.Text = "Motors Port"
        Me.LabelMotorsMD23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxMotorsMD256
        '
        Me.ComboBoxMotorsMD256.FormattingEnabled = True
        Me.ComboBoxMotorsMD256.Location = New System.Drawing.Point(88, 170)
        Me.ComboBoxMotorsMD256.Name = "ComboBoxMotorsMD256"
        Me.ComboBoxMotorsMD256.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxMotorsMD256.TabIndex = 17
        '
        'LabelIDMD23
        '
        Me.LabelIDMD23.Location = New System.Drawing.Point(8, 146)
        Me.LabelIDMD23.Name = "LabelIDMD23"
        Me.LabelIDMD23.Size = New System.Drawing.Size(72, 21)
        Me.LabelIDMD23.TabIndex = 13
        Me.LabelIDMD23.Text = "C4 ID"
        Me.LabelIDMD23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPortMD23
        '
        Me.LabelPortMD23.Location = New System.Drawing.Point(8, 122)
        Me.LabelPortMD23.Name = "LabelPortMD23"
        Me.LabelPortMD23.Size = New System.Drawing.Size(72, 21)
        Me.LabelPortMD23.TabIndex = 18
        Me.LabelPortMD23.Text = "Port"
        Me.LabelPortMD23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxIDMD256
        '
        Me.ComboBoxIDMD256.FormattingEnabled = True
        Me.ComboBoxIDMD256.Location = New System.Drawing.Point(88, 146)
        Me.ComboBoxIDMD256.Name = "ComboBoxIDMD256"
        Me.ComboBoxIDMD256.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxIDMD256.TabIndex = 16
        '
        'ComboBoxComPortMD256
        '
        Me.ComboBoxComPortMD256.FormattingEnabled = True
        Me.ComboBoxComPortMD256.Location = New System.Drawing.Point(88, 122)
        Me.ComboBoxComPortMD256.Name = "ComboBoxComPortMD256"
        Me.ComboBoxComPortMD256.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxComPortMD256.TabIndex = 14
        '
        'RadioButtonPortMD256c4
        '
        Me.RadioButtonPortMD256c4.AutoSize = True
        Me.RadioButtonPortMD256c4.Location = New System.Drawing.Point(24, 72)
        Me.RadioButtonPortMD256c4.Name = "RadioButtonPortMD256c4"
        Me.RadioButtonPortMD256c4.Size = New System.Drawing.Size(106, 17)
        Me.RadioButtonPortMD256c4.TabIndex = 10
        Me.RadioButtonPortMD256c4.TabStop = True
        Me.RadioButtonPortMD256c4.Text = "Serial Port via C4"
        Me.RadioButtonPortMD256c4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Connection"
        '
        'RadioButtonPortMD256pp
        '
        Me.RadioButtonPortMD256pp.AutoSize = True
        Me.RadioButtonPortMD256pp.Location = New System.Drawing.Point(24, 56)
        Me.RadioButtonPortMD256pp.Name = "RadioButtonPortMD256pp"
        Me.RadioButtonPortMD256pp.Size = New System.Drawing.Size(124, 17)
        Me.RadioButtonPortMD256pp.TabIndex = 9
        Me.RadioButtonPortMD256pp.TabStop = True
        Me.RadioButtonPortMD256pp.Text = "Direct to Parallel Port"
        Me.RadioButtonPortMD256pp.UseVisualStyleBackColor = True
        '
        'ButtonPortHelp
        '
        Me.ButtonPortHelp.Location = New System.Drawing.Point(24, 312)
        Me.ButtonPortHelp.Name = "ButtonPortHelp"
        Me.ButtonPortHelp.Size = New System.Drawing.Size(72, 23)
        Me.ButtonPortHelp.TabIndex = 5
        Me.ButtonPortHelp.Text = "Help"
        Me.ButtonPortHelp.UseVisualStyleBackColor = True
        '
        'ButtonPortsOK
        '
        Me.ButtonPortsOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonPortsOK.Location = New System.Drawing.Point(488, 312)
        Me.ButtonPortsOK.Name = "ButtonPortsOK"
        Me.ButtonPortsOK.Size = New System.Drawing.Size(72, 23)
        Me.ButtonPortsOK.TabIndex = 8
        Me.ButtonPortsOK.Text = "OK"
        Me.ButtonPortsOK.UseVisualStyleBackColor = True
        '
        'ButtonPortsFind
        '
        Me.ButtonPortsFind.Location = New System.Drawing.Point(184, 312)
        Me.ButtonPortsFind.Name = "ButtonPortsFind"
        Me.ButtonPortsFind.Size = New System.Drawing.Size(136, 24)
        Me.ButtonPortsFind.TabIndex = 6
        Me.ButtonPortsFind.Text = "Search for Parallel Ports"
        Me.ButtonPortsFind.UseVisualStyleBackColor = True
        '
        'ButtonPortsC4
        '
        Me.ButtonPortsC4.Location = New System.Drawing.Point(336, 312)
        Me.ButtonPortsC4.Name = "ButtonPortsC4"
        Me.ButtonPortsC4.Size = New System.Drawing.Size(72, 24)
        Me.ButtonPortsC4.TabIndex = 7
        Me.ButtonPortsC4.Text = "C4 Utilities"
        Me.ToolTip1.SetToolTip(Me.ButtonPortsC4, "Change C4's ID, Manually send commands, Update Firmware")
        Me.ButtonPortsC4.UseVisualStyleBackColor = True
        '
        'LabelPortsHint1
        '
        Me.LabelPortsHint1.AutoSize = True
        Me.LabelPortsHint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPortsHint1.Location = New System.Drawing.Point(16, 16)
        Me.LabelPortsHint1.Name = "LabelPortsHint1"
        Me.LabelPortsHint1.Size = New System.Drawing.Size(35, 16)
        Me.LabelPortsHint1.TabIndex = 11
        Me.LabelPortsHint1.Text = "Hint"
        Me.LabelPortsHint1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormPorts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonPortsOK
        Me.ClientSize = New System.Drawing.Size(584, 346)
        Me.Controls.Add(Me.LabelPortsHint1)
        Me.Controls.Add(Me.ButtonPortsC4)
        Me.Controls.Add(Me.ButtonPortsFind)
        Me.Controls.Add(Me.ButtonPortsOK)
        Me.Controls.Add(Me.GroupBoxPortMD256)
        Me.Controls.Add(Me.ButtonPortHelp)
        Me.Controls.Add(Me.GroupBoxPortMD234)
        Me.Controls.Add(Me.GroupBoxPortMD212)
        Me.Controls.Add(Me.LabelPortsHint)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPorts"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MD2 Connection"
        Me.GroupBoxPortMD212.ResumeLayout(False)
        Me.GroupBoxPortMD212.PerformLayout()
        Me.GroupBoxPortMD234.ResumeLayout(False)
        Me.GroupBoxPortMD234.PerformLayout()
        Me.GroupBoxPortMD256.ResumeLayout(False)
        Me.GroupBoxPortMD256.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelPortsHint As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPortMD212 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxPortMD234 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxPortMD256 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonPortHelp As System.Windows.Forms.Button
    Friend WithEvents ComboBoxComPortMD212 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonPortMD212pp As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPortMD212c4 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelMotorsMD21 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMotorsMD212 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelIDMD21 As System.Windows.Forms.Label
    Friend WithEvents LabelPortMD21 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxIDMD212 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelParametersMD212 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPortAddressMD212 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPortsOK As System.Windows.Forms.Button
    Friend WithEvents ButtonPortsFind As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonPortsC4 As System.Windows.Forms.Button
    Friend WithEvents TextBoxPortAddressMD234 As System.Windows.Forms.TextBox
    Friend WithEvents LabelParametersMD234 As System.Windows.Forms.Label
    Friend WithEvents LabelMotorsMD22 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMotorsMD234 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelIDMD22 As System.Windows.Forms.Label
    Friend WithEvents LabelPortMD22 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxIDMD234 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxComPortMD234 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonPortMD234c4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPortMD234pp As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPortAddressMD256 As System.Windows.Forms.TextBox
    Friend WithEvents LabelParametersMD256 As System.Windows.Forms.Label
    Friend WithEvents LabelMotorsMD23 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMotorsMD256 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelIDMD23 As System.Windows.Forms.Label
    Friend WithEvents LabelPortMD23 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxIDMD256 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxComPortMD256 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonPortMD256c4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonPortMD256pp As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPortMD212none As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPortMD234none As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPortMD256none As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonPortsTestMD212 As System.Windows.Forms.Button
    Friend WithEvents LabelPortsHint1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPortsTestMD234 As System.Windows.Forms.Button
    Friend WithEvents ButtonPortsTestMD256 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
