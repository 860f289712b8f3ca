' TourGest's jobs through its default forms and modules, as the program joins them.
Imports TourGest

''' <summary>
''' Runs after both IxteZo job and rule fixtures and before IxteZoClose ends the program.
''' </summary>
<TestFixture, Order(3)>
Public Class TourGestJobs

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return TourGest.My.MyProject.Forms.frmMain
        End Get
    End Property

    <SetUp>
    Public Sub Fresh()
        ' Each test starts with I-ZEN1, born 1980, saved, dialogs watched, old texts dropped and
        ' the default main form shown. G2 changes the saved pilot, and this resets it.
        Watching()
        Texts.Clear()
        TourGest.My.MySettings.Default.PilotID = "I-ZEN1"
        TourGest.My.MySettings.Default.YearBirth = "1980"
        Main.Show()
    End Sub

    Private Shared Sub Choose(tour As Integer, leg As Integer)
        Main.cmbTour.SelectedIndex = tour
        Main.cmbLegs.SelectedIndex = leg
    End Sub

    ' Start Log on a leg, one TmrAcars tick with its track write, then Stop Log.
    Private Shared Function LogLeg(tour As Integer, leg As Integer) As String
        ' The tick writes the track on BackgroundWorker1, so Pump runs until that is done before
        ' Stop Log and the file read.
        Choose(tour, leg)
        Main.btnStartLog.PerformClick()
        Raise(Main, "TmrAcars_Tick")
        While Main.BackgroundWorker1.IsBusy
            Pump(20)
        End While
        Main.btnStopLog.PerformClick()
        Return File.ReadAllText(TourGest.Tracker.TrackFile)
    End Function

    <Test>
    Public Sub G1_StartShowsTitleMenuStatusToursAndPilot()
        Assert.That(Main.Text, [Is].EqualTo("Skyway Crew - TourGest - Version 1.0"))
        Assert.That(Main.ValidationToolStripMenuItem.Visible)
        Assert.That(Main.AdministrationToolStripMenuItem.Visible, [Is].False)
        Assert.That(Main.FsUipcStatuslbl.Text, [Is].EqualTo(" Fsuipc Connected "))
        Assert.That(Main.FsUipcStatuslbl.BackColor, [Is].EqualTo(Drawing.Color.Green))
        Assert.That(Main.cmbTour.Items.Cast(Of String)(), [Is].EqualTo({"1 * Lazio Tour", "2 * Veneto Tour"}))
        ' tmrTime_Tick fills the pilot label. The data timer is ticked twice before the new
        ' aircraft title is checked.
        Raise(Main, "tmrTime_Tick")
        Assert.That(Main.StatusLblPilotId.Text, [Is].EqualTo("I-ZEN1"))
        Poke(Of String)(&H3D00, "Piper Arrow")
        Raise(Main, "tmrGetDataFromFS_Tick")
        Raise(Main, "tmrGetDataFromFS_Tick")
        Assert.That(Main.lblAircraft.Text, [Is].EqualTo("Piper Arrow"))
        ' With the sim stopped, FSConnect reports disconnected in red. Finally restarts and
        ' reconnects, so the following tests have a connection.
        Stands.StopSim()
        Try
            FSuipcData.FSConnect()
            Assert.That(Main.FsUipcStatuslbl.Text, [Is].EqualTo(" Fsuipc Disconnected "))
            Assert.That(Main.FsUipcStatuslbl.BackColor, [Is].EqualTo(Drawing.Color.Red))
        Finally
            Stands.StartSim()
            FSuipcData.FSConnect()
        End Try
    End Sub

    <Test>
    Public Sub G2_SettingsSaveOnlyAMatchingPilot()
        Main.SettingsToolStripMenuItem.PerformClick()
        Dim form As frmSettings = TourGest.My.MyProject.Forms.frmSettings
        Assert.That(form.txtCallsign.Text, [Is].EqualTo("I-ZEN1"))
        form.txtCallsign.Text = "I-ZEN2"
        form.txtYear.Text = "1976"
        form.btnLogin.PerformClick()
        Assert.That(Texts, Has.Member("Pilot ID or year of birth not valid"))
        Assert.That(TourGest.My.MySettings.Default.PilotID, [Is].EqualTo("I-ZEN1"))
        form.txtYear.Text = "1975"
        form.btnLogin.PerformClick()
        Assert.That(TourGest.My.MySettings.Default.PilotID, [Is].EqualTo("I-ZEN2"))
        Assert.That(TourGest.My.MySettings.Default.YearBirth, [Is].EqualTo("1975"))
    End Sub

    <Test>
    Public Sub G3_LegShowsItsDataOrThatItWasFlown()
        ' A three-digit tour is added only to check that NumeroTour reads the whole number before
        ' " * ". It is removed again so the list stays as loaded.
        Main.cmbTour.Items.Add("300 * Sicily Tour")
        Main.cmbTour.SelectedIndex = 2
        Assert.That(Tours.NumeroTour(), [Is].EqualTo(300))
        Main.cmbTour.SelectedIndex = 0
        Main.cmbTour.Items.RemoveAt(2)
        Assert.That(Tours.NumeroTour(), [Is].EqualTo(1))
        Assert.That(Main.cmbLegs.Items.Cast(Of String)(), [Is].EqualTo({"1 * 101 * LIRF - LIRU", "2 * 102 * LIRU - LIRA", "3 * 103 * LIRA - LIRF"}))
        ' Start is disabled first, so its staying off proves the refusal. Leg 102 is refused until
        ' leg 101 is filed; after SendPirep files 101, choosing 101 reports it as flown, while 102
        ' fills its labels and enables start.
        Main.btnStartLog.Enabled = False
        Main.cmbLegs.SelectedIndex = 1
        Assert.That(Texts, Has.Member("Previous leg not flown yet"))
        Assert.That(Main.lblFltNumTour.Text, [Is].Empty)
        Assert.That(Main.btnStartLog.Enabled, [Is].False)
        Pirep.SendPirep("I-ZEN1", "C172", "101", "LIRF", "LIRU", "I-ZEN1-101.txt", "0", "1", "1")
        Main.cmbLegs.SelectedIndex = 0
        Assert.That(Texts, Has.Member("Flight already executed"))
        Assert.That(Main.btnStartLog.Enabled, [Is].False)
        Main.cmbLegs.SelectedIndex = 1
        Assert.That(Tours.NumeroVolo(), [Is].EqualTo("102"))
        Assert.That({Main.lblLegTour.Text, Main.lblFltNumTour.Text, Main.lblDepTour.Text, Main.lblArrTour.Text, Main.lblRouteTour.Text, Main.lblRemark.Text},
                    [Is].EqualTo({"2", "102", "LIRU", "LIRA", "URB DCT CIA", "Short hop"}))
        Assert.That(Main.btnStartLog.Enabled)
    End Sub

    <Test>
    Public Sub G4_StartLogChecksThenWritesTheTrack()
        ' On a fresh frmMain the checks run as tour, then leg, then settings. Each call raises one
        ' message, as the three texts show.
        Dim blank As New frmMain()
        Raise(blank, "btnStartLog_Click")
        blank.cmbTour.Text = "1 * Lazio Tour"
        Raise(blank, "btnStartLog_Click")
        blank.cmbLegs.Text = "1 * 101 * LIRF - LIRU"
        TourGest.My.MySettings.Default.YearBirth = ""
        Raise(blank, "btnStartLog_Click")
        Assert.That(Texts, [Is].EqualTo({" Any selected Tour ", " Any selected Legs ", " You must fill all settings fields "}))
        TourGest.My.MySettings.Default.YearBirth = "1980"
        ' The position, the value at &H570 and 110 × 128 at &H2B8 give a last track line of
        ' lat:lon:3281:110 followed by a time.
        Position(45.5053, 12.3519)
        Poke(Of Long)(&H570, 1000L << 32)
        Poke(Of Integer)(&H2B8, 110 * 128)
        Dim track As String = LogLeg(1, 0)
        StringAssert.IsMatch("^45\.505\d*:12\.351\d*:3281:110:\d\d:\d\d:\d\d$", track.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Last())
        ' The interval is 5000 here and 2000 after &H570 drops to 500 in its upper half. These
        ' match frmSetup's Time Above and Time Below on either side of transition altitude 3000,
        ' as G7 shows.
        Assert.That(Main.TmrAcars.Interval, [Is].EqualTo(5000))
        Assert.That(Main.cmbTour.Enabled Or Main.btnStartLog.Enabled Or Main.TmrAcars.Enabled, [Is].False)
        Assert.That(Main.btnSendLog.Enabled)
        ' A sample with no earlier position adds no distance.
        Dim flown As Double = TourGest.Tracker.Distanza
        TourGest.Tracker.LastLat = 0
        TourGest.Tracker.LastLon = 0
        TourGest.Tracker.ScriviTraccia()
        Assert.That(TourGest.Tracker.Distanza, [Is].EqualTo(flown))
        Poke(Of Long)(&H570, 500L << 32)
        Raise(Main, "TmrAcars_Tick")
        Assert.That(Main.TmrAcars.Interval, [Is].EqualTo(2000))
        ' The extra tick may leave the timer running, and stopping it keeps it from firing during
        ' later tests.
        Main.TmrAcars.Stop()
    End Sub

    <Test>
    Public Sub G5_SendLogFilesThePirepAndUploadsTheTrack()
        Poke(Of String)(&H3D00, "Cessna Skyhawk 172SP")
        ' Tour 0, index 1 is leg 102, which can start because G3 filed 101. Backslashes in
        ' TrackFile are replaced so GetFileName works on Linux.
        Dim track As String = LogLeg(0, 1)
        Dim name As String = Path.GetFileName(TourGest.Tracker.TrackFile.Replace("\", "/"))
        StringAssert.StartsWith("I-ZEN1-102-", name)
        ' Sending files the pirep and uploads the track with the same content to the server's
        ' tracks folder. It also deletes the local file and lets a tour and leg be chosen again.
        Main.btnSendLog.PerformClick()
        Assert.That(Texts, [Is].EqualTo({"Pirep Filed", "File submitted successfully"}))
        Assert.That(File.Exists(TourGest.Tracker.TrackFile), [Is].False)
        Assert.That(File.ReadAllText(Path.Combine(Stands.State, "tracks", name)), [Is].EqualTo(track))
        ' The stored pirep row is tab-separated: pilot, flight, today's date, aircraft, track
        ' name, airports and the remaining fields.
        StringAssert.Contains(String.Join(vbTab, "I-ZEN1", "102", Date.Today.ToString("yyyy-MM-dd"), "Cessna Skyhawk 172SP", name, "LIRU", "LIRA", "", "0", "", "1", "2"), Stands.Stored("pireps.txt"))
        Assert.That(Main.cmbTour.Enabled And Main.cmbLegs.Enabled And Not Main.btnSendLog.Enabled)
    End Sub

    <Test>
    Public Sub G6_ValidationListsFillsAndSaves()
        ' Filing I-ZEN3's leg 203 puts a known row in the grid. Activated loads the grid, and the
        ' double-click fills the labels from the selected row and the tour data.
        Pirep.SendPirep("I-ZEN3", "C172", "203", "LIPX", "LIPZ", "I-ZEN3-203.txt", "0", "2", "3")
        Texts.Clear()
        Main.ValidationToolStripMenuItem.PerformClick()
        Dim form As frmValidation = TourGest.My.MyProject.Forms.frmValidation
        Raise(form, "frmValidation_Activated")
        Dim row As DataGridViewRow = form.dbGridPirep.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(1).Value = "I-ZEN3")
        form.dbGridPirep.ClearSelection()
        row.Selected = True
        Raise(form, "dbGridPirep_DoubleClick")
        Assert.That({form.lblPilota.Text, form.lblAircraft.Text, form.lblFileName.Text, form.lblFltNumTour.Text, form.lblDepTour.Text, form.lblArrTour.Text, form.lblLeg.Text, form.lblTourName.Text},
                    [Is].EqualTo({"I-ZEN3", "C172", "I-ZEN3-203.txt", "203", "LIPX", "LIPZ", "3", "Veneto Tour"}))
        Dim id As String = form.lblPirepID.Text
        ' Saving with no option checked is refused. Rejecting with a note updates the stored
        ' pirep, removes the row from the grid and clears the labels.
        form.btnSalva.PerformClick()
        Assert.That(Texts, [Is].EqualTo({"You did not select any option"}))
        form.radReject.Checked = True
        form.txtNote.Text = "Wrong route"
        form.btnSalva.PerformClick()
        Assert.That(Texts, Has.Member("Pirep Updated"))
        StringAssert.Contains(String.Join(vbTab, id, "I-ZEN3", "203") & vbTab, Stands.Stored("pireps.txt"))
        StringAssert.Contains(String.Join(vbTab, "Wrong route", "2", "I-ZEN1", "2", "3"), Stands.Stored("pireps.txt"))
        Assert.That(form.dbGridPirep.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Cells(0).Value = id), [Is].False)
        Assert.That(form.lblPilota.Text, [Is].Empty)
        form.Close()
    End Sub

    <Test>
    Public Sub G7_SetupShowsWhatGetSetupRead()
        Main.SetupToolStripMenuItem.PerformClick()
        Dim form As frmSetup = TourGest.My.MyProject.Forms.frmSetup
        Assert.That({form.lblWebsite.Text, form.lblTransitionAltitude.Text, form.lblTimeBelow.Text, form.lblTimeAbove.Text, form.lblVersion.Text},
                    [Is].EqualTo({"Website : www.virtualairline.example", "Transition Altitude : 3000", "Time Below : 2000", "Time Above : 5000", "Version : 1.0"}))
        form.Close()
    End Sub
End Class
