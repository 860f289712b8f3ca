Public Class frmSettings

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        ' The pilot is accepted only when the server's record matches both callsign and year.
        Login.getPilot(txtCallsign.Text)
        If Pilot.PilotIcao = txtCallsign.Text And Pilot.PilotYear = txtYear.Text Then
            My.Settings.PilotID = Pilot.PilotIcao
            My.Settings.VA = Pilot.PilotVA
            My.Settings.Save()
            Traker.AfterLogIn()
            Me.Close()
        Else
            MsgBox("Login failed: check callsign and year of birth.", , "ATTENTION !!")
        End If
    End Sub

End Class
