' IxteZo's jobs through the default form instances, as the program joins them, then the rules
' that the flight log rests on.
Imports IxteZo

Public Module Flight
    ''' <summary>
    ''' The coordinates of the two airports the tests use; Position writes them into simulator
    ''' memory.
    ''' </summary>
    Public Const LIRF_LAT As Double = 41.8003, LIRF_LON As Double = 12.2389
    Public Const LIRU_LAT As Double = 41.9519, LIRU_LON As Double = 12.4989

    ''' <summary>
    ''' The project's default Traker instance, the same one the program's own code reaches.
    ''' </summary>
    Public ReadOnly Property Tracker As Traker
        Get
            Return IxteZo.My.MyProject.Forms.Traker
        End Get
    End Property

    Public Function Messages() As String
        Return Tracker.TxtMessages.Text
    End Function

    ' One Traker timer tick; the timer itself stays off so that only the test ticks.
    Public Sub Tick(Optional times As Integer = 1)
        ' With times 0 or less no tick runs. Otherwise the handler runs once per iteration on the
        ' test's own thread.
        For i As Integer = 1 To times
            Raise(Tracker, "Timer_Tick")
            Tracker.Timer.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' The callsign and VA are written to the saved settings, to Pilot.PilotIcao and to the label,
    ''' so every place that reads the pilot agrees. Watching starts answering message boxes before
    ''' any can appear.
    ''' </summary>
    Public Sub LogIn(callsign As String, va As String)
        IxteZo.My.MySettings.Default.PilotID = callsign
        IxteZo.My.MySettings.Default.VA = va
        IxteZo.Pilot.PilotIcao = callsign
        Tracker.Show()
        Tracker.lblCallsign.Text = callsign
        Watching()
    End Sub

    Public Sub Connect()
        ' The connect handler enables the form timer, and it is switched off at once, as Tick
        ' does.
        Raise(Tracker, "btnConnect_Click")
        Tracker.Timer.Enabled = False
    End Sub

    ' Parked with the engine running at the given position.
    Public Sub Park(lat As Double, lon As Double)
        ' Each call writes back every value a test may have changed, so a test starts from a known
        ' aircraft whatever the one before left. The mixture value 16384 at &H890 is what I8's
        ' debug text reads back.
        Poke(Of Short)(&HC1A, 256)
        Poke(Of Short)(&HAEC, 1)
        Poke(Of Byte)(&H609, 0)
        Poke(Of Short)(&H890, 16384)
        Poke(Of Double)(&H918, 60.0)
        Poke(Of Short)(&HAF4, 1536)
        Poke(Of Integer)(&HB7C, 8388608)
        Poke(Of Integer)(&HB80, 26)
        Poke(Of Integer)(&HB94, 8388608)
        Poke(Of Integer)(&HB98, 26)
        Poke(Of String)(&H3D00, "Cessna Skyhawk 172SP")
        ' The six shorts are zeroed first and &H366 is then set to 1, the value I8's debug text
        ' shows as "On Ground: True". The loop would clear it, so the order matters.
        For Each address As Integer In {&H366, &H842, &H30C, &H840, &H264, &H5DC}
            Poke(Of Short)(address, 0)
        Next
        Poke(Of Short)(&H366, 1)
        Poke(Of Short)(&H7B81, 0)
        Poke(Of Byte)(&H3365, 0)
        ' Zero at &H31E4 and zero speed keep the start conditions false, so a parked tick does not
        ' start the log.
        Poke(Of Integer)(&H31E4, 0)
        Speed(0)
        Position(lat, lon)
    End Sub

    ' From a parked start at LIRF: the take-off roll starts the log, then the aircraft climbs.
    Public Sub TakeOff()
        ' The first tick is parked and does not start the log, and speed 20 starts it on the roll
        ' at the second tick. The third tick is off the ground, with 100 in the upper half of
        ' &H31E4, a climb at &H842 and speed 100, and gives the airborne report. That makes three
        ' ticks, which I4 counts on.
        Connect()
        Park(LIRF_LAT, LIRF_LON)
        Tick()
        Speed(20)
        Tick()
        Poke(Of Short)(&H366, 0)
        Poke(Of Integer)(&H31E4, 100 * 65536)
        Poke(Of Short)(&H842, -150)
        Speed(100)
        Tick()
    End Sub

    ' After a while in the air, a touchdown at LIRU and a stop with the mixture cut.
    Public Sub Land()
        ' The tank values drop from Park's 8388608 to 7549747, which I4 and I6 see as fuel 14.
        ' Tick(11) adds time in the air before the position moves to LIRU.
        Poke(Of Integer)(&HB7C, 7549747)
        Poke(Of Integer)(&HB94, 7549747)
        Tick(11)
        Position(LIRU_LAT, LIRU_LON)
        ' The touchdown tick has the ground flag, 40 at &H842, -234 at &H30C and speed 50, which
        ' I4 expects to be reported as landing rate -180. The last tick, at speed 0 with &H890 at
        ' 0, stops the log.
        Poke(Of Short)(&H366, 1)
        Poke(Of Short)(&H842, 40)
        Poke(Of Short)(&H30C, -234)
        Poke(Of Integer)(&H31E4, 0)
        Speed(50)
        Tick()
        Poke(Of Short)(&H842, 0)
        Speed(0)
        Poke(Of Short)(&H890, 0)
        Tick()
    End Sub
End Module

''' <summary>
''' Runs first of the ordered fixtures, against the default forms, before the rules, TourGest and
''' close fixtures.
''' </summary>
<TestFixture, Order(1)>
Public Class IxteZoJobs

    <SetUp>
    Public Sub Fresh()
        Texts.Clear()
        Dialogs.Answer = DialogResult.OK
    End Sub

    <Test>
    Public Sub I1_StartWithoutAndWithSavedPilot()
        ' With no saved pilot ID, a new Traker shows the versioned title and sits 2 pixels left of
        ' the working area's right edge. Connect, send and flight type stay disabled, and the
        ' login button is offered.
        IxteZo.My.MySettings.Default.PilotID = ""
        Dim first As New Traker()
        first.Show()
        Assert.That(first.Text, [Is].EqualTo("IxteZo Ver 2.3.0"))
        Assert.That(first.Left + first.Width + 2, [Is].EqualTo(Screen.PrimaryScreen.WorkingArea.Width))
        Assert.That(first.btnConnect.Enabled Or first.btnSendPirep.Enabled Or first.cbFlightType.Enabled, [Is].False)
        Assert.That(first.btnSetting.Visible And first.btnSetting.Text = "Click to login")
        first.Close()
        ' With a saved ID, the callsign is shown at load and the connect button takes the login
        ' button's place.
        IxteZo.My.MySettings.Default.PilotID = "I-ZEN1"
        Dim saved As New Traker()
        saved.Show()
        Assert.That(saved.lblCallsign.Text, [Is].EqualTo("I-ZEN1"))
        Assert.That(saved.btnConnect.Visible And Not saved.btnSetting.Visible)
        saved.Close()
    End Sub

    <Test>
    Public Sub I2_LoginSavesOnlyAMatchingPilot()
        ' The login form checks callsign and birth year together. 1979 fails and saves nothing;
        ' 1980 saves I-ZEN1 with VA "1" and enables connect and flight type on the tracker.
        Watching()
        IxteZo.My.MySettings.Default.PilotID = ""
        IxteZo.My.MySettings.Default.VA = ""
        Tracker.Show()
        Tracker.btnSetting.PerformClick()
        Dim form As frmSettings = IxteZo.My.MyProject.Forms.frmSettings
        form.txtCallsign.Text = "I-ZEN1"
        form.txtYear.Text = "1979"
        form.btnLogin.PerformClick()
        Assert.That(Texts, Has.Some.StartsWith("Login failed"))
        Assert.That(IxteZo.My.MySettings.Default.PilotID, [Is].Empty)
        form.txtYear.Text = "1980"
        form.btnLogin.PerformClick()
        Assert.That(IxteZo.My.MySettings.Default.PilotID, [Is].EqualTo("I-ZEN1"))
        Assert.That(IxteZo.My.MySettings.Default.VA, [Is].EqualTo("1"))
        Assert.That(Tracker.lblCallsign.Text, [Is].EqualTo("I-ZEN1"))
        Assert.That(Tracker.btnConnect.Enabled And Tracker.cbFlightType.Enabled)
    End Sub

    <Test>
    Public Sub I3_ConnectFindsTheSimulatorOrSaysItIsNotRunning()
        LogIn("I-ZEN1", "1")
        Stands.StopSim()
        Try
            Connect()
            Assert.That(Texts, Has.Member("SIM NOT RUNNING" & vbNewLine))
            ' Each tick without the simulator counts; a third one would close the program.
            Tick(2)
            ' Two ticks without the simulator leave the private counter at 2. After StartSim, one
            ' tick with the simulator back resets it to 0.
            Assert.That(LostTicks(), [Is].EqualTo(2))
        Finally
            Stands.StartSim()
        End Try
        Tick()
        Assert.That(LostTicks(), [Is].EqualTo(0))
        ' Clearing the items first means the assert sees exactly the list that one connect adds.
        Tracker.cbFlightType.Items.Clear()
        Raise(Tracker, "btnConnect_Click")
        Assert.That(Tracker.Timer.Enabled)
        Tracker.Timer.Enabled = False
        StringAssert.Contains("P3D running" & " " & vbNewLine & "FSUIPC connected" & vbNewLine & "Please Note", Messages())
        Assert.That(Tracker.cbFlightType.Items.Cast(Of String)(), [Is].EqualTo({"", "Scheduled flight", "Charter", "Training", "Alianti", "Virtual Airline (IVAO)"}))
    End Sub

    <Test>
    Public Sub I4_LogAFlightFromTakeOffToStop()
        LogIn("I-ZEN1", "1")
        ' Resetting the counters lines up the thirty, fifteen and twenty tick schedules with
        ' TakeOff's three ticks plus the 27 below. The two failure bytes start at 0, so the later
        ' 1s prove that the log set them.
        Tracker.Funzione.ResetLog()
        Tracker.Funzione.DateTimeCount = 0
        Tracker.Funzione.FailureCount = 0
        Tracker.Funzione.TickCount = 0
        Poke(Of Byte)(&H3BD6, 0)
        Poke(Of Byte)(&H3BD6 + 11, 0)
        TakeOff()
        Assert.That(Tracker.LblDeparture.Text, [Is].EqualTo("LIRF"))
        StringAssert.Contains("-Log Started!", Messages())
        StringAssert.Contains(" UTC-Airborne", Messages())
        ' This is halfway between LIRF and LIRU, so after the thirtieth tick the distance flown is
        ' about half of 14.76 NM.
        Position((LIRF_LAT + LIRU_LAT) / 2, (LIRF_LON + LIRU_LON) / 2)
        Tick(27)
        ' Thirty ticks: the distance flown and a position report with the nearest airport.
        Assert.That(Tracker.Funzione.Distance, [Is].EqualTo(7.4).Within(0.3))
        StringAssert.Contains("Departure=LIRF", Stands.Stored("flyingpilots/I-ZEN1.txt"))
        ' Fifteen logging ticks: I-ZEN1's failures (ADF, NAV1) written to the panel.
        Assert.That(Peek(Of Byte)(&H3BD6), [Is].EqualTo(1))
        Assert.That(Peek(Of Byte)(&H3BD6 + 11), [Is].EqualTo(1))
        ' Tick 20: season, year, day and time from getSeasonDateTime.php.
        Assert.That(Peek(Of Short)(&H248), [Is].EqualTo(2))
        Assert.That(Peek(Of Short)(&H240), [Is].EqualTo(2026))
        Assert.That(Peek(Of Short)(&H23E), [Is].EqualTo(349))
        Assert.That(Peek(Of Byte)(&H23B), [Is].EqualTo(14))
        ' Land ends the flight. The messages show the landing rate and the stop, the arrival is
        ' LIRU, the log is stopped and not aborted, and the VA pirep form already holds fuel 14.
        Land()
        StringAssert.Contains(" UTC-Landing Rate -180", Messages())
        StringAssert.Contains("-Log stopped!", Messages())
        Assert.That(Tracker.LblArrival.Text, [Is].EqualTo("LIRU"))
        Assert.That(Tracker.logStopped And Not Tracker.logAborted)
        Assert.That(IxteZo.My.MyProject.Forms.Pirep_VA.fuel.Text, [Is].EqualTo("14"))
    End Sub

    <Test>
    Public Sub I5_ACrashAbortsAndResetsTheLog()
        LogIn("I-ZEN1", "1")
        Tracker.Funzione.ResetLog()
        TakeOff()
        Assert.That(Tracker.logStarted)
        ' A 1 at &H840 aborts on the next tick with the crash text, clears logStarted and puts
        ' "----" back in the departure label. It is cleared afterwards so it cannot abort later
        ' flights.
        Poke(Of Short)(&H840, 1)
        Tick()
        StringAssert.Contains("-Log aborted :crash,pause or slew!", Messages())
        Assert.That(Tracker.logStarted, [Is].False)
        Assert.That(Tracker.LblDeparture.Text, [Is].EqualTo("----"))
        Poke(Of Short)(&H840, 0)
    End Sub

    <Test>
    Public Sub I6_SendPirepAfterTheStop()
        LogIn("I-ZEN1", "1")
        Tracker.Funzione.ResetLog()
        TakeOff()
        Land()
        Tracker.cbFlightType.SelectedItem = "Charter"
        ' The stored file grows with every send, so the text from before the click is cut off and
        ' only this pirep is checked.
        Dim before As String = Stands.Stored("sendpirep.txt")
        Tracker.btnSendPirep.PerformClick()
        Dim sent As String = Stands.Stored("sendpirep.txt").Substring(before.Length)
        StringAssert.StartsWith("Callsign=I-ZEN1&Aircraft=Cessna Skyhawk 172SP&FlightType=Charter&Departure=LIRF&Arrival=LIRU&Distance=", sent)
        StringAssert.Contains("&Fuel=14&Time=", sent)
        StringAssert.Contains("&FSver=P3D&Debug=", sent)
        ' After success, the log flags and the send button are cleared and the departure label is
        ' emptied.
        StringAssert.EndsWith("-Pirep sent successfully!" & vbNewLine, Messages())
        Assert.That(Tracker.logStarted Or Tracker.logStopped Or Tracker.btnSendPirep.Visible, [Is].False)
        Assert.That(Tracker.LblDeparture.Text, [Is].Empty)
    End Sub

    <Test>
    Public Sub I7_VaPirepFilledFromTheTrackerAndWhazzupThenSent()
        LogIn("I-ZEN1", "1")
        Tracker.Funzione.ResetLog()
        TakeOff()
        Land()
        ' With the IVAO type chosen, the VA form is filled from the tracker (landed, rate, fuel)
        ' and from the flight plan data (aircraft, airports, route, rules, speed, level). Sending
        ' stores them as one query string, and an empty departure is refused.
        Tracker.cbFlightType.SelectedItem = "Virtual Airline (IVAO)"
        Tracker.btnOpenVApirep.PerformClick()
        Dim va As Pirep_VA = IxteZo.My.MyProject.Forms.Pirep_VA
        Assert.That({va.va_cs.Text, va.vid_ivao.Text, va.landed.Text, va.landingrate.Text, va.fuel.Text},
                    [Is].EqualTo({"ZENVATRO0123", "654321", "LIRU", "-180", "14"}))
        Assert.That({va.ac.Text, va.dep.Text, va.arr.Text, va.alt.Text, va.route.Text, va.flrules.Text, va.tas.Text, va.fl.Text},
                    [Is].EqualTo({"C172", "LIRF", "LIRU", "LIRA", "OST DCT URB", "V", "N0110", "A030"}))
        va.sendfpl.PerformClick()
        StringAssert.Contains("VA_cs=ZENVATRO0123&VID=654321&fr=V&ac=C172&tas=N0110&fl=A030&DepIcao=LIRF&ArrIcao=LIRU&AltIcao=LIRA&LandIcao=LIRU", Stands.Stored("instrkpirep.txt"))
        Assert.That(Texts, Has.Member("VA pirep sent" & vbNewLine))
        va.Show()
        va.dep.Text = ""
        va.sendfpl.PerformClick()
        Assert.That(Texts.Last(), [Is].EqualTo("Inserisci i dati mancanti"))
    End Sub

    <Test>
    Public Sub I8_DebugWindowShowsValuesAndStopsTheLog()
        LogIn("I-ZEN1", "1")
        Tracker.Funzione.ResetLog()
        TakeOff()
        ' The click opens frmDebug. After a tick it shows ground speed 99, because Speed(100) is
        ' stored as the integer 3371463, which reads back just under 100 knots.
        Raise(Tracker, "PictureBox1_Click")
        Dim debug As frmDebug = IxteZo.My.MyProject.Forms.frmDebug
        Assert.That(debug.Visible)
        Tick()
        Assert.That(debug.lblGroundSpeed.Text, [Is].EqualTo("Ground Speed: 99"))
        Assert.That(debug.btnStopLog.Visible, [Is].False)
        ' The stop button stays hidden in the air and appears once the aircraft stands still on
        ' the ground at LIRU. Clicking it stops the log, and closing the window brings back the
        ' connect button.
        Tick(11)
        Position(LIRU_LAT, LIRU_LON)
        Poke(Of Short)(&H366, 1)
        Poke(Of Short)(&H842, 40)
        Speed(0)
        Tick()
        Assert.That(debug.btnStopLog.Visible)
        debug.btnStopLog.PerformClick()
        StringAssert.StartsWith("On Ground: True - Ground Speed: 0 - Mixture 1: 16384", debug.strDebug)
        Assert.That(Tracker.logStopped)
        debug.btnClose.PerformClick()
        Assert.That(Tracker.btnConnect.Visible)
        debug.Hide()
    End Sub

    <Test>
    Public Sub I9_TourStartsTourGestFromTheWorkingFolder()
        ' btnTour starts TourGest.exe from the working folder, so the folder is set to the test
        ' binaries for the click and restored in Finally.
        Tracker.Show()
        Dim folder As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Stands.Bin
        Try
            Tracker.btnTour.PerformClick()
        Finally
            Environment.CurrentDirectory = folder
        End Try
        Dim started As Process = Nothing
        ' The new process is found by its command line, polled up to 50 times at 100 ms, and
        ' killed so it does not outlive the run.
        For i As Integer = 1 To 50
            started = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("TourGest.exe"))
            If started IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.That(started, [Is].Not.Null)
        started.Kill()
    End Sub

    Private Shared Function LostTicks() As Integer
        ' The private counter is read by reflection, and the boxed value is converted to Integer
        ' on return.
        Return GetType(Traker).GetField("FSUIPCLostConnection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Tracker)
    End Function

    Private Shared Function CommandLine(p As Process) As String
        Try
            ' This reads the Linux /proc entry. A process that has exited or cannot be read gives
            ' "", so the search passes over it.
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
