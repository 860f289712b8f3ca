Public Class frmSettings

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPilotId.Text = My.Settings.PilotID
        txtYear.Text = My.Settings.YearBirth
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Saved only when the server's record matches both pilot ID and year of birth.
        Login.getPilot(txtPilotId.Text)
        If Pilot.PilotIcao = txtPilotId.Text And Pilot.PilotYear = txtYear.Text Then
            My.Settings.PilotID = txtPilotId.Text
            My.Settings.YearBirth = txtYear.Text
            My.Settings.Save()
            Me.Close()
        Else
            MessageBox.Show("Pilot ID or year of birth not valid", "Attention !!", MessageBoxButtons.OK)
        End If
    End Sub

End Class
