<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormC4
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LabelC4 = New System.Windows.Forms.Label
        Me.ComboBoxC4Port = New System.Windows.Forms.ComboBox
        Me.ComboBoxC4ID = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonC4Check = New System.Windows.Forms.Button
        Me.GroupBoxC4Connection = New System.Windows.Forms.GroupBox
        Me.ButtonSetID = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelC4UpdateMessage = New System.Windows.Forms.Label
        Me.ButtonC4Update = New System.Windows.Forms.Button
        Me.ButtonC4Browse = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBoxC4 = New System.Windows.Forms.TextBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.TimerC4 = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonC4Help = New System.Windows.Forms.Button
        Me.OpenFileDialogC4 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBoxC4Connection.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelC4
        '
        Me.LabelC4.AutoSize = True
        Me.LabelC4.Location = New System.Drawing.Point(24, 16)
        Me.LabelC4.Name = "LabelC4"
        Me.LabelC4.Size = New System.Drawing.Size(308, 26)
        Me.LabelC4.TabIndex = 0
        Me.LabelC4.Text = "This form allows you to check the connection to a C4 Controller," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "manually send com" & _
            "mands, set the ID, and update C4's firmware."
        '
        'ComboBoxC4Port
        '
        Me.ComboBoxC4Port.FormattingEnabled = True
        Me.ComboBoxC4Port.Location = New System.Drawing.Point(72, 24)
        Me.ComboBoxC4Port.Name = "ComboBoxC4Port"
        Me.ComboBoxC4Port.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxC4Port.TabIndex = 1
        '
        'ComboBoxC4ID
        '
        Me.ComboBoxC4ID.FormattingEnabled = True
        Me.ComboBoxC4ID.Location = New System.Drawing.Point(72, 48)
        Me.ComboBoxC4ID.Name = "ComboBoxC4ID"
        Me.ComboBoxC4ID.Size = New System.Drawing.Size(64, 21)
        Me.ComboBoxC4ID.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "COM Port"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "ID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonC4Check
        '
        Me.ButtonC4Check.Location = New System.Drawing.Point(24, 80)
        Me.ButtonC4Check.Name = "ButtonC4Check"
        Me.ButtonC4Check.Size = New System.Drawing.Size(104, 23)
        Me.ButtonC4Check.TabIndex = 3
        Me.ButtonC4Check.Text = "Test Connection"
        Me.ButtonC4Check.UseVisualStyleBackColor = True
        '
        'GroupBoxC4Connection
        '
        Me.GroupBoxC4Connection.Controls.Add(Me.ButtonSetID)
        Me.GroupBoxC4Connection.Controls.Add(Me.ComboBoxC4Port)
        Me.GroupBoxC4Connection.Controls.Add(Me.ButtonC4Check)
        Me.GroupBoxC4Connection.Controls.Add(Me.ComboBoxC4ID)
        Me.GroupBoxC4Connection.Controls.Add(Me.Label1)
        Me.GroupBoxC4Connection.Controls.Add(Me.Label2)
        Me.GroupBoxC4Connection.Location = New System.Drawing.Point(16, 56)
        Me.GroupBoxC4Connection.Name = "GroupBoxC4Connection"
        Me.GroupBoxC4Connection.Size = New System.Drawing.Size(152, 136)
        Me.GroupBoxC4Connection.TabIndex = 1
        Me.GroupBoxC4Connection.TabStop = False
        Me.GroupBoxC4Connection.Text = "Connection"
        '
        'ButtonSetID
        '
        Me.ButtonSetID.Location = New System.Drawing.Point(24, 104)
        Me.ButtonSetID.Name = "ButtonSetID"
        Me.ButtonSetID.Size = New System.Drawing.Size(104, 23)
        Me.ButtonSetID.TabIndex = 4
        Me.ButtonSetID.Text = "Set C4 ID"
        Me.ButtonSetID.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelC4UpdateMessage)
        Me.GroupBox1.Controls.Add(Me.ButtonC4Update)
        Me.GroupBox1.Controls.Add(Me.ButtonC4Browse)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 72)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "C4 Firmware Update"
        '
        'LabelC4UpdateMessage
        '
        Me.LabelC4UpdateMessage.AutoSize = True
        Me.LabelC4UpdateMessage.Location = New System.Drawing.Point(8, 24)
        Me.LabelC4UpdateMessage.Name = "LabelC4UpdateMessage"
        Me.LabelC4UpdateMessage.Size = New System.Drawing.Size(260, 39)
        Me.LabelC4UpdateMessage.TabIndex = 3
        Me.LabelC4UpdateMessage.Text = "1. Download file from CytaVia.com to Desktop." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Select file with the Select Fi" & _
            "le button." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Power up C4 and click the Update button prom" & _
            "ptly."
        '
        'ButtonC4Update
        '
        Me.ButtonC4Update.Location = New System.Drawing.Point(296, 40)
        Me.ButtonC4Update.Name = "ButtonC4Update"
        Me.ButtonC4Update.Size = New System.Drawing.Size(72, 23)
        Me.ButtonC4Update.TabIndex = 7
        Me.ButtonC4Update.Text = "Update C4"
        Me.ButtonC4Update.UseVisualStyleBackColor = True
        '
        'ButtonC4Browse
        '
        Me.ButtonC4Browse.Location = New System.Drawing.Point(296, 16)
        Me.ButtonC4Browse.Name = "ButtonC4Browse"
        Me.ButtonC4Browse.Size = New System.Drawing.Size(72, 23)
        Me.ButtonC4Browse.TabIndex = 6
        Me.ButtonC4Browse.Text = "Select File"
        Me.ButtonC4Browse.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxC4)
        Me.GroupBox2.Location = New System.Drawing.Point(184, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 136)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Command C4 Manually"
        '
        'TextBoxC4
        '
        Me.TextBoxC4.Location = New System.Drawing.Point(16, 24)
        Me.TextBoxC4.Multiline = True
        Me.TextBoxC4.Name = "TextBoxC4"
        Me.TextBoxC4.Size = New System.Drawing.Size(176, 96)
        Me.TextBoxC4.TabIndex = 5
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOK.Location = New System.Drawing.Point(240, 288)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 9
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonC4Help
        '
        Me.ButtonC4Help.Location = New System.Drawing.Point(96, 288)
        Me.ButtonC4Help.Name = "ButtonC4Help"
        Me.ButtonC4Help.Size = New System.Drawing.Size(75, 23)
        Me.ButtonC4Help.TabIndex = 8
        Me.ButtonC4Help.Text = "Help"
        Me.ButtonC4Help.UseVisualStyleBackColor = True
        '
        'OpenFileDialogC4
        '
        Me.OpenFileDialogC4.FileName = "OpenFileDialogC4"
        '
        'FormC4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 325)
        Me.Controls.Add(Me.ButtonC4Help)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxC4Connection)
        Me.Controls.Add(Me.LabelC4)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormC4"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "C4 Utilities"
        Me.GroupBoxC4Connection.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents LabelC4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxC4Port As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxC4ID As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonC4Check As System.Windows.Forms.Button
    Friend WithEvents GroupBoxC4Connection As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents TextBoxC4 As System.Windows.Forms.TextBox
    Friend WithEvents TimerC4 As System.Windows.Forms.Timer
    Friend WithEvents ButtonSetID As System.Windows.Forms.Button
    Friend WithEvents ButtonC4Help As System.Windows.Forms.Button
    Friend WithEvents ButtonC4Update As System.Windows.Forms.Button
    Friend WithEvents ButtonC4Browse As System.Windows.Forms.Button
    Friend WithEvents LabelC4UpdateMessage As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialogC4 As System.Windows.Forms.OpenFileDialog
End Class
