''' <summary>
''' Basic statistics on 0-based arrays.
''' </summary>
Public Class StatClass

    Public Function Summe(ByVal x() As Double) As Double
        '====================================================================
        ' Returns the sum of a sequence of values.
        ' Input:   x() an array of values
        '====================================================================

        Dim n As Integer = x.GetUpperBound(0)

        Summe = 0.0#
        For i = 0 To n
            Summe = Summe + x(i)
        Next
    End Function
    ''' <summary>
    ''' An empty array gives 0/0, which is NaN.
    ''' </summary>
    Public Function Mittelwert(ByVal x() As Double) As Double
        '====================================================================
        ' Returns the arithmetic mean of a sequence of values.
        ' Input:   x() an array of values
        '====================================================================

        Dim n As Integer = x.GetLength(0)

        Mittelwert = Summe(x) / n

    End Function
    ''' <summary>
    ''' Divides by count - 1 (sample variance). For example, {1, 2, 3} gives 2 / 2 = 1. A single
    ''' value gives NaN.
    ''' </summary>
    Public Function Varianz(ByVal x() As Double) As Double
        '====================================================================
        ' Returns the variance of a sequence of values.
        ' Input:   x() an array of values
        '====================================================================

        Dim n As Integer = x.GetLength(0) - 1
        Dim mw As Double = Mittelwert(x)

        Varianz = 0.0#
        For i = 0 To n
            Varianz = Varianz + (x(i) - mw) ^ 2
        Next
        Varianz = Varianz / n
    End Function
    ''' <summary>
    ''' Square root of the sample variance, with the same count - 1 divisor.
    ''' </summary>
    Public Function Standabw(ByVal x() As Double) As Double
        '====================================================================
        ' Returns the standard deviation of a sequence of values.
        ' Input:   x() an array of values
        '====================================================================

        Dim n As Integer = x.GetLength(0) - 1
        Dim mw As Double = Mittelwert(x)

        Standabw = 0.0#
        For i = 0 To n
            Standabw = Standabw + (x(i) - mw) ^ 2
        Next
        Standabw = Math.Sqrt(Standabw / n)
    End Function
    ''' <summary>
    ''' The length comes from x, so y must have at least as many elements.
    ''' </summary>
    Public Function RMS(ByVal x() As Double, ByVal y() As Double) As Double
        '====================================================================
        ' Returns the root mean square difference between two vector-data.
        ' Input:   x(), y() arrays of data values
        '====================================================================

        Dim n As Integer = x.GetLength(0)

        RMS = 0.0#
        For i = 0 To n - 1
            RMS = RMS + (x(i) - y(i)) ^ 2
        Next
        RMS = Math.Sqrt(RMS / n)
    End Function
    ''' <summary>
    ''' Count-weighted mean of x. Zero total count gives NaN.
    ''' </summary>
    Public Function HistMittel(ByVal x() As Double, ByVal y() As Double) As Double
        '====================================================================
        ' Computes the arithmetic mean of a histogram.
        '
        ' Input:  x() histogram range values
        '         y() histogram counts
        '====================================================================

        Dim sum_numerator, sum_denominator As Double
        Dim i As Integer

        sum_numerator = 0
        sum_denominator = 0
        For i = 0 To x.GetUpperBound(0)
            sum_numerator = sum_numerator + x(i) * y(i)
            sum_denominator = sum_denominator + y(i)
        Next i
        HistMittel = sum_numerator / sum_denominator
    End Function
    ''' <summary>
    ''' Divides by the total count, not count - 1. For example, x = {1, 3} with counts {1, 1} gives
    ''' 1. HistMittel is recomputed on every pass.
    ''' </summary>
    Public Function HistStabw(ByVal x() As Double, ByVal y() As Double) As Double
        '====================================================================
        ' returns the standard deviation of the histogram of x
        '
        ' Input:  x() histogram range values
        '         y() histogram counts
        '====================================================================

        Dim sum_numerator, sum_denominator As Double
        Dim i As Integer

        sum_numerator = 0
        sum_denominator = 0
        For i = 0 To x.GetUpperBound(0)
            sum_numerator = sum_numerator + y(i) * (x(i) - HistMittel(x, y)) ^ 2
            sum_denominator = sum_denominator + y(i)
        Next i
        HistStabw = Math.Sqrt(sum_numerator / sum_denominator)
    End Function
    ''' <summary>
    ''' Third standardised moment. A histogram symmetric about its mean gives 0.
    ''' </summary>
    Public Function HistSchiefe(ByVal x() As Double, ByVal y() As Double) As Double
        '====================================================================
        ' returns the skew of the histogram of x
        '
        ' Input:  x() histogram range values
        '         y() histogram counts
        '====================================================================

        Dim sum_numerator, sum_denominator As Double
        Dim i As Integer

        sum_numerator = 0
        sum_denominator = 0
        For i = 0 To x.GetUpperBound(0)
            sum_numerator = sum_numerator + y(i) * (x(i) - HistMittel(x, y)) ^ 3
            sum_denominator = sum_denominator + y(i)
        Next i
        HistSchiefe = sum_numerator / (HistStabw(x, y) ^ 3 * sum_denominator)
    End Function

End Class
