Imports System.IO
Imports System.Net

''' <summary>
''' Fetches PIREPs from the server into frmValidation's grid and posts a validation decision back.
''' getPireps posts action=getpireps and reads the reply as rows ending in ";" with nine
''' ":"-separated fields, then adds one grid row per non-empty row. Griglia gives the grid its nine
''' named columns and must run before Rows.Add; columns 4 to 8 stay hidden but keep their values.
''' ValidaPirep posts the chosen fields, URL-encoded, with action=valida and confirms only when the
''' reply is exactly "OK". Both methods catch only WebException, so parsing errors reach the caller.
''' </summary>
Module Validare
    Public Sub getPireps()

        Try
            ' declar Request & Response
            Dim request As WebRequest
            Dim response As WebResponse
            Dim reader As StreamReader
            Dim datastream As Stream

            Dim pireps As String
            Dim pirepsRow() As String
            Dim pirepsCol As String()

            'Setup new web request
            request = WebRequest.Create("http://www.virtualairline.example/TourGest/pireps.php")
            ' set info & fields
            request.Method = "POST"
            Dim postString = "action=getpireps"
            ' convert string into byte array
            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postString)
            ' fields to hold POST data
            request.ContentType = "application/x-www-form-urlencoded"
            ' The length must equal the UTF-8 byte count written below and must be set before
            ' GetRequestStream, because the request headers are sent with that call.
            request.ContentLength = byteArray.Length
            ' get the request stream which you write to
            datastream = request.GetRequestStream()
            datastream.Write(byteArray, 0, byteArray.Length)
            datastream.Close()

            'get resoonse from remote server
            response = request.GetResponse()

            datastream = response.GetResponseStream()

            'Reader stream
            reader = New StreamReader(datastream)
            'read response from remote server
            pireps = reader.ReadToEnd()

            'Stop all processing
            reader.Close()
            datastream.Close()
            response.Close()

            ' An empty reply means no PIREPs are waiting. The grid is then left exactly as it was,
            ' with no columns set up.
            If pireps = "" Then
                MessageBox.Show("No Pireps available", "Attention !!", MessageBoxButtons.OK)
            Else

                ' Example reply "12:ABC123:T01:2024-03-15:B738:f.txt:LIRF:LIML:;" splits into that
                ' row and a trailing empty string, which the check below skips. No field can
                ' contain ":" or ";".
                pirepsRow = Split(pireps, ";")

                For Each rowline In pirepsRow
                    If rowline <> "" Then
                        pirepsCol = Split(rowline, ":")
                        ' Griglia runs again for every row. It only re-applies the same
                        ' nine-column layout, so existing rows are kept.
                        Griglia()
                        ' The date is parsed with the current culture and shown as day-month-year.
                        ' A value that cannot be parsed throws FormatException, which the
                        ' WebException handler does not catch.
                        Dim pirepDate As DateTime = Convert.ToDateTime(pirepsCol(3))
                        ' row(8) gives indices 0 to 8, one per grid column. A server row with
                        ' fewer than nine fields throws IndexOutOfRangeException here.
                        Dim row(8) As String
                        row(0) = pirepsCol(0)
                        row(1) = pirepsCol(1)
                        row(2) = pirepsCol(2)
                        row(3) = pirepDate.ToString("dd-MM-yyyy")
                        row(4) = pirepsCol(4)
                        row(5) = pirepsCol(5)
                        row(6) = pirepsCol(6)
                        row(7) = pirepsCol(7)
                        row(8) = pirepsCol(8)

                        frmValidation.dbGridPirep.Rows.Add(row)
                    End If
                Next

            End If

        Catch ex As WebException
            MsgBox("Connection Error.", , "ATTENTION !!")
        End Try
    End Sub

    Public Sub ValidaPirep(ByVal PirepNum As String, ByVal Callsign As String, ByVal Aircraft As String, ByVal FlightNum As String, ByVal DepIcao As String, ByVal ArrIcao As String, ByVal Validated As String, ByVal Validatore As String, ByVal Note As String)

        Try
            Dim request As WebRequest
            Dim response As WebResponse
            Dim reader As StreamReader
            Dim datastream As Stream

            Dim responseFromServer As String

            request = WebRequest.Create("http://www.virtualairline.example/TourGest/pireps.php")

            request.Method = "POST"

            ' Each value is URL-encoded, so an "&" or "=" in a note stays inside its own field
            ' instead of starting a new one.
            Dim postString = "action=valida" & "&PirepID=" & WebUtility.UrlEncode(PirepNum) & "&PirepCallsign=" & WebUtility.UrlEncode(Callsign) & "&PirepAereo=" & WebUtility.UrlEncode(Aircraft) & "&PirepFltNum=" & WebUtility.UrlEncode(FlightNum) & "&PirepDepIcao=" & WebUtility.UrlEncode(DepIcao) & "&PirepArrIcao=" & WebUtility.UrlEncode(ArrIcao) & "&PirepValidated=" & WebUtility.UrlEncode(Validated) & "&PirepValidatore=" & WebUtility.UrlEncode(Validatore) & "&PirepNote=" & WebUtility.UrlEncode(Note)

            Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postString)

            request.ContentType = "application/x-www-form-urlencoded"

            request.ContentLength = byteArray.Length

            datastream = request.GetRequestStream()
            datastream.Write(byteArray, 0, byteArray.Length)
            datastream.Close()

            response = request.GetResponse()

            datastream = response.GetResponseStream()

            reader = New StreamReader(datastream)
            responseFromServer = reader.ReadToEnd()

            reader.Close()
            datastream.Close()
            response.Close()
            ' Any reply other than exactly "OK" passes without a message.
            If responseFromServer = "OK" Then
                MessageBox.Show("Pirep Updated", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As WebException
            MsgBox("Connection Error.", , "ATTENTION !!")
        End Try
    End Sub

    ''' <summary>
    ''' The header and cell styles, widths and names are assigned on every call. The names "PirepId"
    ''' through "Note" are the keys for reading a cell by column name.
    ''' </summary>
    Public Sub Griglia()

        ' Proprietà Delle Colonne Della GridTabellaPirep

        frmValidation.dbGridPirep.ColumnCount = 9


        ' Edit For Column Headers 
        frmValidation.dbGridPirep.ColumnHeadersDefaultCellStyle.Font = New Font("Verdana", 9)
        frmValidation.dbGridPirep.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        frmValidation.dbGridPirep.DefaultCellStyle.Font = New Font("Verdana", 9)
        frmValidation.dbGridPirep.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' PirepID
        frmValidation.dbGridPirep.Columns(0).Width = 70
        frmValidation.dbGridPirep.Columns(0).Name = "PirepId"

        'Callsign
        frmValidation.dbGridPirep.Columns(1).Width = 80
        frmValidation.dbGridPirep.Columns(1).Name = "Callsign"

        'FlighNum
        frmValidation.dbGridPirep.Columns(2).Width = 100
        frmValidation.dbGridPirep.Columns(2).Name = "Flight Nr."

        'Data
        frmValidation.dbGridPirep.Columns(3).Width = 110
        frmValidation.dbGridPirep.Columns(3).Name = "Date"

        'Aereo
        frmValidation.dbGridPirep.Columns(4).Name = "Aereo"
        frmValidation.dbGridPirep.Columns(4).Visible = False

        'File
        frmValidation.dbGridPirep.Columns(5).Name = "File"
        frmValidation.dbGridPirep.Columns(5).Visible = False

        'Departure
        frmValidation.dbGridPirep.Columns(6).Name = "Departure"
        frmValidation.dbGridPirep.Columns(6).Visible = False

        'Arrival
        frmValidation.dbGridPirep.Columns(7).Name = "Arrival"
        frmValidation.dbGridPirep.Columns(7).Visible = False

        'Note
        frmValidation.dbGridPirep.Columns(8).Name = "Note"
        frmValidation.dbGridPirep.Columns(8).Visible = False
    End Sub
End Module
