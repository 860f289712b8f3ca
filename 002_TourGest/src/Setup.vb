Imports System.IO
Imports System.Net

Module Setup

    Public TransitionAltitude As String
    Public TimeBelow As String
    Public TimeAbove As String
    Public Website As String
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

            Dim words As String() = Split(responseFromServer, ";")

            Dim Row As Integer

            For Each word As String In words
                Row = Row + 1
                If word = "" Then
                    Row = Row + 1
                Else

                    Dim words1 As String() = Split(word, ":")
                    TransitionAltitude = words1(2)
                    TimeBelow = words1(3)
                    TimeAbove = words1(4)
                    Website = words1(1)

                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

End Module
