' Test support: the stand-ins started once for the whole run, with FSUIPC_MEMORY in the
' run's temporary folder and the server as the HTTP proxy; the simulator memory
' written and read through the FSUIPC stand-in; message boxes answered and their texts kept.
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports FSUIPC

''' <summary>
''' NUnit runs StartStands once before the fixtures in its scope and StopStands after all of them.
''' </summary>
<SetUpFixture>
Public Class Stands
    Public Shared Bin, Temp, State, Data As String
    Private Shared Server, Sim As Process

    <OneTimeSetUp>
    Public Sub StartStands()
        Bin = TestContext.CurrentContext.TestDirectory
        Dim root As String = Path.GetFullPath(Path.Combine(Bin, ".."))
        ' tests/run.sh gives the run its own HOME, in the state folder of a temporary folder.
        State = Path.GetDirectoryName(Environment.GetEnvironmentVariable("HOME"))
        Temp = Path.GetDirectoryName(State)
        Data = Path.Combine(Temp, "data")
        Directory.CreateDirectory(Data)
        For Each f As String In Directory.GetFiles(Path.Combine(root, "stubs", "Server", "data"))
            File.Copy(f, Path.Combine(Data, Path.GetFileName(f)))
        Next
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        ' The variables are set before any child process starts, so the setup script, the server
        ' and the sim inherit them. The tested code in this process reaches the server through the
        ' proxy.
        Environment.SetEnvironmentVariable("FSUIPC_MEMORY", Path.Combine(State, "fsuipc.dat"))
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Environment.SetEnvironmentVariable("https_proxy", "http://127.0.0.1:" & port)
        Environment.SetEnvironmentVariable("STATE", State)
        ' The setup script must finish before the server starts.
        Shell("bash", Path.Combine(root, "stubs", "run.sh") & " --setup", root).WaitForExit()
        Server = Shell("mono", String.Join(" ", "Server.exe", port, Q(Data), Q(State), Q(Path.Combine(State, "ivao.pfx"))), Bin)
        Dim up As Boolean = False
        ' The server is polled up to 100 times, 100 ms apart (about 10 seconds), until a TCP
        ' connect succeeds.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    up = True
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Assert.That(up, "server stand-in did not start")
        StartSim()
    End Sub

    <OneTimeTearDown>
    Public Sub StopStands()
        StopSim()
        If Server IsNot Nothing AndAlso Not Server.HasExited Then Server.Kill()
    End Sub

    Private Shared Function Q(text As String) As String
        Return """" & text & """"
    End Function

    Public Shared Function Shell(program As String, args As String, folder As String) As Process
        Dim info As New ProcessStartInfo(program, args) With {.UseShellExecute = False, .WorkingDirectory = folder}
        Return Process.Start(info)
    End Function

    ' The simulator stand-in, with a script that sets only the sim rate: the tests write the rest.
    Public Shared Sub StartSim()
        ' StartSim waits until the sim has written the memory file or exited, then 300 ms more
        ' before the tests poke it.
        Dim script As String = Path.Combine(Temp, "idle.txt")
        File.WriteAllText(script, "0 0x0C1A Short 256" & vbLf)
        Sim = Shell(Path.Combine(State, "Prepar3D"), "Prepar3D.exe " & Q(script), Bin)
        Dim memory As String = Environment.GetEnvironmentVariable("FSUIPC_MEMORY")
        While Not File.Exists(memory) And Not Sim.HasExited
            Threading.Thread.Sleep(50)
        End While
        Threading.Thread.Sleep(300)
    End Sub

    Public Shared Sub StopSim()
        If Sim IsNot Nothing AndAlso Not Sim.HasExited Then
            Sim.Kill()
            Sim.WaitForExit()
        End If
        ' StopSim closes the FSUIPC connection so the next Open connects to a new sim. It deletes
        ' the memory file so StartSim's wait sees the new one.
        FSUIPCConnection.Close()
        File.Delete(Environment.GetEnvironmentVariable("FSUIPC_MEMORY"))
    End Sub

    ' What the server stand-in stored, or "" when nothing was.
    Public Shared Function Stored(name As String) As String
        Dim file As String = Path.Combine(State, name)
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function
End Class

Public Module Memory
    ''' <summary>
    ''' One Offset per address and type, keyed by the decimal address and the type name; &amp;HC1A
    ''' as Short becomes "3098Int16". Because the type is in the key, the same address can be read
    ''' as Short and as Byte without sharing a cell.
    ''' </summary>
    Private ReadOnly Cells As New Dictionary(Of String, Object)

    Private Function Cell(Of T)(address As Integer) As Offset(Of T)
        Dim key As String = address & GetType(T).Name
        ' Every Offset is created with 256 as its second argument, the length used for strings
        ' such as the text at &H3D00.
        If Not Cells.ContainsKey(key) Then Cells(key) = New Offset(Of T)(address, 256)
        Return CType(Cells(key), Offset(Of T))
    End Function

    Public Sub Poke(Of T)(address As Integer, value As T)
        ' Poke sets the value and then Open and Process send it. Peek processes before reading, so
        ' the value it returns is current.
        Cell(Of T)(address).Value = value
        FSUIPCConnection.Open()
        FSUIPCConnection.Process()
    End Sub

    Public Function Peek(Of T)(address As Integer) As T
        Dim c As Offset(Of T) = Cell(Of T)(address)
        FSUIPCConnection.Open()
        FSUIPCConnection.Process()
        Return c.Value
    End Function

    Public Sub Position(lat As Double, lon As Double)
        ' Latitude is scaled so that 90 degrees becomes 10001750 × 2^32, and longitude so that 360
        ' degrees becomes 2^64. LIRF's 12.2389 east, for example, is written as 12.2389/360 of
        ' 2^64.
        Poke(Of Long)(&H560, CLng(lat * 10001750.0 * 65536.0 * 65536.0 / 90))
        Poke(Of Long)(&H568, CLng(lon * 65536.0 * 65536.0 * 65536.0 * 65536.0 / 360))
    End Sub

    Public Sub Speed(knots As Double)
        ' Knots go to metres per second and then to 16.16 fixed point. 20 knots is about 10.289
        ' m/s, written as 674293.
        Poke(Of Integer)(&H2B4, CInt(knots * 1852 / 3600 * 65536))
    End Sub
End Module

Public Module Dialogs
    ' Every message box the code opens is answered with Answer; its text is kept in Texts.
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private WithEvents Watch As Timer

    Public Sub Watching()
        ' The 50 ms timer is started only once. It runs on the UI thread, and a modal message box
        ' keeps that thread's message loop going, so the timer can close the box.
        If Watch Is Nothing Then
            Watch = New Timer With {.Interval = 50}
            Watch.Start()
        End If
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' The box is found by its WinForms type name, and its text comes from the private
            ' msgbox_text field. Setting DialogResult closes it with Answer.
            If f.GetType().Name = "MessageBoxForm" And f.Visible Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ' Calls a handler or other member the form keeps private, as its event would.
    Public Sub Raise(target As Object, handler As String)
        Dim m As MethodInfo = target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        ' Members with parameters get Nothing as sender and EventArgs.Empty; parameterless members
        ' are called with no arguments.
        m.Invoke(target, If(m.GetParameters().Length = 0, Nothing, {Nothing, EventArgs.Empty}))
    End Sub

    ' Lets queued messages and pending timers run.
    Public Sub Pump(milliseconds As Integer)
        ' DoEvents runs every 10 ms until the time is up, letting closes, timers and background
        ' work complete.
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub
End Module
