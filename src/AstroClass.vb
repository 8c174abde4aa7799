''' <summary>
''' Computes astronomical corrections for timed observations of a star: a calendar date and time
''' become a Julian Date, and from it the code gives local sidereal time, a heliocentric time
''' correction, line-of-sight speed terms from Earth's orbit, rotation and a lunar term, precession
''' of equatorial coordinates, and phase folding of a time series. Koordinaten computes the Sun's
''' position and leaves it in the XSonne, YSonne and ZSonne fields, where Orbit reads it; HJD
''' repeats the same solar series in local variables instead. LMST also writes ZSonne, so no LMST or
''' Rot call may fall between a Koordinaten call and the read of its fields. Angles passed in by
''' callers are radians, while series terms are kept in degrees and passed through Mat.Rad.
''' </summary>
Public Class AstroClass
    ''' <summary>
    ''' Created in New; every method that calls Mat.Rad or Mat.BubbleSort3 depends on it.
    ''' </summary>
    Private Mat As MathClass
    '*************************************************************************************************************
    '                                          Konstanten
    '*************************************************************************************************************
    Const Lichtgeschwindigkeit As Double = 299792.458 ' in km/s
    ''' <summary>
    ''' Base epoch of the series: each Dt or Z2 below is (JD − T0)/JUL, Julian centuries counted
    ''' from this day.
    ''' </summary>
    Const T0 As Integer = 2415020     ' Julianisches Datum 01.01.1900
    Const JUL As Integer = 36525      ' Anzahl Tage im Julianischen Jahrhundert


    ' Koordinaten Sonne
    Dim XSonne, YSonne, ZSonne As Double

    Sub New()
        Mat = New MathClass ' New Operator weist dem Objekt einen freien Speicherplatz zu
    End Sub

    '***************************************************************************************************************
    '                                      Umrechnung in JD
    ' Quelle: Meeus (Astronomical Algorithms)
    '***************************************************************************************************************
    Public Function DateJD(ByVal Datum As String, ByVal Zeit As String) As Double

        Dim i, b, c As Double
        Dim Tag, Monat, Jahr, Stunde, Minute, Sekunde As UInteger

        ' Datum must read dd.mm.yyyy and Zeit hh:mm:ss; only the digit positions are read, so any
        ' separator works, while non-numeric or too short text makes Substring or CType throw.
        Tag = CType(Datum.Substring(0, 2), UInteger)          ' Funktion Substring gibt aus dem String
        Monat = CType(Datum.Substring(3, 2), UInteger)        ' Wert aus Start bei 0 2 Zeichen aus, 
        Jahr = CType(Datum.Substring(6, 4), UInteger)         ' ab 3 2 Zeichen

        Stunde = CType(Zeit.Substring(0, 2), UInteger)        ' Funktion Substring gibt aus dem String
        Minute = CType(Zeit.Substring(3, 2), UInteger)        ' Wert aus Start bei 0 2 Zeichen aus, 
        Sekunde = CType(Zeit.Substring(6, 2), UInteger)       ' ab 3 2 Zeichen

        ' Packs the date as yyyy.mmdd, e.g. 15.10.1582 gives 1582.1015, so one comparison
        ' separates dates before the Gregorian reform from later ones.
        Dim DateZelle As Double = Jahr + Monat / 100 + Tag / 10000
        Dim Hour As Double = Stunde + Minute / 60 + Sekunde / 3600
        Dim JA As Double

        If DateZelle < 1582.1015 Then
            JA = 1
        Else
            JA = 2
        End If
        ' January and February count as months 13 and 14 of the previous year, so the leap day
        ' falls at the end of the counted year and Int(30.6001*(c+1)) gives the days before the
        ' month.
        If Monat > 2 Then
            b = Jahr
            c = Monat
        Else
            b = Jahr - 1
            c = Monat + 12
        End If
        ' Day count plus fraction of the day; for 01.01.2000 12:00:00, b=1999 and c=13 give
        ' 730134+428+1+0.5+1720994.5 = 2451558.
        Dim JD As Double = Int(365.25 * b) + Int(30.6001 * (c + 1)) + Tag + Hour / 24 + 1720994.5
        Dim A As Double = Int(b / 100)
        ' Gregorian correction: for b=1999, A=19 and B2=2−19+4=−13, so the example becomes
        ' 2451545; dates before 15.10.1582 skip this term.
        Dim B2 As Double = 2 - A + Int(A / 4)

        If JA < 2 Then

            i = JD
        Else

            i = JD + B2
        End If

        DateJD = i
    End Function
    '***************************************************************************************************************
    '          Umrechnung Sternzeit Lokal in JD
    ' Quelle: Meeus (Astronomical Algorithms)
    '***************************************************************************************************************

    Public Function LMST(ByVal JD As Double, ByVal Longitude As Double) As Double

        Dim JD2 As Single
        Dim DJD2 As Double
        Dim Z2 As Double
        Dim h As Double
        Dim S As Double

        ' JD2 is Int(JD)+0.5 and DJD2 the offset from it, in [−0.5, 0.5): JD 2451545.25 gives JD2
        ' 2451545.5 and DJD2 −0.25, so the offset can be counted back from the following midnight.
        JD2 = Int(JD) + 0.5
        DJD2 = JD - JD2

        ' Day offset as an angle in radians, one full turn per day.
        h = 2 * Math.PI * DJD2
        Z2 = (JD2 - T0) / JUL
        ' Sidereal angle at JD2 in radians from a quadratic in the centuries Z2, reduced to one
        ' turn by Mod.
        S = 1.739935934667999 + 628.3319509909095 * Z2 + 6.755878646261384E-06 * Z2 * Z2
        S = S Mod (2 * Math.PI)

        ' Result in radians with Longitude subtracted; it is written into the shared ZSonne field,
        ' overwriting any value Koordinaten left there.
        ZSonne = 1.00273790934 * h + S - Longitude
        ' Radians to hours, not reduced to 0..24, so the value can be negative or exceed 24; Rot
        ' reduces it itself.
        LMST = ZSonne * 24 / (2 * Math.PI)

    End Function
    '***************************************************************************************************************
    '                      Geozentrischen rechtwinklige Koordinaten der Sonne
    ' Quelle: Meeus (Astronomical Algorithms)
    '***************************************************************************************************************

    Private Sub Koordinaten(ByVal JD As Double, ByVal F As Double)

        Dim Dt As Double
        Dim DtL As Double
        Dim DtM As Double
        Dim DtC As Double
        Dim DtE As Double
        Dim DtSL As Double
        Dim DtS As Double
        Dim DtR As Double
        Dim DtEps As Double

        ' F shifts the instant, and Orbit passes ±0.5 to sample half a day either side of JD; Dt
        ' is Julian centuries since T0.
        Dt = (JD + F - T0) / JUL
        ' VB Mod keeps the sign of the dividend, so negative results for dates before T0 are
        ' lifted into 0..360, here and for the mean anomaly below.
        DtL = (279.69668 + 36000.76892 * Dt + 0.0003025 * Dt ^ 2) Mod 360
        If DtL < 0 Then
            DtL = DtL + 360
        End If
        DtM = (358.47583 + 35999.04975 * Dt - 0.00015 * Dt ^ 2 - 0.0000033 * Dt ^ 3) Mod 360
        If DtM < 0 Then
            DtM = DtM + 360
        End If
        DtE = 0.01675104 - 0.0000418 * Dt - 0.000000126 * Dt ^ 3
        ' Equation of center in degrees, a sine series in the mean anomaly, added to both mean
        ' values to get the true longitude DtSL and true anomaly DtS.
        DtC = (1.91946 - 0.004789 * Dt - 0.000014 * Dt ^ 2) * Math.Sin(Mat.Rad(DtM)) + _
            (0.020094 - 0.0001 * Dt) * Math.Sin(Mat.Rad(2 * DtM)) + _
            0.000293 * Math.Sin(Mat.Rad(3 * DtM))
        If DtC < 0 Then
            DtC = DtC + 360
        End If

        DtSL = (DtL + DtC) Mod 360
        DtS = (DtM + DtC) Mod 360
        ' Distance from the ellipse equation using eccentricity DtE and true anomaly DtS.
        DtR = 1.0000002 * (1 - DtE ^ 2) / (1 + DtE * Math.Cos(Mat.Rad(DtS)))
        ' Obliquity in degrees, used to tilt the ecliptic position into the equator frame below.
        DtEps = 23.452294 - 0.0130125 * Dt - 0.00000164 * Dt ^ 2 + 0.000000503 * Dt ^ 3

        ' The Sun's ecliptic latitude is taken as zero, so the vector is (r cosλ, r sinλ cosε, r
        ' sinλ sinε).
        XSonne = DtR * Math.Cos(Mat.Rad(DtSL))
        YSonne = DtR * Math.Sin(Mat.Rad(DtSL)) * Math.Cos(Mat.Rad(DtEps))
        ZSonne = DtR * Math.Sin(Mat.Rad(DtSL)) * Math.Sin(Mat.Rad(DtEps))

    End Sub

    '***************************************************************************************************************
    '                       Änderung des geozentrischen Abstandes eines Planeten
    '***************************************************************************************************************
    Public Function Orbit(ByVal JD As Double, ByVal Rektaszension As Double, ByVal Deklination As Double) As Double
        Dim X0, Y0, Z0, X1, Y1, Z1, c As Double ' Differenz der Koord. im heliozentr. System

        ' Two calls one day apart give the change of the Sun's geocentric vector per day; c scales
        ' it and the dot product with the unit vector toward (Rektaszension, Deklination) gives
        ' its negated line-of-sight part.
        Call Koordinaten(JD, 0.5)
        ' Copy out now, because the next Koordinaten call overwrites the fields.
        X0 = XSonne
        Y0 = YSonne
        Z0 = ZSonne

        Call Koordinaten(JD, -0.5)
        X1 = XSonne
        Y1 = YSonne
        Z1 = ZSonne

        c = 1731.5 ' 1 AU/Tag in km/s
        ' Example: a change of (0, 0.01, 0) toward a star at RA 90°, Dec 0 gives −1731.5·0.01 =
        ' −17.3 km/s.
        Orbit = c * (-(X0 - X1) * Math.Cos(Rektaszension) * Math.Cos(Deklination) + _
            -(Y0 - Y1) * Math.Sin(Rektaszension) * Math.Cos(Deklination) + _
            -(Z0 - Z1) * Math.Sin(Deklination))

    End Function
    '***************************************************************************************************************
    '                          Annäherung der Erde durch die Rotation
    '***************************************************************************************************************
    ' Berechnet die Annäherung der Erde durch die Rotation

    Public Function Rot(ByVal JD As Double, ByVal Latitude As Double, ByVal Longitude As Double, _
                         ByVal Deklination As Double, _
                         ByVal Rektaszension As Double) As Double
        Dim Height As Double
        Dim Vrot As Double
        Dim lST As Double

        ' Radius at the observer's latitude from a series in cos 2φ and cos 4φ; Latitude is in
        ' radians.
        Height = 6378.137 * (0.9983271 + 0.0016764 * Math.Cos(2 * Latitude)) - 0.0000035 * Math.Cos(4 * Latitude)
        ' Circumference of the latitude circle, 2π·Height·cos φ, divided by 86164.09 gives the
        ' rotation speed Vrot.
        Vrot = 2 * Math.PI * Height * Math.Cos(Latitude) / 86164.09
        ' Hour angle: LMST minus RA in hours, +24 Mod 24, then to degrees; LMST 3 h and RA 5 h
        ' give (−2+24) Mod 24 = 22 h = 330°. This LMST call also overwrites ZSonne.
        lST = ((LMST(JD, -Longitude) - 12 / Math.PI * Rektaszension + 24) Mod 24) * 360 / 24

        ' With 330° the sine is −0.5, so Rot = 0.5·Vrot·cos Deklination; the term is zero at hour
        ' angle 0° or 180°.
        Rot = -Vrot * Math.Cos(Deklination) * Math.Sin(Mat.Rad(lST))
    End Function

    '***************************************************************************************************************
    '                               Helisentrischen Sonnenkoordinaten in Sichtlinie
    ' Quelle: Meeus (Astronomische Algorithmen)
    '***************************************************************************************************************
    Private Sub Mondkoord(ByVal ao As Double, ByVal bo As Double, _
                  ByVal ap As Double, ByVal bp As Double, _
                  ByVal a1 As Double, ByVal b1 As Double, _
                  ByRef a2 As Double, ByRef b2 As Double)

        Dim x As Double
        Dim y As Double
        Dim z As Double
        Dim x1 As Double
        Dim y1 As Double
        Dim z1 As Double
        Dim ye As Double
        Dim ze As Double
        Dim cosao As Double
        Dim sinao As Double
        Dim cosbo As Double
        Dim sinbo As Double
        Dim yh As Double
        Dim zh As Double

        ' Unit vectors of the point (x,y,z) and of the new frame's pole (x1,y1,z1), all angles in
        ' radians.
        x = Math.Cos(a1) * Math.Cos(b1)
        y = Math.Sin(a1) * Math.Cos(b1)
        z = Math.Sin(b1)
        x1 = Math.Cos(ap) * Math.Cos(bp)
        y1 = Math.Sin(ap) * Math.Cos(bp)
        z1 = Math.Sin(bp)
        sinao = Math.Sin(ao)
        cosao = Math.Cos(ao)
        sinbo = Math.Sin(bo)
        cosbo = Math.Cos(bo)

        ' Both vectors are turned about z by ao, then in the x–z plane by bo; turning both alike
        ' keeps their relation.
        yh = -x1 * sinao + y1 * cosao
        x1 = x1 * cosao + y1 * sinao
        y1 = yh
        yh = -x * sinao + y * cosao
        x = x * cosao + y * sinao
        y = yh

        zh = -x1 * sinbo + z1 * cosbo
        x1 = x1 * cosbo + z1 * sinbo
        z1 = zh
        zh = -x * sinbo + z * cosbo
        x = x * cosbo + z * sinbo
        z = zh

        ' Turn about x by the angle of the pole's y–z part sends (ye, ze) to (0, ye²+ze²), so the
        ' pole lands on +z when its x is zero, as in both calls from Lunar.
        ze = z1
        ye = y1
        zh = y * ye + z * ze
        y = y * ze - z * ye
        z = zh

        ' Atan2 keeps the quadrant, giving a2 in (−π, π]; b2 is the latitude in the new frame.
        a2 = Math.Atan2(y, x)
        b2 = Math.Asin(z)
    End Sub

    Public Function Lunar(ByVal JD As Double, _
    ByVal ra As Double, ByVal dec As Double) As Double

        Dim Dt As Double
        Dim deps As Double
        Dim dl1 As Double
        Dim dlb As Double
        Dim dM As Double
        Dim d As Double


        Dim A As Double

        Dim e As Double
        Dim ba As Double
        Dim oo As Double

        Dim i As Double
        Dim om As Double

        Dim ra2 As Double
        Dim dec2 As Double

        ' Mondkoordinaten für Ra und Dec
        ' Berechnet die geozentrischen Mondkoordinaten für beliebige Epoche

        Dt = (JD - T0) / JUL ' Zeit in Jh seit 1900

        ' Cubic series in Dt, in degrees: obliquity deps, the angle d, and two longitudes dl1 and
        ' dlb from which d is subtracted.
        deps = 23.452294 - Dt * (0.0130125 + Dt * (0.00000164 - Dt * 0.000000503))
        d = 259.183275 - Dt * (1934.142008 + Dt * (0.002078 + Dt * 0.000002))
        dl1 = 270.434164 + Dt * (481267.88315 + Dt * (-0.001133 + Dt * 0.0000019)) - d
        dlb = 334.329556 + Dt * (4069.034029 - Dt * (0.010325 + Dt * 0.000012)) - d
        om = 0.054900489 ' numerische Exzentrizität Mondbahn
        i = Mat.Rad(5.1453964)

        ' All four angles switch to radians; dlb is then reused as dl1 minus the perigee angle dM.
        dM = Mat.Rad(dlb)
        dl1 = Mat.Rad(dl1)
        deps = Mat.Rad(deps)
        d = Mat.Rad(d)
        dlb = dl1 - dM
        ' A is the true angle from d: dlb plus the equation of center to third order in the
        ' eccentricity om, plus dM.
        A = dlb + (2 * om - 0.25 * om ^ 3) * Math.Sin(dlb) + _
            5 / 4 * om ^ 2 * Math.Sin(2 * dlb) + _
           13 / 12 * om ^ 3 * Math.Sin(3 * dlb) + dM

        e = 1.0231656038286774 / Math.Sqrt(1 - om ^ 2)

        ' The first call moves (ra, dec) into the ecliptic frame, pole at RA −π/2, Dec π/2−deps;
        ' the second tilts that by i with longitudes counted from d, giving ba and oo.
        Call Mondkoord(0, 0, -Math.PI / 2, Math.PI / 2 - deps, ra, dec, ra2, dec2)
        Call Mondkoord(d, 0, d - Math.PI / 2, Math.PI / 2 - i, ra2, dec2, ba, oo)

        ' cos oo times the sine terms of the true and perigee angles relative to ba, scaled by e
        ' and divided by 81.53.
        Lunar = e * Math.Cos(oo) * (Math.Sin(A - ba) - om * Math.Sin(dM - ba)) / 81.53

    End Function

    '***************************************************************************************************************
    '                           Zeitkorrektur der Beobachtungen
    ' Quelle: Meeus (Astronomische Algorithmen)
    '***************************************************************************************************************
    Public Function HJD(ByVal JD As Double, ByVal Rektaszension As Double, ByVal Deklination As Double) As Double
        Dim Dt, DtL, DtM, DtE, DtC, DtSL, DtS, DtR, deps, c As Double

        ' Repeats the solar series of Koordinaten with F = 0 in local variables, so XSonne, YSonne
        ' and ZSonne are neither read nor changed.
        Dt = (JD - T0) / JUL ' Zeit in Jh seit 1900

        DtL = (279.69668 + 36000.76892 * Dt + 0.0003025 * Dt * Dt) Mod 360 ' mittlere Länge Sonne 
        If DtL < 0 Then
            DtL = DtL + 360
        End If
        DtM = (358.47583 + 35999.04975 * Dt - 0.00015 * Dt ^ 2 - 0.0000033 * Dt ^ 3) Mod 360 ' mittlere Anomalie Sonne 
        If DtM < 0 Then
            DtM = DtM + 360
        End If
        DtE = 0.01675104 - 0.0000418 * Dt - 0.000000126 * Dt ^ 3 ' Exzentrizität Erdbahn

        DtC = (1.91946 - 0.004789 * Dt - 0.000014 * Dt ^ 2) * Math.Sin(Mat.Rad(DtM)) + _
            (0.020094 - 0.0001 * Dt) * Math.Sin(Mat.Rad(2 * DtM)) + _
            0.000293 * Math.Sin(Mat.Rad(3 * DtM))
        If DtC < 0 Then
            DtC = DtC + 360
        End If
        DtSL = (DtL + DtC) Mod 360
        DtS = (DtM + DtC) Mod 360
        DtR = 1.0000002 * (1 - DtE ^ 2) / (1 + DtE * Math.Cos(Mat.Rad(DtS))) ' geozentrischer Abstand
        deps = 23.452294 - 0.0130125 * Dt - 0.00000164 * Dt ^ 2 + 0.000000503 * Dt ^ 3

        c = 0.005775518304412128 ' reziproke Lichtgeschwindigkeit in Tagen pro AU

        ' Subtracts light time c·(R·n) for the Sun's geocentric vector R and the unit vector n
        ' toward the star; with the Sun 1 AU along n the result is JD − 0.0057755 days, about 8.3
        ' minutes.
        HJD = JD - (c * DtR * Math.Cos(Mat.Rad(DtSL)) * _
            Math.Cos(Rektaszension) * Math.Cos(Deklination) + _
            c * DtR * ( _
            Math.Sin(Mat.Rad(DtSL)) * ( _
             Math.Sin(Mat.Rad(deps)) * Math.Sin(Deklination) + _
             Math.Cos(Mat.Rad(deps)) * Math.Cos(Deklination) * Math.Sin(Rektaszension))))
    End Function

    Public Function Epoch(ByVal JD As Double) As Double
        ' Fractional year: JD = T0 gives 1900 − 0.313/365.24219572 ≈ 1899.99914.
        Epoch = (JD - T0 - 0.313) / 365.24219572 + 1900
    End Function
    '*************************************************************************************************************
    ' Berechnet Parameter der Präzessionsumrechnung für die Epochen
    '*************************************************************************************************************
    Public Sub Premat(ByVal T1 As Double, ByVal T2 As Double, ByRef M(,) As Double)

        Dim DtR As Double
        Dim T, Dt, zeta, Z, theta As Double
        Dim costheta, cosZ, cosZeta As Double
        Dim sintheta, sinZ, sinZeta As Double

        ' zeta, Z and theta are polynomials in arcseconds in T, millennia between the epochs T1
        ' and T2 in years, and Dt, millennia from 2000.0, scaled to radians by DtR.
        DtR = Math.PI / 180 / 3600                         ' Bogensekunden --> Rad
        T = 0.001 * (T1 - T2)                              ' Zeitabstand in Julianischen Jahrtausenden
        Dt = 0.001 * (T1 - 2000.0)                         ' Entfernung von Epoche J2000
        zeta = DtR * T * (23062.181 + Dt * (139.656 + 0.0139 * Dt) + T * (30.188 - 0.344 * Dt + 17.998 * T))
        Z = DtR * T * T * (79.28 + 0.41 * Dt + 0.205 * T) + zeta
        theta = DtR * T * (20043.109 - Dt * (85.33 + 0.217 * Dt) + T * (-42.665 - 0.217 * Dt - 41.833 * T))

        costheta = Math.Cos(theta)
        cosZ = Math.Cos(Z)
        cosZeta = Math.Cos(zeta)
        sintheta = Math.Sin(theta)
        sinZ = Math.Sin(Z)
        sinZeta = Math.Sin(zeta)
        ' Fills the caller's array, which must allow indices 0..2 in both dimensions; for T1 = T2
        ' all angles are zero and M is the identity.
        M(0, 0) = cosZeta * cosZ * costheta - sinZeta * sinZ
        M(0, 1) = sinZeta * cosZ + cosZeta * sinZ * costheta
        M(0, 2) = cosZeta * sintheta
        M(1, 0) = -cosZeta * sinZ - sinZeta * cosZ * costheta
        M(1, 1) = cosZeta * cosZ - sinZeta * sinZ * costheta
        M(1, 2) = -sinZeta * sintheta
        M(2, 0) = -cosZ * sintheta
        M(2, 1) = -sinZ * sintheta
        M(2, 2) = costheta

    End Sub
    '*************************************************************************************************************
    ' Berechnet Präzessionsumrechnung von Koordinaten zwischen Aequinoktien und Epochen
    '*************************************************************************************************************
    Public Sub PreCorr(ByVal T1 As Double, ByVal T2 As Double, ByVal Ra1 As Double, ByVal Dec1 As Double, ByRef _
                          Ra2 As Double, ByRef Dec2 As Double)
        Dim P1(2), P2(2), M(2, 2) As Double

        Call Premat(T1, T2, M)
        ' Unit vector of (Ra1, Dec1) in radians, multiplied by M row by row.
        P1(0) = Math.Cos(Dec1) * Math.Cos(Ra1)
        P1(1) = Math.Cos(Dec1) * Math.Sin(Ra1)
        P1(2) = Math.Sin(Dec1)

        P2(0) = P1(0) * M(0, 0) + P1(1) * M(0, 1) + P1(2) * M(0, 2)
        P2(1) = P1(0) * M(1, 0) + P1(1) * M(1, 1) + P1(2) * M(1, 2)
        P2(2) = P1(0) * M(2, 0) + P1(1) * M(2, 1) + P1(2) * M(2, 2)

        Dec2 = Math.Asin(P2(2))
        ' Atan returns −π/2..π/2, so Ra2 is shifted by π for negative x or by 2π for negative y to
        ' land in [0, 2π); x = −1, y = 1 gives −π/4+π = 3π/4.
        If P2(0) <> 0 Then
            Ra2 = Math.Atan(P2(1) / P2(0))
            If P2(0) < 0 Then
                Ra2 = Ra2 + Math.PI
            Else
                If P2(1) < 0 Then Ra2 = Ra2 + 2 * Math.PI
            End If
        Else
            ' With x = 0, y > 0 gives π/2 and all else 3π/2, including the poles where x and y are
            ' both 0.
            If P2(1) > 0 Then
                Ra2 = Math.PI / 2
            Else
                Ra2 = 3 * Math.PI / 2
            End If
        End If
    End Sub
    '***************************************************************************************************************
    '                        Phase 2. Methode Zeitdifferenz in Phase nicht normiert
    ' Quelle: Lichtkurven und Kataklysmische Variable VDS S.49
    '***************************************************************************************************************
    Public Sub Phase(ByVal T As Double, ByVal x() As Double, ByVal y() As Double, ByRef PhaseDaten(,) As Double)
        ' x holds times and y values; PhaseDaten must allow indices 0..2 by 0..j and gets phase, y
        ' and time in each column.
        Dim j As Integer = x.GetUpperBound(0)
        Dim i As Integer
        Dim Intervall(1) As Double
        Intervall(0) = x(0)
        ' The window [Intervall(0), Intervall(1)) starts at x(0), one period T wide, and only
        ' moves forward, so a time before the current window start leaves it unchanged and gets a
        ' negative phase.
        Intervall(1) = x(0) + T

        For i = 0 To j

            If x(i) >= Intervall(0) And x(i) < Intervall(1) Then
                PhaseDaten(0, i) = (x(i) - Intervall(0)) / T
            Else
                ' Steps the window by whole periods until x(i) falls inside; T must be greater
                ' than zero for it to move. T = 0.5, x(0) = 100, x(i) = 101.2 reaches [101, 101.5)
                ' and phase 0.4.
                Do While x(i) >= Intervall(0) And Not (x(i) < Intervall(1))

                    Intervall(0) = Intervall(1)
                    Intervall(1) = Intervall(1) + T
                Loop

                PhaseDaten(0, i) = (x(i) - Intervall(0)) / T
            End If
            PhaseDaten(1, i) = y(i)
            PhaseDaten(2, i) = x(i)

        Next i
        ' Called once, after all three rows of every column are filled.
        Call Mat.BubbleSort3(PhaseDaten)
    End Sub

End Class
