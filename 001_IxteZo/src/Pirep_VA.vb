Imports System.Net
Imports System.IO

''' <summary>
''' Builds and sends a flight report from a Windows form. GetFPL_Click copies timing, landing and
''' distance values from Traker into the form. It then downloads the IVAO whazzup feed, finds the
''' text after the callsign in va_cs and splits it on commas so FplField can fill the plan boxes.
''' sendfpl_Click validates the boxes, derives a flight duration in minutes and sends every field as
''' a query string in a GET request. It hides the form only when the reply is exactly !OK!.
''' </summary>
Public Class Pirep_VA

    Private Sub Pirep_VA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Sub GetFPL_Click() Handles GetFPL.Click

        Dim whazzupUrl As String = "https://api.ivao.aero/v2/tracker/whazzup"
        ' serve per tls 1.2 security
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Ssl3
        ' TLS 1.2 is set process-wide before the HTTPS request below is sent.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Dim responseData As String
        Dim found As Integer
        Dim zenvatro_length As Integer
        Dim index As Integer
        Dim scritta As String
        Dim elementi() As String

        Dim RequestIvao As WebRequest = WebRequest.Create(whazzupUrl)

        ' to place zenvatro data into form
        hdeptime.Text = Traker.t_offh
        mdeptime.Text = Traker.t_offm
        hlandtime.Text = Traker.land_h
        mlandtime.Text = Traker.land_m
        landed.Text = Traker.LblArrival.Text
        landingrate.Text = Traker.Str_tdspeed
        distance.Text = Math.Round(Traker.Funzione.Distance).ToString()

        Dim ResponseIvao As WebResponse
        Try
            ResponseIvao = RequestIvao.GetResponse()
        Catch ex As Exception
            route.Text = "Fpl not detected ! Check IVAO FPL or conecction"
            Exit Sub
        End Try


        Dim CountBytesIvao As Integer = 0
        Dim zenvatro_buf As Byte() = New Byte(256) {}
        Dim stringStreamIvao As Stream = ResponseIvao.GetResponseStream()
        ' Reads the body in chunks, decoding each as ASCII and appending it, until Read returns 0
        ' at end of stream.
        CountBytesIvao = stringStreamIvao.Read(zenvatro_buf, 0, 256)
        Dim zenvatro_strContent As New System.Text.StringBuilder("")
        route.Text = ""
        While (CountBytesIvao <> 0)
            zenvatro_strContent.Append(System.Text.Encoding.ASCII.GetString(zenvatro_buf, 0, CountBytesIvao))
            CountBytesIvao = stringStreamIvao.Read(zenvatro_buf, 0, 255)
        End While
        responseData = zenvatro_strContent.ToString()
        stringStreamIvao.Close()
        ResponseIvao.Close()

        found = InStr(responseData, va_cs.Text)
        If found > 0 Then

            zenvatro_length = responseData.Length
            index = found
            ' Scans forward from the match for the first "}}" pair; if there is none, index stops
            ' at the last position and the rest of the feed is taken.
            While (index + 1 < zenvatro_length)
                If responseData(index) = "}" And responseData(index + 1) = "}" Then
                    Exit While
                End If
                index += 1
            End While

            scritta = Mid(responseData, found, index - found)
            ' Fields are then addressed by their position in this comma-split list, so the indices
            ' below depend on the feed's field order.
            elementi = Split(scritta, ",")
            ' With 32 or fewer pieces, index 32, the highest one read below, would not exist, so
            ' the plan is treated as not found.
            If elementi.Length <= 32 Then
                route.Text = "Fpl not detected ! Check IVAO FPL or conecction"
                Exit Sub
            End If
            ' aircraft
            ac.Text = FplField(elementi, 22)

            ' Dep
            dep.Text = FplField(elementi, 24)

            'Arr
            arr.Text = FplField(elementi, 25)

            'Alt
            alt.Text = FplField(elementi, 26)

            'Route
            route.Text = FplField(elementi, 28)

            'flrules
            flrules.Text = FplField(elementi, 32)

            'tas
            tas.Text = FplField(elementi, 30)

            'fl
            fl.Text = FplField(elementi, 31)

        Else
            route.Text = "Fpl not detected ! Check IVAO FPL or conecction"
        End If

    End Sub

    ''' <summary>
    ''' Returns the text between the first and second colon with double quotes removed, e.g.
    ''' "arrivalId":"LIRF" gives LIRF. An out-of-range index or a piece without a colon gives an
    ''' empty string.
    ''' </summary>
    Private Function FplField(elementi() As String, i As Integer) As String
        If elementi Is Nothing OrElse i < 0 OrElse i >= elementi.Length Then
            Return ""
        End If
        Dim subelement() As String = Split(elementi(i), ":")
        If subelement.Length < 2 Then
            Return ""
        End If
        Return subelement(1).Replace("""", "")
    End Function


    Private Sub sendfpl_Click(sender As Object, e As EventArgs) Handles sendfpl.Click

        ' Only departure, arrival and route must be non-empty, and the four time boxes must parse
        ' as integers; the other boxes may be sent empty.
        If dep.Text = "" Or arr.Text = "" Or Not Integer.TryParse(hdeptime.Text, Nothing) Or Not Integer.TryParse(mdeptime.Text, Nothing) Or Not Integer.TryParse(hlandtime.Text, Nothing) Or Not Integer.TryParse(mlandtime.Text, Nothing) Or route.Text = "" Then
            MsgBox("Inserisci i dati mancanti")
        Else

            Dim qString As String

            Dim h_time As String = hdeptime.Text
            Dim m_time As String = mdeptime.Text
            Dim h_ldtime As String = hlandtime.Text
            Dim m_ldtime As String = mlandtime.Text
            Dim time_total1 As Integer = 0
            Dim time_total2 As Integer = 0
            Dim flight_time As Integer = 0


            ' Times become minutes after midnight, with hour 0 counted as 24, so 00:20 becomes
            ' 1460.
            time_total1 = (Convert.ToInt32(h_time)) * 60
            If time_total1 = 0 Then
                time_total1 = 1440
            End If
            time_total1 = time_total1 + Convert.ToInt32(m_time)
            time_total2 = time_total1
            time_total1 = (Convert.ToInt32(h_ldtime)) * 60
            If time_total1 = 0 Then
                time_total1 = 1440
            End If
            time_total1 = time_total1 + Convert.ToInt32(m_ldtime)

            ' A landing not later than departure counts as the next day: departing 10:00 (600) and
            ' landing 09:00 (540) gives 540 + 1440 - 600 = 1380; equal times give 1440.
            If time_total1 > time_total2 Then
                flight_time = time_total1 - time_total2
            Else
                flight_time = (time_total1 + 1440) - time_total2
            End If

            ' User values are URL-encoded so spaces and ampersands in the route cannot split the
            ' query; Data is the date picker formatted day-month-year.
            qString = "VA_cs=" & WebUtility.UrlEncode(va_cs.Text) & "&VID=" & WebUtility.UrlEncode(vid_ivao.Text) & "&fr=" & WebUtility.UrlEncode(flrules.Text) & "&ac=" & WebUtility.UrlEncode(ac.Text) & "&tas=" & WebUtility.UrlEncode(tas.Text) & "&fl=" & WebUtility.UrlEncode(fl.Text)
            qString = qString & "&DepIcao=" & WebUtility.UrlEncode(dep.Text) & "&ArrIcao=" & WebUtility.UrlEncode(arr.Text) & "&AltIcao=" & WebUtility.UrlEncode(alt.Text) & "&LandIcao=" & WebUtility.UrlEncode(landed.Text) & "&toH=" & WebUtility.UrlEncode(h_time) & "&toM=" & WebUtility.UrlEncode(m_time)
            qString = qString & "&landH=" & WebUtility.UrlEncode(h_ldtime) & "&landM=" & WebUtility.UrlEncode(m_ldtime) & "&fldu=" & flight_time.ToString & "&dist=" & WebUtility.UrlEncode(distance.Text) & "&fuel=" & WebUtility.UrlEncode(fuel.Text) & "&unit=" & WebUtility.UrlEncode(unit.Text)
            qString = qString & "&route=" & WebUtility.UrlEncode(route.Text) & "&type=" & "" & "&lrate=" & WebUtility.UrlEncode(landingrate.Text) & "&Data=" + dof.Value.ToString("dd-MM-yyyy")

            Dim req As HttpWebRequest = DirectCast(HttpWebRequest.Create("http://www.pirep-host.example/AdminVA/" & "instrkpirep.php?" & qString), HttpWebRequest)
            Dim resp As HttpWebResponse
            Dim respStream As Stream
            Try

                ' The reply body replaces qString. If the request throws, qString still holds the
                ' query, so the !OK! check below fails and only the error box appears.
                resp = DirectCast(req.GetResponse(), HttpWebResponse)
                respStream = resp.GetResponseStream()
                Dim reader As New StreamReader(respStream)
                qString = reader.ReadToEnd()
                reader.Close()
            Catch ex As Exception
                MsgBox("Error sending VA pirep! Check you internet connection and retry!" & vbNewLine)
            Finally
                If resp IsNot Nothing Then resp.Close()
            End Try


            If qString = "!OK!" Then
                MsgBox("VA pirep sent" & vbNewLine)
                Me.Hide()

            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The callsign is placed into the tracker search URL, which Process.Start opens with the
        ' system's default handler.
        Dim sWebSite As String = "http://tracker.ivao.aero/search.php?vid=&callsign=" & va_cs.Text & "&conntype=&date=&search=Search"
        System.Diagnostics.Process.Start(sWebSite)
    End Sub

End Class
