''' <summary>
''' Main window that runs a tour flight log. On load it reads the pilot's level, the setup values
''' and the tour list. Picking a tour loads its legs, and picking a leg enables Start only when the
''' previous leg's status is 0 or 1 and this leg's status is neither. Start seeds the last position,
''' starts the simulator-data and ACARS timers and prepares the track file. Stop halts ACARS logging
''' and enables Send, which posts the PIREP and track file and unlocks the tour selectors.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Skyway Crew - TourGest - Version " & Setup.NumVersione

        Login.getLevel(My.Settings.PilotID)
        ' The validation menu is made visible only when Pilot.PilotLevel equals "9"; for any other
        ' level it keeps its designer visibility.
        If Pilot.PilotLevel = "9" Then
            ValidationToolStripMenuItem.Visible = True
        End If

        Setup.getSetup()

        Funzioni.Startup()

        Tours.getTours()

    End Sub

    Private Sub tmrGetDataFromFS_Tick(sender As Object, e As EventArgs) Handles tmrGetDataFromFS.Tick

        FSuipcData.StartTimer()

    End Sub

    Private Sub tmrTime_Tick(sender As Object, e As EventArgs) Handles tmrTime.Tick

        LblTime.Text = " * " & DateTime.Now & " * "

        StatusLblPilotId.Text = My.Settings.PilotID
        ' After the first tick the label is already bold, so the font object is replaced only
        ' once, not every second.
        If Not StatusLblPilotId.Font.Bold Then StatusLblPilotId.Font = New Font(StatusLblPilotId.Font, FontStyle.Bold)

    End Sub

    Private Sub cmbTour_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTour.SelectedValueChanged

        ' Legs of the previously chosen tour are cleared first, so the list holds only the new
        ' tour's legs.
        cmbLegs.Items.Clear()
        cmbLegs.Text = ""

        Funzioni.SbiancaTour()

        Tours.getLegs(Tours.NumeroTour())

    End Sub

    Private Sub cmbLegs_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbLegs.SelectedValueChanged

        Dim PilotIcao As String = My.Settings.PilotID
        Dim Leg As String = Tours.NumeroVolo()

        ' Leg is converted implicitly to a number, so leg "3" gives LastLeg "2". A non-numeric leg
        ' makes this conversion throw.
        Dim LastLeg As String = Int(Leg - 1)



        Tours.srcLeg(Leg)
        ' Pilot.Validato is read right after each getLastValidate call. Here it holds the previous
        ' leg's status; for leg 1 the check is skipped because LegNum is "1".
        Tours.getLastValidate(PilotIcao, LastLeg)
        ' Past the first leg, the previous leg must have been flown (0 or 1) first.
        If Tours.LegNum <> "1" And Not (Pilot.Validato = 1 Or Pilot.Validato = 0) Then
            MessageBox.Show("Previous leg not flown yet", "Attention !!", MessageBoxButtons.OK)
            Funzioni.SbiancaTour()
            Exit Sub
        End If

        ' The second call replaces Pilot.Validato with this leg's own status. A status of 0 or 1
        ' means the leg was already submitted.
        Tours.getLastValidate(PilotIcao, Leg)

        If Pilot.Validato = 1 Or Pilot.Validato = 0 Then
            MessageBox.Show("Flight already executed", "Attention !!", MessageBoxButtons.OK)
            Funzioni.SbiancaTour()
        Else

            btnStartLog.Enabled = True


        End If

    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        frmSettings.Show()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' Track writing runs on the worker thread, off the UI thread.
            Tracker.ScriviTraccia()
        Catch em As Exception
            MsgBox(ErrorToString())
        End Try
    End Sub

    Private Sub TmrAcars_Tick(sender As Object, e As EventArgs) Handles TmrAcars.Tick

        'Se sto sopra la TransitionAltitude aggiorno con timer settato a TimeAbove
        'Se sto sotto la TransitionAltitude aggiorno con timer settato a TimeBelow

        If FSuipcData.getaltitude() > Setup.TransitionAltitude Then
            ' The new interval applies to the following tick, so the rate changes one tick after
            ' crossing the transition altitude.
            TmrAcars.Interval = Setup.TimeAbove
        Else
            TmrAcars.Interval = Setup.TimeBelow
        End If

        ' RunWorkerAsync throws if the worker is still running, so a busy tick is skipped rather
        ' than queued.
        If BackgroundWorker1.IsBusy <> True Then

            BackgroundWorker1.RunWorkerAsync()

        End If

    End Sub

    Private Sub btnStartLog_Click(sender As Object, e As EventArgs) Handles btnStartLog.Click
        'Controllo pilotID
        If cmbTour.Text = "" Then
            MessageBox.Show(" Any selected Tour ", " Attention !! ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf cmbLegs.Text = "" Then
            MessageBox.Show(" Any selected Legs ", " Attention !! ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If My.Settings.PilotID = "" Or My.Settings.YearBirth = "" Then
            MessageBox.Show(" You must fill all settings fields ", " Attention !! ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else

            btnStopLog.Enabled = True
            btnStartLog.Enabled = False

            ' The start position is stored before either timer runs, so tracking begins from where
            ' the aircraft stood when Start was pressed.
            Tracker.LastLat = FSuipcData.getlatitude()
            Tracker.LastLon = FSuipcData.getlongitude()

            TmrAcars.Start()
            tmrGetDataFromFS.Start()

            Tracker.CheckTextFile(Tracker.TrackName)
            ' Send later extracts the file name from TrackFile, so it must be set here.
            Tracker.TrackFile = Tracker.TrackName

            cmbTour.Enabled = False
            cmbLegs.Enabled = False

        End If
    End Sub

    Private Sub btnStopLog_Click(sender As Object, e As EventArgs) Handles btnStopLog.Click
        btnStopLog.Enabled = False
        btnSendLog.Enabled = True
        ' Only ACARS logging stops; tmrGetDataFromFS keeps running.
        TmrAcars.Stop()
    End Sub
    Private Sub btnSendLog_Click(sender As Object, e As EventArgs) Handles btnSendLog.Click
        'Recupero i dati necessari per le PIREP
        Dim strAircraft As String
        Dim strStatus As String
        Dim strTrackFile As String
        Dim FirstPosition As Integer

        strAircraft = FSuipcData.getairplaneused()
        ' Integer 0 is stored as the string "0", which is the status sent with every PIREP.
        strStatus = 0

        'Ricavo solo il nome del file per inserirlo nella PIREP
        FirstPosition = InStr(Tracker.TrackFile, "I-")
        ' InStr is 1-based, so Remove drops everything before "I-". For example,
        ' "C:\logs\I-ABC.txt" gives position 9; removing 8 characters leaves "I-ABC.txt". If "I-"
        ' is absent, InStr returns 0 and Remove gets a count of -1, which throws.
        strTrackFile = Tracker.TrackFile.Remove(0, FirstPosition - 1)


        Pirep.SendPirep(My.Settings.PilotID,
                             strAircraft,
                          lblFltNumTour.Text,
                             lblDepTour.Text,
                             lblArrTour.Text,
                             strTrackFile,
                             strStatus,
                             Tours.TourNum,
                             Tours.LegNum
                             )

        'Invio TraceFile
        Tracker.SendTrackFile()

        ' Start stays disabled until selecting a leg enables it again.
        cmbTour.Enabled = True
        cmbLegs.Enabled = True

        btnSendLog.Enabled = False

    End Sub

    Private Sub ValidationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ValidationToolStripMenuItem.Click
        frmValidation.Show()
    End Sub

    Private Sub SetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupToolStripMenuItem.Click
        frmSetup.Show()
    End Sub
End Class
