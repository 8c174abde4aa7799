''' <summary>The public calls of AstroClass, NumClass, StatClass, MathClass and DatenClass, on values
''' worked out by hand or by an independent formula.</summary>
Public Class KlassenTests
    Private ReadOnly Astro As New AstroClass
    Private ReadOnly Num As New NumClass
    Private ReadOnly Stat As New StatClass
    Private ReadOnly Mat As New MathClass

    <Fact>
    Public Sub Astro_JulianischesDatumUndSternzeit()
        Assert.Equal(2451545.0, Astro.DateJD("01.01.2000", "12:00:00"))
        ' The calendar reform: 4 October 1582 (Julian) is followed by 15 October (Gregorian).
        Assert.Equal(2299159.5, Astro.DateJD("04.10.1582", "00:00:00"))
        Assert.Equal(2299160.5, Astro.DateJD("15.10.1582", "00:00:00"))
        ' GMST at J2000.0 is 18.697374558 h (IAU 1982); a longitude of 15° to the west is one hour.
        Assert.Equal(18.697374558, Astro.LMST(2451545.0, 0) + 24, 3)
        Assert.Equal(Astro.LMST(2451545.0, 0) - 1, Astro.LMST(2451545.0, Mat.Rad(15)), 9)
    End Sub

    <Fact>
    Public Sub Astro_GeschwindigkeitsKorrekturen()
        ' At the March equinox 2000 the Earth moves toward ecliptic longitude 270° at about 29.9 km/s.
        Assert.InRange(Astro.Orbit(2451623.8, Mat.Rad(270), Mat.Rad(-23.44)), 29.6, 30.2)
        Assert.Equal(-Astro.Orbit(2451623.8, Mat.Rad(270), Mat.Rad(-23.44)), Astro.Orbit(2451623.8, Mat.Rad(90), Mat.Rad(23.44)), 9)
        Assert.InRange(Astro.Orbit(2451623.8, Mat.Rad(270), Mat.Rad(66.56)), -0.1, 0.1)
        ' A star rising in the east seen from the equator: 2π·6378 km per sidereal day.
        Dim ra As Double = (Astro.LMST(2451545.0, -Mat.Rad(10)) + 6) * Math.PI / 12
        Assert.Equal(0.4651, Astro.Rot(2451545.0, 0, Mat.Rad(10), 0, ra), 3)
        ' The Earth around the Earth-Moon barycentre: about 0.013 km/s at most.
        Dim mond As Double = Enumerable.Range(0, 120).Max(Function(i) Math.Abs(Astro.Lunar(2451545.0 + i / 4, 0, 0)))
        Assert.InRange(mond, 0.012, 0.014)
    End Sub

    <Fact>
    Public Sub Astro_HeliozentrischEpochePraezessionUndPhase()
        ' A star toward the Sun (equinox: RA 0, Dec 0) sees the light at the Sun 0.996 AU · 499 s earlier.
        Assert.Equal(-0.996 * 499.005 / 86400, Astro.HJD(2451623.815, 0, 0) - 2451623.815, 5)
        ' Besselian epoch (Meeus 21.1).
        Assert.Equal((2451545.0 - 2415020.31352) / 365.242198781 + 1900, Astro.Epoch(2451545.0), 4)
        ' 50 years of precession at RA 0, Dec 0: m = 3.075 s and n = 20.04" a year (Meeus 21.1).
        Dim ra, dec As Double
        Astro.PreCorr(2000, 2050, 0, 0, ra, dec)
        Assert.Equal(50 * 3.07496 * 15 / 3600, ra * 180 / Math.PI, 3)
        Assert.Equal(50 * 20.0431 / 3600, dec * 180 / Math.PI, 3)
        Dim m(2, 2) As Double
        Astro.Premat(2000, 2000, m)
        Assert.Equal(1, m(0, 0) * m(1, 1) * m(2, 2))
        ' Period 2 from 10: the times 10, 11.5 and 13 fall at phases 0, 0.75 and 0.5, sorted by phase.
        Dim ph(2, 2) As Double
        Astro.Phase(2, {10, 11.5, 13}, {1, 2, 3}, ph)
        Assert.Equal({0, 0.5, 0.75, 1, 3, 2, 10, 13, 11.5}, ph.Cast(Of Double)())
    End Sub

    <Fact>
    Public Sub Num_SplinesGlattenUndInterpolieren()
        Dim x As Double() = {0, 1, 2.5, 3, 4.5, 6}
        Dim linie As Double() = x.Select(Function(t) 2 * t - 1).ToArray()
        Dim stellen As Double() = {0.5, 1.7, 2.9, 4, 5.9}
        Dim s(4) As Double
        ' A natural spline reproduces a straight line, and smoothing leaves a line as it is.
        Num.cspline(x, linie, stellen, s)
        Assert.Equal(stellen.Select(Function(t) 2 * t - 1), s.Select(Function(v) Math.Round(v, 9)))
        Num.SmoothingSpline(x, linie, {1, 1, 1, 1, 1, 1}, 100, stellen, s)
        Assert.Equal(stellen.Select(Function(t) 2 * t - 1), s.Select(Function(v) Math.Round(v, 9)))
        ' Through the knots of a curve it passes the knots; without smoothing it is the same spline.
        Dim kurve As Double() = x.Select(Function(t) Math.Sin(t)).ToArray()
        Dim k(5), g(5) As Double
        Num.cspline(x, kurve, x, k)
        Num.SmoothingSpline(x, kurve, {1, 1, 1, 1, 1, 1}, 0, x, g)
        Assert.Equal(kurve.Select(Function(v) Math.Round(v, 9)), k.Select(Function(v) Math.Round(v, 9)))
        Assert.Equal(kurve.Select(Function(v) Math.Round(v, 9)), g.Select(Function(v) Math.Round(v, 9)))
        ' Strong smoothing pulls a bent curve toward its straight-line fit.
        Num.SmoothingSpline(x, kurve, {1, 1, 1, 1, 1, 1}, 1000000.0, x, g)
        Dim gerade(0) As Double
        Num.Polyregress(1, x, kurve, gerade)
        Assert.All(Enumerable.Range(0, 6), Sub(i) Assert.Equal(gerade(0) + gerade(1) * x(i), g(i), 2))
        ' Between the knots of sin x each point takes the cubic of its own interval, and stays
        ' within 0.01 of the sine.
        Dim knoten As Double() = {0, 0.7, 1.5, 2.0, 3.1, 4.0, 5.2, 6.0}
        Dim sinus As Double() = knoten.Select(Function(t) Math.Sin(t)).ToArray()
        Dim zwischen As Double() = {0.3, 1.1, 1.8, 2.5, 3.5, 4.6, 5.5}
        Dim z(6), zg(6), gewichtet(7), durch(6) As Double
        Num.cspline(knoten, sinus, zwischen, z)
        Num.SmoothingSpline(knoten, sinus, {1, 1, 1, 1, 1, 1, 1, 1}, 0, zwischen, zg)
        Assert.All(Enumerable.Range(0, 7), Sub(i) Assert.Equal(Math.Sin(zwischen(i)), z(i), 0.01))
        Assert.All(Enumerable.Range(0, 7), Sub(i) Assert.Equal(z(i), zg(i), 9))
        ' With unequal weights the smoothed curve is still the natural spline through its own knot
        ' values, the second knot's with the second weight.
        Dim w As Double() = {2, 1, 1, 0.5, 1, 3, 1, 1}
        Num.SmoothingSpline(knoten, sinus, w, 0.05, knoten, gewichtet)
        Num.SmoothingSpline(knoten, sinus, w, 0.05, zwischen, zg)
        Num.cspline(knoten, gewichtet, zwischen, durch)
        Assert.All(Enumerable.Range(0, 7), Sub(i) Assert.Equal(durch(i), zg(i), 9))
    End Sub

    <Fact>
    Public Sub Num_KreuzkorrelationUndRadialgeschwindigkeit()
        ' A Gaussian line in the template at 5000 Å, in the signal at 5000.5 Å.
        Dim n As Integer = 400
        Dim signal(1, n), vorlage(1, n) As Double
        For i As Integer = 0 To n
            Dim l As Double = 4990 + 0.05 * i
            vorlage(0, i) = l : vorlage(1, i) = 1 - 0.5 * Math.Exp(-((l - 5000) / 0.3) ^ 2)
            signal(0, i) = l : signal(1, i) = 1 - 0.5 * Math.Exp(-((l - 5000.5) / 0.3) ^ 2)
        Next
        Dim index As Double, funk(,) As Double = Nothing
        Num.CC(signal, vorlage, 20, 4, index, funk)
        Dim spitze As Integer = Enumerable.Range(0, funk.GetLength(1)).OrderByDescending(Function(j) funk(1, j)).First()
        Assert.Equal(0.5, funk(0, spitze), 1)
        Assert.Equal(1, funk(1, spitze), 2)
        ' In ln(wavelength): v = c · ln(5000.5 / 5000) = 29.98 km/s.
        Dim rv As Double
        Num.RVCC(signal, vorlage, 20, 4, 0.1, rv, funk)
        Assert.Equal(299792.458 * Math.Log(5000.5 / 5000), rv, 0)
    End Sub

    <Fact>
    Public Sub Num_LevenbergMarquardtFindetSinusUndKeplerbahn()
        Dim x As Double() = Enumerable.Range(0, 50).Select(Function(i) 2456000 + i * 1.37 + 0.3 * Math.Sin(i)).ToArray()
        Dim zeit As Double() = x.Select(Function(t) t - x(0)).ToArray()
        Dim sinus As Double() = zeit.Select(Function(t) 20 * Math.Sin(2 * Math.PI / 5.3 * (t - 1.2)) - 3).ToArray()
        Dim a As Double() = {5.31, 15, 1.0, 0}
        Num.LM("Sinus", zeit, sinus, a)
        Assert.Equal({5.3, 20, 1.2, -3}, a.Select(Function(v) Math.Round(v, 6)))

        ' A Kepler orbit P 12.4 d, K 35 km/s, e 0.2, ω 60°, T0 2456003.1, γ 4, by Newton's method on
        ' Kepler's equation. The model's one-step anomaly is an approximation, hence the tolerances.
        Dim bahn As Double() = x.Select(Function(t)
                                            Dim mittel As Double = 2 * Math.PI * (t - 2456003.1) / 12.4
                                            Dim e As Double = mittel
                                            For i As Integer = 1 To 50
                                                e -= (e - 0.2 * Math.Sin(e) - mittel) / (1 - 0.2 * Math.Cos(e))
                                            Next
                                            Dim wahr As Double = 2 * Math.Atan(Math.Sqrt(1.2 / 0.8) * Math.Tan(e / 2))
                                            Return 35 * (Math.Cos(wahr + Mat.Rad(60)) + 0.2 * Math.Cos(Mat.Rad(60))) + 4
                                        End Function).ToArray()
        Dim k As Double() = {12.3, 30, 0.1, Mat.Rad(50), 2456003.5, 0}
        Num.LM("Kepler", x, bahn, k)
        Assert.Equal(12.4, k(0), 2)
        Assert.Equal(35, k(1), 0)
        Assert.Equal(0.2, k(2), 1)
        Assert.Equal(4, k(5), 0)
    End Sub

    <Fact>
    Public Sub Num_PolynomregressionFindetKubischesPolynom()
        Dim x As Double() = Enumerable.Range(0, 12).Select(Function(i) i * 0.7).ToArray()
        Dim y As Double() = x.Select(Function(t) 1 - 2 * t + 0.5 * t ^ 2 + 0.1 * t ^ 3).ToArray()
        Dim a(0) As Double
        Num.Polyregress(3, x, y, a)
        Assert.Equal({1, -2, 0.5, 0.1, 0}, a.Take(5).Select(Function(v) Math.Round(v, 8)))
    End Sub

    <Fact>
    Public Sub Stat_MittelVarianzStreuungRMSUndHistogramm()
        Assert.Equal(6, Stat.Summe({1, 2, 3}))
        Assert.Equal(2, Stat.Mittelwert({1, 2, 3}))
        Assert.Equal(1, Stat.Varianz({1, 2, 3}))
        Assert.Equal(Math.Sqrt(2.5), Stat.Standabw({1, 2, 3, 4, 5}), 12)
        Assert.Equal(Math.Sqrt((1 + 4 + 0) / 3), Stat.RMS({1, 2, 3}, {0, 0, 3}), 12)
        Assert.Equal(2.5, Stat.HistMittel({1, 2, 3}, {1, 0, 3}))
        Assert.Equal(1, Stat.HistStabw({1, 3}, {1, 1}))
        Assert.Equal(0, Stat.HistSchiefe({1, 2, 3}, {2, 5, 2}), 12)
        ' Counts 1, 0, 3 at 1, 2, 3: mean 2.5, deviations -1.5 and 0.5, skew (-3.375+0.375)/(4·0.75^1.5).
        Assert.Equal(-3 / (4 * 0.75 ^ 1.5), Stat.HistSchiefe({1, 2, 3}, {1, 0, 3}), 12)
    End Sub

    <Fact>
    Public Sub Mat_WinkelFakultaetSortierenTeilmatrixUndZufall()
        Assert.Equal(Math.Asin(0.5), Mat.ArcSin(0.5), 12)
        Assert.Equal(Math.Acos(-0.3), Mat.ArcCos(-0.3), 12)
        Assert.Equal(Math.PI / 2, Mat.StundeRad(6, 0, 0), 12)
        Assert.Equal(-Math.PI / 360, Mat.GradRad("-0", 30, 0), 12)
        Assert.Equal(2.5, Mat.Betrag(-2.5))
        Assert.Equal(0.75, Mat.Frac(-2.25))
        Assert.Equal(-1, Mat.rest(-7, 3))
        Assert.Equal(120, Mat.fak(5))
        Dim z As Double(,) = {{3, 1, 2}, {30, 10, 20}}
        Mat.BubbleSort2(z)
        Assert.Equal({1, 2, 3, 10, 20, 30}, z.Cast(Of Double)())
        Dim drei As Double(,) = {{0.5, 0.1}, {5, 1}, {50, 10}}
        Mat.BubbleSort3(drei)
        Assert.Equal({0.1, 0.5, 1, 5, 10, 50}, drei.Cast(Of Double)())
        Dim reihe As Double(,) = Mat.MatrixErweitern({0, 1, 2, 3, 4, 5, 6, 7, 8, 9}, {0, 10, 20, 30, 40, 50, 60, 70, 80, 90})
        Assert.Equal({3, 4, 5, 6, 30, 40, 50, 60}, CType(Mat.Submatrix(reihe, 2.5, 6.5), Double(,)).Cast(Of Double)())
        ' A range that starts before the first time takes the first row too.
        Dim zeiten As Double(,) = Mat.MatrixErweitern({2456000.1, 2456001.3, 2456004.5}, {1, 2, 3})
        Assert.Equal({2456000.1, 2456001.3, 1, 2}, CType(Mat.Submatrix(zeiten, 2456000.0, 2456002.0), Double(,)).Cast(Of Double)())
        Assert.All(Enumerable.Range(0, 200), Sub(i) Assert.InRange(Mat.LinRandom(1, 6), 1, 6))
        Dim gauss As Double() = Enumerable.Range(0, 20000).Select(Function(i) Mat.rnd_gauss(3, 2)).ToArray()
        ' A normal distribution cut at ±3σ has a spread of 0.986σ.
        Assert.InRange(gauss.Average(), -0.1, 0.1)
        Assert.InRange(Stat.Standabw(gauss), 1.89, 2.05)
    End Sub
End Class

''' <summary>DatenClass reads and writes through the file dialogs, answered as a user does.</summary>
<Collection("Fenster")>
Public Class DatenTests
    <Fact>
    Public Sub Daten_EinZweiUndDreiSpaltigUndDiagrammbild()
        Dim f As FormSpecTSA = Haupt()
        Dim datei As New DatenClass
        Dim ziel As String = NeueDatei()
        Ausfuehren(Sub() datei.Text3Speichern({1.5, 2.5}, {3, 4}, {5, 6}), ziel)
        Assert.Equal({"1.5 3 5", "2.5 4 6"}, File.ReadAllLines(ziel).Select(Function(z) z.Replace(",", ".")))
        Dim erste() As Double = Nothing
        Ausfuehren(Sub() datei.Text1Öffnen(erste), ziel)
        Assert.Equal({1.5, 2.5}, erste)
        Dim eine As String = NeueDatei()
        Ausfuehren(Sub() datei.Text1Speichern({7.5, 8}), eine)
        Assert.Equal({"7.5", "8"}, File.ReadAllLines(eine).Select(Function(z) z.Replace(",", ".")))
        ' A failed write is reported after "Speichern unter" and keeps the rows written before it;
        ' Cancel writes nothing and says only "Abbruch".
        Dim kurz As String = NeueDatei(), kurz3 As String = NeueDatei()
        Ausfuehren(Sub() datei.Text2Speichern({1, 2, 3}, {4, 5}), kurz)
        Assert.Equal(2, Meldungen.Count)
        Assert.Equal({"1 4", "2 5"}, File.ReadAllLines(kurz))
        Ausfuehren(Sub() datei.Text3Speichern({1, 2}, {3, 4}, {5}), kurz3)
        Assert.Equal(2, Meldungen.Count)
        Assert.Equal({"1 3 5"}, File.ReadAllLines(kurz3))
        Ausfuehren(Sub() datei.TextSpeichern({"a"}))
        Assert.Equal({"Abbruch"}, Meldungen)
        Dim zeichen As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim x() As Double = Nothing, y() As Double = Nothing
        datei.Text2Öffnen(NeueDatei("1,5;2,5" & vbLf & "3.5  -4.25" & vbCrLf & "5;6"), x, y, zeichen)
        Assert.Equal({1.5, 3.5, 5}, x)
        Assert.Equal({2.5, -4.25, 6}, y)

        Dim bild As String = NeueDatei()
        Ausfuehren(Sub() datei.SaveChart(f.ChartTimeSerie), bild)
        Using gespeichert As New Bitmap(bild)
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, gespeichert.RawFormat.Guid)
        End Using
        ' Cancel shows "Abbruch" and saves nothing, not even a file named 0 in the working folder.
        Dim vorher As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Ordner
        Ausfuehren(Sub() datei.SaveChart(f.ChartTimeSerie))
        Environment.CurrentDirectory = vorher
        Assert.Equal({"Abbruch"}, Meldungen)
        Assert.False(File.Exists(Path.Combine(Ordner, "0")))
    End Sub
End Class
