''' <summary>
''' Keeps a debug text that is emptied on load, filled from the label values when logging stops, and
''' handed off to Traker.Funzione.StopLog.
''' </summary>
Public Class frmDebug
    Public strDebug As String
    Private Sub frmDebug_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strDebug = ""
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Shows the connect button on Traker again.
        Traker.btnConnect.Visible = True

    End Sub

    Private Sub btnStopLog_Click(sender As Object, e As EventArgs) Handles btnStopLog.Click
        ' Joins the eleven label texts in fixed order with " - " before StopLog is called.
        strDebug = lblOnGround.Text & " - " & lblGroundSpeed.Text & " - " & lblMixture1.Text & " - " & lblMixture2.Text & " - " & lblMixture3.Text & " - " & lblMixture4.Text & " - " & lblFuelFlow1.Text & " - " & lblFuelFlow2.Text & " - " & lblFuelFlow3.Text & " - " & lblFuelFlow4.Text & " - " & lblStopCount.Text

        Traker.Funzione.StopLog()
    End Sub
End Class
