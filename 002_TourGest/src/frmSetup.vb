''' <summary>
''' Shows, read-only, the setup values held in Setup's shared fields, one labelled line each.
''' </summary>
Public Class frmSetup

    Private Sub frmSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The values as Setup.getSetup read them at start.
        lblWebsite.Text = "Website : " & Setup.Website
        lblTransitionAltitude.Text = "Transition Altitude : " & Setup.TransitionAltitude
        lblTimeBelow.Text = "Time Below : " & Setup.TimeBelow
        lblTimeAbove.Text = "Time Above : " & Setup.TimeAbove
        lblVersion.Text = "Version : " & Setup.NumVersione
    End Sub

End Class
