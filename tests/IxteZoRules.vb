' The rules, branches and error paths that IxteZo's flight log rests on.
Imports IxteZo

<TestFixture, Order(2)>
Public Class IxteZoRules

    ''' <summary>
    ''' The Traker default instance's Funzione object; every test reads it through here, so each
    ''' test sees the state that the earlier ticks left.
    ''' </summary>
    Private Shared ReadOnly Property Log As Funzioni
        Get
            Return Tracker.Funzione
        End Get
    End Property

    ''' <summary>
    ''' Runs before each test. It logs I-ZEN1 in, drops earlier message texts, answers dialogs with
    ''' OK, resets the log and stops the form timer, so that only explicit Tick calls move the log
    ''' on.
    ''' </summary>
    <SetUp>
    Public Sub Fresh()
        LogIn("I-ZEN1", "1")
        Texts.Clear()
        Dialogs.Answer = DialogResult.OK
        Log.ResetLog()
        Tracker.Timer.Enabled = False
    End Sub

    <Test>
    Public Sub StartConditions_PoweredOnTheRollOrClimbing_GliderMovingOrHigh_NeverPaused()
        ' Parked means no speed, nothing at &H31E4 and no climb, so the start conditions fail.
        ' Each change below is followed by GetData because CheckStartConditions judges the last
        ' data read, not the memory itself.
        Park(LIRF_LAT, LIRF_LON)
        Log.GetData()
        Assert.That(Log.CheckStartConditions(), [Is].False)
        Speed(20)
        Log.GetData()
        Assert.That(Log.CheckStartConditions())
        ' With speed 20, putting 20 in the upper 16 bits of &H31E4 turns the result false again.
        ' After that, a climb value at &H842 with speed 0 is enough to start on its own.
        Poke(Of Integer)(&H31E4, 20 * 65536)
        Log.GetData()
        Assert.That(Log.CheckStartConditions(), [Is].False)
        Speed(0)
        Poke(Of Short)(&H842, -150)
        Log.GetData()
        Assert.That(Log.CheckStartConditions())
        ' While &H264 holds 1, a state that would otherwise start is refused.
        Poke(Of Short)(&H264, 1)
        Log.GetData()
        Assert.That(Log.CheckStartConditions(), [Is].False)
        Poke(Of Short)(&H264, 0)
        Poke(Of Short)(&H842, 0)
        ' With 2 at &H609, the value 20 at &H31E4 no longer blocks a start, but 60 in its upper
        ' half is needed before the result turns true. The byte is cleared at the end.
        Poke(Of Byte)(&H609, 2)
        Log.GetData()
        Assert.That(Log.CheckStartConditions(), [Is].False)
        Poke(Of Integer)(&H31E4, 60 * 65536)
        Log.GetData()
        Assert.That(Log.CheckStartConditions())
        Poke(Of Byte)(&H609, 0)
    End Sub

    <Test>
    Public Sub PauseSimRateSlewAndMenu_AbortOnlyPastTheirLimits()
        ' The first 119 reads stay false and the 120th turns true, so the flag at &H264 is
        ' tolerated for 119 data reads. Clearing it makes the check false at once.
        TakeOff()
        Poke(Of Short)(&H264, 1)
        For i As Integer = 1 To 119
            Log.GetData()
            Assert.That(Log.CheckCheatConditions(), [Is].False)
        Next
        Log.GetData()
        Assert.That(Log.CheckCheatConditions())
        Poke(Of Short)(&H264, 0)
        Log.GetData()
        Assert.That(Log.CheckCheatConditions(), [Is].False)
        Poke(Of Short)(&HC1A, 512)
        Log.GetData()
        Assert.That(Log.CheckCheatConditions())
        Poke(Of Short)(&HC1A, 256)
        Poke(Of Short)(&H5DC, 1)
        Log.GetData()
        Assert.That(Log.CheckCheatConditions())
        Poke(Of Short)(&H5DC, 0)
        ' The flag at &H3365 follows the same 120-read count through CheckInMenu. Split yields two
        ' parts, so the warning appears exactly once, and clearing the flag appends the closing
        ' text at the end.
        Poke(Of Byte)(&H3365, 1)
        For i As Integer = 1 To 119
            Log.GetData()
            Assert.That(Log.CheckInMenu(), [Is].False)
        Next
        Log.GetData()
        Assert.That(Log.CheckInMenu())
        Assert.That(Split(Messages(), "Menu detected! You have 2 minutes from now to close it!").Length, [Is].EqualTo(2))
        Poke(Of Byte)(&H3365, 0)
        Log.GetData()
        Assert.That(Log.CheckInMenu(), [Is].False)
        StringAssert.EndsWith("Menu closed! You may continue flying normally!" & vbNewLine, Messages())
    End Sub

    <Test>
    Public Sub AirportJump_AbortsAt80NmIn30Ticks()
        TakeOff()
        ' TickCount 29 makes the next tick the thirtieth, the one that measures from the
        ' previously recorded position. 1.1 degrees of latitude is about 66 NM, under the 80 NM
        ' limit, so the log runs on.
        Log.TickCount = 29
        Position(LIRF_LAT + 1.1, LIRF_LON)
        Tick()
        Assert.That(Tracker.logStarted)
        Log.TickCount = 29
        ' The next thirtieth tick adds 1.34 degrees, about 80.4 NM from the last recorded
        ' position. That passes 80 NM and aborts the log.
        Position(LIRF_LAT + 1.1 + 1.34, LIRF_LON)
        Tick()
        StringAssert.Contains("-Log aborted :Airport jump detected!", Messages())
        Assert.That(Tracker.logStarted, [Is].False)
    End Sub

    <Test>
    Public Sub IvaoFlight_AbortsOnAircraftChangeAndOnIvapLossOver600Ticks()
        TakeOff()
        ' A 1 at &H7B81 makes the next tick lock the flight type to the IVAO entry, and a later
        ' change of the aircraft title aborts. ResetLog and a second TakeOff then start over for
        ' the loss case.
        Poke(Of Short)(&H7B81, 1)
        Tick()
        Assert.That(Tracker.cbFlightType.Text, [Is].EqualTo("Virtual Airline (IVAO)"))
        Assert.That(Tracker.cbFlightType.Enabled, [Is].False)
        Poke(Of String)(&H3D00, "Boeing 737")
        Tick()
        StringAssert.Contains("-Log aborted : Aircraft change detected!", Messages())
        Log.ResetLog()
        TakeOff()
        Poke(Of Short)(&H7B81, 1)
        Tick()
        ' Clearing &H7B81 starts the loss count and prints the warning. With the count at 599, one
        ' more tick leaves the log running and the tick after that aborts.
        Poke(Of Short)(&H7B81, 0)
        Tick()
        StringAssert.Contains("-Ivap Connection lost! You have 10 minutes from now to reconnect!", Messages())
        Log.ivapTimeout = 599
        Tick()
        Assert.That(Tracker.logStarted)
        Tick()
        StringAssert.Contains("-Log aborted : Ivap connection lost for more than 10 minutes!", Messages())
    End Sub

    <Test>
    Public Sub NotMoving_StopsOnTheGroundAfter600TicksInOnePlace_NotAfterMovingOn()
        TakeOff()
        ' Tick(11) and the ground values mirror Land. StopCount 599 alone does not stop the log,
        ' because the thirty-tick position comparison has not yet taken this spot as its last
        ' position.
        Tick(11)
        Position(LIRU_LAT, LIRU_LON)
        Poke(Of Short)(&H366, 1)
        Poke(Of Short)(&H842, 40)
        Speed(0)
        Log.StopCount = 599
        Tick()
        Assert.That(Tracker.logStopped, [Is].False)
        ' The 30th tick takes this position as the last one; the aircraft stays there.
        Log.TickCount = 29
        Tick()
        ' Once the thirtieth tick has recorded this position, the same StopCount 599 plus one tick
        ' stops the log.
        Log.StopCount = 599
        Tick()
        StringAssert.Contains("-Log stopped!", Messages())
    End Sub

    <Test>
    Public Sub Distances_AreGreatCircleNauticalMiles()
        ' LIRF to LIRU comes to about 14.76 NM by IxteZo's getDistance and by TourGest's
        ' CalcolaDistanza. The two results differ by about 0.007 NM, so each has its own expected
        ' value.
        Assert.That(Log.getDistance(LIRF_LAT, LIRF_LON, LIRU_LAT, LIRU_LON), [Is].EqualTo(14.756).Within(0.01))
        Assert.That(TourGest.Funzioni.CalcolaDistanza(LIRF_LAT, LIRF_LON, LIRU_LAT, LIRU_LON), [Is].EqualTo(14.763).Within(0.01))
    End Sub

    <Test>
    Public Sub FuelWeight_SumsEveryTankInKilograms()
        Park(LIRF_LAT, LIRF_LON)
        ' Park's tank values give 141.52. The two pairs poked here add about 21.77 and are cleared
        ' afterwards, so later tests start from Park's total.
        Assert.That(Log.GetFuelWeight(), [Is].EqualTo(141.52).Within(0.01))
        Poke(Of Integer)(&HB74, 4194304)
        Poke(Of Integer)(&HB78, 10)
        Poke(Of Integer)(&H1254, 8388608)
        Poke(Of Integer)(&H1258, 3)
        Assert.That(Log.GetFuelWeight(), [Is].EqualTo(163.29).Within(0.01))
        For Each address As Integer In {&HB74, &HB78, &H1254, &H1258}
            Poke(Of Integer)(address, 0)
        Next
    End Sub

    <Test>
    Public Sub Failures_TokensSetTheirOffsets_NothingSetsNone()
        Park(LIRF_LAT, LIRF_LON)
        ' Both failure bytes start at 0, so only CheckAndSetFailures can set them. I-ZEN3 leaves
        ' &H890 at the 16384 Park wrote. I-ZEN2 clears it, sets &H32F8 to 36, &HB6B to 2 and
        ' &H3BD6+17 to 1, and leaves &H3BD6 at 0.
        Poke(Of Byte)(&H3BD6, 0)
        Poke(Of Byte)(&H3BD6 + 17, 0)
        Tracker.lblCallsign.Text = "I-ZEN3"
        Log.CheckAndSetFailures()
        Assert.That(Peek(Of Short)(&H890), [Is].EqualTo(16384))
        Tracker.lblCallsign.Text = "I-ZEN2"
        Log.CheckAndSetFailures()
        Assert.That(Peek(Of Short)(&H890), [Is].EqualTo(0))
        Assert.That(Peek(Of Byte)(&H32F8), [Is].EqualTo(4 Or 32))
        Assert.That(Peek(Of Byte)(&HB6B), [Is].EqualTo(2))
        Assert.That(Peek(Of Byte)(&H3BD6 + 17), [Is].EqualTo(1))
        Assert.That(Peek(Of Byte)(&H3BD6), [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub SeasonDateTime_WritesEachFieldThatIsNotAllNines()
        Dim file As String = Path.Combine(Stands.Data, "seasondatetime.txt")
        Dim original As String = IO.File.ReadAllText(file)
        Poke(Of Short)(&H248, 1)
        Poke(Of Short)(&H240, 2020)
        Poke(Of Short)(&H23E, 10)
        Poke(Of Byte)(&H23B, 5)
        Poke(Of Byte)(&H239, 6)
        Try
            ' After the first character the text holds season (1 digit), year (4), day (3), hour
            ' (2) and minute (2). A field of all nines leaves its offset as poked, so 1, 2020, 10,
            ' 5 and 6 survive.
            IO.File.WriteAllText(file, "X999999999999")
            Log.SetSeasonDateTime()
            Assert.That({Peek(Of Short)(&H248), Peek(Of Short)(&H240), Peek(Of Short)(&H23E), Peek(Of Byte)(&H23B), Peek(Of Byte)(&H239)}, [Is].EqualTo({1, 2020, 10, 5, 6}))
            ' "X320250320715" splits into 3, 2025, 032, 07 and 15, and every field is written.
            IO.File.WriteAllText(file, "X320250320715")
            Log.SetSeasonDateTime()
            Assert.That({Peek(Of Short)(&H248), Peek(Of Short)(&H240), Peek(Of Short)(&H23E), Peek(Of Byte)(&H23B), Peek(Of Byte)(&H239)}, [Is].EqualTo({3, 2025, 32, 7, 15}))
            ' Local hours less the zone offset (0x0246, minutes) wrap round midnight.
            Poke(Of Short)(&H246, 480)
            ' With 480 minutes, the hour 7 becomes 7 minus 8, which is -1 and wraps to 23.
            Log.SetSeasonDateTime()
            Assert.That(Peek(Of Byte)(&H23B), [Is].EqualTo(23))
        Finally
            IO.File.WriteAllText(file, original)
            Poke(Of Short)(&H246, 0)
        End Try
    End Sub

    <Test>
    Public Sub SendRefusedByTheServer_SaysSo()
        TakeOff()
        Land()
        Tracker.LblDeparture.Text = ""
        Raise(Tracker, "btnSendPirep_Click")
        Assert.That(Texts, Has.Member("Error sendind pirep! Check you internet connection or contact the staff!"))
    End Sub

    <Test>
    Public Sub VaPirep_PadsShortNumbers_SaysWhenNoFpl_CountsFlightTimeAcrossMidnight_RefusesTimesThatAreNotNumbers()
        ' The VA pirep form takes the callsign label's value. For I-ZEN2 the VA callsign therefore
        ' ends in 045 and the IVAO ID is 654322, and with no flight plan found the route holds the
        ' notice text.
        Tracker.lblCallsign.Text = "I-ZEN2"
        Raise(Tracker, "btnOpenVApirep_Click")
        Dim va As Pirep_VA = IxteZo.My.MyProject.Forms.Pirep_VA
        Assert.That({va.va_cs.Text, va.vid_ivao.Text}, [Is].EqualTo({"ZENVATRO045", "654322"}))
        Assert.That(va.route.Text, [Is].EqualTo("Fpl not detected ! Check IVAO FPL or conecction"))
        va.dep.Text = "LIRF"
        va.arr.Text = "LIRU"
        va.route.Text = "DCT"
        ' Each set is departure hour, departure minute, landing hour and landing minute. 23:50 to
        ' 00:20 gives 30 minutes across midnight, 00:10 to 00:40 gives 30, and 10:00 to 11:45
        ' gives 105. These are read back from the fldu parameter of the last three stored lines.
        For Each times As String() In {({"23", "50", "00", "20"}), ({"00", "10", "00", "40"}), ({"10", "00", "11", "45"})}
            va.hdeptime.Text = times(0)
            va.mdeptime.Text = times(1)
            va.hlandtime.Text = times(2)
            va.mlandtime.Text = times(3)
            va.Show()
            va.sendfpl.PerformClick()
        Next
        Dim sent As String() = Stands.Stored("instrkpirep.txt").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.That(sent.Skip(sent.Length - 3).Select(Function(l) Split(Split(l, "&fldu=")(1), "&")(0)), [Is].EqualTo({"30", "30", "105"}))
        ' "1O" holds a letter, so it is not a number: the form refuses to send and shows its
        ' missing-data text.
        va.hdeptime.Text = "1O"
        va.Show()
        va.sendfpl.PerformClick()
        Assert.That(Texts.Last(), [Is].EqualTo("Inserisci i dati mancanti"))
        ' A callsign the tracker doesn't know: the reply holds no "&".
        Tracker.lblCallsign.Text = "I-ZEN9"
        Raise(Tracker, "btnOpenVApirep_Click")
        ' For the unknown callsign, ZENVATRO0 is left with nothing after it and the ID is empty.
        Assert.That({va.va_cs.Text, va.vid_ivao.Text}, [Is].EqualTo({"ZENVATRO0", ""}))
        va.Hide()
    End Sub
End Class

''' <summary>
''' Runs after the other ordered fixtures, because a Yes answer closes Traker and ends the program.
''' </summary>
<TestFixture, Order(4)>
Public Class IxteZoClose
    <Test>
    Public Sub I10_CloseAsksAndYesEndsTheProgram()
        ' Watching answers the boxes. No keeps the form open and Yes lets it close, and Pump gives
        ' the close 200 ms of message processing before the check that no Traker remains open.
        Watching()
        Texts.Clear()
        Tracker.Show()
        Dialogs.Answer = DialogResult.No
        Tracker.btnCloseClick.PerformClick()
        Assert.That(Texts, [Is].EqualTo({"Confirm Exit?"}))
        Assert.That(Tracker.Visible)
        Dialogs.Answer = DialogResult.Yes
        Tracker.btnCloseClick.PerformClick()
        Pump(200)
        Assert.That(Application.OpenForms.OfType(Of Traker)().Any(), [Is].False)
    End Sub
End Class
