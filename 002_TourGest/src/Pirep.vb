Imports System.IO
Imports System.Net

Module Pirep

    ''' <summary>
    ''' Sends one report as nine URL-encoded form fields to pireps.php and shows a dialog with the
    ''' outcome; nothing is returned, so success is visible only to the user.
    ''' </summary>
    Sub SendPirep(Callsign As String, Aircraft As String, FlightNum As String, DepIcao As String, ArrIcao As String, PirepFileName As String, Validated As String, TourNR As String, LegNR As String)


        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/pireps.php")
            request.Method = "POST"
            ' Each value goes through UrlEncode, so characters such as & or = inside a field
            ' cannot split it into extra form parameters.
            Dim postData As String = "action=scrivi&PirepCallsign=" + WebUtility.UrlEncode(Callsign) + "&PirepAereo=" + WebUtility.UrlEncode(Aircraft) + "&PirepFltNum=" + WebUtility.UrlEncode(FlightNum) + "&PirepDepIcao=" + WebUtility.UrlEncode(DepIcao) + "&PirepArrIcao=" + WebUtility.UrlEncode(ArrIcao) + "&PirepFileName=" + WebUtility.UrlEncode(PirepFileName) + "&PirepValidated=" + WebUtility.UrlEncode(Validated) + "&TourNumero=" + WebUtility.UrlEncode(TourNR) + "&LegNumero=" + WebUtility.UrlEncode(LegNR)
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

            ' The comparison is exact and case-sensitive: a body of "ok", or "OK" followed by a
            ' newline, counts as failure.
            If responseFromServer = "OK" Then

                MessageBox.Show("Pirep Filed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Pirep not filed", "Error!", MessageBoxButtons.OK)
            End If


        Catch ex As WebException


            ' A network error shows this message instead of either outcome dialog; other exception
            ' types are not caught here.
            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub


End Module
