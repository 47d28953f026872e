Imports System.Reflection

''' <summary>
''' Reaches the program the way a user does: its main window is the My.Forms default instance that
''' Main runs and the dialogs talk to, shown once for all tests.
''' </summary>
Friend Module App
    ''' <summary>The main window, started again after a test has closed it.</summary>
    Function Main() As Global.MD2xp.MD2xp
        Dim Form = Global.MD2xp.My.MyProject.Forms.MD2xp
        If Not Form.Visible Then
            Environment.CurrentDirectory = Application.StartupPath
            Form.Show()
            Application.DoEvents()
        End If
        Return Form
    End Function

    ''' <summary>
    ''' Types MD2SETUP's defaults into the Parameters tab for motors 1 and 2, then leaves the tab,
    ''' which stores them.
    ''' </summary>
    Sub DefaultParameters()
        Dim Form = Main()
        Form.CheckBoxTeachMode.Checked = False
        For Each Box In New TextBox() {Form.TextBoxPositionPM1, Form.TextBoxPositionPM2, Form.TextBoxLimitRM1, Form.TextBoxLimitRM2,
                                       Form.TextBoxBacklashM1, Form.TextBoxBacklashM2, Form.TextBoxHomeOffsetM1, Form.TextBoxHomeOffsetM2}
            Box.Text = "0"
        Next
        Form.TextBoxUnitValueM1.Text = "1" : Form.TextBoxUnitValueM2.Text = "1"
        Form.TextBoxLimitFM1.Text = "1000000" : Form.TextBoxLimitFM2.Text = "1000000"
        Form.TextBoxMinSpeedM1.Text = "200" : Form.TextBoxMinSpeedM2.Text = "200"
        Form.TextBoxMaxSpeedM1.Text = "800" : Form.TextBoxMaxSpeedM2.Text = "800"
        Form.TextBoxSlopeM1.Text = "200" : Form.TextBoxSlopeM2.Text = "200"
        Form.CheckBoxHomeDirM1.Checked = True : Form.CheckBoxHomeDirM2.Checked = True
        Form.RadioButtonHalf.Checked = True
        Form.RadioButtonRelative.Checked = True
        Form.CheckBoxHold.Checked = False
        Form.Tabs.SelectedTab = Form.TabParameters
        Form.Tabs.SelectedTab = Form.TabControl
    End Sub

    ''' <summary>
    ''' Sets pair 1-2 to the parallel port at &amp;H378 in the port settings dialog, leaves the
    ''' dialog (which stores the choice), enables the pair on the Control tab, and types the
    ''' default parameters.
    ''' </summary>
    Sub UseParallelPair12()
        Dim Form = Main()
        Dim Ports = Global.MD2xp.My.MyProject.Forms.FormPorts
        Ports.Show()
        Ports.RadioButtonPortMD212pp.Checked = True
        Ports.TextBoxPortAddressMD212.Text = "378"
        Raise(Ports, "OnDeactivate")
        Ports.Hide()
        Form.CheckBoxEnabled12.Checked = False
        Form.CheckBoxEnabled12.Checked = True
        DefaultParameters()
    End Sub

    ''' <summary>Raises an event through its protected On... method, as Windows Forms does.</summary>
    Sub Raise(ByVal Target As Object, ByVal Method As String, Optional ByVal Args As EventArgs = Nothing)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {If(Args, EventArgs.Empty)})
    End Sub

    ''' <summary>Raises the control's Click event, as a mouse click does.</summary>
    Sub Click(ByVal Target As Control)
        Raise(Target, "OnClick")
    End Sub
End Module

''' <summary>
''' Answers every message box the program shows while it is in use, and keeps each box's caption and
''' text; file dialogs are cancelled and their titles kept.
''' </summary>
Friend Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Answer As DialogResult
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Sub New(Optional ByVal Answer As DialogResult = DialogResult.OK)
        Me.Answer = Answer
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.DialogResult = DialogResult.None Then
                Dim Text = Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)
                Seen.Add(Box.Text & ": " & Text)
                Box.DialogResult = Answer
            ElseIf Box.GetType().Assembly Is GetType(Form).Assembly AndAlso Box.Modal AndAlso Box.Visible Then
                Seen.Add(Box.Text)
                Box.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
