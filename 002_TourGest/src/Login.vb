Imports System.IO
Imports System.Net

Module Login

    ''' <summary>
    ''' Posts the callsign to login.php and copies the colon-separated fields of each non-empty
    ''' ";"-delimited record into Pilot, so with several records the last one wins; an empty reply
    ''' leaves Pilot unchanged.
    ''' </summary>
    Sub getPilot(Icao As String)


        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/login.php")
            request.Method = "POST"
            Dim postData As String = "action=getpilot&callsign=" + WebUtility.UrlEncode(Icao)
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

            ' Example: "7:ABC:x:y:z;" splits into "7:ABC:x:y:z" and a trailing empty string, which
            ' the check below skips.
            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    Dim fields As String() = Split(record, ":")
                    ' A record with fewer than five fields throws IndexOutOfRangeException, which
                    ' is not a WebException and so reaches the caller.
                    Pilot.PilotId = fields(0)
                    Pilot.PilotIcao = fields(1)
                    Pilot.PilotYear = fields(2)
                    Pilot.PilotSurname = fields(3)
                    Pilot.PilotName = fields(4)

                End If

            Next

        Catch ex As WebException


            ' Only WebException is handled, covering failures in GetRequestStream and GetResponse;
            ' Pilot keeps whatever it held before.
            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try





    End Sub


    ''' <summary>
    ''' Same request pattern as getPilot with action=getlevel; only the second field of each record
    ''' is used and fields(0) is ignored.
    ''' </summary>
    Sub getLevel(Icao As String)


        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/login.php")
            request.Method = "POST"
            Dim postData As String = "action=getlevel&callsign=" + WebUtility.UrlEncode(Icao)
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

                    Dim fields As String() = Split(record, ":")
                    ' Each record needs at least two fields; the last non-empty record decides
                    ' PilotLevel.
                    Pilot.PilotLevel = fields(1)
                End If
            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub




End Module
