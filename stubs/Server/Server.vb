' Stand-in for the virtual airline's web servers and IVAO's whazzup. An HTTP server on
' 127.0.0.1 that the programs use as their proxy: it answers by path, whatever the host, from
' the plain files in data/, and keeps what the programs send in a state folder.
' CONNECT (https://api.ivao.aero) is answered with TLS on the certificate given as fourth argument.
' Usage: Server.exe PORT DATA_FOLDER STATE_FOLDER [CERT.pfx]
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

Module Server
    Private DataDir As String
    Private StateDir As String
    Private Cert As X509Certificate2
    Private ReadOnly Gate As New Object

    Class Request
        Public Method As String
        Public Path As String
        Public Args As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Body As Byte() = {}
    End Class

    Sub Main(args As String())
        DataDir = args(1)
        StateDir = args(2)
        If args.Length > 3 Then Cert = New X509Certificate2(args(3), "")
        Directory.CreateDirectory(StateDir)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Server listening on 127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(client))
        Loop
    End Sub

    Sub Serve(client As TcpClient)
        Try
            Using client
                Dim stream As Stream = client.GetStream()
                Dim req As Request = ReadRequest(stream)
                If req Is Nothing Then Exit Sub
                If req.Method = "CONNECT" Then
                    Send(stream, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    Dim ssl As New SslStream(stream)
                    ssl.AuthenticateAsServer(Cert, False, SslProtocols.Tls12, False)
                    stream = ssl
                    req = ReadRequest(stream)
                End If
                Dim answer As String
                SyncLock Gate
                    answer = Respond(req)
                End SyncLock
                Dim body As Byte() = Encoding.UTF8.GetBytes(If(answer, ""))
                Dim status As String = If(answer Is Nothing, "404 Not Found", "200 OK")
                Send(stream, "HTTP/1.1 " & status & vbCrLf & "Content-Type: text/plain" & vbCrLf &
                     "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf)
                stream.Write(body, 0, body.Length)
                stream.Flush()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("Server: " & ex.Message)
        End Try
    End Sub

    Sub Send(stream As Stream, text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
        stream.Flush()
    End Sub

    Function ReadLine(stream As Stream) As String
        Dim line As New StringBuilder
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Or b = 10 Then Exit Do
            If b <> 13 Then line.Append(ChrW(b))
        Loop
        Return line.ToString()
    End Function

    Function ReadRequest(stream As Stream) As Request
        Dim req As New Request
        Dim first As String() = ReadLine(stream).Split(" "c)
        If first.Length < 2 Then Return Nothing
        req.Method = first(0)
        Dim target As String = first(1)
        Do
            Dim line As String = ReadLine(stream)
            If line = "" Then Exit Do
            Dim colon As Integer = line.IndexOf(":"c)
            req.Headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
        Loop
        ' A CONNECT request is not forwarded to the named host. This stub terminates the TLS
        ' itself in Serve and answers the inner request from its own data.
        If req.Method = "CONNECT" Then Return req
        If target.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then target = New Uri(target).PathAndQuery
        Dim q As Integer = target.IndexOf("?"c)
        req.Path = If(q < 0, target, target.Substring(0, q))
        If q >= 0 Then ParseArgs(target.Substring(q + 1), req.Args)
        If req.Headers.ContainsKey("Expect") Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
        ' Only a Content-Length body is read. A body sent with Transfer-Encoding: chunked is taken
        ' as empty here, although HTTP/1.1 servers must accept chunked bodies.
        If req.Headers.ContainsKey("Content-Length") Then
            ReDim req.Body(CInt(req.Headers("Content-Length")) - 1)
            Dim read As Integer = 0
            While read < req.Body.Length
                Dim n As Integer = stream.Read(req.Body, read, req.Body.Length - read)
                If n = 0 Then Exit While
                read += n
            End While
        End If
        If req.Headers.ContainsKey("Content-Type") AndAlso req.Headers("Content-Type").StartsWith("application/x-www-form-urlencoded") Then
            ParseArgs(Encoding.UTF8.GetString(req.Body), req.Args)
        End If
        Return req
    End Function

    Sub ParseArgs(text As String, args As Dictionary(Of String, String))
        For Each pair As String In text.Split("&"c)
            If pair = "" Then Continue For
            Dim eq As Integer = pair.IndexOf("="c)
            Dim key As String = If(eq < 0, pair, pair.Substring(0, eq))
            Dim value As String = If(eq < 0, "", pair.Substring(eq + 1))
            args(Decode(key)) = Decode(value)
        Next
    End Sub

    Function Decode(text As String) As String
        Return Uri.UnescapeDataString(text.Replace("+", " "))
    End Function

    Function Arg(req As Request, name As String) As String
        Return If(req.Args.ContainsKey(name), req.Args(name), "")
    End Function

    ' Lines of a data file, each split on ":".
    Function Rows(file As String) As List(Of String())
        Dim result As New List(Of String())
        For Each line As String In IO.File.ReadAllLines(Path.Combine(DataDir, file))
            If line.Trim() <> "" Then result.Add(line.Split(":"c))
        Next
        Return result
    End Function

    ' Stored PIREPs of TourGest, one a line, fields split on tabs:
    ' id, callsign, flight, date, aircraft, file, dep, arr, note, validated, validator, tour, leg.
    Function Pireps() As List(Of String())
        Dim file As String = Path.Combine(StateDir, "pireps.txt")
        Dim result As New List(Of String())
        If IO.File.Exists(file) Then
            For Each line As String In IO.File.ReadAllLines(file)
                If line <> "" Then result.Add(line.Split(ControlChars.Tab))
            Next
        End If
        Return result
    End Function

    Sub SavePireps(list As List(Of String()))
        IO.File.WriteAllLines(Path.Combine(StateDir, "pireps.txt"), list.Select(Function(p) String.Join(ControlChars.Tab, p)))
    End Sub

    Sub Store(file As String, req As Request)
        IO.File.AppendAllText(Path.Combine(StateDir, file), String.Join("&", req.Args.Select(Function(a) a.Key & "=" & a.Value)) & vbLf)
    End Sub

    Function Respond(req As Request) As String
        Dim action As String = Arg(req, "action")
        Select Case req.Path.ToLowerInvariant()
            Case "/tourgest/login.php"
                Dim pilot = Rows("pilots.txt").FirstOrDefault(Function(p) p(1) = Arg(req, "callsign"))
                If pilot Is Nothing Then Return ""
                If action = "getlevel" Then Return pilot(1) & ":" & pilot(6) & ";"
                Return String.Join(":", pilot.Take(6)) & ";"
            Case "/tourgest/setup.php"
                Return String.Join(":", Rows("setup.txt")(0)) & ";"
            Case "/tourgest/tours.php"
                Return Tours(req, action)
            Case "/tourgest/pireps.php"
                Return PirepsAnswer(req, action)
            Case "/tourgest/trackupload.php"
                Return Upload(req)
            Case "/ovtlog/gettipieventi.php"
                Return String.Concat(IO.File.ReadAllLines(Path.Combine(DataDir, "flighttypes.txt")).Where(Function(t) t <> "").Select(Function(t) t & "$"))
            Case "/ovtlog/geticao.php"
                Return NearestAirport(Val(Arg(req, "LAT")), Val(Arg(req, "LON")))
            Case "/ovtlog/getseasondatetime.php"
                Return IO.File.ReadAllText(Path.Combine(DataDir, "seasondatetime.txt")).Trim()
            Case "/ovtlog/failures.php"
                Dim failures = Rows("failures.txt").FirstOrDefault(Function(f) f(0) = Arg(req, "ICAO"))
                Return If(failures Is Nothing, "!NOTHING!", failures(1))
            Case "/ovtlog/flyingpilots.php"
                Dim folder As String = Path.Combine(StateDir, "flyingpilots")
                Directory.CreateDirectory(folder)
                IO.File.WriteAllText(Path.Combine(folder, Arg(req, "Callsign") & ".txt"), String.Join("&", req.Args.Select(Function(a) a.Key & "=" & a.Value)))
                Return ""
            Case "/ovtlog/sendpirep.php"
                If Arg(req, "Callsign") = "" Or Arg(req, "Departure") = "" Or Arg(req, "Arrival") = "" Then Return "!ERROR!"
                Store("sendpirep.txt", req)
                Return "!OK!"
            Case "/log/getcstracker.php"
                Dim pilot = Rows("pilots.txt").FirstOrDefault(Function(p) p(1) = Arg(req, "ICAO"))
                Return If(pilot Is Nothing, "", pilot(7) & "&" & pilot(8))
            Case "/adminva/instrkpirep.php"
                Store("instrkpirep.txt", req)
                Return "!OK!"
            Case "/v2/tracker/whazzup"
                Return IO.File.ReadAllText(Path.Combine(DataDir, "whazzup.json"))
        End Select
        Return Nothing
    End Function

    Function Tours(req As Request, action As String) As String
        Dim legs = Rows("legs.txt")
        Select Case action
            Case "tours"
                Return String.Concat(Rows("tours.txt").Select(Function(t) t(0) & ":" & t(1) & ";"))
            Case "legs"
                Return String.Concat(legs.Where(Function(l) l(0) = Arg(req, "tourID")).Select(Function(l) String.Join(":", l.Skip(1).Take(4)) & ";"))
            Case "srcleg"
                Return String.Concat(legs.Where(Function(l) l(2) = Arg(req, "FlightNumber")).Select(Function(l) String.Join(":", l) & ";"))
            Case "gettourname"
                Return String.Concat(Rows("tours.txt").Where(Function(t) t(0) = Arg(req, "TourID")).Select(Function(t) t(0) & ":" & t(1) & ";"))
            Case "lastvalid"
                Dim last = Pireps().LastOrDefault(Function(p) p(1) = Arg(req, "Pilota") And p(2) = Arg(req, "Volo"))
                Return If(last Is Nothing, "", last(2) & ":" & last(9) & ";")
        End Select
        Return ""
    End Function

    Function PirepsAnswer(req As Request, action As String) As String
        Dim list = Pireps()
        Select Case action
            Case "scrivi"
                Dim id As Integer = If(list.Count = 0, 1, list.Max(Function(p) CInt(p(0))) + 1)
                list.Add({id.ToString(), Arg(req, "PirepCallsign"), Arg(req, "PirepFltNum"), Date.Today.ToString("yyyy-MM-dd"),
                          Arg(req, "PirepAereo"), Arg(req, "PirepFileName"), Arg(req, "PirepDepIcao"), Arg(req, "PirepArrIcao"), "",
                          Arg(req, "PirepValidated"), "", Arg(req, "TourNumero"), Arg(req, "LegNumero")})
                SavePireps(list)
                Return "OK"
            Case "getpireps"
                Return String.Concat(list.Where(Function(p) p(9) = "0").Select(Function(p) String.Join(":", p.Take(9)) & ";"))
            Case "valida"
                For Each p As String() In list.Where(Function(x) x(0) = Arg(req, "PirepID"))
                    p(9) = Arg(req, "PirepValidated")
                    p(10) = Arg(req, "PirepValidatore")
                    p(8) = Arg(req, "PirepNote")
                Next
                SavePireps(list)
                Return "OK"
        End Select
        Return ""
    End Function

    ' The multipart upload of a track file: stored under tracks/ with its own name.
    Function Upload(req As Request) As String
        Dim text As String = Encoding.GetEncoding(28591).GetString(req.Body)
        Dim boundary As String = "--" & req.Headers("Content-Type").Split({"boundary="}, StringSplitOptions.None)(1)
        Dim part As String = text.Split({boundary}, StringSplitOptions.None)(1)
        Dim name As String = part.Split({"filename="""}, StringSplitOptions.None)(1).Split(""""c)(0)
        Dim content As String = part.Substring(part.IndexOf(vbCrLf & vbCrLf) + 4)
        content = content.Substring(0, content.Length - 2)
        Dim folder As String = Path.Combine(StateDir, "tracks")
        Directory.CreateDirectory(folder)
        IO.File.WriteAllBytes(Path.Combine(folder, Path.GetFileName(name.Replace("\", "/"))), Encoding.GetEncoding(28591).GetBytes(content))
        Return "OK"
    End Function

    ' The airport of the data nearest to the position, within 5 nm.
    Function NearestAirport(lat As Double, lon As Double) As String
        Dim best As String = "!NOTHING!"
        Dim bestDistance As Double = 5
        For Each a As String() In Rows("airports.txt")
            Dim dLat As Double = (Val(a(1)) - lat) * 60
            Dim dLon As Double = (Val(a(2)) - lon) * 60 * Math.Cos(lat * Math.PI / 180)
            Dim d As Double = Math.Sqrt(dLat * dLat + dLon * dLon)
            If d <= bestDistance Then
                best = a(0)
                bestDistance = d
            End If
        Next
        Return best
    End Function
End Module
