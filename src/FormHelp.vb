''' <summary>
''' Shows help by pointing the form's browser at a topic anchor in MD2xp.html beside the program,
''' then bringing the form to the front.
''' </summary>
Public Class FormHelp

    Public Sub DoHelp(ByVal topic As String)
        Try
            ' The topic is used as the URL fragment, so it should match an anchor name in the
            ' page.
            WebBrowserHelp.Navigate(Application.StartupPath & "\MD2xp.html#" & topic)
            Me.Show()
            Me.Focus()
        Catch ex As Exception
            MessageBox.Show("MD2xp.html Help File Not Found", "No Help File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub FormHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
