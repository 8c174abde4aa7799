' Numerical routines for resampling, correlating and fitting sampled curves. CC and RVCC resample
' a signal and a template onto one uniform grid with cspline, compute a normalised correlation for
' each lag, and RVCC then splines that curve again on a fine velocity grid to find its peak. LM is
' a damped least-squares fit that calls the private func model for every residual and for every
' forward-difference derivative. Polyregress builds 1-based normal equations for the private gauss
' solver. The spline routines write into sply without resizing it, so the caller must size it to
' at least one slot per evaluation point.
Imports System.Math

Public Class NumClass
    ''' <summary>
    ''' Supplies Summe and Mittelwert, which centre and normalise the correlation windows.
    ''' </summary>
    Private Stat As New StatClass
    ''' <summary>
    ''' MatrixErweitern builds the func matrix that CC and RVCC return; RVCC reads the coefficients
    ''' back from row 1 of it.
    ''' </summary>
    Private Mat As New MathClass
    Private Astro As New AstroClass

    ''' <summary>
    ''' Speed of light in km/s; RVCC multiplies log-x shifts by it, so velocities come out in km/s.
    ''' </summary>
    Private Const Lichtgeschwindigkeit As Double = 299792.458

    ''' <summary>
    ''' Natural cubic interpolating spline through (x, y), evaluated at each Stütz point into sply.
    ''' x must be strictly increasing with at least two points. Segment i is a + b·t + c·t² + d·t³
    ''' with t = s − x(i); c is half the second derivative and is zero at both ends.
    ''' </summary>
    Public Sub cspline(ByVal x() As Double, ByVal y() As Double, _
                       ByVal Stütz() As Double, _
                       ByRef sply() As Double)
        Dim i, j, k As Integer
        Dim n3 As Integer = x.GetUpperBound(0)

        Dim l As Integer = Stütz.GetUpperBound(0)

        Dim a(n3), b(n3), c(n3), d(n3), h(n3) As Double
        Dim alpha(n3), beta(n3), gamma(n3), delta(n3) As Double

        For i = 0 To n3
            a(i) = y(i)
        Next

        k = n3 - 1
        For i = 0 To k
            h(i) = x(i + 1) - x(i)

        Next


        For i = 1 To k
            ' Right side of the tridiagonal system: expanding x(i+1) − x(i−1) = h(i) + h(i−1)
            ' turns this into 3·((a(i+1)−a(i))/h(i) − (a(i)−a(i−1))/h(i−1)), three times the
            ' change of slope at knot i.
            beta(i) = 3 * (a(i + 1) * h(i - 1) - a(i) * (x(i + 1) - x(i - 1)) + a(i - 1) * h(i)) / (h(i) * h(i - 1))

        Next

        ' Forward elimination of the system with diagonal 2(h(i−1)+h(i)) and off-diagonals h; row
        ' 0 encodes the natural left end c(0) = 0.
        alpha(0) = 1
        gamma(0) = 0
        delta(0) = 0

        For i = 1 To k
            alpha(i) = 2 * (x(i + 1) - x(i - 1)) - h(i - 1) * gamma(i - 1)
            gamma(i) = h(i) / alpha(i)
            delta(i) = (beta(i) - h(i - 1) * delta(i - 1)) / alpha(i)
        Next

        ' Row n3 fixes c(n3) = 0 at the natural right end, and back substitution starts from it.
        alpha(n3) = 1
        delta(n3) = 0
        c(n3) = delta(n3)

        ' Back substitution runs j from n3−1 down to 0, deriving b and d from each c pair so value
        ' and slope stay continuous. Example x = 0,1,2 and y = 0,1,0: beta(1) = −6 and alpha(1) =
        ' 4 give c(1) = −1.5, so b(0) = 1.5 and d(0) = −0.5, then b(1) = 0 and d(1) = 0.5. Both
        ' segments meet at 1 at x = 1.
        For i = 0 To k
            j = n3 - i - 1
            c(j) = delta(j) - gamma(j) * c(j + 1)
            b(j) = (a(j + 1) - a(j)) / h(j) - h(j) * (c(j + 1) + 2 * c(j)) / 3
            d(j) = (c(j + 1) - c(j)) / (3 * h(j))
        Next

        ' Stütz and the knot segments are walked together: each point takes the segment that holds
        ' it. Points below x(0) are extrapolated with segment 0, points past x(n3) with the last.
        i = 0
        For k = 0 To l
            ' The segment pointer only moves forward, so Stütz must be ascending; a point below
            ' one already handled is evaluated in the segment last reached.
            While (Stütz(k) > x(i + 1) And i < n3 - 1)
                i = i + 1
            End While
            sply(k) = a(i) + b(i) * (Stütz(k) - x(i)) + c(i) * (Stütz(k) - x(i)) ^ 2 + d(i) * (Stütz(k) - x(i)) ^ 3
        Next



    End Sub
    ''' <summary>
    ''' Cubic smoothing spline that trades closeness to each y(i), weighted through sigma(i),
    ''' against curvature, with lambda setting the balance. A larger sigma(i) lets the curve stray
    ''' further from point i. With lambda = 0, r = gamma, q = h and p = 0, which is cspline's
    ''' interpolation system. Here c holds values, a slopes, b half second derivatives and d cubic
    ''' terms. Needs at least three strictly increasing x.
    ''' </summary>
    Public Sub SmoothingSpline(ByVal x() As Double, ByVal y() As Double, ByVal sigma() As Double, ByVal lambda As Double, _
                               ByVal Stütz() As Double, ByRef sply() As Double)
        Dim n3 As Integer = x.GetUpperBound(0)
        Dim i, k As Integer
        Dim l As Integer = Stütz.GetUpperBound(0)

        Dim b(n3), c(n3), d(n3), a(n3), h(n3) As Double
        Dim p(n3), q(n3), r(n3) As Double

        Dim mu(n3), nu(n3), gamma(n3), delta(n3) As Double

        h(0) = x(1) - x(0)
        ' mu and nu form the scaled second-difference operator: row i weights y(i−1), y(i) and
        ' y(i+1) by mu(i−1), nu(i) and mu(i), which is exactly delta(i).
        mu(0) = 3 / h(0)

        For i = 1 To n3 - 1
            h(i) = x(i + 1) - x(i)
            mu(i) = 3 / h(i)
            nu(i) = -(mu(i - 1) + mu(i))
            gamma(i) = 2 * (x(i + 1) - x(i - 1))
            delta(i) = 3 * (y(i + 1) - y(i)) / h(i) - 3 * (y(i) - y(i - 1)) / h(i - 1)
        Next

        For i = 1 To n3 - 1
            ' Builds the symmetric pentadiagonal matrix, with r as diagonal, q as first
            ' off-diagonal and p as second. At i = n3−1, mu(n3) and nu(n3) are still zero, so
            ' entries reaching past the last unknown vanish.
            r(i) = (mu(i - 1) ^ 2) * sigma(i - 1) + (nu(i) ^ 2) * sigma(i) + (mu(i) ^ 2) * sigma(i + 1)
            r(i) = lambda * r(i) + gamma(i)
            q(i) = nu(i) * mu(i) * sigma(i) + mu(i) * nu(i + 1) * sigma(i + 1)
            q(i) = lambda * q(i) + h(i)
            p(i) = lambda * mu(i) * mu(i + 1) * sigma(i + 1)
        Next

        ' In-place LDLᵀ factorisation: r becomes D, and q and p become the unit lower factor's
        ' subdiagonals. For i = 2, r(0) is never set and stays 0, so that term drops out.
        q(1) = q(1) / r(1)
        p(1) = p(1) / r(1)

        For i = 2 To n3 - 1
            r(i) = r(i) - r(i - 2) * (p(i - 2) ^ 2) - r(i - 1) * (q(i - 1) ^ 2)
            q(i) = (q(i) - r(i - 1) * q(i - 1) * p(i - 1)) / r(i)
            p(i) = p(i) / r(i)
        Next

        ' delta(0) and delta(n3) act as natural end values and stay zero; the forward pass reads
        ' delta(0), and the slope and cubic terms read delta(n3).
        delta(0) = 0

        For i = 2 To n3 - 1
            delta(i) = delta(i) - q(i - 1) * delta(i - 1) - p(i - 2) * delta(i - 2)
        Next

        ' Middle step of the solve: divides by D between the forward and backward passes.
        For i = 1 To n3 - 1
            delta(i) = delta(i) / r(i)
        Next

        ' Back substitution starts at n3−2 because delta(n3−1) is already final.
        delta(n3 - 2) = delta(n3 - 2) - q(n3 - 2) * delta(n3 - 1)

        For i = n3 - 3 To 1 Step -1
            delta(i) = delta(i) - q(i) * delta(i + 1) - p(i) * delta(i + 2)
        Next

        ' Smoothed value = y − lambda·sigma·(row of the operator applied to the solved b); the end
        ' rows have one neighbour term only.
        c(0) = y(0) - lambda * mu(0) * delta(1) * sigma(0)
        c(1) = y(1) - lambda * (nu(1) * delta(1) + mu(1) * delta(2)) * sigma(1)

        d(0) = delta(1) / (3 * h(0))
        b(0) = 0
        ' Slope at x(0) from the first segment's end values, with b(0) = 0 at the natural end.
        a(0) = (c(1) - c(0)) / h(0) - delta(1) * h(0) / 3

        For i = 1 To n3 - 1
            d(i) = (delta(i + 1) - delta(i)) / (3 * h(i))
            b(i) = delta(i)
            ' Carries the slope forward: 2b·h + 3d·h² with d = (b(i)−b(i−1))/(3h) equals
            ' (b(i)+b(i−1))·h.
            a(i) = (delta(i) + delta(i - 1)) * h(i - 1) + a(i - 1)
            c(i) = mu(i - 1) * delta(i - 1) + nu(i) * delta(i) + mu(i) * delta(i + 1)
            c(i) = y(i) - lambda * c(i) * sigma(i)
        Next

        c(n3) = y(n3) - lambda * mu(n3 - 1) * delta(n3 - 1) * sigma(n3)

        ' Each point takes the segment that holds it, as in cspline.
        i = 0
        For k = 0 To l
            While (Stütz(k) > x(i + 1) And i < n3 - 1)
                i = i + 1
            End While
            sply(k) = c(i) + a(i) * (Stütz(k) - x(i)) + b(i) * (Stütz(k) - x(i)) ^ 2 + d(i) * (Stütz(k) - x(i)) ^ 3
        Next
    End Sub
    ''' <summary>
    ''' Normalised cross-correlation of Signal against Template for shifts of up to range input
    ''' intervals either way. Both arrays carry x in row 0 and y in row 1 and are resampled by
    ''' cspline onto one uniform grid over the signal's x span, proPixel points per interval. Each
    ''' lag gets Pearson's coefficient between a fixed template window and a shifted signal window.
    ''' A HighLevel above zero clips both curves to [LowLevel, HighLevel].
    ''' </summary>
    Public Sub CC(ByVal Signal(,) As Double, ByVal Template(,) As Double, _
            ByVal range As Double, ByVal proPixel As Integer, _
            ByRef MaxIndex As Double, ByRef func(,) As Double, Optional ByVal HighLevel As Double = 0, Optional ByVal LowLevel As Double = 0)
        Dim i, j, k As Integer
        Dim nPixel As Integer = Signal.GetUpperBound(1)
        Dim nPixelT As Integer = Template.GetUpperBound(1)

        Dim nt As Integer

        Dim xt(nPixel), yt(nPixel), xi(nPixelT), yi(nPixelT) As Double

        Dim deltaXt As Double
        Dim a, b, stepSignal As Integer
        Dim theoryArray(), interpolSignal(), interpolTemplate() As Double

        Dim nDraw As Integer
        Dim r As Integer
        Dim Ir(), It(), Jt_max(), Jt_min(), MIt(), IrDiff(), IrSquare() As Double

        Dim k1, MI_max As Double

        For i = 0 To nPixel
            xt(i) = Signal(0, i)
            yt(i) = Signal(1, i)
        Next
        For i = 0 To nPixelT
            xi(i) = Template(0, i)
            yi(i) = Template(1, i)
        Next

        ' Example: nPixel = 100 and proPixel = 4 give nt = 400 grid points, 0..399, ending one
        ' step before the signal's last x.
        nt = proPixel * nPixel

        deltaXt = (xt(xt.GetUpperBound(0)) - xt(0)) / (nt)

        ' Lag limit in grid steps, rounded on conversion to Integer; range 5 with proPixel 4 gives
        ' 20.
        stepSignal = range * proPixel

        a = 0
        b = nt - 1
        ReDim theoryArray(b - a)
        For i = a To b
            theoryArray(i) = xt(0) + i * deltaXt
        Next

        ReDim interpolSignal(b - a)
        ReDim interpolTemplate(b - a)

        Call cspline(xt, yt, theoryArray, interpolSignal)
        If HighLevel > 0 Then
            For i = a To b
                If interpolSignal(i) < LowLevel Then interpolSignal(i) = LowLevel
                If interpolSignal(i) > HighLevel Then interpolSignal(i) = HighLevel
            Next
        End If
        ' The template is evaluated on the signal's grid; where its x span is shorter, its end
        ' segments are extrapolated.
        Call cspline(xi, yi, theoryArray, interpolTemplate)
        If HighLevel > 0 Then
            For i = a To b
                If interpolTemplate(i) < LowLevel Then interpolTemplate(i) = LowLevel
                If interpolTemplate(i) > HighLevel Then interpolTemplate(i) = HighLevel
            Next
        End If


        ' Continuing the example: nDraw = 40 and r = 359, so each window holds 360 samples. The
        ' template window is grid 20..379, and lag j uses signal j..j+359; j = 40 ends at 399. nt
        ' must therefore exceed 2·stepSignal.
        nDraw = 2 * stepSignal
        r = b - nDraw
        ReDim Ir(r - a), It(r - a), Jt_max(nDraw), Jt_min(nDraw), MIt(nDraw), IrDiff(r - a), IrSquare(r - a)

        'nDraw wird von beiden Seiten abgezogen und zwar um stepSignal
        For i = stepSignal To stepSignal + r - a
            Ir(i - stepSignal) = interpolTemplate(i)
        Next

        k1 = Stat.Mittelwert(Ir)

        For k = a To r - a
            IrDiff(k) = Ir(k) - k1
            IrSquare(k) = IrDiff(k) ^ 2 ' Berechnung des Radikanden in d4
        Next

        MI_max = Sqrt(Stat.Summe(IrSquare))

        For j = 0 To nDraw
            For k = a To r - a
                It(k) = interpolSignal(k + j) 'd3
            Next
            MIt(j) = Stat.Mittelwert(It)
        Next

        Dim KorrFunc_deltaXt(nDraw), XShift(nDraw) As Double

        ' Jt_min and Jt_max start at zero from the ReDim and collect the covariance and the
        ' signal's squared deviations, so each coefficient lies in [−1, 1]. A flat window makes it
        ' 0/0, which is NaN.
        For j = 0 To nDraw
            For k = a To r - a
                Jt_min(j) = Jt_min(j) + (Ir(k) - k1) * (interpolSignal(k + j) - MIt(j))
                Jt_max(j) = Jt_max(j) + (interpolSignal(k + j) - MIt(j)) ^ 2
            Next
            Jt_max(j) = Sqrt(Jt_max(j))
            KorrFunc_deltaXt(j) = Jt_min(j) / (MI_max * Jt_max(j))
            ' j = stepSignal is zero shift; a positive XShift means the matching signal window
            ' lies further along x than the template window.
            XShift(j) = (j - stepSignal) * deltaXt
        Next

        func = Mat.MatrixErweitern(XShift, KorrFunc_deltaXt)
    End Sub
    ''' <summary>
    ''' The same correlation as CC, run on natural-log x and turned into a velocity. A Doppler shift
    ''' scales x by about 1 + v/c, which is an additive shift of about v/c in ln x, so lag times the
    ''' speed of light gives km/s. The curve is splined on a grid of step resolution, and RV gets
    ''' the velocity of its highest positive value. All x must be positive.
    ''' </summary>
    Public Sub RVCC(ByVal Signal(,) As Double, ByVal Template(,) As Double, _
        ByVal range As Double, ByVal proPixel As Integer, ByVal resolution As Double, _
        ByRef RV As Double, ByRef func(,) As Double, Optional ByVal HighLevel As Double = 0, Optional ByVal LowLevel As Double = 0)
        Dim i, j, k As Integer
        Dim nPixel As Integer = Signal.GetUpperBound(1)
        Dim nPixelT As Integer = Template.GetUpperBound(1)

        Dim nt As Integer

        Dim xt(nPixel), yt(nPixel), xi(nPixelT), yi(nPixelT) As Double

        Dim deltaXt As Double
        Dim a, b, stepSignal As Integer
        Dim theoryArray(), interpolSignal(), interpolTemplate() As Double

        Dim nDraw As Integer
        Dim r As Integer
        Dim Ir(), It(), Jt_max(), Jt_min(), MIt(), IrDiff(), IrSquare() As Double

        Dim k1, MI_max As Double

        For i = 0 To nPixel
            xt(i) = Math.Log(Signal(0, i))
            yt(i) = Signal(1, i)
        Next
        For i = 0 To nPixelT
            xi(i) = Math.Log(Template(0, i))
            yi(i) = Template(1, i)
        Next

        nt = proPixel * nPixel

        deltaXt = (xt(xt.GetUpperBound(0)) - xt(0)) / (nt)

        stepSignal = range * proPixel

        a = 0
        b = nt - 1
        ReDim theoryArray(b - a)
        For i = a To b
            theoryArray(i) = xt(0) + i * deltaXt
        Next

        ReDim interpolSignal(b - a)
        ReDim interpolTemplate(b - a)

        Call cspline(xt, yt, theoryArray, interpolSignal)
        If HighLevel > 0 Then
            For i = a To b
                If interpolSignal(i) < LowLevel Then interpolSignal(i) = LowLevel
                If interpolSignal(i) > HighLevel Then interpolSignal(i) = HighLevel
            Next
        End If
        Call cspline(xi, yi, theoryArray, interpolTemplate)
        If HighLevel > 0 Then
            For i = a To b
                If interpolTemplate(i) < LowLevel Then interpolTemplate(i) = LowLevel
                If interpolTemplate(i) > HighLevel Then interpolTemplate(i) = HighLevel
            Next
        End If


        nDraw = 2 * stepSignal
        r = b - nDraw
        ReDim Ir(r - a), It(r - a), Jt_max(nDraw), Jt_min(nDraw), MIt(nDraw), IrDiff(r - a), IrSquare(r - a)

        'nDraw wird von beiden Seiten abgezogen und zwar um stepSignal
        For i = stepSignal To stepSignal + r - a
            Ir(i - stepSignal) = interpolTemplate(i)
        Next

        k1 = Stat.Mittelwert(Ir)

        For k = a To r - a
            IrDiff(k) = Ir(k) - k1
            IrSquare(k) = IrDiff(k) ^ 2 ' Berechnung des Radikanden in d4
        Next

        MI_max = Sqrt(Stat.Summe(IrSquare))

        For j = 0 To nDraw
            For k = a To r - a
                It(k) = interpolSignal(k + j) 'd3
            Next
            MIt(j) = Stat.Mittelwert(It)
        Next

        Dim KorrFunc_deltaXt(nDraw), XShift(nDraw) As Double

        For j = 0 To nDraw
            For k = a To r - a
                Jt_min(j) = Jt_min(j) + (Ir(k) - k1) * (interpolSignal(k + j) - MIt(j))
                Jt_max(j) = Jt_max(j) + (interpolSignal(k + j) - MIt(j)) ^ 2
            Next
            Jt_max(j) = Sqrt(Jt_max(j))
            KorrFunc_deltaXt(j) = Jt_min(j) / (MI_max * Jt_max(j))
            XShift(j) = (j - stepSignal) * deltaXt
        Next

        func = Mat.MatrixErweitern(XShift, KorrFunc_deltaXt)
        Dim nPixel_Ix As Integer = func.GetUpperBound(1)

        Dim Rverschiebung(nPixel_Ix), korrFunc_Rverschiebung(nPixel_Ix), maxRV_sply(), maxRV_x() As Double

        ' Velocity per lag; deltaXt = 1e−5 gives about 2.998 km/s per step.
        For i = 0 To nPixel_Ix
            Rverschiebung(i) = XShift(i) * Lichtgeschwindigkeit
            korrFunc_Rverschiebung(i) = func(1, i)
        Next
        func = Mat.MatrixErweitern(Rverschiebung, KorrFunc_deltaXt)

        Dim Rverschiebung_rel(nPixel_Ix) As Double

        ' Rebased to start at 0 so the fine grid i·resolution covers the lags from the first one.
        For i = 0 To nPixel_Ix
            Rverschiebung_rel(i) = Rverschiebung(i) - Rverschiebung(0)
        Next

        ' Fine-step count, rounded to Integer: 40 steps of 1e−5 span 119.917 km/s, and resolution
        ' 0.1 gives 1199.
        nPixel_Ix = (Rverschiebung_rel(nPixel_Ix) - Rverschiebung_rel(0)) / resolution

        'ParamGitter neuBerechnen
        ReDim maxRV_x(nPixel_Ix), maxRV_sply(nPixel_Ix)

        Dim IMAX As Double = 0
        Dim untv As Integer = 0


        For i = 0 To nPixel_Ix
            maxRV_x(i) = i * resolution
        Next
        Call cspline(Rverschiebung_rel, korrFunc_Rverschiebung, maxRV_x, maxRV_sply)

        For i = 0 To maxRV_sply.GetUpperBound(0)
            ' Only values above 0 count, and ties keep the first. If none is positive, untv stays
            ' 0 and RV is the most negative lag's velocity.
            If maxRV_sply(i) > IMAX Then
                IMAX = maxRV_sply(i)
                untv = i
            End If
        Next

        RV = Rverschiebung(0) + maxRV_x(untv)

    End Sub


    ''' <summary>
    ''' Model for LM; an unknown f returns 0. Sinus uses a(0) period, a(1) amplitude, a(2) T0 and
    ''' a(3) offset. Kepler uses a(0) period, a(1) amplitude, a(2) eccentricity, a(3) omega, a(4) T0
    ''' and a(5) offset.
    ''' </summary>
    Private Function func(ByVal f As String, ByVal x As Double, ByVal a() As Double) As Double
        Dim ergebnis As Double = 0
        If f = "Sinus" Then
            '* Sin(2*PI/P*(x-T0+...
            ergebnis = a(1) * Math.Sin(2 * Math.PI / a(0) * (x - a(2))) + a(3)
        ElseIf f = "Kepler" Then
            Dim M As Double ' Mittlere Anomalie M
            Dim E As Double
            Dim nu As Double
            ' Math.Truncate cuts toward zero, so for x before T0 M lies in (−2π, 0].
            M = Math.PI * 2 * ((x - a(4)) / a(0) - Math.Truncate((x - a(4)) / a(0))) 'T0= a(4)
            ' Arrays are references, so this write reaches the caller's array, including LM's
            ' parameters or trial vector.
            If a(2) < 0 Then a(2) = -a(2)
            ' Eccentric anomaly from one closed-form estimate, without iterating Kepler's
            ' equation; M = 0 gives E = 0.
            E = M + a(2) * Math.Sin(M) / (1 - Math.Sin(M + a(2)) + Math.Sin(M)) 'e= a(2)
            ' True anomaly via tan(ν/2) = √((1+e)/(1−e))·tan(E/2), which needs e < 1.
            nu = 2 * Math.Atan(Math.Sqrt((1 + a(2)) / (1 - a(2))) * Math.Tan(E / 2)) 'omega= a(3)
            ergebnis = a(1) * (Math.Cos(nu + a(3)) + a(2) * Math.Cos(a(3))) + a(5)
        End If
        Return ergebnis
    End Function

    ''' <summary>
    ''' Unweighted damped least-squares fit of model fk to (x, y); a holds start values and returns
    ''' the last accepted parameters. Work arrays are sized by point count but indexed by parameter,
    ''' so there must be at least as many points as parameters. f always holds the model at the
    ''' current a, which the derivatives need.
    ''' </summary>
    Public Sub LM(ByVal fk As String, ByVal x() As Double, ByVal y() As Double, ByRef a() As Double)
        'Levenberg-Marquardt-Algorithmus
        'a() Startwert, bzw. Rückgabefeld
        Dim i, j, l, n As Integer
        Dim m As Integer = x.GetUpperBound(0)
        Dim iteration, hmax As Integer
        Dim tmp1, tmp2, dY, tmp3, beta, chiquadrat, diff, mue As Double
        Dim isready, optimize As Boolean

        Dim f(m), g(m), maxstep(m), alpha(m, m), dYda(m) As Double
        n = a.GetUpperBound(0)
        mue = 10
        iteration = 0
        diff = 0
        For i = 0 To m
            f(i) = func(fk, x(i), a)
            dY = y(i) - f(i)
            diff += dY ^ 2
        Next
        iteration = 0

        Do

            iteration = iteration + 1

            'Calculates gradient and Hesse Matrix
            For j = 0 To n

                ' Forward-difference step of 1e-5 in every parameter. It is absolute, not relative,
                ' since the Kepler fit passes T0 as a full Julian date of about 2.45e6.
                maxstep(j) = 0.00001

                g(j) = 0

                For l = j To n
                    alpha(j, l) = 0
                Next
            Next

            ' g becomes Jᵀ·residual, and alpha's upper triangle becomes JᵀJ.
            For i = 0 To m
                For j = 0 To n

                    tmp1 = a(j)
                    a(j) += maxstep(j)

                    ' tmp2 is the step actually stored after rounding, which differs from 1e−5
                    ' when a(j) is large.
                    tmp2 = (a(j) - tmp1)
                    dYda(j) = (func(fk, x(i), a) - f(i)) / tmp2
                    a(j) = tmp1
                Next

                For j = 0 To n

                    g(j) = g(j) + dYda(j) * (y(i) - f(i))
                    For l = j To n

                        alpha(j, l) = alpha(j, l) + dYda(j) * dYda(l)
                    Next
                Next
            Next

            For j = 0 To n

                ' maxstep now keeps the undamped diagonal, because the factorisation overwrites
                ' alpha(j, j).
                maxstep(j) = alpha(j, j)
            Next

            hmax = 0
            optimize = False

            Do

                tmp3 = mue + 1
                For j = 0 To n

                    ' Only the diagonal and lower triangle change, so the upper triangle still
                    ' holds JᵀJ for each retry.
                    alpha(j, j) = tmp3 * maxstep(j) 'Mue is increased until improvement
                    dYda(j) = g(j)
                Next

                isready = False

                ' In-place Cholesky: the lower triangle becomes L with LLᵀ equal to the damped
                ' matrix, reading originals from the upper triangle. A negative pivot ends the
                ' whole fit.
                For j = 0 To n
                    tmp1 = alpha(j, j)
                    For l = 0 To j - 1

                        tmp1 = tmp1 - alpha(j, l) * alpha(j, l)
                    Next

                    If tmp1 >= 0 Then

                        tmp1 = Math.Sqrt(tmp1)
                        alpha(j, j) = tmp1

                        For i = j + 1 To n
                            tmp2 = alpha(j, i)

                            For l = 0 To j - 1
                                tmp2 = tmp2 - alpha(i, l) * alpha(j, l)
                            Next

                            alpha(i, j) = tmp2 / tmp1
                        Next
                    Else

                        isready = True
                    End If
                Next

                If Not isready Then

                    ' Forward solve L·z = g, followed by the back solve Lᵀ·δ = z from row n.
                    dYda(0) = dYda(0) / alpha(0, 0)

                    For i = 1 To n
                        tmp2 = dYda(i)
                        For l = 0 To i - 1
                            tmp2 = tmp2 - alpha(i, l) * dYda(l)
                        Next

                        dYda(i) = tmp2 / alpha(i, i)
                    Next
                    dYda(n) = dYda(n) / alpha(n, n)

                    For i = n - 1 To 0 Step -1
                        tmp2 = dYda(i)

                        For l = i + 1 To n
                            tmp2 = tmp2 - alpha(l, i) * dYda(l)
                        Next
                        dYda(i) = tmp2 / alpha(i, i)
                    Next
                End If

                If isready Then

                    Exit Do
                End If

                ' beta = δ·g is the predicted decrease, and dYda becomes the trial a + δ.
                beta = 0
                For j = 0 To n
                    beta = beta + dYda(j) * g(j)
                    dYda(j) = a(j) + dYda(j)
                Next

                chiquadrat = 0
                For i = 0 To m
                    f(i) = func(fk, x(i), dYda)
                    dY = y(i) - f(i)
                    chiquadrat += dY ^ 2
                Next

                ' Rejects a trial whose sum exceeds the current one by more than 1e−4·beta. Each
                ' rejection adds 2 to mue, and from the third on also doubles it, so 10 runs 12,
                ' 14, 32, 68. The tenth rejection stops with a unchanged.
                If chiquadrat > diff + 0.0001 * beta Then

                    hmax = hmax + 1
                    If hmax = 10 Then

                        isready = True
                    End If

                    mue = mue + 2
                    If hmax > 2 Then

                        mue = mue * 2
                    End If
                Else

                    optimize = True
                End If
            Loop Until optimize = True Or isready = True

            If isready Then

                Exit Do
            End If

            diff = chiquadrat
            beta = 0

            For j = 0 To n

                ' beta is reused as the largest relative change; the 1e−6 guards zero parameters,
                ' and the fit stops below 1e−5.
                tmp1 = Math.Abs(dYda(j) - a(j)) / (0.000001 + Math.Abs(dYda(j)))

                If tmp1 > beta Then

                    beta = tmp1
                End If

                a(j) = dYda(j)
            Next

            ' Damping drops to a third only when this iteration's first trial was accepted.
            If hmax = 0 Then

                mue = mue / 3
            End If

            If iteration = 1000 Then

                isready = True
            End If

        Loop Until beta < 0.00001 Or isready
    End Sub ' LM

    ''' <summary>
    ''' Least-squares polynomial of degree Pgrad through (X, Y) via the normal equations. a(0) is
    ''' the constant term and a(j) the coefficient of x^j, followed by a trailing 0. With too few
    ''' points, a stays the zeroed array from the ReDim.
    ''' </summary>
    Public Sub Polyregress(ByVal Pgrad As Integer, ByVal X() As Double, ByVal Y() As Double, ByRef a() As Double)
        Dim i, j, k As Integer
        Dim m As Integer = X.GetUpperBound(0) + 1
        Dim tt As Double

        Dim A1(m, m + 1), x1(m), y1(m) As Double

        ReDim a(m)

        If m < Pgrad + 1 Then MsgBox("Zahl der Wertepaare nicht ausreichend!") : Exit Sub

        ' Copies into the 1-based layout gauss works in; X and Y are ByVal, so the reassignment
        ' below stays local.
        For i = 0 To m - 1
            x1(i + 1) = X(i)
            y1(i + 1) = Y(i)
        Next

        X = x1
        Y = y1

        k = Pgrad + 1

        For i = 1 To k
            For j = 1 To k + 1
                A1(i, j) = 0
            Next
        Next


        ' Row 1 gathers Σx^(j−1), and column k+1 gathers Σx^(j−1)·y; the second inner loop carries
        ' tt on to x^k..x^(2k−2) for column k.
        A1(1, 1) = m
        For i = 1 To m
            A1(1, k + 1) = A1(1, k + 1) + Y(i)
            tt = 1
            For j = 2 To k
                tt = tt * X(i)
                A1(1, j) = A1(1, j) + tt
                A1(j, k + 1) = A1(j, k + 1) + tt * Y(i)
            Next
            For j = 2 To k
                tt = tt * X(i)
                A1(j, k) = A1(j, k) + tt
            Next
        Next

        ' The matrix is Hankel, with entry (i, j) = Σx^(i+j−2). For k = 3, A1(2,1) = A1(1,2) = Σx
        ' and A1(3,2) = A1(2,3) = Σx³.
        For i = 2 To k
            For j = 1 To k - 1
                A1(i, j) = A1(i - 1, j + 1)
            Next
        Next

        gauss(k, A1, a)

    End Sub

    ''' <summary>
    ''' Solves rows and columns 1..n of A, with the right side in column n+1, by elimination with
    ''' scaled complete pivoting; the caller's matrix is overwritten. x returns shifted to
    ''' x(0..n−1), with x(n) = 0.
    ''' </summary>
    Private Sub gauss(ByVal n As Integer, ByVal A(,) As Double, ByRef x() As Double)
        Dim i, k, p, r, c As Integer
        Dim index() As Integer
        Dim q, v(), rs As Double
        ReDim index(n)

        ReDim v(n)
        ReDim x(n)

        For i = 1 To n
            index(i) = i 'Initialisieren Index-Vektor
        Next

        For k = 1 To n
            q = 0
            For j = 1 To n
                q = q + Math.Abs(A(k, j)) 'Bestimmung des gröbsten Faktors pro Zeile
            Next

            v(k) = 1 / q 'invertieren

        Next

        For k = 1 To n - 1
            q = v(k) * Math.Abs(A(k, k))
            r = k
            c = k
            ' Searches the whole remaining submatrix for the largest entry relative to its row's
            ' scale; ties keep the first found.
            For i = k To n
                For j = k To n
                    If v(i) * Math.Abs(A(i, j)) > q Then

                        c = j
                        r = i
                        q = v(i) * Math.Abs(A(i, j))
                    End If
                Next
            Next
            If r <> k Then
                For i = k To n + 1
                    q = A(k, i)
                    A(k, i) = A(r, i)
                    A(r, i) = q
                Next
                q = v(k)
                v(k) = v(r)
                v(r) = q
            End If
            ' A column swap reorders the unknowns, and index records which unknown each column now
            ' holds.
            If c <> k Then
                For i = 1 To n
                    q = A(i, k)
                    A(i, k) = A(i, c)
                    A(i, c) = q
                Next
                p = index(k)
                index(k) = index(c)
                index(c) = p

            End If
            For i = k + 1 To n
                q = A(i, k) / A(k, k)
                A(i, k) = 0
                For j = k + 1 To n + 1
                    A(i, j) = A(i, j) - q * A(k, j)
                Next
            Next
        Next

        ' Writing through index restores the original order of the unknowns.
        x(index(n)) = A(n, n + 1) / A(n, n)
        For i = n - 1 To 1 Step -1
            rs = A(i, n + 1)
            For j = i + 1 To n

                rs = rs - A(i, j) * x(index(j))
            Next

            x(index(i)) = rs / A(i, i)
        Next
        For i = 1 To n
            x(i - 1) = x(i)
        Next
        x(n) = 0


    End Sub

End Class
