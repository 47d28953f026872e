Partial Public Class MD2xp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' WithEvents lets handlers bind through Handles clauses; assigning another control to one of
    ''' these fields moves those handlers to it and unhooks the old control, so replace controls by
    ''' assignment.
    ''' </summary>
    Friend WithEvents GroupBoxCalibrate As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonTestMove As System.Windows.Forms.Button
    Friend WithEvents ButtonShowCal As System.Windows.Forms.Button
    Friend WithEvents TextBoxUtilities As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTweak As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveAsParameters As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveAsSequence As System.Windows.Forms.Button
    Friend WithEvents CheckBoxTeachMode As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxProgram As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonProgramEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonProgramRun As System.Windows.Forms.Button
    Friend WithEvents ButtonIOHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonControlCalibrate As System.Windows.Forms.Button
    Friend WithEvents ButtonControlHelp As System.Windows.Forms.Button
#End Region

End Class
