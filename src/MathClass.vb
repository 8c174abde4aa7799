' Numeric helpers: conversion of degrees or hours to radians, inverse trig, factorial, remainder
' and random numbers. They also handle two-row arrays in which row 0 holds x values and row 1 the
' matching y values. MatrixErweitern packs two vectors into such an array, and BubbleSort2 orders
' the columns by row 0. Submatrix scans row 0 forward, so it expects the values in ascending
' order.
Imports System.Math

Public Class MathClass
    'Bezeichnung: ArcSin
    'Beschreibung: berechnet den ArcSin
    'Parameter:double X
    ' Rückgabe: double
    Function ArcSin(ByVal X As Double) As Double
        ' Uses asin(x) = atan(x / sqrt(1 - x²)), so 0.5 gives atan(0.577) = π/6.
        ArcSin = Atan(X / Sqrt(-X * X + 1))
    End Function
    'Bezeichnung: ArcCos
    'Beschreibung: berechnet den ArcCos
    'Parameter:double X
    ' Rückgabe: double
    Function ArcCos(ByVal X As Double) As Double
        ' 2 * Atan(1) is π/2, so this equals π/2 minus ArcSin; X = 0 gives π/2.
        ArcCos = Atan(-X / Sqrt(-X * X + 1)) + 2 * Atan(1)
    End Function
    Function Rad(ByVal x As Double) As Double
        Rad = x * System.Math.PI / 180
    End Function
    Function Betrag(ByVal x As Double) As Double
        Betrag = Math.Sqrt(Math.Pow(x, 2))
    End Function

    Function Frac(ByVal x As Double) As Double
        ' Int rounds toward negative infinity, so -2.3 gives -2.3 - (-3) = 0.7.
        x = x - Int(x)
        If x < 0 Then x = x + 1
        Frac = x
    End Function
    Function GradRad(ByVal Grad As String, ByVal Minute As Double, ByVal Sekunde As Double) As Double
        Dim temp As Double
        ' Degrees arrive as a string so that "-0" keeps its sign: "-0", 30, 0 gives -(0 + 0.5) =
        ' -0.5°. An empty string throws from Substring.
        If Grad.Substring(0, 1) = "-" Then
            temp = -(-CDbl(Grad) + Minute / 60 + Sekunde / 3600)
        Else
            temp = CDbl(Grad) + Minute / 60 + Sekunde / 3600
        End If
        GradRad = Rad(temp)
    End Function

    Function StundeRad(ByVal Stunde As Double, ByVal Minute As Double, ByVal Sekunde As Double) As Double
        ' Each hour is 15°, so 6 h gives 90°, which is π/2.
        StundeRad = Rad(15 * (Stunde + Minute / 60 + Sekunde / 3600))
    End Function
    Const Lichtgeschwindigkeit As Double = 299792.458
    Function MatrixErweitern(ByVal x As Double(), ByVal y As Double()) As Double(,)
        Dim axeswerte As Integer
        axeswerte = x.GetUpperBound(0)
        ' The result has 2 rows and as many columns as x, so y must have at least that many
        ' elements.
        Dim seriesvalues(1, axeswerte) As Double
        Dim i As Integer
        For i = 0 To axeswerte
            seriesvalues(0, i) = x(i)
            seriesvalues(1, i) = y(i)
        Next
        MatrixErweitern = seriesvalues
    End Function
    Function Submatrix(ByVal x As Double(,), ByVal minx As Double, ByVal maxx As Double) As System.Array
        Dim y1 As Double
        Dim y2 As Double
        Dim x1 As Double
        Dim x2 As Double
        ' i starts before row 0, so the first loop reads element 0 too.
        Dim i As Integer = -1
        ' x1 becomes the first column whose value is >= minx; x2 becomes the column just before
        ' the first value > maxx. For row 0 = 1,2,3,4,5 with minx 2 and maxx 4, that gives columns
        ' 1..3. A value above maxx must exist, or the scan runs past the last column and throws.
        Do While y1 < minx
            i = i + 1
            y1 = x(0, i)
            x1 = i
        Loop
        Do While y2 <= maxx
            i = i + 1
            y2 = x(0, i)
            x2 = i - 1
        Loop
        Dim k As Integer
        Dim intSize As Integer = x2 - x1
        k = 0
        ' Holds x2 - x1 + 1 columns.
        Dim matZeiten(1, intSize) As Double
        For i = x1 To x2
            matZeiten(0, k) = x(0, i)
            matZeiten(1, k) = x(1, i)
            k = k + 1
        Next
        Submatrix = matZeiten
    End Function
    Function fak(ByVal n As Integer) As Double
        ' CDec limits results to Decimal's range of about 7.9e28, so n above 27 throws an
        ' OverflowException.
        If n = 0 Or n = 1 Then
            fak = 1
        Else : fak = CDec(n * (fak(n - 1)))
        End If
    End Function

    Function rest(ByVal A As Double, ByVal P As Double) As Double
        ' The quotient is truncated, so the sign follows A: rest(-7, 3) = -7 - 3 * (-2) = -1.
        rest = A - P * Math.Truncate(A / P)
    End Function
    ''' <summary>
    ''' Sorts in place. Pass i moves the smallest remaining row-0 value to column i - 1 and carries
    ''' row 1 along with it.
    ''' </summary>
    Sub BubbleSort2(ByRef zahlen As Double(,))
        Dim anzJD As Integer
        anzJD = zahlen.GetUpperBound(1)
        Dim i, j As Integer
        Dim jd As Double
        Dim int As Double
        For i = 1 To anzJD
            For j = anzJD To i Step -1
                If zahlen(0, j - 1) > zahlen(0, j) Then
                    jd = zahlen(0, j - 1)
                    int = zahlen(1, j - 1)
                    zahlen(0, j - 1) = zahlen(0, j)
                    zahlen(1, j - 1) = zahlen(1, j)
                    zahlen(0, j) = jd
                    zahlen(1, j) = int
                End If
            Next
        Next

    End Sub
    Sub BubbleSort3(ByRef zahlen As Double(,))
        Dim anzJD As Integer
        anzJD = zahlen.GetUpperBound(1)
        Dim i, j As Integer
        Dim jd As Double
        Dim int As Double
        Dim sig_or_pdm As Double
        For i = 1 To anzJD
            For j = anzJD To i Step -1
                If zahlen(0, j - 1) > zahlen(0, j) Then
                    jd = zahlen(0, j - 1)
                    int = zahlen(1, j - 1)
                    sig_or_pdm = zahlen(2, j - 1)
                    zahlen(0, j - 1) = zahlen(0, j)
                    zahlen(1, j - 1) = zahlen(1, j)
                    zahlen(2, j - 1) = zahlen(2, j)
                    zahlen(0, j) = jd
                    zahlen(1, j) = int
                    zahlen(2, j) = sig_or_pdm
                End If
            Next
        Next

    End Sub
    Function LinRandom(ByVal min As Double, ByVal max As Double) As Double
        Randomize()
        ' Since Rnd < 1, min = 1 and max = 6 gives whole numbers 1..6.
        LinRandom = Int(min + (max - min + 1) * Rnd())
    End Function
    Function rnd_gauss(ByVal sig As Double, ByVal RMS As Double) As Double 'RMS = Mittelwert
        Dim x As Double

        ' This is rejection sampling. x is uniform in [-sig, sig) and is kept when 0.4 * Rnd lies
        ' under the standard normal density at x, so the result is normal, truncated at ±sig and
        ' scaled by RMS.
        Do
            x = 2 * sig * Rnd() - sig
        Loop Until 0.4 * Rnd() < 1 / Math.Sqrt(6.283185308) * Math.Exp(-x ^ 2 / 2)
        rnd_gauss = x * RMS
    End Function
End Class
