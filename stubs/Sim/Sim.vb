' Stand-in for the flight simulator (Prepar3D.exe): it creates the 64 KiB memory file that the
' FSUIPC stand-in opens and plays a flight script through that stand-in's Offset and Process,
' then keeps running until stopped. A script line: <second> <offset, hex> <type> <value>,
' type Byte, Short, Integer, Long, Double or String; lines starting with # are comments.
' Usage: Prepar3D.exe [script]   (default: flight.txt beside the program)
Imports FSUIPC

Module Sim

    Sub Main(args As String())
        Dim script As String = If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "flight.txt"))
        Dim memory As String = Environment.GetEnvironmentVariable("FSUIPC_MEMORY")
        If String.IsNullOrEmpty(memory) Then memory = Path.Combine(Path.GetTempPath(), "fsuipc.dat")
        File.WriteAllBytes(memory, New Byte(65535) {})
        FSUIPCConnection.Open()
        Dim offsets As New Dictionary(Of String, Object)
        Dim started As Date = Now
        Dim lines As String() = File.ReadAllLines(script)
        Dim i As Integer = 0
        While i < lines.Length
            Dim second As Double = Val(lines(i).Split(" "c)(0))
            While (Now - started).TotalSeconds < second
                Threading.Thread.Sleep(50)
            End While
            FSUIPCConnection.Process()
            ' Every line of the same second is written by one Process.
            While i < lines.Length AndAlso Val(lines(i).Split(" "c)(0)) = second
                Dim parts As String() = lines(i).Split({" "c}, 4)
                i += 1
                If parts.Length < 4 Or lines(i - 1).StartsWith("#") Then Continue While
                Dim address As Integer = Convert.ToInt32(parts(1), 16)
                Dim o As Object = Nothing
                If Not offsets.TryGetValue(parts(1) & parts(2), o) Then
                    Select Case parts(2)
                        Case "Byte" : o = New Offset(Of Byte)(address)
                        Case "Short" : o = New Offset(Of Short)(address)
                        Case "Integer" : o = New Offset(Of Integer)(address)
                        Case "Long" : o = New Offset(Of Long)(address)
                        Case "Double" : o = New Offset(Of Double)(address)
                        Case Else : o = New Offset(Of String)(address, 256)
                    End Select
                    offsets(parts(1) & parts(2)) = o
                End If
                Select Case parts(2)
                    Case "Byte" : o.Value = CByte(parts(3))
                    Case "Short" : o.Value = CShort(parts(3))
                    Case "Integer" : o.Value = CInt(parts(3))
                    Case "Long" : o.Value = CLng(parts(3))
                    Case "Double" : o.Value = Val(parts(3))
                    Case Else : o.Value = parts(3)
                End Select
            End While
            FSUIPCConnection.Process()
        End While
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
