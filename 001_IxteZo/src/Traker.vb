' Runs the tracker window. The connect button checks that exactly one supported simulator process
' is running and that an FSUIPC link opens, then turns on a timer whose tick drives all flight
' logging through the Funzione object. Each tick reads simulator data and counts consecutive read
' failures. It also asks Funzione whether to start, abort or stop the log, while logStarted,
' logStopped and logAborted record where the flight stands. Once a log has stopped without an
' abort and a flight type is chosen, the PIREP button appears; sending it resets labels and flags
' for the next flight.
Imports System.Threading
Imports System.Net
Imports FSUIPC
Imports System.IO

Public Class Traker

#Region "FSUIPC Offset definitions"
    ''' <summary>
    ''' Each Offset pairs a hex address with a value type, and the type's size fixes how many bytes
    ''' are exchanged there, so changing a type, say Int16 to Int32, changes what is read at that
    ''' address.
    ''' </summary>
    Public FSUIPC_GROUND_ALT As New Offset(Of Int32)(&H20)
    Public Fsuipc_IAS As New Offset(Of Int32)(&H2BC)
    Public Fsuipc_GSPEED As New Offset(Of Int32)(&H2B4)
    Public Fsuipc_PAUSE As New Offset(Of Int16)(&H264)
    Public Fsuipc_VSPEED As New Offset(Of Int16)(&H842)
    Public Fsuipc_TDSPEED As New Offset(Of Int16)(&H30C)
    Public Fsuipc_SLEW As New Offset(Of Int16)(&H5DC)
    Public Fsuipc_CRASH As New Offset(Of Int16)(&H840)
    Public Fsuipc_ON_GROUND As New Offset(Of Int16)(&H366)
    Public Fsuipc_ENGINE_TYPE As New Offset(Of Byte)(&H609)
    Public Fsuipc_FFLOW1 As New Offset(Of Double)(&H918)
    Public Fsuipc_FFLOW2 As New Offset(Of Double)(&H9B0)
    Public Fsuipc_FFLOW3 As New Offset(Of Double)(&HA48)
    Public Fsuipc_FFLOW4 As New Offset(Of Double)(&HAE0)
    Public Fsuipc_MIXTURE1 As New Offset(Of Int16)(&H890)
    Public Fsuipc_MIXTURE2 As New Offset(Of Int16)(&H928)
    Public Fsuipc_MIXTURE3 As New Offset(Of Int16)(&H9C0)
    Public Fsuipc_MIXTURE4 As New Offset(Of Int16)(&HA58)
    Public Fsuipc_ENGINES_FAIL As New Offset(Of Byte)(&HB6B)
    Public FSUIPC_CENTER_TANK_LVL As New Offset(Of Int32)(&HB74)
    Public FSUIPC_CENTER_TANK_CAP As New Offset(Of Int32)(&HB78)
    Public Fsuipc_LEFT_MAIN_TANK_LVL As New Offset(Of Int32)(&HB7C)
    Public Fsuipc_LEFT_MAIN_TANK_CAP As New Offset(Of Int32)(&HB80)
    Public Fsuipc_LEFT_AUX_TANK_LVL As New Offset(Of Int32)(&HB84)
    Public Fsuipc_LEFT_AUX_TANK_CAP As New Offset(Of Int32)(&HB88)
    Public Fsuipc_LEFT_TIP_TANK_LVL As New Offset(Of Int32)(&HB8C)
    Public Fsuipc_LEFT_TIP_TANK_CAP As New Offset(Of Int32)(&HB90)
    Public Fsuipc_RIGHT_MAIN_TANK_LVL As New Offset(Of Int32)(&HB94)
    Public Fsuipc_RIGHT_MAIN_TANK_CAP As New Offset(Of Int32)(&HB98)
    Public Fsuipc_RIGHT_AUX_TANK_LVL As New Offset(Of Int32)(&HB9C)
    Public Fsuipc_RIGHT_AUX_TANK_CAP As New Offset(Of Int32)(&HBA0)
    Public Fsuipc_RIGHT_TIP_TANK_LVL As New Offset(Of Int32)(&HBA4)
    Public Fsuipc_RIGHT_TIP_TANK_CAP As New Offset(Of Int32)(&HBA8)
    'A330/340
    Public Fsuipc_CENTER_2_TANK_LVL As New Offset(Of Int32)(&H1244)
    Public Fsuipc_CENTER_2_TANK_CAP As New Offset(Of Int32)(&H1248)
    Public Fsuipc_CENTER_3_TANK_LVL As New Offset(Of Int32)(&H124C)
    Public Fsuipc_CENTER_3_TANK_CAP As New Offset(Of Int32)(&H1250)
    Public Fsuipc_EXTERNAL_1_TANK_LVL As New Offset(Of Int32)(&H1254)
    Public Fsuipc_EXTERNAL_1_TANK_CAP As New Offset(Of Int32)(&H1258)
    Public Fsuipc_EXTERNAL_2_TANK_LVL As New Offset(Of Int32)(&H125C)
    Public Fsuipc_EXTERNAL_2_TANK_CAP As New Offset(Of Int32)(&H1260)
    '---------------
    Public Fsuipc_FUEL_WEIGHT As New Offset(Of Int16)(&HAF4)
    Public Fsuipc_ALTITUDE As New Offset(Of Int64)(&H570)
    Public Fsuipc_LAT As New Offset(Of Int64)(&H560)
    Public FSUIPC_LON As New Offset(Of Int64)(&H568)
    Public Fsuipc_SIMRATE As New Offset(Of Int16)(&HC1A)
    Public Fsuipc_ZFW As New Offset(Of Int32)(&H3BFC)
    Public Fsuipc_RADAR_ALTITUDE As New Offset(Of Int32)(&H31E4)
    ''' <summary>
    ''' The 256 is the string's byte length, so longer names are cut off at that size.
    ''' </summary>
    Public Fsuipc_AIRCRAFT_NAME As New Offset(Of String)(&H3D00, 256)
    Public FSUIPC_IVAP_ON As New Offset(Of Int16)(&H7B80)
    Public Fsuipc_IVAP_ONLINE As New Offset(Of Int16)(&H7B81)
    Public Fsuipc_FS2004_MENU As New Offset(Of Byte)(&H3365)

    Public Fsuipc_ENGINES_NUMBER As New Offset(Of Int16)(&HAEC)
    Public Fsuipc_PANEL_FAILURES As New Offset(Of Byte())(&H3BD6, 18) '+(i), i=0..17
    Public Fsuipc_VARIOUS_FAILURES As New Offset(Of Byte)(&H32F8)
    Public Fsuipc_HEADING As New Offset(Of Int32)(&H580)
    Public Fsuipc_NAV1 As New Offset(Of Int16)(&H350)
    Public Fsuipc_NAV2 As New Offset(Of Int16)(&H352)
    Public Fsuipc_ADF1a As New Offset(Of Int16)(&H34C)
    Public Fsuipc_ADF1b As New Offset(Of Int16)(&H356)
    Public Fsuipc_SQWK As New Offset(Of Int16)(&H354)
    Public Fsuipc_FSHOURS As New Offset(Of Byte)(&H238) 'Timezone secs and mins to add/substract from system clock for Zulu time if not running FS in Zulu
    Public Fsuipc_FSMINUS As New Offset(Of Byte)(&H239)
    Public Fsuipc_FSHHUTC As New Offset(Of Byte)(&H23B) 'Zulu Time hrs:mins:secs from simulator (UTC)
    Public Fsuipc_FSMMUTC As New Offset(Of Byte)(&H23C)
    Public Fsuipc_HHOFSET As New Offset(Of Int16)(&H246) 'hrs and days offset to add (r subtract for minus) to system clock
    Public Fsuipc_FSTODAY As New Offset(Of Int16)(&H23E)   'Returns current FSdays since SimStart/1.1.1970
    Public Fsuipc_FSCYEAR As New Offset(Of Int16)(&H240)  'Current Year
    Public Fsuipc_FSSEASO As New Offset(Of Int16)(&H248)  'Current Season
    
    'Autopilot
    Public Fsuipc_AUTOPILOT As New Offset(Of Int32)(&H7BC)
    'wind/wather
    Public Fsuipc_WINDSPEED As Offset(Of Int16) = New Offset(Of Int16)(&HE90)
    Public Fsuipc_WINDDIR As Offset(Of Int16) = New Offset(Of Int16)(&HE92)
    Public Fsuipc_MAGVAR As Offset(Of Int16) = New Offset(Of Int16)(&H2A0)
#End Region

    'PIREP stuff
    Public Str_tofftime As String
    Public t_offm As String
    Public t_offh As String
    Public land_m As String
    Public land_h As String
    Public Str_tdspeed As String
    Public Str_landtime As String = ""

    'variables
    Public Funzione As New Funzioni
    Public Fsuipc As New FSUIPC
    ''' <summary>
    ''' Captured once when the form is created, so Traker_Load positions the window against the
    ''' working area as it was at that moment.
    ''' </summary>
    Dim rect As Rectangle = Screen.PrimaryScreen.WorkingArea
    ''' <summary>
    ''' Counts consecutive failed GetData calls in Timer_Tick; any successful read and each connect
    ''' attempt reset it to 0.
    ''' </summary>
    Dim FSUIPCLostConnection As Integer
    Dim cont As Integer
    Public FS9running As Boolean
    Public FSXrunning As Boolean
    Public P3Drunning As Boolean
    Public XPLrunning As Boolean
    Public MSFSrunning As Boolean
    Public xpmenucount As Integer
    ''' <summary>
    ''' logStarted and logStopped gate the clock, distance and checks in Timer_Tick, and the PIREP
    ''' button needs started, stopped and not aborted together.
    ''' </summary>
    Public logStarted As Boolean
    Public logAborted As Boolean
    Public logStopped As Boolean
    Dim icao As String
    Dim anno As String
    Dim logincookie As CookieContainer

    ''' <summary>
    ''' Advanced by one second per tick while logging and shown in LblTime through VB's implicit
    ''' Date-to-string conversion.
    ''' </summary>
    Public elapsedTime As Date

    ''' <summary>
    ''' The button hides itself first so it cannot be pressed again during the checks, and every
    ''' failure path below makes it visible again before leaving.
    ''' </summary>
    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        ' Counts the matching simulator processes, and exactly one is required: FSX plus P3D gives
        ' 2 and is refused, none gives 0 and is refused too.
        Dim NumberToCheck As Integer = 0
        btnConnect.Visible = False
        Funzione.airborntime = False
        Funzione.tdrate = False
        xpmenucount = 0
        FSUIPCLostConnection = 0
        cont = 0
        'Check if FS9 or FSX or P3D or XPLANE is running and UIPC connects
        FS9running = Funzione.processExists("FS9.exe")
        FSXrunning = Funzione.processExists("FSX.exe")
        P3Drunning = Funzione.processExists("Prepar3D.exe")
        XPLrunning = Funzione.processExists("X-Plane.exe")
        MSFSrunning = Funzione.processExists("FlightSimulator.exe")
        If FS9running Then
            NumberToCheck += 1
            TxtMessages.AppendText("FS2004  RUNNING " + vbNewLine)
        End If

        If FSXrunning Then
            NumberToCheck += 1
            TxtMessages.AppendText("FSX  RUNNING " + vbNewLine)
        End If

        If P3Drunning Then
            TxtMessages.AppendText("P3D running " + vbNewLine)
            NumberToCheck += 1
        End If

        If XPLrunning Then
            TxtMessages.AppendText("X-PLANE running " + vbNewLine)
            NumberToCheck += 1
        End If

        If MSFSrunning Then
            NumberToCheck += 1
            TxtMessages.AppendText("FS2020  RUNNING " + vbNewLine)
        End If

        If NumberToCheck = 0 Then
            MessageBox.Show("SIM NOT RUNNING" + vbNewLine)
            btnConnect.Visible = True
            Exit Sub
        End If

        If NumberToCheck > 1 Then
            MessageBox.Show("2 OR MORE SIM RUNNING PLEASE RUN ONLY ONE" + vbNewLine)
            btnConnect.Visible = True
            Exit Sub
        End If

        ' The link is opened only as a test and closed on both branches; the timer is enabled only
        ' when this open succeeds.
        If Fsuipc.Open() Then
            If Not XPLrunning Then
                TxtMessages.AppendText("FSUIPC connected" + vbNewLine)
                TxtMessages.AppendText("Please Note that *ANY* Virtual Airline flight on IVAO is automatically detected." + vbNewLine)
            Else
                TxtMessages.AppendText("XPUIPC connected" + vbNewLine)
                TxtMessages.AppendText("Please Note: flighting on IVAO select Virtual airline (IVAO) ." + vbNewLine)
            End If
            Fsuipc.Close()
        Else
            MsgBox("FSUIPC or XPUIPC not detected" + vbNewLine)
            Fsuipc.Close()
            btnConnect.Visible = True
            Exit Sub
        End If
        ' Event types are fetched and the log flags cleared before the timer starts, so the first
        ' tick begins from a fresh state.
        Funzione.GetEventsType()
        logStarted = False
        Timer.Enabled = True
        btnSendPirep.Visible = False
        btnSendPirep.Enabled = False
        logAborted = False
    End Sub

    Private Sub btnTour_Click(sender As Object, e As EventArgs) Handles btnTour.Click
        ' Launches TourGest.exe by relative name and does not wait for it.
        Process.Start("TourGest.exe")
    End Sub

    ''' <summary>
    ''' Undoes the disabling that Traker_Load applies when no pilot ID is stored, and shows the
    ''' logged-in callsign.
    ''' </summary>
    Sub AfterLogIn()
        btnConnect.Visible = True
        btnConnect.Enabled = True
        btnSendPirep.Enabled = True
        cbFlightType.Enabled = True
        btnSetting.Hide()
        lblCallsign.Text = Pilot.PilotIcao
    End Sub

    Private Sub btnSetting_Click(sender As Object, e As EventArgs) Handles btnSetting.Click
        frmSettings.Show()
    End Sub

    Private Sub btnOpenVApirep_Click(sender As Object, e As EventArgs) Handles btnOpenVApirep.Click
        ' The reply is split on "&": the first field is the callsign number, the second the IVAO
        ' id, left empty when the reply holds no "&".
        Dim request As WebRequest = WebRequest.Create("http://tracker.example/log/GetCStracker.php")
        request.Method = "POST"
        Dim requestBody As String = "ICAO=" + lblCallsign.Text
        Dim requestBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(requestBody)
        request.ContentType = "application/x-www-form-urlencoded"
        request.ContentLength = requestBytes.Length
        Dim dataStream As Stream = request.GetRequestStream()
        dataStream.Write(requestBytes, 0, requestBytes.Length)
        dataStream.Close()
        Dim response As WebResponse = request.GetResponse
        dataStream = response.GetResponseStream
        Dim reader = New StreamReader(dataStream)
        Dim reply As String = reader.ReadToEnd
        reader.Close()
        dataStream.Close()
        response.Close()
        Dim fields() As String = Split(reply, "&")
        ' One zero is added only when shorter than 4: "123" becomes "ZENVATRO0123", but "12"
        ' becomes "ZENVATRO012".
        If Len(fields(0)) < 4 Then fields(0) = "0" + fields(0)
        fields(0) = "ZENVATRO" + fields(0)
        ' Both Pirep_VA fields are filled before that form is shown and its GetFPL_Click is
        ' called.
        Pirep_VA.va_cs.Text = fields(0)
        Pirep_VA.vid_ivao.Text = If(fields.Length > 1, fields(1), "")
        Pirep_VA.Show()
        Pirep_VA.GetFPL_Click()
    End Sub

    Private Sub Traker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Pensiamo al posizionamento
        Me.Left = rect.Width - Me.Width - 2
        Me.Top = rect.Height - Me.Height
        lblCallsign.Text = My.Settings.PilotID
        ' With no stored pilot ID, connect, send and flight type stay disabled until AfterLogIn
        ' enables them.
        If lblCallsign.Text = "" Then
            btnConnect.Enabled = False
            btnSendPirep.Enabled = False
            cbFlightType.Enabled = False
        Else
            btnConnect.Visible = True
            btnSetting.Hide()
        End If
    End Sub

    Private Sub cbFlightType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFlightType.SelectedIndexChanged
        ' VB's And evaluates every operand; the button appears only when a type is chosen and the
        ' log has started and stopped without an abort.
        If cbFlightType.Text <> "" And logStarted And logStopped And Not logAborted Then
            btnSendPirep.Enabled = True
            btnSendPirep.Visible = True
        End If
        ' The VA PIREP button needs this exact combo text and the VA setting equal to "1"; any
        ' other choice hides and disables it.
        If cbFlightType.Text = "Virtual Airline (IVAO)" And My.Settings.VA = "1" Then

            btnOpenVApirep.Visible = True
            btnOpenVApirep.Enabled = True
        Else
            btnOpenVApirep.Visible = False
            btnOpenVApirep.Enabled = False
        End If

    End Sub


    Private Sub btnSendPirep_Click(sender As Object, e As EventArgs) Handles btnSendPirep.Click
        ' A failed send returns before any reset, so labels and flags stay as they were and the
        ' user can press again.
        If Not Funzione.SendPirep() Then Exit Sub
        LblDeparture.Text = ""
        LblArrival.Text = ""
        LblDistance.Text = ""
        LblDistance.Text = "0 nm"
        LblTime.Text = "00:00"
        Funzione.ivapTimeout = 0
        Funzione.IvaoFlight = False
        logStarted = False
        logStopped = False
        ' Re-enabling the timer lets the following ticks look for the start conditions of a new
        ' flight.
        Timer.Enabled = True
        btnSendPirep.Visible = False
        btnSendPirep.Enabled = False
        cbFlightType.Enabled = True

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        frmDebug.Visible = True
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        ' Set before the logging check as well, so the label keeps showing the last time when no
        ' log is running.
        LblTime.Text = elapsedTime
        If logStarted And Not logStopped Then
            elapsedTime = elapsedTime.AddSeconds(1)
            LblTime.Text = elapsedTime
            ' Math.Round defaults to banker's rounding, so 12.5 nm shows as "12 nm" and 13.5 nm as
            ' "14 nm".
            LblDistance.Text = Math.Round(Funzione.Distance).ToString + " nm"
        End If
        Application.DoEvents()
        ' GetData runs before the start, abort and stop checks later in the same tick.
        Dim Fsuipc_return As Boolean = Funzione.GetData()
        'Check for FSUIPC Lost Connection or Called without connecting
        If Not Fsuipc_return Then FSUIPCLostConnection += 1
        ' Only consecutive failures count: false, false, true brings the counter back to 0, while
        ' three falses in a row push it past 2, clamp it to 3, stop the timer and end the whole
        ' application.
        If FSUIPCLostConnection > 2 Then
            FSUIPCLostConnection = 3
            Timer.Enabled = False
            MsgBox("Connection to FSUIPC lost! ZENVATROLog will now close!")
            End
        ElseIf Fsuipc_return Then
            FSUIPCLostConnection = 0
        End If

        ' Check for start
        If Funzione.CheckStartConditions Then Funzione.StartLog()

        ' check for cheating/crash/menu
        If (Funzione.CheckCrashConditions Or Funzione.CheckCheatConditions Or Funzione.CheckInMenu) And logStarted And Not logStopped Then Funzione.AbortLog("crash,pause or slew!")

        'Check for IVAP Connection/Aircraft Changing
        '--ALL Vitual Airline---------
        If Funzione.IvaoFlight And logStarted And Not logStopped Then
            ' Both checks run on every tick of an IVAO flight while logging; the start, crash,
            ' cheat and menu checks above use Or rather than OrElse, so each is evaluated every
            ' tick even when no log is running.
            If Not Funzione.CheckAircraftChange Then Funzione.AbortLog(" Aircraft change detected!")
            If Not Funzione.CheckIvapConnection Then Funzione.AbortLog(" Ivap connection lost for more than 10 minutes!")
        End If

        ' Continue logging
        If logStarted And Not logStopped Then
#Region "Failures"
            ' FailureCount advances only while logging, so CheckAndSetFailures runs once per 15
            ' logging ticks and the count simply waits between flights.
            Funzione.FailureCount += 1
            If Funzione.FailureCount = 15 Then
                Funzione.CheckAndSetFailures()
                Funzione.FailureCount = 0
            End If
#End Region
' The stop check runs only while a log is active and not yet stopped, so StopLog cannot be reached
' before StartLog.
LogActivities:

            ' Check for stop flight 
            If Funzione.CheckStopConditions Then Funzione.StopLog()
        End If

        ' DateTimeCount advances on every tick whether or not a flight is logged.
        Funzione.DateTimeCount += 1
        ' SetSeasonDateTime runs every 20 ticks.
        If Funzione.DateTimeCount = 20 Then
            Funzione.SetSeasonDateTime()
            ' Resetting to 0 rather than letting the count run on keeps the equality test above
            ' matching again after the next 20 ticks.
            Funzione.DateTimeCount = 0
        End If
    End Sub


    Private Sub btnCloseClick_Click(sender As Object, e As EventArgs) Handles btnCloseClick.Click
        ' Only a Yes answer exits; No leaves the window and its timer running.
        If MsgBox("Confirm Exit?", MsgBoxStyle.YesNo, "Tracker Exit") = vbYes Then
            Application.Exit()
        End If
    End Sub
End Class
