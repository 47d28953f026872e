<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHelp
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
        Me.WebBrowserHelp = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebBrowserHelp
        '
        Me.WebBrowserHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserHelp.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowserHelp.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserHelp.Name = "WebBrowserHelp"
        Me.WebBrowserHelp.Size = New System.Drawing.Size(592, 466)
        Me.WebBrowserHelp.TabIndex = 0
        '
        'FormHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 466)
        Me.Controls.Add(Me.WebBrowserHelp)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 500)
        Me.Name = "FormHelp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MD2xp Help"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowserHelp As System.Windows.Forms.WebBrowser
End Class
