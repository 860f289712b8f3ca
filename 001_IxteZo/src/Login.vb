' Posts a callsign to the remote login script, reads the whole text reply and copies parts of it
' into the shared Pilot fields. On a WebException a message box is shown instead.
Imports System.Net

Module Login

    Public Sub getPilot(Icao As String)


        Try
            Dim fields() As String
            Dim records() As String

            Dim Request As WebRequest = WebRequest.Create("http://www.flightclub.example/TourGest/login.php")
            Request.Method = "POST"

            Dim postData As String = "action=getpilot&callsign=" & Icao

            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)

            Request.ContentType = "application/x-www-form-urlencoded"

            ' Uses the UTF-8 byte count, which is what gets written to the stream below.
            Request.ContentLength = byteArray.Length

            Dim dataStream As IO.Stream = Request.GetRequestStream()

            dataStream.Write(byteArray, 0, byteArray.Length)

            dataStream.Close()

            Dim Response As WebResponse = Request.GetResponse()


            dataStream = Response.GetResponseStream()

            Dim reader As New IO.StreamReader(dataStream)

            Dim responseFromServer As String = reader.ReadToEnd()

            reader.Close()
            dataStream.Close()
            Response.Close()


            ' Records are split on ";" and fields on ":". When there are several records, the
            ' values of the last non-empty one remain in Pilot.
            records = Split(responseFromServer, ";")

            For Each record As String In records
                ' Skips empty pieces, such as the one after a trailing semicolon.
                If record <> "" Then
                    fields = Split(record, ":")
                    Pilot.PilotIcao = fields(1)
                    Pilot.PilotYear = fields(2)
                    Pilot.PilotVA = fields(5)

                End If
            Next
        Catch ex As WebException
            MsgBox("Connection Error.", , "ATTENTION !!")
        End Try

    End Sub
End Module
