Imports System.Security.Cryptography
Module Funzioni

    Sub Startup()

        FSConnect()

    End Sub
    Function toRadian(val As Double) As Double
        Return (Math.PI / 180) * val
    End Function

    ''' <summary>
    ''' Haversine distance between two points given in degrees; the parameters are untyped Objects,
    ''' so the subtraction inside toRadian is late-bound.
    ''' </summary>
    Function CalcolaDistanza(Lat1, Lon1, Lat2, Lon2) As Double

        Dim dLat As Double = toRadian(Lat2 - Lat1)
        Dim dLon As Double = toRadian(Lon2 - Lon1)

        Dim a As Double = Math.Sin(dLat / 2) * Math.Sin(dLat / 2) + Math.Cos(toRadian(Lat1)) * Math.Cos(toRadian(Lat2)) * Math.Sin(dLon / 2) * Math.Sin(dLon / 2)
        ' Min(1, ...) stops rounding from pushing the Asin argument above 1, which would yield
        ' NaN; the central angle c is then scaled by 3440.
        Dim c As Double = 2 * Math.Asin(Math.Min(1, Math.Sqrt(a)))
        Return 3440 * c

    End Function

    Sub SbiancaTour()

        frmMain.lblFltNumTour.Text = ""
        frmMain.lblDepTour.Text = ""
        frmMain.lblArrTour.Text = ""
        frmMain.lblLegTour.Text = ""
        frmMain.lblRouteTour.Text = ""
        frmMain.lblRemark.Text = ""

    End Sub

End Module
