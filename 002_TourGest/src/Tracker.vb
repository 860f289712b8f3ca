Imports System.IO
Imports System.Net

''' <summary>
''' Records a flight's track and running totals, then uploads the track. Each ScriviTraccia call
''' appends one fix to the file in TrackFile, adds the distance from the previous fix to Distanza,
''' and raises MaxSpeed and MaxAltitude when the new reading is higher. TrackFile must hold a path,
''' for example from TrackName, before ScriviTraccia or SendTrackFile runs. TrackName builds that
''' path in the temp folder from the pilot ID, the tour flight number on frmMain and a date and time
''' stamp. SendTrackFile posts the file and deletes it only after the upload succeeds.
''' </summary>
Module Tracker

    Public Distanza As Double = 0
    Public LastLat As Double = 0
    Public LastLon As Double = 0

    Public latitudine As Double = 0.0
    Public longitudine As Double = 0.0

    Public theDate As Date = Date.Today
    ''' <summary>
    ''' ymd and Orario are set once, when the module is first used, so every TrackName call in a run
    ''' gives the same stamp, for example "20240315" and "1432".
    ''' </summary>
    Public ymd As String = theDate.ToString("yyyyMMdd")
    Public Orario As String = TimeOfDay.ToString("HHmm")

    Public MaxSpeed As Integer
    Public MaxAltitude As Integer


    Public Function TrackName()
        Return System.IO.Path.GetTempPath & "ZENVATROTourTrack\" & My.Settings.PilotID & "-" & frmMain.lblFltNumTour.Text & "-" & ymd & "-" & Orario & ".txt"
    End Function

    Public TrackFile As String
    Public Sub CheckTextFile(ByRef logname)
        Dim LogDir As New DirectoryInfo(Path.GetTempPath & "\ZENVATROTourTrack")
        Try
            ' An existing log is emptied only when the folder is already there. Create does
            ' nothing for an existing folder, and a missing file is created later by
            ' File.AppendText.
            If LogDir.Exists Then
                My.Computer.FileSystem.WriteAllText(logname, "", False)
            End If
            LogDir.Create()

        Catch e As Exception
            Console.WriteLine("The process failed: {0}", e.ToString())
        End Try

    End Sub


    Public Sub ScriviTraccia()

        Dim Spc = ":"

        Dim OraScrittura = TimeOfDay.ToString("HH:mm:ss")
        Dim StringaScrittura As String

        ' Example line: "45.1:9.2:3500:250:14:32:07". The time carries its own colons, so
        ' splitting a line on ":" gives seven fields, not five.
        StringaScrittura = FSuipcData.getlatitude() & Spc & FSuipcData.getlongitude() & Spc & FSuipcData.getaltitude() & Spc & FSuipcData.getTrueAirSpeed() & Spc & OraScrittura

        Using sw As StreamWriter = File.AppendText(TrackFile)
            sw.WriteLine(StringaScrittura)
            sw.Flush()
            sw.Close()
        End Using

        ' Distanza

        latitudine = FSuipcData.getlatitude()
        longitudine = FSuipcData.getlongitude()

        ' LastLat and LastLon start at 0, so the first fix only seeds them. From the second fix
        ' on, each call adds the leg between the previous fix and this one.
        If LastLat <> 0 Or LastLon <> 0 Then Distanza += CalcolaDistanza(LastLat, LastLon, latitudine, longitudine)

        LastLat = latitudine
        LastLon = longitudine

        'Max Speed
        If FSuipcData.getTrueAirSpeed() > MaxSpeed Then
            MaxSpeed = FSuipcData.getTrueAirSpeed()
        End If
        'Max Altitude
        If FSuipcData.getaltitude() > MaxAltitude Then
            MaxAltitude = FSuipcData.getaltitude()
        End If
    End Sub

    Public Function SendTrackFile() As Boolean


        Dim UploadUri = New Uri("http://www.virtualairline.example/TourGest/trackupload.php")

        Try
            Using wc = New WebClient
                wc.UploadFile(UploadUri, TrackFile)
                MessageBox.Show("File submitted successfully", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' The success message is shown before the delete. If the delete throws, the catch
                ' below still reports an upload error and returns False.
                My.Computer.FileSystem.DeleteFile(TrackFile)
            End Using
        Catch ex As Exception
            MessageBox.Show("Something were wrong when uploading the pirep. Please try again.", "Error!", MessageBoxButtons.OK)
            Return False
        End Try

        Return True

    End Function


End Module
