Imports FSUIPC

''' <summary>
''' The connection Traker and Funzioni open and close around each read: Open says whether the
''' simulator answered, and Process does nothing while no connection is open.
''' </summary>
Public Class FSUIPC

    Public Function Open() As Boolean
        Try
            FSUIPCConnection.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Process()
        Try
            FSUIPCConnection.Process()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Close()
        FSUIPCConnection.Close()
    End Sub

End Class
