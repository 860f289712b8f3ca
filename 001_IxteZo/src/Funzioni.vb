Imports System.IO
Public Class Funzioni
    ''' <summary>
    ''' One byte per failure item; the fields run in the same order as the indices
    ''' CheckAndSetFailures writes into Fsuipc_PANEL_FAILURES (ADF 0, Altimeter 2, Attitude 3 … VSI
    ''' 17), so field position N matches array index N.
    ''' </summary>
    Structure FS2004_FAILURES
        Dim ADF As Byte
        Dim ASI As Byte
        Dim Altimeter As Byte
        Dim Attitude As Byte
        Dim COMM1 As Byte
        Dim COMM2 As Byte
        Dim Compass As Byte
        Dim Unknown As Byte
        Dim Engines As Byte
        Dim Fuel As Byte
        Dim Heading As Byte
        Dim NAV1 As Byte
        Dim NAV2 As Byte
        Dim Pitot As Byte
        Dim Transponder As Byte
        Dim TurnCoord As Byte
        Dim Vacuum As Byte
        Dim VSI As Byte
    End Structure

    ' Variables declaration
    Public OnGround As Boolean
    ''' <summary>
    ''' OnGround as it was on the previous GetData call; GetData copies it before reading the new
    ''' value, so comparing the two detects touchdown (False to True) and liftoff (True to False).
    ''' </summary>
    Public OnGroundPrec As Boolean
    ''' <summary>
    ''' Set once a landing rate has been logged so one touchdown is reported only once; GetData
    ''' clears it only after two consecutive airborne samples.
    ''' </summary>
    Public tdrate As Boolean
    ''' <summary>
    ''' Set on the first ground-to-air transition GetData sees; while True, later liftoffs do not
    ''' overwrite the recorded takeoff time.
    ''' </summary>
    Public airborntime As Boolean
    ''' <summary>
    ''' Fuel flow per engine; GetData zeroes all four each call and refills only as many as
    ''' enginenumber, so unused engines always read 0.
    ''' </summary>
    Private fuelflow1 As Double
    Private fuelflow2 As Double
    Private fuelflow3 As Double
    Private fuelflow4 As Double
    Private TotalFuel As Double
    ''' <summary>
    ''' Fuel snapshots in kilograms from GetFuelWeight, taken by StartLog and StopLog; their
    ''' difference is the fuel reported.
    ''' </summary>
    Private StartFuel As Double
    Private StopFuel As Double
    Private Tailwind As Double
    Private Crosswind As Double
    ''' <summary>
    ''' Current position in degrees and altitude in feet, refreshed by each GetData call.
    ''' </summary>
    Private currLat As Double
    Private currLon As Double
    Private currAlt As Double
    ''' <summary>
    ''' Reference point for distance, jump and not-moving checks; StartLog sets it and GetData moves
    ''' it to the current position every 30 calls.
    ''' </summary>
    Private startLat As Double
    Private startLon As Double
    ''' <summary>
    ''' Nautical miles summed from the 30-call legs in GetData; StartLog sets it back to 0.
    ''' </summary>
    Public Distance As Double
    ''' <summary>
    ''' Mixture per engine as read by GetData, or 0 when the engine is absent or CheckAndSetFailures
    ''' forced it.
    ''' </summary>
    Private mixture1 As Short
    Private mixture2 As Short
    Private mixture3 As Short
    Private mixture4 As Short
    ''' <summary>
    ''' Calls since the last 30-call block in GetData; it is set back to 0 when it reaches 30.
    ''' </summary>
    Public TickCount As Integer
    ''' <summary>
    ''' Consecutive calls with no position change, capped at 600 by CheckIsNotMovingConditions.
    ''' </summary>
    Public StopCount As Integer
    ''' <summary>
    ''' Consecutive calls with the menu open during an active log, capped at 120 by CheckInMenu.
    ''' </summary>
    Public StopCountFlying As Integer
    Public wspeed As Integer
    Public magvar As Integer
    Public ias As Integer
    Public GroundAltitude As Integer
    Public groundSpeed As Integer
    Public verticalSpeed As Integer
    Public RadarAltitude As Integer
    ''' <summary>
    ''' Consecutive calls with the Ivap online flag not equal to 1; above 600 CheckIvapConnection
    ''' reports failure.
    ''' </summary>
    Public ivapTimeout As Integer
    Public currHeading As Integer
    Public Alfa As Integer
    ''' <summary>
    ''' Consecutive paused calls; CheckCheatConditions resets it to 0 as soon as Pause is False.
    ''' </summary>
    Public PauseCount As Integer
    Public FailureCount As Integer
    Public DateTimeCount As Integer
    Public TdRateCount As Integer
    Public wdir As Double
    Public curMyHeading As Double
    ''' <summary>
    ''' After GetData's shift right by 8 bits, 1 is the only value CheckCheatConditions accepts; a
    ''' raw 256 becomes 1, a raw 512 becomes 2.
    ''' </summary>
    Private simRate As Short
    ''' <summary>
    ''' The value 2 selects the glider branch in CheckStartConditions and the glider flight type in
    ''' StartLog.
    ''' </summary>
    Private EngineType As Byte
    ''' <summary>
    ''' Any nonzero value is treated as the menu being open by CheckInMenu and by the menu counter
    ''' in GetData.
    ''' </summary>
    Private FS2004Menu As Byte
    ''' <summary>
    ''' CheckIvapConnection treats only 1 as online, while GetData treats any nonzero value as
    ''' online.
    ''' </summary>
    Private IvapOnline As UInt32
    ''' <summary>
    ''' Only values 1 to 4 load fuel flow and mixture in GetData; any other count leaves all four at
    ''' 0.
    ''' </summary>
    Private enginenumber As UInt16
    ''' <summary>
    ''' Aircraft title up to the first NUL character, rebuilt by every GetData call.
    ''' </summary>
    Private AircraftName As String
    ''' <summary>
    ''' Title captured on the first online sample after StartLog clears it; CheckAircraftChange
    ''' compares against it.
    ''' </summary>
    Private IvaoAircraftName As String
    Private nearestAP As String
    Public IvaoFlight As Boolean
    Public hasCrashed As Boolean
    Public Slew As Boolean
    Public Pause As Boolean
    Private logStartDate As Date
    Private logStopDate As Date
    Private vspeedprec As Short
    ''' <summary>
    ''' Last nonzero touchdown rate in feet per minute; a zero raw reading leaves the previous value
    ''' in place.
    ''' </summary>
    Private tdspeed As Short = 0

    ' Check if a process is running
    Public Function processExists(exeFileName As String) As Boolean
        ' Compares case-insensitively against ProcessName, which has no extension, after cutting
        ' the last four characters of the argument: "FS9.EXE" becomes "FS9". Names shorter than
        ' four characters make Substring throw.
        Dim procs() As Process = Process.GetProcesses()
        Dim i As Integer
        exeFileName = exeFileName.ToUpper()
        exeFileName = exeFileName.Substring(0, exeFileName.Length - 4)
        For i = 0 To procs.Length - 1
            If procs(i).ProcessName.ToUpper() = exeFileName Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub CheckVersion()
    End Sub

    'Get Fuel Weight from FSUIPC
    Function GetFuelWeight() As Double
        ' Reads every tank's level and capacity plus the fuel unit weight in one FSUIPC exchange,
        ' then returns the total fuel mass in kilograms.
        Dim fs As New FSUIPC
        Dim fuelweight As Short = 0
        Dim kgperlb As Double
        Dim ctkvl As Integer
        Dim ctkcap As Integer
        Dim llmtklv As Integer
        Dim llmtkcap As Integer
        Dim llaxtklv As Integer
        Dim llaxtkcap As Integer
        Dim lltiptklv As Integer
        Dim lltiptkcap As Integer
        Dim rlmtklv As Integer
        Dim rlmtkcap As Integer
        Dim rlaxtklv As Integer
        Dim rlaxtkcap As Integer
        Dim rltiptklv As Integer
        Dim rltiptkcap As Integer
        Dim c2tklv As Integer
        Dim c2tkcap As Integer
        Dim c3tklv As Integer
        Dim c3tkcap As Integer
        Dim ex1tklv As Integer
        Dim ex1tkcap As Integer
        Dim ex2tklv As Integer
        Dim ex2tkcap As Integer
        Dim tankfuel As Double = 0

        fuelweight = 0
        fs.Open()
        ' Process performs the pending exchange with the simulator; the .Value reads below only
        ' reflect data once it has run after Open.
        fs.Process()
        fuelweight = Traker.Fsuipc_FUEL_WEIGHT.Value
        ctkvl = Traker.FSUIPC_CENTER_TANK_LVL.Value
        ctkcap = Traker.FSUIPC_CENTER_TANK_CAP.Value
        llmtklv = Traker.Fsuipc_LEFT_MAIN_TANK_LVL.Value
        llmtkcap = Traker.Fsuipc_LEFT_MAIN_TANK_CAP.Value
        llaxtklv = Traker.Fsuipc_LEFT_AUX_TANK_LVL.Value
        llaxtkcap = Traker.Fsuipc_LEFT_AUX_TANK_CAP.Value
        lltiptklv = Traker.Fsuipc_LEFT_TIP_TANK_LVL.Value
        lltiptkcap = Traker.Fsuipc_LEFT_TIP_TANK_CAP.Value
        rlmtklv = Traker.Fsuipc_RIGHT_MAIN_TANK_LVL.Value
        rlmtkcap = Traker.Fsuipc_RIGHT_MAIN_TANK_CAP.Value
        rlaxtklv = Traker.Fsuipc_RIGHT_AUX_TANK_LVL.Value
        rlaxtkcap = Traker.Fsuipc_RIGHT_AUX_TANK_CAP.Value
        rltiptklv = Traker.Fsuipc_RIGHT_TIP_TANK_LVL.Value
        rltiptkcap = Traker.Fsuipc_RIGHT_TIP_TANK_CAP.Value
        c2tklv = Traker.Fsuipc_CENTER_2_TANK_LVL.Value
        c2tkcap = Traker.Fsuipc_CENTER_2_TANK_CAP.Value
        c3tklv = Traker.Fsuipc_CENTER_3_TANK_LVL.Value
        c3tkcap = Traker.Fsuipc_CENTER_3_TANK_CAP.Value
        ex1tklv = Traker.Fsuipc_EXTERNAL_1_TANK_LVL.Value
        ex1tkcap = Traker.Fsuipc_EXTERNAL_1_TANK_CAP.Value
        ex2tklv = Traker.Fsuipc_EXTERNAL_2_TANK_LVL.Value
        ex2tkcap = Traker.Fsuipc_EXTERNAL_2_TANK_CAP.Value

        fs.Close()
        ' The raw unit weight is scaled by 256: a raw 1715 gives about 6.70 per unit of capacity.
        kgperlb = fuelweight / 256
        ' A level of 8388608 stands for a full tank, so each term is capacity times fill fraction;
        ' capacity 100 at level 4194304 adds 50.
        tankfuel += lltiptkcap * (lltiptklv / 8388608) 'LEFT TIP
        tankfuel += llaxtkcap * (llaxtklv / 8388608) 'LEFT AUX
        tankfuel += llmtkcap * (llmtklv / 8388608) 'LEFT MAIN
        tankfuel += ctkcap * (ctkvl / 8388608) 'CENTER
        tankfuel += rlmtkcap * (rlmtklv / 8388608) 'RIGHT MAIN
        tankfuel += rlaxtkcap * (rlaxtklv / 8388608) 'RIGHT AUX
        tankfuel += rltiptkcap * (rltiptklv / 8388608) 'RIGHT TIP
        tankfuel += c2tkcap * (c2tklv / 8388608) 'CENTER 2
        tankfuel += c3tkcap * (c3tklv / 8388608) 'CENTER 3
        tankfuel += ex1tkcap * (ex1tklv / 8388608) 'EXTERNAL 1
        tankfuel += ex2tkcap * (ex2tklv / 8388608) 'EXTERNAL 2

        ' Converts pounds to kilograms with the exact factor: 50 units at 6.70 is 335 lb, about
        ' 151.95 kg.
        GetFuelWeight = ((tankfuel * kgperlb)) * 0.45359237

    End Function

    Sub GetEventsType()
        ' Fills cbFlightType from the server's list; when the download fails, the message is shown
        ' and End terminates the whole application.
        Dim events_raw As String
        Dim eventName As String
        Dim i As Integer
        Dim myWebClient As New System.Net.WebClient()
        ' get tipi eventi
        Try
            events_raw = myWebClient.DownloadString("http://www.flightlog.example/ovtlog/getTipiEventi.php")
        Catch exc As Exception
            MsgBox("Error fetching Event List! Check you internet connection or contact the staff!")
            End
        End Try

        ' The list is parsed only if the reply ends with "$", the terminator of every name;
        ' otherwise the combo box keeps its old items.
        If events_raw(Len(events_raw) - 1) = "$" Then
            Traker.cbFlightType.Items.Clear()
            ' The blank first item lets the user leave the flight type unselected.
            Traker.cbFlightType.Items.Add("")
            ' Each "$" flushes the accumulated name and then starts the next one with that "$",
            ' which Replace strips: "A$B$" adds "A" and then "B".
            For i = 0 To Len(events_raw) - 1
                If events_raw(i) = "$" And i < Len(events_raw) Then
                    Traker.cbFlightType.Items.Add(Replace(eventName, "$", ""))
                    eventName = ""
                End If
                eventName = eventName & events_raw(i)
            Next
        End If
    End Sub

    'Converti gradi in radianti
    Public Function Deg2Rad(ByVal ADeg As Double) As Double
        ' Multiplies by pi over 180: 180 degrees gives about 3.14159 radians.
        Deg2Rad = ADeg * 3.1415927410125732 / 180
    End Function

    ' Reset Log
    Public Sub ResetLog()

        ' Clears both log flags and labels and re-enables the timer so start detection can run
        ' again; logAborted is left untouched, so AbortLog's flag survives the reset.
        Traker.logStarted = False
        Traker.logStopped = False
        Traker.LblDeparture.Text = "----"
        Traker.LblArrival.Text = "----"
        Traker.LblTime.Text = "00:00:00"
        Traker.LblDistance.Text = "0 nm"
        ivapTimeout = 0
        IvaoFlight = False
        Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Log Reset!" & vbNewLine)
        Traker.Timer.Enabled = True

    End Sub
    ' Abort Log
    Public Sub AbortLog(reason As String)

        ' Marks the log stopped and aborted, then ResetLog clears logStopped again, leaving only
        ' logAborted set.
        My.Computer.Audio.Play(My.Resources.crash, AudioPlayMode.Background)
        Traker.logStopped = True
        Traker.logAborted = True
        Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Log aborted :" & reason & vbNewLine)
        ResetLog()

    End Sub
    ' Get Distance between Coordinates - Used for Airport Jump Detection
    Function getDistance(lat1 As Double, ByVal long1 As Double, ByVal lat2 As Double, ByVal long2 As Double) As Double
        ' Haversine great-circle distance in nautical miles; one degree of latitude along a
        ' meridian gives c ≈ 0.017453 and about 60.0 nm.
        Dim dlon As Double
        Dim dlat As Double
        Dim a As Double
        Dim c As Double
        Dim EarthRadius As Double
        EarthRadius = 3438.461 'nm
        lat1 = Deg2Rad(lat1)
        long1 = Deg2Rad(long1)
        lat2 = Deg2Rad(lat2)
        long2 = Deg2Rad(long2)
        dlon = long2 - long1
        dlat = lat2 - lat1
        a = (Math.Sin(dlat / 2)) ^ 2 + Math.Cos(lat1) * Math.Cos(lat2) * (Math.Sin(dlon / 2)) ^ 2
        ' Math.Min keeps the Asin argument at or below 1 when rounding pushes the square root
        ' slightly past it.
        c = 2 * Math.Asin(Math.Min(1, Math.Sqrt(a)))
        getDistance = EarthRadius * c
    End Function

    ' Get ICAO Code
    Sub GetIcao(argument As String)
        ' Asks the server for the airport at the current position and stores the answer according
        ' to argument: "DEP", "ARR" or "NEAR".
        Dim myWebClient As New System.Net.WebClient()
        Dim http_arg As String
        http_arg = "LAT=" & currLat.ToString & "&LON=" & currLon.ToString & "&ALT=" & GroundAltitude.ToString
        ' Locales that print decimals with a comma would produce "45,12"; every comma in the query
        ' becomes a dot.
        http_arg = Replace(http_arg, ",", ".")

        ' get ICAO

        Try
            http_arg = myWebClient.DownloadString("http://www.flightlog.example/ovtlog/getICAO.php?" & http_arg)
        Catch exc As Exception
            ' The sentinel marks failure: for "NEAR" the old nearestAP is kept silently, while any
            ' other argument shows a message and ends the application.
            http_arg = "!NOTHING!"
            If Not argument = "NEAR" Then
                MsgBox("Error fetching ICAO code! Check you internet connection or contact the staff!")
                End
            End If

        End Try
        If http_arg <> "!NOTHING!" Then
            If argument = "DEP" Then
                Traker.LblDeparture.Text = http_arg
            End If
            If argument = "ARR" Then
                Traker.LblArrival.Text = http_arg
            End If
            If argument = "NEAR" Then
                nearestAP = http_arg
            End If
        End If
    End Sub
    ' Check for Start Conditions
    Function CheckStartConditions() As Boolean
        ' All branches also need no slew, pause or crash and a log that is neither started nor
        ' stopped.
        CheckStartConditions = False
        ' Gliders start when moving above 5 kt or already higher than 50 on the radar altimeter.
        If EngineType = 2 Then ' gliders
            If (groundSpeed > 5 Or RadarAltitude > 50) And Slew = False And Pause = False And hasCrashed = False And Traker.logStarted = False And Traker.logStopped = False Then
                CheckStartConditions = True
            End If
        Else
            ' Other aircraft start on a ground roll above 5 kt while lower than 10 on the radar
            ' altimeter, or when climbing above 5 while slower than 5 kt; exactly 5 kt meets
            ' neither branch.
            If groundSpeed > 5 And RadarAltitude < 10 And Slew = False And Pause = False And hasCrashed = False And Traker.logStarted = False And Traker.logStopped = False Then
                CheckStartConditions = True
            End If
            If groundSpeed < 5 And verticalSpeed > 5 And Slew = False And Pause = False And hasCrashed = False And Traker.logStarted = False And Traker.logStopped = False Then
                CheckStartConditions = True
            End If
        End If
    End Function
    ' Start Log
    Sub StartLog()
        ' The label is blanked first so a blank reply from GetIcao("DEP") can be told apart from a
        ' code; a failed download never returns here because GetIcao ends the application.
        Traker.LblDeparture.Text = ""
        GetIcao("DEP")
        If Not Traker.LblDeparture.Text = "" Then
            IvaoAircraftName = ""
            IvaoFlight = False
            Traker.LblArrival.Text = ""
            ' Resets the reference point, distance, start time and fuel snapshot so every later
            ' measurement is relative to this moment.
            startLat = currLat
            startLon = currLon
            Distance = 0
            logStartDate = Now()
            StartFuel = GetFuelWeight()
            Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Log Started!" & vbNewLine)
            If EngineType = 2 Then
                Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "Sailplane detected!" & vbNewLine)
                ' IndexOf returns -1 when the item is missing, and SelectedIndex -1 just clears
                ' the selection.
                Traker.cbFlightType.SelectedIndex = Traker.cbFlightType.Items.IndexOf("Alianti")
            End If
            ' The midnight date literal is the zero point from which elapsedTime counts.
            Traker.elapsedTime = #12:00:00 AM#
            My.Computer.Audio.Play(My.Resources.Start, AudioPlayMode.Background)
            Traker.logStarted = True
            Traker.logAborted = False
        Else
            ' Without a departure code the flags stay False, so the next start check may try
            ' again.
            My.Computer.Audio.Play(My.Resources.crash, AudioPlayMode.Background)
            Traker.logStarted = False
            Traker.logStopped = False
        End If
    End Sub
    ' Crash Condition
    Function CheckCrashConditions() As Boolean
        CheckCrashConditions = False
        ' True only while a log is running, not yet stopped, and the crash flag is set.
        If Traker.logStarted = True And hasCrashed = True And Not Traker.logStopped = True Then
            CheckCrashConditions = True
        End If
    End Function
    ' Cheat/Pause Condition
    Function CheckCheatConditions() As Boolean
        CheckCheatConditions = False

        ' Counts consecutive calls in pause, so this must run once per tick for the 120 limit to
        ' mean 120 ticks.
        If Pause = False Then
            PauseCount = 0
        Else
            PauseCount = PauseCount + 1
        End If

        ' When XPLrunning is set, the rate is forced to 1 so the rate test below cannot fire.
        If Traker.XPLrunning = True Then
            simRate = 1
        End If
        ' A rate other than 1, 120 consecutive paused calls, or slew all count, but only during an
        ' active log.
        If (simRate <> 1 Or PauseCount >= 120 Or Slew = True) And Traker.logStarted = True And Not Traker.logStopped = True Then
            CheckCheatConditions = True
        End If
    End Function
    ' Set Day/Night/Season
    Sub SetSeasonDateTime()
        ' Downloads a fixed-width date and time string and writes its fields into the simulator;
        ' if the download fails the text stays "!ERROR!" and nothing is written.
        Dim Fsuipc_FSSEASO As UShort
        Dim Fsuipc_FSCYEAR As UShort
        Dim Fsuipc_FSTODAY As UShort
        Dim Fsuipc_FSHHUTC As Byte
        Dim Fsuipc_FSMINUS As Byte
        Dim SeasonDateTime As String = "!ERROR!"
        Dim Fsuipc_HHOFSET As Short
        Dim Fsuipc_OFSLOCT As Short
        Dim SimDateHours As Byte
        Dim SimDateMinutes As Byte
        Dim data As Stream
        Dim strm As StreamReader
        Dim fs As New FSUIPC
        Dim request As System.Net.HttpWebRequest
        Dim response As System.Net.HttpWebResponse
        request = System.Net.WebRequest.Create("http://www.flightlog.example/ovtlog/getSeasonDateTime.php")
        request.UserAgent = "Mozilla/3.0 (compatible;OVTLOG)"
        ' Get Response
        Try
            response = request.GetResponse

            ' Get the response stream.
            data = response.GetResponseStream

            ' Open the stream using a StreamReader for easy access.
            strm = New StreamReader(data)

            ' Read the content. 
            SeasonDateTime = strm.ReadToEnd()

            ' Close the stream. 
            strm.Close()

            ' Close the response. 
            response.Close()
        Catch exc As Exception

        End Try

        If Not SeasonDateTime = "!ERROR!" Then
            fs.Open()
            fs.Process()
            Fsuipc_HHOFSET = Traker.Fsuipc_HHOFSET.Value
            ' The offset is read in minutes and divided by 60 to get whole hours.
            Fsuipc_OFSLOCT = Fsuipc_HHOFSET / 60
            ' Mid is 1-based: character 2 is the season, 3–6 the year, 7–9 the day number, 10–11
            ' hours and 12–13 minutes.
            Fsuipc_FSSEASO = Mid(SeasonDateTime, 2, 1)
            Fsuipc_FSCYEAR = Mid(SeasonDateTime, 3, 4)
            Fsuipc_FSTODAY = Mid(SeasonDateTime, 7, 3)
            SimDateHours = Mid(SeasonDateTime, 10, 2)
            SimDateMinutes = Mid(SeasonDateTime, 12, 2)
            ' Turns the local hour into the UTC hour, with +24 keeping the result non-negative
            ' before Mod: local 1 with offset 2 gives (1 − 2 + 24) Mod 24 = 23.
            Fsuipc_FSHHUTC = (SimDateHours - Fsuipc_OFSLOCT + 24) Mod 24
            Fsuipc_FSMINUS = SimDateMinutes
            ' Check for invalid data
            fs.Close()
            ' The all-nines values 9, 999, 9999 and 99 mean "leave unchanged", so each field is
            ' written in its own exchange only when it holds real data.
            If Not Fsuipc_FSSEASO = 9 Then
                fs.Open()
                Traker.Fsuipc_FSSEASO.Value = Fsuipc_FSSEASO
                fs.Process()
                fs.Close()
            End If
            If Not Fsuipc_FSTODAY = 999 Then
                fs.Open()
                Traker.Fsuipc_FSTODAY.Value = Fsuipc_FSTODAY
                fs.Process()
                fs.Close()
            End If
            If Not Fsuipc_FSCYEAR = 9999 Then
                fs.Open()
                Traker.Fsuipc_FSCYEAR.Value = Fsuipc_FSCYEAR
                fs.Process()
                fs.Close()
            End If
            If Not SimDateHours = 99 Then
                fs.Open()
                Traker.Fsuipc_FSHHUTC.Value = Fsuipc_FSHHUTC
                fs.Process()
                fs.Close()
            End If
            If Not SimDateMinutes = 99 Then
                fs.Open()
                Traker.Fsuipc_FSMINUS.Value = Fsuipc_FSMINUS
                fs.Process()
                fs.Close()
            End If

        End If

    End Sub
    ' Check for Menu and abort if opened for more than 2 minutes
    Function CheckInMenu() As Boolean
        ' Returns True only after 120 consecutive calls with the menu open during an active log;
        ' the counter stays capped at 120 from then on.
        CheckInMenu = False
        If Not FS2004Menu = 0 And Traker.logStarted = True And Traker.logStopped = False Then
            ' The sound plays on every such call; the text message only on the first.
            My.Computer.Audio.Play(My.Resources.Message, AudioPlayMode.Background)
            If StopCountFlying = 0 Then
                Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "Menu detected! You have 2 minutes from now to close it!" & vbNewLine)
            End If
            StopCountFlying = StopCountFlying + 1
            If StopCountFlying >= 120 Then
                StopCountFlying = 120
                CheckInMenu = True
            End If
        Else
            If Traker.logStarted = True And Traker.logStopped = False Then
                ' A positive counter means a menu episode was in progress, so the reopening
                ' message is printed once on close.
                If StopCountFlying > 0 Then
                    Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "Menu closed! You may continue flying normally!" & vbNewLine)
                End If
                ' Closing the menu also clears the separate counter GetData keeps when XPLrunning
                ' is set.
                Traker.xpmenucount = 0
                StopCountFlying = 0
            End If
        End If
    End Function
    Function CheckAircraftChange() As Boolean
        ' True means the current title equals the captured one; while IvaoAircraftName is still
        ' empty, any non-empty title yields False.
        CheckAircraftChange = True
        If Not AircraftName = IvaoAircraftName Then
            CheckAircraftChange = False
        End If
    End Function

    ' Check Connection with Ivao with Ivap
    Function CheckIvapConnection() As Boolean
        ' Returns False only on the 601st and later consecutive calls without the flag equal to 1;
        ' every other call returns True.
        CheckIvapConnection = True

        If Not IvapOnline = 1 Then

            If ivapTimeout = 0 Then
                ' The warning is printed only at the start of an outage, when the counter is still
                ' 0.
                Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") & "-Ivap Connection lost! You have 10 minutes from now to reconnect!" & vbNewLine)
            End If
            ivapTimeout = ivapTimeout + 1
            If ivapTimeout > 600 Then
                CheckIvapConnection = False
            End If
        Else
            IvaoFlight = True
            If ivapTimeout <> 0 Then
                Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") & "-Ivap Reconnection Ok!" & vbNewLine)
            End If
            ivapTimeout = 0
            ' The item is added at most once, and the flight type is then locked to it.
            If Traker.cbFlightType.Items.IndexOf("Virtual Airline (IVAO)") = -1 Then
                Traker.cbFlightType.Items.Add("Virtual Airline (IVAO)")
                Traker.btnOpenVApirep.Visible = True
            End If
            Traker.cbFlightType.SelectedIndex = Traker.cbFlightType.Items.IndexOf("Virtual Airline (IVAO)")
            Traker.cbFlightType.Enabled = False
        End If
    End Function

    ' Check and Set Failures from Online List
    Sub CheckAndSetFailures()
        ' Fetches failure tokens for the callsign and pushes them into the simulator; if the
        ' request fails the sentinel is kept and nothing is written.
        Dim fs As New FSUIPC
        Dim Fuel_Engine_Variables As Byte
        Dim Online_Failures As String = "!NOTHING!"
        Dim request As System.Net.HttpWebRequest
        Dim response As System.Net.HttpWebResponse
        Dim data As Stream
        Dim strm As StreamReader
        ' Get Response
        request = System.Net.WebRequest.Create("http://www.flightlog.example/ovtlog/failures.php?ICAO=" & System.Net.WebUtility.UrlEncode(Traker.lblCallsign.Text))
        request.UserAgent = "Mozilla/3.0 (compatible;OVTLOG)"
        ' Get the response
        Try
            response = request.GetResponse

            ' Get the response stream.
            data = response.GetResponseStream

            ' Open the stream using a StreamReader for easy access.
            strm = New StreamReader(data)

            ' Read the content. 
            Online_Failures = strm.ReadToEnd()

            ' Close the stream. 
            strm.Close()

            ' Close the response. 
            response.Close()
        Catch exc As Exception

        End Try
        If Online_Failures = "!NOTHING!" Then ' nothing
            Exit Sub
        End If
        ' InStr returns the 1-based position of the token or 0, so any match counts as True; each
        ' token must appear with both "$" delimiters.
        If InStr(Online_Failures, "$MIXTURE1_FAIL$") Then
            mixture1 = 0
            fs.Open()
            Traker.Fsuipc_MIXTURE1.Value = mixture1
            fs.Process()
            fs.Close()
        End If
        If InStr(Online_Failures, "$MIXTURE2_FAIL$") Then
            mixture2 = 0
            fs.Open()
            Traker.Fsuipc_MIXTURE2.Value = mixture2
            fs.Process()
            fs.Close()
        End If
        If InStr(Online_Failures, "$MIXTURE3_FAIL$") Then
            mixture3 = 0
            fs.Open()
            Traker.Fsuipc_MIXTURE3.Value = mixture3
            fs.Process()
            fs.Close()
        End If
        If InStr(Online_Failures, "$MIXTURE4_FAIL$") Then
            mixture4 = 0
            fs.Open()
            Traker.Fsuipc_MIXTURE4.Value = mixture4
            fs.Process()
            fs.Close()
        End If

        ' All panel failures are set in one exchange; entries are only ever set to 1 here, and
        ' indices 1, 7 and 9 are never touched.
        fs.Open()
        If InStr(Online_Failures, "$ADF_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(0) = 1
        End If
        If InStr(Online_Failures, "$ALTIMETER_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(2) = 1
        End If
        If InStr(Online_Failures, "$ATTITUDE_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(3) = 1
        End If
        If InStr(Online_Failures, "$COMM1_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(4) = 1
        End If
        If InStr(Online_Failures, "$COMM2_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(5) = 1
        End If
        If InStr(Online_Failures, "$COMPASS_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(6) = 1
        End If
        If InStr(Online_Failures, "$ENGS_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(8) = 1
        End If
        If InStr(Online_Failures, "$HEADING_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(10) = 1
        End If
        If InStr(Online_Failures, "$NAV1_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(11) = 1
        End If
        If InStr(Online_Failures, "$NAV2_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(12) = 1
        End If
        If InStr(Online_Failures, "$PITOT_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(13) = 1
        End If
        If InStr(Online_Failures, "$TRANSPONDER_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(14) = 1
        End If
        If InStr(Online_Failures, "$TURNCOORD_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(15) = 1
        End If
        If InStr(Online_Failures, "$VACUUM_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(16) = 1
        End If
        If InStr(Online_Failures, "$VSI_FAIL$") Then
            Traker.Fsuipc_PANEL_FAILURES.Value(17) = 1
        End If
        fs.Process()
        fs.Close()

        ' Bit mask: flaps 1, spoilers 2, gear 4, reversers 16, 32, 64, 128;
        ' "$FLAP_FAIL$$GEAR_FAIL$" gives 1 Or 4 = 5.
        Fuel_Engine_Variables = 0

        If InStr(Online_Failures, "$FLAP_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 1
        End If
        If InStr(Online_Failures, "$SPOILER_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 2
        End If
        If InStr(Online_Failures, "$GEAR_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 4
        End If
        If InStr(Online_Failures, "$REVERSE1_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 16
        End If
        If InStr(Online_Failures, "$REVERSE2_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 32
        End If
        If InStr(Online_Failures, "$REVERSE3_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 64
        End If
        If InStr(Online_Failures, "$REVERSE4_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 128
        End If


        fs.Open()
        ' The mask is written even when it is 0, so a reply without these tokens stores 0.
        Traker.Fsuipc_VARIOUS_FAILURES.Value = Fuel_Engine_Variables
        fs.Process()
        fs.Close()

        ' Engine failure bits 1, 2, 4, 8 for engines 1–4: engines 2 and 4 give 2 Or 8 = 10.
        Fuel_Engine_Variables = 0
        If InStr(Online_Failures, "$ENGINE1_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 1
        End If
        If InStr(Online_Failures, "$ENGINE2_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 2
        End If
        If InStr(Online_Failures, "$ENGINE3_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 4
        End If
        If InStr(Online_Failures, "$ENGINE4_FAIL$") Then
            Fuel_Engine_Variables = Fuel_Engine_Variables Or 8
        End If

        fs.Open()
        Traker.Fsuipc_ENGINES_FAIL.Value = Fuel_Engine_Variables
        fs.Process()
        fs.Close()
    End Sub
    ' check if is not moving
    Function CheckIsNotMovingConditions() As Boolean
        CheckIsNotMovingConditions = False
        ' Positions are compared at three decimals: 45.12349 and 45.1234 both round to 45.123 and
        ' count as not moving, while 45.1235 and 45.1234 differ.
        If Math.Round(startLat, 3, MidpointRounding.AwayFromZero) = Math.Round(currLat, 3, MidpointRounding.AwayFromZero) And Math.Round(startLon, 3, MidpointRounding.AwayFromZero) = Math.Round(currLon, 3, MidpointRounding.AwayFromZero) Then
            StopCount = StopCount + 1
            ' 600 consecutive matches return True; the counter is capped so later calls keep
            ' returning True.
            If StopCount >= 600 Then
                StopCount = 600
                CheckIsNotMovingConditions = True
            End If
        Else
            ' Any movement restarts the count from zero.
            StopCount = 0
        End If

    End Function
    ' Stop Log 
    Sub StopLog()
        Dim LogTimeH As Long
        Dim LogTimeM As Long

        ' Fetches the arrival code before timing; a failed download ends the application here.
        GetIcao("ARR")

        logStopDate = Now()
        ' Whole hours, then minutes beyond them: starting 1 h 35 min earlier gives 1 and 95 − 60 =
        ' 35, shown as "01:35".
        LogTimeH = DateDiff(DateInterval.Hour, logStartDate, logStopDate)
        LogTimeM = DateDiff(DateInterval.Minute, logStartDate, logStopDate) - (LogTimeH * 60)

        If LogTimeH < 10 Then
            Traker.LblTime.Text = "0" + LogTimeH.ToString
        Else
            Traker.LblTime.Text = LogTimeH.ToString
        End If
        If LogTimeM < 10 Then
            Traker.LblTime.Text = Traker.LblTime.Text + ":" + "0" + LogTimeM.ToString
        Else
            Traker.LblTime.Text = Traker.LblTime.Text + ":" + LogTimeM.ToString
        End If
        ' The fuel used is the drop from the StartLog snapshot, rounded to whole kilograms.
        StopFuel = GetFuelWeight()
        Pirep_VA.fuel.Text = Math.Round(StartFuel - StopFuel).ToString
        ' Both strings must already hold HH:mm text, which GetData sets at touchdown and liftoff;
        ' TimeSpan.Parse throws on text it cannot read.
        Dim span1 As TimeSpan = TimeSpan.Parse(Traker.Str_landtime)
        Dim span2 As TimeSpan = TimeSpan.Parse(Traker.Str_tofftime)
        Dim resultSpan As TimeSpan = span1.Subtract(span2)
        ' Crossing midnight gives a negative span, so one day is added: takeoff 23:40 and landing
        ' 00:25 give −23:15 + 24 h = 00:45.
        If resultSpan < TimeSpan.Zero Then resultSpan = resultSpan.Add(TimeSpan.FromDays(1))
        Pirep_VA.enroute.Text = resultSpan.ToString()
        My.Computer.Audio.Play(My.Resources._Stop, AudioPlayMode.Background)
        Traker.logStopped = True
        IvaoFlight = False

        Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Log stopped!" & vbNewLine)
        Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Please remember to select the ""Flight Type"" accordingly to the ZENVATRO scheduled flight!" & vbNewLine)
        ' The send button appears only once a flight type has been chosen.
        If Not Traker.cbFlightType.Text = "" Then
            Traker.btnSendPirep.Visible = True
            Traker.btnSendPirep.Enabled = True
        End If

    End Sub


    ' Check stoping Condiotions
    Function CheckStopConditions() As Boolean
        CheckStopConditions = False
        ' Unused engines are zeroed by GetData, so the all-four tests reduce to the engines
        ' actually present.
        If OnGround = True And groundSpeed = 0 And ((mixture1 = 0 And mixture2 = 0 And mixture3 = 0 And mixture4 = 0) Or (fuelflow1 = 0 And fuelflow2 = 0 And fuelflow3 = 0 And fuelflow4 = 0)) Then
            CheckStopConditions = True
        End If
        ' And does not short-circuit, so CheckIsNotMovingConditions runs and advances its counter
        ' on every call, even when airborne or moving.
        If OnGround = True And groundSpeed = 0 And CheckIsNotMovingConditions() Then
            CheckStopConditions = True
        End If

    End Function

    ' Aggiorna Dati dal simulatore
    Function GetData() As Boolean

        ' Reads one sample from the simulator, updates the shared state used by the check
        ' functions, detects liftoff and touchdown, and every 30 calls reports position to the
        ' server; returns the result of the first FSUIPC Open.
        Dim cur_fuel As Double
        Dim Fsuipc_PAUSE As Integer
        Dim Fsuipc_SLEW As Integer
        Dim Fsuipc_CRASH As Integer
        Dim vspeedms As Short
        Dim Fsuipc_TDSPEED As Short
        Dim Fsuipc_VSPEED As Short
        Dim Fsuipc_GSPEED As Integer
        Dim fs As New FSUIPC
        Dim Fsuipc_ALTITUDE As Long
        Dim Fsuipc_LAT As Long
        Dim Fsuipc_LON As Long
        Dim Fsuipc_IAS As Integer
        Dim Fsuipc_GROUND_ALT As Integer
        Dim Fsuipc_RADAR_ALTITUDE As Integer
        Dim Fsuipc_AUTOPILOT As Integer
        Dim Fsuipc_AIRCRAFT_NAME As String
        Dim Fsuipc_HDGMAGDEG As Double
        Dim Fsuipc_NAV1 As Long
        Dim Fsuipc_NAV2 As Long
        Dim Fsuipc_SQWK As Long
        Dim Fsuipc_ADF1a As Long
        Dim Fsuipc_ADF1b As Long

        Dim Nav1Text As String
        Dim Nav2Text As String
        Dim SqkText As String
        Dim ADF1aText As String
        Dim ADF1bText As String
        Dim ap As String
        Dim bFind As Boolean
        Dim a As Integer
        Dim IsOpen As Boolean
        Dim DebugArgument As String
        ' Fuel comes from its own FSUIPC exchange before the main read.
        cur_fuel = GetFuelWeight()

        'Check for landing rate
        If OnGround = False And OnGroundPrec = False Then
            tdrate = False
        End If

        ' Counts calls since the last touchdown log; the landing check requires more than 10 so a
        ' bounce is not logged again.
        TdRateCount = TdRateCount + 1
        ' Saved before the new OnGround is read below, giving the previous/current pair for edge
        ' detection.
        OnGroundPrec = OnGround
        ' Reset variables
        fuelflow1 = 0
        ' Cleared first so engines beyond enginenumber stay 0 for CheckStopConditions.
        fuelflow2 = 0
        fuelflow3 = 0
        fuelflow4 = 0
        mixture1 = 0
        mixture2 = 0
        mixture3 = 0
        mixture4 = 0
        simRate = 0
        a = 0
        ' Increase Tickcount
        TickCount += 1

        'Open FSUIPC       
        IsOpen = fs.Open()
        ' One exchange fills all registered values read in the block below.
        fs.Process()

        'Read Data from Gauges

        ' Position
        Fsuipc_LAT = Traker.Fsuipc_LAT.Value
        Fsuipc_LON = Traker.FSUIPC_LON.Value
        Fsuipc_ALTITUDE = Traker.Fsuipc_ALTITUDE.Value
        Fsuipc_GROUND_ALT = Traker.FSUIPC_GROUND_ALT.Value
        ' Velocity
        Fsuipc_IAS = Traker.Fsuipc_IAS.Value
        Fsuipc_GSPEED = Traker.Fsuipc_GSPEED.Value
        Fsuipc_VSPEED = Traker.Fsuipc_VSPEED.Value
        Fsuipc_TDSPEED = Traker.Fsuipc_TDSPEED.Value

        ' Situations
        Fsuipc_CRASH = Traker.Fsuipc_CRASH.Value
        Fsuipc_PAUSE = Traker.Fsuipc_PAUSE.Value
        Fsuipc_SLEW = Traker.Fsuipc_SLEW.Value
        simRate = Traker.Fsuipc_SIMRATE.Value
        Fsuipc_RADAR_ALTITUDE = Traker.Fsuipc_RADAR_ALTITUDE.Value

        ' Engine related data
        EngineType = Traker.Fsuipc_ENGINE_TYPE.Value
        Fsuipc_AIRCRAFT_NAME = Traker.Fsuipc_AIRCRAFT_NAME.Value

        ' FS2004 Menu Bar
        FS2004Menu = Traker.Fsuipc_FS2004_MENU.Value

        ' IVAP DATA
        fs.Open()
        fs.Process()

        OnGround = (Traker.Fsuipc_ON_GROUND.Value <> 0)
        IvapOnline = Traker.Fsuipc_IVAP_ONLINE.Value
        enginenumber = Traker.Fsuipc_ENGINES_NUMBER.Value
        Fsuipc_HDGMAGDEG = Traker.Fsuipc_HEADING.Value
        Fsuipc_NAV1 = Traker.Fsuipc_NAV1.Value
        Fsuipc_NAV2 = Traker.Fsuipc_NAV2.Value
        Fsuipc_SQWK = Traker.Fsuipc_SQWK.Value
        Fsuipc_ADF1a = Traker.Fsuipc_ADF1a.Value
        Fsuipc_ADF1b = Traker.Fsuipc_ADF1b.Value
        Fsuipc_AUTOPILOT = Traker.Fsuipc_AUTOPILOT.Value

        'WEATHER
        wspeed = Traker.Fsuipc_WINDSPEED.Value
        ' A full circle is 65536 raw units: raw 16384 gives 90 degrees; negative raw values are
        ' brought back into 0–360 below.
        wdir = Traker.Fsuipc_WINDDIR.Value * (360 / 65536)

        If wdir < 0 Then
            wdir = 360 + wdir
        End If
        magvar = Traker.Fsuipc_MAGVAR.Value


        fs.Close()

        ' Calculate vspeed
        vspeedms = Fsuipc_VSPEED * -3.28084

        ' Calculate current MY heading
        curMyHeading = Fsuipc_HDGMAGDEG * (360 / 4294967296.0)

        If curMyHeading < 0 Then
            curMyHeading = 360 + curMyHeading
        End If

        ' Calculate Fuel Burn
        TotalFuel = Math.Round(StartFuel - cur_fuel)


        If Not Fsuipc_TDSPEED = 0 Then
            ' Raw value times 60 times 3.28084, divided by 256: raw 256 gives 196.85, rounded to
            ' 197.
            tdspeed = Math.Round((Fsuipc_TDSPEED * 60 * 3.28084) / 2 ^ 8)
        End If

        ' Logs the touchdown once per landing: ground contact after an airborne sample, nonzero
        ' vertical speed, not yet logged, and more than 10 calls since the last log.
        If OnGround = True And OnGroundPrec = False And vspeedms <> 0 And tdrate = False And TdRateCount > 10 Then
            Traker.TxtMessages.AppendText(System.DateTime.UtcNow.ToString("HH:mm") & " UTC-Landing Rate ")

            Dim subValues() As String
            ' Stored as UTC HH:mm; StopLog subtracts the takeoff time from it.
            Traker.Str_landtime = System.DateTime.UtcNow.ToString("HH:mm")
            subValues = Split(Traker.Str_landtime, ":", -1)
            Traker.land_h = subValues(0)
            Traker.land_m = subValues(1)
            Traker.Str_tdspeed = tdspeed.ToString
            Traker.TxtMessages.AppendText(tdspeed.ToString)
            Traker.TxtMessages.AppendText(vbNewLine)

            tdrate = True
            TdRateCount = 0
        End If
        ' Records the first liftoff only, in the same HH:mm UTC format StopLog parses.
        If OnGround = False And OnGroundPrec = True And Not airborntime = True Then

            Traker.TxtMessages.AppendText(System.DateTime.UtcNow.ToString("HH:mm") & " UTC-Airborne  " & vbNewLine)
            Dim subValues() As String
            Traker.Str_tofftime = System.DateTime.UtcNow.ToString("HH:mm")
            subValues = Split(Traker.Str_tofftime, ":", -1)
            Traker.t_offh = subValues(0)
            Traker.t_offm = subValues(1)
            airborntime = True
        End If


        If Traker.XPLrunning = True Then
            If Not FS2004Menu = 0 Then
                Traker.xpmenucount = Traker.xpmenucount + 1
            End If
        Else
            Traker.xpmenucount = 0
        End If

        ' A separate exchange is opened only when there is at least one engine to read.
        If enginenumber > 0 Then

            fs.Open()
            fs.Process()
        End If
        Select Case enginenumber
            Case 1
                fuelflow1 = Traker.Fsuipc_FFLOW1.Value
                mixture1 = Traker.Fsuipc_MIXTURE1.Value
            Case 2
                fuelflow1 = Traker.Fsuipc_FFLOW1.Value
                fuelflow2 = Traker.Fsuipc_FFLOW2.Value
                mixture1 = Traker.Fsuipc_MIXTURE1.Value
                mixture2 = Traker.Fsuipc_MIXTURE2.Value
            Case 3
                fuelflow1 = Traker.Fsuipc_FFLOW1.Value
                fuelflow2 = Traker.Fsuipc_FFLOW2.Value
                fuelflow3 = Traker.Fsuipc_FFLOW3.Value
                mixture1 = Traker.Fsuipc_MIXTURE1.Value
                mixture2 = Traker.Fsuipc_MIXTURE2.Value
                mixture3 = Traker.Fsuipc_MIXTURE3.Value
            Case 4
                fuelflow1 = Traker.Fsuipc_FFLOW1.Value
                fuelflow2 = Traker.Fsuipc_FFLOW2.Value
                fuelflow3 = Traker.Fsuipc_FFLOW3.Value
                fuelflow4 = Traker.Fsuipc_FFLOW4.Value
                mixture1 = Traker.Fsuipc_MIXTURE1.Value
                mixture2 = Traker.Fsuipc_MIXTURE2.Value
                mixture3 = Traker.Fsuipc_MIXTURE3.Value
                mixture4 = Traker.Fsuipc_MIXTURE4.Value
        End Select

        If enginenumber > 0 Then
            fs.Close()
        End If
        fuelflow1 = Math.Round(fuelflow1, 2)
        fuelflow2 = Math.Round(fuelflow2, 2)
        fuelflow3 = Math.Round(fuelflow3, 2)
        fuelflow4 = Math.Round(fuelflow4, 2)

        bFind = False
        AircraftName = ""

        ' Copies characters up to the first NUL and ignores the rest: "C172" followed by NUL and
        ' leftover text gives "C172".
        For a = 0 To Len(Fsuipc_AIRCRAFT_NAME) - 1
            If Not Fsuipc_AIRCRAFT_NAME(a) = ChrW(0) Then
                If bFind = False Then
                    AircraftName = AircraftName + Fsuipc_AIRCRAFT_NAME(a)

                End If
            Else
                bFind = True
            End If
        Next

        ' The title is captured only once per log, because StartLog clears IvaoAircraftName.
        If Not IvapOnline = 0 Then
            IvaoFlight = True
            If IvaoAircraftName = "" Then
                IvaoAircraftName = AircraftName
            End If
        End If


        ' Deconvert Position data from FSUIPC
        currLat = (Fsuipc_LAT) * 90.0 / (10001750.0 * 65536.0 * 65536.0)
        currLon = Fsuipc_LON * 360.0 / (65536.0 * 65536.0 * 65536.0 * 65536.0)
        currAlt = Math.Round((Fsuipc_ALTITUDE >> 32) * 3.2808399)
        GroundAltitude = Math.Round((Fsuipc_GROUND_ALT >> 8) * 3.2808399)

        ' Deconvert Velocity data from FSUIPC
        groundSpeed = Math.Round((Fsuipc_GSPEED >> 16) * 3600 / 1852)
        verticalSpeed = Math.Round(-(Fsuipc_VSPEED * 3.28084))
        RadarAltitude = Math.Round(Fsuipc_RADAR_ALTITUDE >> 16)
        wdir = Math.Round(wdir)
        magvar = Math.Round(magvar * 360 / 65520)
        ' IAS is stored in units of 1/128: raw 12800 gives 100.
        ias = Math.Round(Fsuipc_IAS / 128)

        ' Correct logic for crash,simrate,pause,slew checks if crash occurs
        hasCrashed = (Fsuipc_CRASH <> 0)
        ' The upper byte holds the whole rate: raw 256 becomes 1.
        simRate = simRate >> 8
        Pause = (Fsuipc_PAUSE <> 0)
        Slew = (Fsuipc_SLEW <> 0)
        If Fsuipc_AUTOPILOT <> 0 Then
            ' AutoPilot=1
            ap = "Y"
        Else
            ' AutoPilot=0
            ap = "N"
        End If

        ' Every 30 calls: abort if the position moved 80 nm or more since the last block, add the
        ' leg to Distance, and move the reference point.
        If TickCount = 30 Then
            If Traker.logStarted = True And Traker.logStopped = False And getDistance(startLat, startLon, currLat, currLon) >= 80 Then
                AbortLog("Airport jump detected!")
            End If
            ' The leg is added even on the call that aborted the log, and whether or not a log is
            ' running.
            Distance = Distance + getDistance(startLat, startLon, currLat, currLon)
            startLat = currLat
            startLon = currLon

            ' Reset TickCount
            TickCount = 0

            currHeading = Math.Round(Fsuipc_HDGMAGDEG)

            ' Prefixes "1" to the hex digits and inserts a dot after three characters: raw &H1030
            ' gives "11030", then "110.30".
            Nav1Text = "1" & Hex(Fsuipc_NAV1)
            Nav1Text = Mid(Nav1Text, 1, 3) & "." & Mid(Nav1Text, 4, 2)
            Nav2Text = "1" & Hex(Fsuipc_NAV2)
            Nav2Text = Mid(Nav2Text, 1, 3) & "." & Mid(Nav2Text, 4, 2)

            SqkText = Hex(Fsuipc_SQWK)
            ADF1aText = Hex(Fsuipc_ADF1a)
            ADF1bText = Hex(Fsuipc_ADF1b)
            GetIcao("NEAR")
            ' When several simulator flags are set, the last matching block overwrites the earlier
            ' ones.
            If Traker.FS9running = True Then
                DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FSVersio=FS9"
            End If
            If Traker.FSXrunning = True Then
                DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FSVersio=FSX"
            End If
            If Traker.P3Drunning = True Then
                DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FSVersio=P3D"
            End If
            If Traker.XPLrunning = True Then
                DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FSVersio=XPL"
            End If
            If Traker.MSFSrunning = True Then
                DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FSVersio=MFS"
            End If
            DebugArgument += "&FlightType=" + Traker.cbFlightType.Text + "&Departure=" + Traker.LblDeparture.Text + "&Arrival=" + Traker.LblArrival.Text + "&Distance=" + Traker.LblDistance.Text + "&Time=" + Traker.LblTime.Text + ":00" + "&Debug=" + System.Net.WebUtility.UrlEncode(frmDebug.strDebug)


            DebugArgument += "&Engines=" & enginenumber.ToString & "&Altitude=" & currAlt.ToString & "&IAS=" & ias.ToString
            DebugArgument += "&GS=" & groundSpeed.ToString & "&FF=" & Math.Round((fuelflow1 + fuelflow2 + fuelflow3 + fuelflow4) * 0.45359237).ToString
            DebugArgument += "&FR=" & Math.Round(cur_fuel).ToString & "&FM=" & Math.Round(StartFuel).ToString

            DebugArgument += "&HDG=" & currHeading.ToString & "&NAV1=" & Nav1Text & "&NAV2=" & Nav2Text
            ' The ADF text takes character 2 of the second value, characters 2–4 of the first, a
            ' dot, then character 4 of the second.
            DebugArgument += "&SQ=" & SqkText & "&ADF=" & Mid(ADF1bText, 2, 1) & Mid(ADF1aText, 2, 3) & "." & Mid(ADF1bText, 4, 1)
            DebugArgument += "&NEAR=" & nearestAP

            DebugArgument += "&FlightType=" & Traker.cbFlightType.Text & "&AP=" & ap
            ' Commas and spaces are replaced across the whole query, URL-encoded parts included.
            DebugArgument = Replace(DebugArgument, ",", ".")
            DebugArgument = Replace(DebugArgument, " ", "+")

            Dim request As System.Net.HttpWebRequest
            Dim response As System.Net.HttpWebResponse
            Dim data As Stream
            Dim strm As StreamReader
            ' Server errors are swallowed; the report is simply skipped for this block.
            request = System.Net.WebRequest.Create("http://www.flightlog.example/ovtlog/flyingpilots.php?" & DebugArgument)
            request.UserAgent = "Mozilla/3.0 (compatible;OVTLOG)"
            ' Get the response
            Try
                response = request.GetResponse

                ' Get the response stream.
                data = response.GetResponseStream

                ' Open the stream using a StreamReader for easy access.
                strm = New StreamReader(data)

                ' Read the content. 
                DebugArgument = strm.ReadToEnd() + DebugArgument

                ' Close the stream. 
                strm.Close()

                ' Close the response. 
                response.Close()
            Catch exc As Exception

            End Try


        End If

        ' The debug labels are refreshed only while that form is shown.
        If frmDebug.Visible = True Then
            UpdateDebugValues()
        End If

        GetData = IsOpen

    End Function
    ' SendPirep

    Function SendPirep() As Boolean
        Dim result As String
        Dim KGTotalFuel As Double
        Dim DebugArgument As String
        SendPirep = False
        ' StopLog runs first, so the arrival code, StopFuel and the landing-minus-takeoff span are
        ' fresh before the report is built.
        StopLog()
        KGTotalFuel = Math.Round(StartFuel - StopFuel)
        Pirep_VA.fuel.Text = KGTotalFuel.ToString
        ' The time label is overwritten with elapsedTime, replacing the hours and minutes StopLog
        ' wrote.
        Traker.LblTime.Text = Traker.elapsedTime

        If Traker.FS9running = True Then
            DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FlightType=" + Traker.cbFlightType.Text + "&Departure=" + Traker.LblDeparture.Text + "&Arrival=" + Traker.LblArrival.Text + "&Distance=" + Traker.LblDistance.Text + "&Fuel=" & KGTotalFuel & "&Time=" + Traker.LblTime.Text + "&FSver=FS9" + "&Debug=" + System.Net.WebUtility.UrlEncode(frmDebug.strDebug)
        End If
        If Traker.FSXrunning = True Then
            DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FlightType=" + Traker.cbFlightType.Text + "&Departure=" + Traker.LblDeparture.Text + "&Arrival=" + Traker.LblArrival.Text + "&Distance=" + Traker.LblDistance.Text + "&Fuel=" & KGTotalFuel & "&Time=" + Traker.LblTime.Text + "&FSver=FSX" + "&Debug=" + System.Net.WebUtility.UrlEncode(frmDebug.strDebug)
        End If
        If Traker.P3Drunning = True Then
            DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FlightType=" + Traker.cbFlightType.Text + "&Departure=" + Traker.LblDeparture.Text + "&Arrival=" + Traker.LblArrival.Text + "&Distance=" + Traker.LblDistance.Text + "&Fuel=" & KGTotalFuel & "&Time=" + Traker.LblTime.Text + "&FSver=P3D" + "&Debug=" + System.Net.WebUtility.UrlEncode(frmDebug.strDebug)
        End If
        If Traker.XPLrunning = True Then
            DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FlightType=" + Traker.cbFlightType.Text + "&Departure=" + Traker.LblDeparture.Text + "&Arrival=" + Traker.LblArrival.Text + "&Distance=" + Traker.LblDistance.Text + "&Fuel=" & KGTotalFuel & "&Time=" + Traker.LblTime.Text + "&FSver=XPL" + "&Debug=" + System.Net.WebUtility.UrlEncode(frmDebug.strDebug)
        End If
        If Traker.MSFSrunning = True Then
            DebugArgument = "Callsign=" + Traker.lblCallsign.Text + "&Aircraft=" + System.Net.WebUtility.UrlEncode(AircraftName) + "&FlightType=" + Traker.cbFlightType.Text + "&Departure=" + Traker.LblDeparture.Text + "&Arrival=" + Traker.LblArrival.Text + "&Distance=" + Traker.LblDistance.Text + "&Fuel=" & KGTotalFuel & "&Time=" + Traker.LblTime.Text + "&FSver=MFS" + "&Debug=" + System.Net.WebUtility.UrlEncode(frmDebug.strDebug)
        End If
        ' Spaces must become "+" before the unit suffixes are removed: "123 nm" becomes "123+nm",
        ' then "123".
        DebugArgument = Replace(DebugArgument, " ", "+")
        DebugArgument = Replace(DebugArgument, ",", ".")
        DebugArgument = Replace(DebugArgument, "+nm", "")
        DebugArgument = Replace(DebugArgument, "+kg", "")

        Dim request As System.Net.HttpWebRequest
        Dim response As System.Net.HttpWebResponse
        Dim data As Stream
        Dim strm As StreamReader
        request = System.Net.WebRequest.Create("http://www.flightlog.example/ovtlog/sendpirep.php?" & DebugArgument)
        request.UserAgent = "Mozilla/3.0 (compatible;OVTLOG)"
        ' Get Response
        Try
            response = request.GetResponse

            ' Get the response stream.
            data = response.GetResponseStream

            ' Open the stream using a StreamReader for easy access.
            strm = New StreamReader(data)

            ' Read the content. 
            result = strm.ReadToEnd()

            ' Close the stream. 
            strm.Close()

            ' Close the response. 
            response.Close()
        Catch exc As Exception
            ' On a network failure the timer is stopped; result stays unset, so none of the server
            ' replies below match.
            Traker.Timer.Enabled = False
            MsgBox("Error sendind pirep! Check you internet connection and retry!" + vbCrLf)
        End Try


        ' Known replies are "!OK!", "!REFUSED!", "!ERROR!" and "!NOTACCEPTED!"; any other text
        ' produces no message.
        If result = "!OK!" Then
            Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Pirep sent successfully!" + vbNewLine)
        End If
        If result = "!REFUSED!" Then
            Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Sorry. Server rejected your pirep. No matching ZENVATRO scheduled flight found!" + vbNewLine)
        End If
        If result = "!ERROR!" Then
            MsgBox("Error sendind pirep! Check you internet connection or contact the staff!")
        End If
        If result = "!NOTACCEPTED!" Then
            Traker.TxtMessages.AppendText(System.DateTime.Now.ToString("HH:mm") + "-Sorry. Server rejected your pirep. Flight too short!" + vbNewLine)
        End If


        ' Returns True once the attempt has finished, whatever the server answered.
        SendPirep = True

    End Function
    Sub UpdateDebugValues()
        frmDebug.lblOnGround.Text = "On Ground: " + OnGround.ToString
        frmDebug.lblGroundSpeed.Text = "Ground Speed: " + groundSpeed.ToString
        frmDebug.lblEngineNo.Text = "Engines Number: " + enginenumber.ToString
        frmDebug.lblMixture1.Text = "Mixture 1: " + mixture1.ToString
        frmDebug.lblMixture2.Text = "Mixture 2: " + mixture2.ToString
        frmDebug.lblMixture3.Text = "Mixture 3: " + mixture3.ToString
        frmDebug.lblMixture4.Text = "Mixture 4: " + mixture4.ToString
        frmDebug.lblFuelFlow1.Text = "Fuel Flow 1: " + fuelflow1.ToString
        frmDebug.lblFuelFlow2.Text = "Fuel Flow 2: " + fuelflow2.ToString
        frmDebug.lblFuelFlow3.Text = "Fuel Flow 3: " + fuelflow3.ToString
        frmDebug.lblFuelFlow4.Text = "Fuel Flow 4: " + fuelflow4.ToString
        frmDebug.lblStopCount.Text = "Stop Count: " + StopCount.ToString
        frmDebug.lblFailureCount.Text = "Failure Count: " + FailureCount.ToString
        ' The manual stop button is shown only while a log is running, not yet stopped, and the
        ' aircraft is on the ground at 0 kt.
        frmDebug.btnStopLog.Visible = (OnGround = True And groundSpeed = 0) And Traker.logStarted = True And Traker.logStopped = False
    End Sub

End Class
