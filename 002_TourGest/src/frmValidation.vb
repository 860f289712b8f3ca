''' <summary>
''' Lets a user review submitted pireps listed in dbGridPirep and record an accept or reject
''' decision for each one. Double-clicking a row copies its cells into labels, which hold the
''' selected pirep's state. Changing lblFltNumTour triggers a leg and tour-name lookup through
''' Tours.TourNum. Saving passes the label values to ValidaPirep, reloads the grid through getPireps
''' and clears the fields. The grid is also reloaded whenever the form is activated.
''' </summary>
Public Class frmValidation

    Private Sub dbGridPirep_DoubleClick(sender As Object, e As EventArgs) Handles dbGridPirep.DoubleClick

        If dbGridPirep.SelectedRows.Count = 0 Then Exit Sub
        Dim row As DataGridViewRow = dbGridPirep.SelectedRows(0)
        lblPilota.Text = row.Cells("Callsign").Value.ToString
        lblPirepID.Text = row.Cells("PirepID").Value.ToString
        lblAircraft.Text = row.Cells("Aereo").Value.ToString
        lblFileName.Text = row.Cells("File").Value.ToString
        ' Setting this label raises lblFltNumTour_TextChanged, which starts the leg and tour
        ' lookup.
        lblFltNumTour.Text = row.Cells("Flight Nr.").Value.ToString
        lblDepTour.Text = row.Cells("Departure").Value.ToString
        lblArrTour.Text = row.Cells("Arrival").Value.ToString
        txtNote.Text = row.Cells("Note").Value.ToString

    End Sub

    Private Sub btnMap_Click(sender As Object, e As EventArgs) Handles btnMap.Click
        Dim FileName As String = lblFileName.Text
        If FileName = "" Then Exit Sub
        ' Escaping keeps spaces or characters like & in the file name from breaking the query
        ' string.
        Dim Mappa As String = "http://www.flightclub.example/tourgest/vedimappa.php?filename=" & Uri.EscapeDataString(FileName)
        Process.Start(Mappa)

    End Sub

    Private Sub frmValidation_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        If lblFltNumTour.Text = "" Then lblLeg.Text = ""
        ' Clearing first means the grid holds only what getPireps loads.
        dbGridPirep.Rows.Clear()
        getPireps()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click

        Dim Valido As String = 0
        If radAccept.Checked = False And radReject.Checked = False Then
            MessageBox.Show("You did not select any option", "ATTENTION !!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Status codes sent on: "1" means accepted and "2" means rejected.
        If radAccept.Checked = True Then
            Valido = "1"
        End If

        If radReject.Checked = True Then
            Valido = "2"
        End If

        ValidaPirep(lblPirepID.Text, lblPilota.Text, lblAircraft.Text, lblFltNumTour.Text, lblDepTour.Text, lblArrTour.Text, Valido, My.Settings.PilotID, txtNote.Text)
        dbGridPirep.Rows.Clear()
        getPireps()
        dbGridPirep.Refresh()
        ' Clearing lblFltNumTour fires TextChanged again, so srcLegValidare also runs with an
        ' empty flight number.
        SbiancaCampi()

    End Sub

    Private Sub lblFltNumTour_TextChanged(sender As Object, e As EventArgs) Handles lblFltNumTour.TextChanged

        ' Reset before the lookup so getTourName does not reuse the previous pirep's tour number.
        Tours.TourNum = ""
        lblLeg.Text = ""
        lblTourName.Text = ""
        srcLegValidare(lblFltNumTour.Text)
        getTourName(Tours.TourNum)

    End Sub

    Private Sub SbiancaCampi()

        lblFileName.Text = ""
        lblAircraft.Text = ""
        lblTourName.Text = ""
        lblPilota.Text = ""
        lblLeg.Text = ""
        lblPirepID.Text = ""
        lblFltNumTour.Text = ""
        lblDepTour.Text = ""
        lblArrTour.Text = ""
        radAccept.Checked = False
        radReject.Checked = False
        txtNote.Text = ""

    End Sub

End Class
