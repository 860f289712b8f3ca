Imports System.IO
Imports System.Net

Module Setup

    ''' <summary>
    ''' These four values are filled only by getSetup and stay Nothing until it succeeds.
    ''' </summary>
    Public TransitionAltitude As String
    Public TimeBelow As String
    Public TimeAbove As String
    Public Website As String
    ''' <summary>
    ''' Set here and not changed by getSetup.
    ''' </summary>
    Public NumVersione As String = "1.0"

    Sub getSetup()


        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/setup.php")
            request.Method = "POST"
            Dim postData As String = "action=getSetup"
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = byteArray.Length
            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

            Dim response As WebResponse = request.GetResponse()
            dataStream = response.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd()
            reader.Close()
            dataStream.Close()
            response.Close()

            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    ' Each non-empty record needs at least five fields; fields(0) is unused,
                    ' fields(1) goes to Website and fields(2) to fields(4) to the three settings
                    ' above, and with several records the last one wins.
                    Dim fields As String() = Split(record, ":")
                    TransitionAltitude = fields(2)
                    TimeBelow = fields(3)
                    TimeAbove = fields(4)
                    Website = fields(1)

                End If

            Next

        Catch ex As WebException


            ' On a WebException the earlier values are kept, so callers may still see Nothing.
            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

End Module
