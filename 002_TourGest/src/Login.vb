Imports System.IO
Imports System.Net

Module Login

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

            Dim words As String() = Split(responseFromServer, ";")

            Dim Row As Integer

            For Each word As String In words
                Row = Row + 1
                If word = "" Then
                    Row = Row + 1
                Else

                    Dim words1 As String() = Split(word, ":")
                    Pilot.PilotId = words1(0)
                    Pilot.PilotIcao = words1(1)
                    Pilot.PilotYear = words1(2)
                    Pilot.PilotSurname = words1(3)
                    Pilot.PilotName = words1(4)

                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try





    End Sub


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

            Dim words As String() = Split(responseFromServer, ";")
            Dim Row As Integer

            For Each word As String In words
                Row = Row + 1
                If word = "" Then
                    Row = Row + 1
                Else

                    Dim words1 As String() = Split(word, ":")
                    Pilot.PilotLevel = words1(1)
                End If
            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub




End Module
