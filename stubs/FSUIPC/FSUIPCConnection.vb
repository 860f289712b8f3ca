' Stand-in for the FSUIPC client library, which needs Windows and a running simulator.
' The simulator's memory is a 64 KiB file (FSUIPC_MEMORY, else fsuipc.dat in the temp folder);
' Process writes the offsets the program changed and reads every offset from that file.
Imports System.IO

Namespace FSUIPC

    Public Class FSUIPCConnection
        Friend Shared ReadOnly Offsets As New List(Of OffsetBase)
        Private Shared Memory As FileStream

        Public Shared Sub Open()
            ' A second Open returns quietly in this stub, whereas the FSUIPC client library throws
            ' an FSUIPCException when Open is called on a connection that is already open.
            If Memory IsNot Nothing Then Exit Sub
            Dim file As String = Environment.GetEnvironmentVariable("FSUIPC_MEMORY")
            If String.IsNullOrEmpty(file) Then file = Path.Combine(Path.GetTempPath(), "fsuipc.dat")
            If Not IO.File.Exists(file) Then Throw New FileNotFoundException("No simulator memory", file)
            Memory = New FileStream(file, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite Or FileShare.Delete)
        End Sub

        Public Shared Sub Process()
            ' Processing while closed throws InvalidOperationException here, while the library
            ' throws its own FSUIPCException. Code that catches only FSUIPCException would behave
            ' differently.
            If Memory Is Nothing Then Throw New InvalidOperationException("FSUIPC is not open")
            SyncLock Offsets
                For Each o As OffsetBase In Offsets
                    Dim bytes As Byte() = o.ToBytes()
                    If Not bytes.SequenceEqual(o.LastRead) Then
                        Memory.Position = o.Address
                        Memory.Write(bytes, 0, bytes.Length)
                    End If
                Next
                Memory.Flush()
                Dim image(65535) As Byte
                Memory.Position = 0
                Dim read As Integer = 0
                While read < image.Length
                    Dim n As Integer = Memory.Read(image, read, image.Length - read)
                    If n = 0 Then Exit While
                    read += n
                End While
                For Each o As OffsetBase In Offsets
                    o.FromBytes(image)
                    o.LastRead = o.ToBytes()
                Next
            End SyncLock
        End Sub

        Public Shared Sub Close()
            If Memory Is Nothing Then Exit Sub
            Memory.Dispose()
            Memory = Nothing
        End Sub
    End Class

    Public MustInherit Class OffsetBase
        Friend Address As Integer
        Friend Length As Integer
        Friend LastRead As Byte()
        Friend MustOverride Function ToBytes() As Byte()
        Friend MustOverride Sub FromBytes(image As Byte())
    End Class

    Public Class Offset(Of T)
        Inherits OffsetBase

        Public Property Value As T

        Public Sub New(address As Integer)
            Me.New(address, 0)
        End Sub

        Public Sub New(address As Integer, length As Integer)
            Me.Address = address
            ' The library also handles types such as Single and unsigned integers. Here any type
            ' not listed falls to Case Else and is treated as a byte array of the given length.
            Select Case GetType(T)
                Case GetType(Byte) : Me.Length = 1
                Case GetType(Short) : Me.Length = 2
                Case GetType(Integer) : Me.Length = 4
                Case GetType(Long), GetType(Double) : Me.Length = 8
                Case Else : Me.Length = length
            End Select
            If GetType(T) Is GetType(Byte()) Then Value = CObj(New Byte(length - 1) {})
            If GetType(T) Is GetType(String) Then Value = CObj("")
            LastRead = ToBytes()
            SyncLock FSUIPCConnection.Offsets
                FSUIPCConnection.Offsets.Add(Me)
            End SyncLock
        End Sub

        Friend Overrides Function ToBytes() As Byte()
            Dim v As Object = Value
            Select Case GetType(T)
                Case GetType(Byte) : Return New Byte() {CByte(v)}
                Case GetType(Short) : Return BitConverter.GetBytes(CShort(v))
                Case GetType(Integer) : Return BitConverter.GetBytes(CInt(v))
                Case GetType(Long) : Return BitConverter.GetBytes(CLng(v))
                Case GetType(Double) : Return BitConverter.GetBytes(CDbl(v))
            End Select
            Dim bytes(Length - 1) As Byte
            If TypeOf v Is String Then
                Dim chars As Byte() = Text.Encoding.ASCII.GetBytes(CStr(v))
                Array.Copy(chars, bytes, Math.Min(chars.Length, Length))
            Else
                Array.Copy(CType(v, Byte()), bytes, Math.Min(CType(v, Byte()).Length, Length))
            End If
            Return bytes
        End Function

        Friend Overrides Sub FromBytes(image As Byte())
            Select Case GetType(T)
                Case GetType(Byte) : Value = CObj(image(Address))
                Case GetType(Short) : Value = CObj(BitConverter.ToInt16(image, Address))
                Case GetType(Integer) : Value = CObj(BitConverter.ToInt32(image, Address))
                Case GetType(Long) : Value = CObj(BitConverter.ToInt64(image, Address))
                Case GetType(Double) : Value = CObj(BitConverter.ToDouble(image, Address))
                Case GetType(String)
                    Dim n As Integer = Array.IndexOf(image, CByte(0), Address, Length) - Address
                    If n < 0 Then n = Length
                    Value = CObj(Text.Encoding.ASCII.GetString(image, Address, n))
                Case Else
                    Array.Copy(image, Address, CType(CObj(Value), Byte()), 0, Length)
            End Select
        End Sub
    End Class

End Namespace
