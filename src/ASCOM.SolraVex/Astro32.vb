''' <summary>
''' Angle conversions and the horizon to equatorial transform used by Class_Telescope and
''' Class_DomeMapPoints, and the sexagesimal text of the main window and the map editor.
''' </summary>
Module Astro32

    Public Function raddeg(ByVal x As Double) As Double
        Return x * 180.0 / Math.PI
    End Function

    Public Function degrad(ByVal x As Double) As Double
        Return x * Math.PI / 180.0
    End Function

    Public Function radhr(ByVal x As Double) As Double
        Return x * 12.0 / Math.PI
    End Function

    ''' <summary>
    ''' Latitude, altitude and azimuth (from north through east) in radians give the hour angle
    ''' (positive west of the meridian, -pi to pi) and the declination, in radians.
    ''' </summary>
    Public Sub aa_hadec(ByVal lat As Double, ByVal alt As Double, ByVal az As Double, ByRef ha As Double, ByRef dec As Double)
        dec = Math.Asin(Math.Sin(lat) * Math.Sin(alt) + Math.Cos(lat) * Math.Cos(alt) * Math.Cos(az))
        ha = Math.Atan2(-Math.Cos(alt) * Math.Sin(az), Math.Cos(lat) * Math.Sin(alt) - Math.Sin(lat) * Math.Cos(alt) * Math.Cos(az))
    End Sub

    ''' <summary>
    ''' Degrees as "DDD:MM:SS"; ShowSign puts "+" before a positive value, so "+045:30:00" keeps the
    ''' degrees in characters 0-3. A negative value always starts with "-".
    ''' </summary>
    Public Function FmtSexa(ByVal Value As Double, ByVal ShowSign As Boolean) As String
        Return Sexa(Value, ShowSign, "000")
    End Function

    ''' <summary>
    ''' Hours as "HH:MM:SS", with the sign as in FmtSexa.
    ''' </summary>
    Public Function FmtSexaHour(ByVal Value As Double, ByVal ShowSign As Boolean) As String
        Return Sexa(Value, ShowSign, "00")
    End Function

    Private Function Sexa(ByVal Value As Double, ByVal ShowSign As Boolean, ByVal UnitFormat As String) As String
        Dim s As Long = CLng(Math.Round(Math.Abs(Value) * 3600.0))
        Dim Sign As String = If(Value < 0 And s > 0, "-", If(ShowSign, "+", ""))
        Return Sign & Format(s \ 3600, UnitFormat) & ":" & Format((s \ 60) Mod 60, "00") & ":" & Format(s Mod 60, "00")
    End Function

End Module
