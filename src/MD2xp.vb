' Defines the main Windows Forms window and its program entry point, which shows the project's
' default instance of this form and blocks until that window closes. Alongside the controls, the
' class keeps flags for unsaved sequence and parameter data, a four-entry port address table and a
' serial port object. The other partial parts of the class share this state. Within this file,
' only Dispose acts on the components container.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System
Imports System.Drawing.Drawing2D

Partial Public Class MD2xp
    Inherits System.Windows.Forms.Form

    Dim Vers As String = "V2.0.6"
    ''' <summary>
    ''' These flags start False. Plain Dim makes them Private to the class across its partial parts,
    ''' while ParametersUnsaved is Friend and can be set from anywhere in the assembly.
    ''' </summary>
    Dim CleanedUp As Boolean = False
    Dim SequenceUnsaved As Boolean = False
    Friend ParametersUnsaved As Boolean = False

    ''' <summary>
    ''' The bounds 0 To 3 give four elements, each zero until assigned.
    ''' </summary>
    Friend PortAddress(0 To 3) As Integer

    ''' <summary>
    ''' Created with the form, so it exists before InitializeComponent runs. It stays closed, with
    ''' SerialPort's default settings, until code configures and opens it.
    ''' </summary>
    Public C4Port As New System.IO.Ports.SerialPort

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for COM-based features such
    ''' as the clipboard and common dialogs.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.MD2xp)
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before any control field below is touched, since those fields
    ''' stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from a finalizer. The
        ' components container may be Nothing, hence the check.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This call runs in every case, so the form's own window resources are freed even when
        ' disposing is False.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' Because these fields are declared WithEvents, any Handles clauses attach to whatever control
    ''' is assigned to them. Assigning a new control moves those handlers to it.
    ''' </summary>
    Friend WithEvents buttonC4 As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSequenceRun As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSequenceRunSelection As System.Windows.Forms.Button
    Friend WithEvents ButtonSequenceRunFrom As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSequenceFile As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCursor As System.Windows.Forms.Label
    Friend WithEvents LabelCursorLocation As System.Windows.Forms.Label
    Friend WithEvents ButtonHotKeyHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonSequenceHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBoxHelp As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonQuickStart As System.Windows.Forms.Button
    Friend WithEvents GroupBoxQuickRun As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonQuickRun1 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun11 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun10 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun9 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun8 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun7 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun6 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun5 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun4 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun3 As System.Windows.Forms.Button
    Friend WithEvents ButtonQuickRun2 As System.Windows.Forms.Button
    Friend WithEvents ButtonInfo As System.Windows.Forms.Button
    Friend WithEvents ButtonParametersHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonFP As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents TabParameters As System.Windows.Forms.TabPage
    Friend WithEvents TabIO As System.Windows.Forms.TabPage
    Friend WithEvents TabProgram As System.Windows.Forms.TabPage
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabControl As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxSequence As System.Windows.Forms.TextBox
    Friend WithEvents LabelMotor1 As System.Windows.Forms.Label
    Friend WithEvents LabelMotor5 As System.Windows.Forms.Label
    Friend WithEvents LabelMotor4 As System.Windows.Forms.Label
    Friend WithEvents LabelMotor3 As System.Windows.Forms.Label
    Friend WithEvents LabelMotor2 As System.Windows.Forms.Label
    Friend WithEvents LabelMotor6 As System.Windows.Forms.Label
    Friend WithEvents LabelUnitValue As System.Windows.Forms.Label
    Friend WithEvents LabelUnitName As System.Windows.Forms.Label
    Friend WithEvents LabelPosition As System.Windows.Forms.Label
    Friend WithEvents LabelMotorName As System.Windows.Forms.Label
    Friend WithEvents LabelSlope As System.Windows.Forms.Label
    Friend WithEvents LabelMaxSpeed As System.Windows.Forms.Label
    Friend WithEvents LabelMinSpeed As System.Windows.Forms.Label
    Friend WithEvents LabelLimitReverse As System.Windows.Forms.Label
    Friend WithEvents LabelLimitForward As System.Windows.Forms.Label
    Friend WithEvents LabelHomeOffset As System.Windows.Forms.Label
    Friend WithEvents LabelHomeDirection As System.Windows.Forms.Label
    Friend WithEvents LabelBacklash As System.Windows.Forms.Label
    Friend WithEvents TextBoxMotorNameM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUnitValueM1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUnitNameM1 As System.Windows.Forms.TextBox

End Class
