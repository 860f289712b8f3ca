''' <summary>
''' Fills the login fields from the saved settings. On Login it fetches the pilot record for the
''' typed callsign and saves both fields only when the record matches.
''' </summary>
Public Class frmSettings

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtCallsign.Text = My.Settings.PilotID
        txtYear.Text = My.Settings.YearBirth
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        ' Saved only when the server's record matches both pilot ID and year of birth.
        Login.getPilot(txtCallsign.Text)
        ' Both values are compared as exact strings, so a year typed with a stray space fails the
        ' match.
        If Pilot.PilotIcao = txtCallsign.Text And Pilot.PilotYear = txtYear.Text Then
            My.Settings.PilotID = txtCallsign.Text
            My.Settings.YearBirth = txtYear.Text
            My.Settings.Save()
            Me.Close()
        Else
            MessageBox.Show("Pilot ID or year of birth not valid", "Attention !!", MessageBoxButtons.OK)
        End If
    End Sub

End Class
