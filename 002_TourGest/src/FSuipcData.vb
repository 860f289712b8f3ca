Imports FSUIPC

Module FSuipcData
    ''' <summary>
    ''' Holds "1" after a successful open and "0" after a failure; StartTimer reads it to choose
    ''' between polling and reopening.
    ''' </summary>
    Public FSConnectionStatus As Object

    ''' <summary>
    ''' Each Value below is refreshed only by FSUIPCConnection.Process in StartTimer, so the getters
    ''' return data from the last successful poll.
    ''' </summary>
    Public TrueAirSpeed As New FSUIPC.Offset(Of Integer)(&H2B8)
    Public Altitude As New FSUIPC.Offset(Of Long)(&H570)
    Public verticalspeed As New FSUIPC.Offset(Of Integer)(&H30C)
    Public Longitude As New FSUIPC.Offset(Of Long)(&H568)
    Public Latitude As New FSUIPC.Offset(Of Long)(&H560)
    Public aircraftused As New FSUIPC.Offset(Of String)(&H3D00, 48)


    Public Sub FSConnect()
        Try
            FSUIPCConnection.Open()
            frmMain.FsUipcStatuslbl.ForeColor = Color.White
            frmMain.FsUipcStatuslbl.Text = " Fsuipc Connected "
            frmMain.FsUipcStatuslbl.BackColor = Color.Green
            FSConnectionStatus = "1"
        Catch ex As Exception
            FSConnectionStatus = "0"
            ' Closing after a failed Open resets the connection so that a later StartTimer call
            ' can try again.
            FSUIPCConnection.Close()
            frmMain.FsUipcStatuslbl.ForeColor = Color.White
            frmMain.FsUipcStatuslbl.Text = " Fsuipc Disconnected "
            frmMain.FsUipcStatuslbl.BackColor = Color.Red
        End Try
    End Sub

    Public Sub StartTimer()
        Try


            If FSConnectionStatus = "1" Then

                FSUIPCConnection.Process()
                frmMain.lblAircraft.Text = getairplaneused()

            Else
                ' This branch only reopens the connection; no values are read until the next call
                ' finds the status set to "1".
                FSUIPCConnection.Open()
                FSConnectionStatus = "1"

            End If
        Catch ex As Exception
            FSConnectionStatus = "0"
            FSUIPCConnection.Close()
        End Try

    End Sub

    Public Function getaltitude()

        ' A raw value of 4294967296 gives 3.28084, which CInt rounds to 3.
        Return CInt((Altitude.Value * 3.28084) / 4294967296)

    End Function


    Public Function getTrueAirSpeed()

        Return CInt(TrueAirSpeed.Value / 128)

    End Function


    Public Function getlatitude()

        Return (Latitude.Value * 90) / 4.2957189152768E+16

    End Function

    Public Function getlongitude()

        ' A raw value of 4611686018427387904, a quarter of the divisor, gives 90; the result stays
        ' an unrounded Double.
        Return (Longitude.Value * 360.0) / 1.8446744073709552E+19

    End Function

    Public Function getairplaneused()


        Return aircraftused.Value

    End Function

End Module
