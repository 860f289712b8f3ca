Imports System.IO
Imports System.Net

Module Tours
    Public TourNum As String
    Public LegNum As String
    Sub getTours()

        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/tours.php")
            request.Method = "POST"
            Dim postData As String = "action=tours"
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

            If responseFromServer = "" Then
                MessageBox.Show("No Tour available", "Attention !!", MessageBoxButtons.OK)
                Return


            End If

            Dim words As String() = Split(responseFromServer, ";")

            Dim Row As Integer

            For Each word As String In words
                Row = Row + 1
                If word = "" Then
                    Row = Row + 1
                Else

                    Dim words1 As String() = Split(word, ":")

                    frmMain.cmbTour.Items.Add(words1(0) + " * " + words1(1))

                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try


    End Sub

    Sub getLegs(TourID As Integer)

        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/tours.php")
            request.Method = "POST"
            Dim postData As String = "action=legs&tourID=" & TourID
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

                    frmMain.cmbLegs.Items.Add(words1(0) + " * " + words1(1) + " * " + words1(2) + " - " + words1(3))

                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try


    End Sub

    Sub srcLeg(FlightNumber As String)

        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/tours.php")
            request.Method = "POST"
            Dim postData As String = "action=srcleg&FlightNumber=" + WebUtility.UrlEncode(FlightNumber)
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
                    TourNum = words1(0)
                    LegNum = words1(1)
                    frmMain.lblLegTour.Text = words1(1)
                    frmMain.lblFltNumTour.Text = words1(2)
                    frmMain.lblDepTour.Text = words1(3)
                    frmMain.lblArrTour.Text = words1(4)
                    frmMain.lblRouteTour.Text = words1(5)
                    frmMain.lblRemark.Text = words1(6)


                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try


    End Sub

    Sub getTourName(TourNumber As String)


        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/tours.php")
            request.Method = "POST"
            Dim postData As String = "action=gettourname&TourID=" + WebUtility.UrlEncode(TourNumber)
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
                    frmValidation.lblTourName.Text = words1(1)

                End If

            Next


        Catch ex As WebException

            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

    Sub srcLegValidare(FlightNumber As String)

        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/tours.php")
            request.Method = "POST"
            Dim postData As String = "action=srcleg&FlightNumber=" + WebUtility.UrlEncode(FlightNumber)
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
                    TourNum = words1(0)

                    frmValidation.lblLeg.Text = words1(1)


                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

    Function NumeroTour() As Integer
        Dim words As String() = Split(frmMain.cmbTour.SelectedItem, " ")
        Dim numero As Integer = words(0)
        Return numero

    End Function

    Function NumeroVolo() As String
        Dim words As String() = Split(frmMain.cmbLegs.SelectedItem, " ")
        NumeroVolo = words(2)
        Return NumeroVolo

    End Function

    Sub getLastValidate(Pilota As String, Volo As String)


        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/tours.php")
            request.Method = "POST"
            Dim postData As String = "action=lastvalid&Pilota=" + WebUtility.UrlEncode(Pilota) + "&Volo=" + WebUtility.UrlEncode(Volo)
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

            If responseFromServer = "" Then

                Pilot.Validato = 4

            End If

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
                    Pilot.VoloNumero = words1(0)
                    Pilot.Validato = words1(1)

                End If

            Next


        Catch ex As WebException

            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

End Module
