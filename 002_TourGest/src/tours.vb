Imports System.IO
Imports System.Net

Module Tours
    ''' <summary>
    ''' Set by srcLeg (tour and leg) and by srcLegValidare (tour only); they hold the values of the
    ''' last record parsed.
    ''' </summary>
    Public TourNum As String
    Public LegNum As String
    ''' <summary>
    ''' Fills cmbTour with one "id * name" item per record; items are appended without clearing, so
    ''' calling it twice lists each tour twice.
    ''' </summary>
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

            ' An empty body means no tours: the user is told and the combo box is left as it was.
            If responseFromServer = "" Then
                MessageBox.Show("No Tour available", "Attention !!", MessageBoxButtons.OK)
                Return


            End If

            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    Dim fields As String() = Split(record, ":")

                    ' NumeroTour relies on this " * " separator, taking the text before the first
                    ' space as the tour number.
                    frmMain.cmbTour.Items.Add(fields(0) + " * " + fields(1))

                End If

            Next

        Catch ex As WebException


            ' Only WebException is caught; a malformed record raising IndexOutOfRangeException
            ' reaches the caller, and items added before it stay in the list.
            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try


    End Sub

    Sub getLegs(TourID As Integer)

        Try
            Dim request As WebRequest = WebRequest.Create("http://www.vatour.example/TourGest/tours.php")
            request.Method = "POST"
            ' TourID is an Integer, so appending it with & needs no URL encoding.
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

            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    Dim fields As String() = Split(record, ":")

                    ' Builds "f0 * f1 * f2 - f3"; NumeroVolo later returns the third
                    ' space-separated token, which is f1 as long as f0 contains no space. Each
                    ' record needs at least four fields.
                    frmMain.cmbLegs.Items.Add(fields(0) + " * " + fields(1) + " * " + fields(2) + " - " + fields(3))

                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try


    End Sub

    ''' <summary>
    ''' Looks up a leg by flight number, stores its tour and leg numbers in TourNum and LegNum and
    ''' shows fields 1 to 6 on frmMain; SbiancaTour clears the same labels but not the two module
    ''' fields.
    ''' </summary>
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

            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    Dim fields As String() = Split(record, ":")
                    ' Records need at least seven fields; with several records every label shows
                    ' the last one.
                    TourNum = fields(0)
                    LegNum = fields(1)
                    frmMain.lblLegTour.Text = fields(1)
                    frmMain.lblFltNumTour.Text = fields(2)
                    frmMain.lblDepTour.Text = fields(3)
                    frmMain.lblArrTour.Text = fields(4)
                    frmMain.lblRouteTour.Text = fields(5)
                    frmMain.lblRemark.Text = fields(6)


                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try


    End Sub

    ''' <summary>
    ''' Shows the second field of the last non-empty record on frmValidation; an empty reply leaves
    ''' the label unchanged.
    ''' </summary>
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

            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    Dim fields As String() = Split(record, ":")
                    frmValidation.lblTourName.Text = fields(1)

                End If

            Next


        Catch ex As WebException

            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

    ''' <summary>
    ''' Sends the same srcleg request as srcLeg but updates only TourNum and frmValidation.lblLeg,
    ''' so LegNum keeps the value from an earlier srcLeg call.
    ''' </summary>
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

            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    Dim fields As String() = Split(record, ":")
                    TourNum = fields(0)

                    frmValidation.lblLeg.Text = fields(1)


                End If

            Next

        Catch ex As WebException


            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

    Function NumeroTour() As Integer
        ' Example: selected item "5 * Tour" splits on spaces into "5", "*", "Tour"; words(0) = "5"
        ' is converted implicitly to the Integer 5, and a non-numeric first token throws
        ' InvalidCastException.
        Dim words As String() = Split(frmMain.cmbTour.SelectedItem, " ")
        Return words(0)

    End Function

    Function NumeroVolo() As String
        ' Example: "3 * AB123 * X - Y" gives the tokens "3", "*", "AB123" and so on, and words(2)
        ' is "AB123"; a first field containing a space shifts this index.
        Dim words As String() = Split(frmMain.cmbLegs.SelectedItem, " ")
        Return words(2)

    End Function

    ''' <summary>
    ''' Asks for the last validation of a flight by a pilot and sets Pilot.VoloNumero and
    ''' Pilot.Validato from the reply, or Validato to 4 when the reply is empty.
    ''' </summary>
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

            ' Splitting an empty body yields one empty record that the loop skips, so the 4 set
            ' here is what callers see.
            If responseFromServer = "" Then

                Pilot.Validato = 4

            End If

            reader.Close()
            dataStream.Close()
            response.Close()

            ' When the body is not empty, Validato comes from fields(1) of the last non-empty
            ' record; a record without a colon throws IndexOutOfRangeException, which is not
            ' caught here.
            Dim records As String() = Split(responseFromServer, ";")

            For Each record As String In records
                If record <> "" Then

                    Dim fields As String() = Split(record, ":")
                    Pilot.VoloNumero = fields(0)
                    Pilot.Validato = fields(1)

                End If

            Next


        Catch ex As WebException

            ' On a WebException neither Pilot field is changed, so both keep their values from any
            ' earlier call.
            MsgBox("Connection Error.", 0, "ATTENTION !!")
        End Try

    End Sub

End Module
