' Loads a two-column series of times and values, checks that the times strictly increase, can
' remove a long-term trend, searches for a period by phase dispersion minimization on a background
' thread, and fits a sine curve by Levenberg–Marquardt. The open handler fills JD, RV, nD and L
' and seeds the input boxes, so the trend, PDM and sine steps all expect a file to have been
' opened first. Detrended values are stored in RVT, which the PDM and sine steps use instead of RV
' when their second option is chosen. The PDM handler writes its best period into the sine and
' Kepler period boxes, where the fits take it as their start value.
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FormSpecTSA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper objects: Datei reads the file, Num does regression, splines and LM fits, Stat gives
    ''' variance, mean and RMS, Astro folds times into phase, and Mat handles array work.
    ''' </summary>
    Dim Astro As New AstroClass
    Dim Datei As New DatenClass
    Dim Mat As New MathClass
    Dim Num As New NumClass
    Dim Stat As New StatClass

    Private xKepRes(1000), yKepRes(1000), ySinRes(1000), xSinRes(1000) As Double
    ''' <summary>
    ''' fk holds the PDM result for the plot, with row 0 as the trial periods (x) and row 1 as the
    ''' dispersion ratio (y). PhaseDaten has 2*(L+1) columns: points 0..L at their phase and the
    ''' same points again at phase+1, so the phase plot covers two cycles.
    ''' </summary>
    Private fk(1, 1), PhaseDaten(2, 1) As Double
    ''' <summary>
    ''' cmdSinusfit_Click fills xPhSin/yPhSin with 501 phase-curve points from 0 to 2 in steps of
    ''' 0.004, and xSin/ySin with 1001 model points on the time axis.
    ''' </summary>
    Public xPhSin(500), yPhSin(500), xPhKep(500), yPhkep(500), xKep(1000), yKep(1000), xSin(1000), ySin(1000) As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each menu item selects the same page index in both tab controls, so the parameter page and
    ''' its chart page stay in step.
    ''' </summary>
    Private Sub TimeserieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TimeserieToolStripMenuItem.Click
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
    End Sub

    Private Sub PeriodToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PeriodToolStripMenuItem.Click
        TabControl1.SelectedIndex = 1
        TabControl2.SelectedIndex = 1
    End Sub

    Private Sub SinusfitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SinusfitToolStripMenuItem.Click
        TabControl1.SelectedIndex = 2
        TabControl2.SelectedIndex = 2
    End Sub

    Private Sub BinaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BinaryToolStripMenuItem.Click
        TabControl1.SelectedIndex = 3
        TabControl2.SelectedIndex = 3
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        TabControl1.SelectedIndex = 4
    End Sub

    ''' <summary>
    ''' Opens a new data file and starts the session over. All four charts are emptied, and JD and
    ''' RV take the file's times and values. The count and observation span are shown, and the sine
    ''' and Kepler start values and error boxes are reset from the data. Any exception ends in the
    ''' catch, which shows only its message.
    ''' </summary>
    Public Sub cmdOpenFile_Click(sender As Object, e As EventArgs) Handles cmdOpenFile.Click
        ' Every result array is cut to two elements, so nothing from the previous file carries
        ' over into the new fits or plots.
        ReDim JDOriginal(1), RVOriginal(1), RVT(1), RVSin(1), ResSin(1), PhSin(1, 1), RVKep(1), ResKep(1), PhKep(1, 1)
        Dim text As String = ""
        Dim Datastring(-1) As String
        Try
            With ChartTimeSerie
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
            End With

            With ChartPDM
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
            End With

            With ChartSinusfit
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series4").Points.Clear()
                .Series("Series5").Points.Clear()
                .Series("Series6").Points.Clear()
            End With

            With ChartBinary
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series4").Points.Clear()
                .Series("Series5").Points.Clear()
                .Series("Series6").Points.Clear()
            End With
            ChartTimeSerie.Titles.Item("Title2").Visible = False
            TabControl2.SelectedIndex = 0
            ' The same text variable goes to both calls; the second one fills JDOriginal and
            ' RVOriginal using the chosen decimal separator.
            Datei.DateiÖffnen(text)
            Datei.Text2Öffnen(text, JDOriginal, RVOriginal, Dezimalzeichen)

            ' Array assignment copies the reference, so JD and JDOriginal are one array, and
            ' writing to JD elements also changes JDOriginal.
            JD = JDOriginal
            RV = RVOriginal

            ' nD is the last index, so the count shown is nD+1. L starts equal to nD and is the
            ' upper bound the other steps loop to.
            nD = JD.GetUpperBound(0)
            txtNumberData.Text = nD + 1

            ' Monotonie clears ismonoton when any time is not larger than the one after it. The
            ' series is then left unplotted, but the boxes below are still filled.
            ismonoton = True
            Monotonie()
            L = nD

            If ismonoton Then
                ChartTimeSerie.ChartAreas("ChartArea1").AxisX.Maximum = Double.NaN
                ChartTimeSerie.Series("Series1").Points.Clear()
                For i = 0 To nD
                    ChartTimeSerie.Series("Series1").Points.AddXY(JD(i), RV(i))
                Next
            End If

            txtObservationFrom.Text = Convert.ToString(Math.Round(JD(0), 5))
            txtObservationTo.Text = Convert.ToString(Math.Round(JD(nD), 5))

            txtRangefrom.Text = Convert.ToString(Math.Round(JD(0), 5))
            txtRangeto.Text = Convert.ToString(Math.Round(JD(nD), 5))

            ObservationPeriod = Math.Round(JD(nD) - JD(0), 5)

            txtObervationPeriod.Text = Convert.ToString(ObservationPeriod)

            Tmin = 1.0#

            txtSinusFehlerPeriod.Text = " "
            txtSinusFehlerAmplitude.Text = " "
            txtSinusFehlerT0.Text = " "
            txtSinusFehlerGamma.Text = " "

            txtBinaryFehlerPeriod.Text = " "
            txtBinaryFehlerAmplitude.Text = " "
            txtBinaryFehlerE.Text = " "
            txtBinaryFehlerOmega.Text = " "
            txtBinaryFehlerT0.Text = " "
            txtBinaryFehlerGamma.Text = " "

            txtPDMTmin.Text = 1
            ' The longest trial period is half the span, rounded down. A 37.8-day span gives 18,
            ' so each searched period fits at least twice in the data.
            Tmax = Math.Floor(ObservationPeriod / 2)

            txtSinusPeriod.Text = Convert.ToString(1)
            txtKeplerPeriode.Text = Convert.ToString(1)
            txtDeltaT.Text = Convert.ToString(1)
            txtPDMPeriod.Text = " "

            txtPDMTmax.Text = Tmax
            ' The starting amplitude is twice the standard deviation, so a variance of 4 gives 4.
            ' Gamma starts at the mean, T0 at the first time, and the Kepler eccentricity and
            ' omega at 0.
            txtSinusAmplitude.Text = Math.Round(Math.Sqrt(Stat.Varianz(RV)) * 2, 5)
            txtKeplerAmplitude.Text = Math.Round(Math.Sqrt(Stat.Varianz(RV)) * 2, 5)
            txtSinusGamma.Text = Math.Round(Stat.Mittelwert(RV), 5)
            txtKeplerGamma.Text = Math.Round(Stat.Mittelwert(RV), 5)

            txtSinusT0.Text = Math.Round(JD(0), 5)
            txtKeplerT0.Text = Math.Round(JD(0), 5)
            txtKeplerExcentrizität.Text = 0
            txtKeplerOmega.Text = 0
            RadioButton1.Checked = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every point into FormMonotonie as "time; value", one per line. Then it colours red
    ''' each line whose time is not smaller than the next time, and clears ismonoton if any such
    ''' line exists.
    ''' </summary>
    Private Sub Monotonie()
        Dim k As Integer
        Dim Fehlstelle(0) As Integer

        'Überschreiben des RichtTextBox Felds löschen
        FormMonotonie.RichBoxJD.Clear()
        For s = 0 To nD
            FormMonotonie.RichBoxJD.Text &= JD(s) & "; " & RV(s) & vbLf
        Next s

        k = 0
        For m = 0 To nD - 1
            ' Because the test is >=, equal times also count as out of order: times 5 followed by
            ' 5 mark row 0.
            If JD(m) >= JD(m + 1) Then
                ReDim Preserve Fehlstelle(k)
                Fehlstelle(k) = m
                ' The box has one row per point in data order, so row m is point m, the earlier of
                ' the two times out of order. The window is shown first: Mono's RichTextBox draws a
                ' colour only when it is set on a box that is already shown.
                FormMonotonie.Show()
                FormMonotonie.RichBoxJD.Select(FormMonotonie.RichBoxJD.GetFirstCharIndexFromLine(m), FormMonotonie.RichBoxJD.Lines(m).Length)
                FormMonotonie.RichBoxJD.SelectionColor = Color.Red
                FormMonotonie.RichBoxJD.Select(0, 0)

                k = k + 1
                ismonoton = False
            End If
        Next m
    End Sub

    ''' <summary>
    ''' Fits a long-term trend to the values against time since JD(0), stores data minus trend in
    ''' RVT, and plots the data, the trend curve and the detrended values. If neither fit option is
    ''' chosen, RVT keeps the zeros from the ReDim, and the no-trend option clears both trend series
    ''' from the chart.
    ''' </summary>
    Private Sub cmdTrend_Click(sender As Object, e As EventArgs) Handles cmdTrend.Click
        Try
            'Eingabe der Parameter
            Dim JDT(), RVT0(), TrendKurve(), k() As Double
            Dim i As Integer

            'Überprüfen der Werte
            ReDim JDT(L), RVT0(1000 + L), TrendKurve(1000 + L), k(0), RVT(L)
            ' Convert.ToInt16 throws on text that is not a whole number, and the catch turns that
            ' into a message. Orders above 20 are capped and the capped value is written back to
            ' the box.
            Dim PolyGrad As Integer = Convert.ToInt16(txtOrder.Text)
            If PolyGrad > 20 Then
                PolyGrad = 20
                txtOrder.Text = PolyGrad
            End If

            ' Shifting times so they start at 0 keeps the powers small. For comparison, a raw time
            ' of 1000 raised to the 20th power is 1e60.
            For i = 0 To L
                JDT(i) = JD(i) - JD(0)
            Next i

            ChartTimeSerie.Series("Series1").Points.Clear()
            For i = 0 To L
                ChartTimeSerie.Series("Series1").Points.AddXY(JD(i), RV(i))
            Next i

            If RadioButtonPolynom.Checked Then
                ChartTimeSerie.Titles.Item("Title2").Visible = True
                ' As the sums below read it, k(0) is the constant term and k(j+1) is the
                ' coefficient of time to the power j+1. RVT0 starts at zero from the ReDim, so the
                ' inner loop only accumulates.
                Num.Polyregress(PolyGrad, JDT, RV, k)

                For i = 0 To L
                    RVT(i) = 0.0#

                    For j = 0 To PolyGrad - 1
                        RVT0(i) = RVT0(i) + (k(j + 1) * Math.Pow(JDT(i), (j + 1)))
                    Next j

                    RVT0(i) = k(0) + RVT0(i)
                    ' The detrended value is data minus trend: a value of 12 where the polynomial
                    ' gives 10 stores 2.
                    RVT(i) = RV(i) - RVT0(i)
                Next i

                ' The trend curve is evaluated at 1001 evenly spaced times from 0 across the span,
                ' so a 500-day span gives steps of 0.5 days. This overwrites the per-point trend
                ' in RVT0, which RVT no longer needs.
                For m = 0 To 1000
                    TrendKurve(m) = (JD(L) - JD(0)) / 1000 * m
                    RVT0(m) = 0.0#

                    For j = 0 To PolyGrad - 1
                        RVT0(m) = RVT0(m) + (k(j + 1) * Math.Pow(TrendKurve(m), (j + 1)))
                    Next j

                    RVT0(m) = k(0) + RVT0(m)
                Next m

            ElseIf RadioButtonSpline.Checked Then 'Spline mit Glättung

                ChartTimeSerie.Titles.Item("Title2").Visible = True
                Dim Vj(L), Sm As Double

                For i = 0 To L
                    Vj(i) = 1.0#
                Next i

                ' The smoothing factor grows exponentially with the slider: slider 0 gives 1 and
                ' slider 3 gives about 20.1. Every weight in Vj is 1.
                Sm = Math.Exp(TrackBar1.Value)
                ' This call evaluates the spline at the data times themselves, which gives the
                ' trend to subtract from each point.
                Num.SmoothingSpline(JD, RV, Vj, Sm, JD, RVT0)

                For i = 0 To L
                    RVT(i) = RV(i) - RVT0(i)
                Next i

                For m = 0 To 1000
                    TrendKurve(m) = (JD(L) - JD(0)) / 1000 * m
                    Num.SmoothingSpline(JDT, RV, Vj, Sm, TrendKurve, RVT0)
                    RVT0(m) = k(0) + RVT0(m)
                Next m
            End If

            ChartTimeSerie.Series("Series2").Points.Clear()
            For m = 0 To 1000
                ' TrendKurve holds times counted from JD(0), so JD(0) is added back to plot the
                ' curve on the data's time axis.
                ChartTimeSerie.Series("Series2").Points.AddXY(TrendKurve(m) + JD(0), RVT0(m))
            Next m

            ChartTimeSerie.Series("Series3").Points.Clear()
            For i = 0 To L
                ChartTimeSerie.Series("Series3").Points.AddXY(JD(i), RVT(i))
            Next i

            If RadioButtonNoTrend.Checked Then
                ChartTimeSerie.Series("Series2").Points.Clear()
                ChartTimeSerie.Series("Series3").Points.Clear()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdGotoPDM_Click(sender As Object, e As EventArgs)
        TabControl1.SelectedIndex = 1
        TabControl2.SelectedIndex = 1
    End Sub

    Private Sub cmdGotoSinusfit_Click(sender As Object, e As EventArgs)
        TabControl1.SelectedIndex = 2
        TabControl2.SelectedIndex = 2
    End Sub

    Private Sub cmdGotoBinary_Click(sender As Object, e As EventArgs)
        TabControl1.SelectedIndex = 3
        TabControl2.SelectedIndex = 3
    End Sub

#Region "PDM"

    ''' <summary>
    ''' Runs PDM on a separate thread, so the form keeps handling events during the search. A click
    ''' while a search is still running does nothing.
    ''' </summary>
    Private Sub cmdRunPDM_Click(sender As Object, e As EventArgs) Handles cmdRunPDM.Click

        'Neuerstellung Thread, nur wenn kein Lauf mehr geht
        If Aufgabe IsNot Nothing AndAlso Aufgabe.IsAlive Then Exit Sub
        Aufgabe = New Thread(AddressOf PDM)

        'Aufgabe starten
        Aufgabe.Start()

    End Sub

    ''' <summary>
    ''' Aborts the running search. The cursor and progress bar are reset here because the final UI
    ''' step of PDM does not run after an abort.
    ''' </summary>
    Private Sub cmdStopPDM_Click(sender As Object, e As EventArgs) Handles cmdStopPDM.Click
        'Aufgabe abbrechen
        If Aufgabe IsNot Nothing Then Aufgabe.Abort()

        'Progressbar
        Me.Cursor = Cursors.Default
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Phase dispersion minimization. For each trial period from Tmin to Tmax in steps of ΔT, the
    ''' values are folded by phase and sorted into overlapping phase bins, and the pooled within-bin
    ''' variance is divided by the variance of RV. The period with the smallest ratio is reported.
    ''' All UI updates go through Invoke because this code runs on the worker thread started by
    ''' cmdRunPDM_Click.
    ''' </summary>
    Private Sub PDM()

        Try
            Invoke(Sub()
                Me.Cursor = Cursors.WaitCursor

                txtSinusFehlerPeriod.Text = " "
                txtSinusFehlerAmplitude.Text = " "
                txtSinusFehlerT0.Text = " "
                txtSinusFehlerGamma.Text = " "

                txtBinaryFehlerPeriod.Text = " "
                txtBinaryFehlerAmplitude.Text = " "
                txtBinaryFehlerE.Text = " "
                txtBinaryFehlerOmega.Text = " "
                txtBinaryFehlerT0.Text = " "
                txtBinaryFehlerGamma.Text = " "
            End Sub)


            Dim i, PhaseNumber, Peaks, NumberBins, NumberCovers, NumberTotalBins As Integer
            Dim TIntervallMin, Tschritt, BinSchritt, CoverSchritt, Pd As Double
            Invoke(Sub() TabControl2.SelectedIndex = 1)

            'PDM parameter
            Dim TIntervall(1) As Double
            Dim Ph(2, L) As Double

            NumberBins = txtBins.Text
            NumberCovers = txtCovers.Text
            ' Each of the NumberBins bins is shifted NumberCovers times, which gives
            ' NumberTotalBins overlapping bins: 5 bins and 2 covers give 10.
            NumberTotalBins = NumberBins * NumberCovers

            'Suchbereich für Perioden aus Formular ziehen
            Tmin = txtPDMTmin.Text
            Tmax = txtPDMTmax.Text
            Tschritt = txtDeltaT.Text

            ' nPer is the last index, so nPer+1 periods are tried. Tmin 1, Tmax 18 and step 0.5
            ' give nPer 34, which means 35 trials.
            nPer = Math.Truncate((Tmax - Tmin) / Tschritt)

            'Datenspeicher initialisieren
            Dim yfk(nPer), VarianzRV, StreuU, PdS, Varianz, VarianzT(nPer), xfk(nPer), Bin(L), BinVarianz(NumberTotalBins - 1), Anzahl(NumberTotalBins - 1) As Double
            Dim j, Lx, m As Integer
            ReDim fk(1, nPer), PhaseDaten(2, 2 * L + 1)

            ' The ratio is always normalized by the variance of RV, even when the binned values
            ' come from RVT.
            VarianzRV = Stat.Varianz(RV)

            Invoke(Sub() ToolStripProgressBar1.Step = 1)
            Invoke(Sub() ToolStripProgressBar1.Maximum = nPer)

            ' VarianzT takes the reference of RV or of RVT. If the detrended option is chosen but
            ' no trend was removed, the search stops before doing any work.
            If RadioButton1.Checked Then
                VarianzT = RV
            ElseIf RadioButton2.Checked And Not RadioButtonNoTrend.Checked Then
                VarianzT = RVT
            ElseIf RadioButton2.Checked And RadioButtonNoTrend.Checked Then
                Invoke(Sub() Me.Cursor = Cursors.Default)
                Invoke(Sub() MessageBox.Show("no long-term removed data")) : Exit Sub
            End If

            For i = 0 To nPer
                'Berechnung des PDM Statistiks für Tmin bis Tmax
                Pd = Tmin + i * Tschritt
                ' BinSchritt is the bin width and CoverSchritt is the shift between neighbouring
                ' bins. With 5 bins and 2 covers the width is 0.2 and the bins start at 0, 0.1, …,
                ' 0.9, so the last bin runs from 0.9 to 1.1.
                BinSchritt = 1 / NumberBins
                CoverSchritt = BinSchritt / NumberCovers

                'Ermittlung der Phaseninformation für Periode Pd
                Astro.Phase(Pd, JD, VarianzT, Ph)

                'Herbeiholen der Phaseninformation und Verdoppeln der Phase für folgende Berechnungen
                For PhaseNumber = 0 To L
                    PhaseDaten(0, PhaseNumber) = Ph(0, PhaseNumber)
                    PhaseDaten(1, PhaseNumber) = Ph(1, PhaseNumber)
                    PhaseDaten(2, PhaseNumber) = Ph(2, PhaseNumber)
                    PhaseDaten(0, PhaseNumber + L + 1) = Ph(0, PhaseNumber) + 1
                    PhaseDaten(1, PhaseNumber + L + 1) = Ph(1, PhaseNumber)
                    PhaseDaten(2, PhaseNumber + L + 1) = Ph(2, PhaseNumber)
                Next PhaseNumber

                'Bin-Zählung über alle NumberBins*NumberCovers
                TIntervall(0) = 0
                TIntervall(1) = BinSchritt
                ReDim Anzahl(NumberTotalBins - 1)
                j = 0
                For Peaks = 0 To NumberTotalBins - 1
                    Lx = 0
                    'Abarbeitung der Datenmatrix PhaseData und Zwischenspeicherung der Daten der einzelnen Bins in Bin
                    For PhaseNumber = 0 To L
                        ' A point belongs to a bin when lower <= phase < upper. In the example
                        ' above, a phase of 0.15 falls into the bins starting at 0 and at 0.1.
                        If PhaseDaten(0, PhaseNumber) >= TIntervall(0) And _
                            PhaseDaten(0, PhaseNumber) < TIntervall(1) Then
                            Bin(Lx) = PhaseDaten(1, PhaseNumber)
                            Lx = Lx + 1
                            Anzahl(j) = Anzahl(j) + 1
                        End If
                    Next PhaseNumber
                    ' Trimming Bin to Lx values lets Stat.Varianz see only this bin's points. The
                    ' ReDim after the variance call makes room for L+1 points again for the next
                    ' bin.
                    ReDim Preserve Bin(Lx - 1)

                    'Varianz jedes Bins berechnen
                    BinVarianz(j) = Stat.Varianz(Bin)

                    ' This guard keeps j at the last index on the final pass, so it does not step
                    ' past the end of the arrays.
                    If j < NumberTotalBins - 1 Then
                        j = j + 1
                        'Inkrement der Intervallgrenzen
                        TIntervall(0) = TIntervall(0) + CoverSchritt
                        TIntervall(1) = TIntervall(0) + BinSchritt
                    End If
                    ReDim Preserve Bin(L)
                Next Peaks

                'Wichtung der Bin-Varianzen nach Anzahl der belegten Bins
                StreuU = 0
                PdS = 0
                ' Only bins with positive variance add (n-1)*variance to StreuU and n to PdS;
                ' afterwards all NumberTotalBins are subtracted from PdS. Two bins of 4 points
                ' with variances 1 and 3 give StreuU 12 and PdS 6, a pooled variance of 2, and
                ' with an RV variance of 4 a ratio of 0.5.
                For m = 0 To NumberTotalBins - 1
                    If BinVarianz(m) > 0 Then
                        StreuU = StreuU + ((Anzahl(m) - 1) * BinVarianz(m))
                        PdS = PdS + Anzahl(m)
                    Else
                        Anzahl(m) = Anzahl(m) - 1
                    End If
                Next
                PdS = PdS - NumberTotalBins
                Varianz = StreuU / PdS
                ' A ratio near 1 means folding at this period does not reduce the scatter. Lower
                ' values mean the points line up more closely in phase.
                yfk(i) = Varianz / VarianzRV
                xfk(i) = i * Tschritt + Tmin
                Invoke(Sub() ToolStripProgressBar1.PerformStep())
            Next i

            fk = Mat.MatrixErweitern(xfk, yfk)

            'Suche nach niedrigstem PDM
            Dim SearchMin = 2.0
            For i = 0 To nPer
                If yfk(i) < SearchMin Then SearchMin = yfk(i) : TIntervallMin = i * Tschritt + Tmin
            Next i

            ' Back on the UI thread, the data are folded at the best period. The two-cycle phase
            ' diagram and the ratio-against-period curve are plotted, and the period is passed to
            ' both fit tabs as their start value.
            Invoke(Sub()
                txtPDMPeriod.Text = Math.Round(TIntervallMin, 8)
                ToolStripProgressBar1.Value = 0

                Dim Ph1(2, L) As Double
                Astro.Phase(TIntervallMin, JD, VarianzT, Ph1)
                'Herbeiholen der Phaseninformation und Verdoppeln der Phase
                For PhaseNumber = 0 To L
                    PhaseDaten(0, PhaseNumber) = Ph1(0, PhaseNumber)
                    PhaseDaten(1, PhaseNumber) = Ph1(1, PhaseNumber)
                    PhaseDaten(0, PhaseNumber + L + 1) = Ph1(0, PhaseNumber) + 1
                    PhaseDaten(1, PhaseNumber + L + 1) = Ph1(1, PhaseNumber)
                Next PhaseNumber
                txtSinusPeriod.Text = Math.Round(TIntervallMin, 5)
                txtKeplerPeriode.Text = Math.Round(TIntervallMin, 5)

                ChartPDM.Hide()
                Dim ii As Integer

                ChartPDM.Series("Series1").Points.Clear()
                For ii = 0 To 2 * L + 1
                    ChartPDM.Series("Series1").Points.AddXY(PhaseDaten(0, ii), PhaseDaten(1, ii))
                Next ii

                ChartPDM.Show()
                ChartPDM.Hide()

                ChartPDM.Series("Series2").Points.Clear()

                For i = 0 To nPer
                    ChartPDM.Series("Series2").Points.AddXY(fk(0, i), fk(1, i))
                Next i

                ChartPDM.Show()
                Me.Cursor = Cursors.Default
            End Sub)

        Catch ex As Exception
            ' BeginInvoke queues the cursor reset and the message without the worker thread
            ' waiting for the UI thread.
            BeginInvoke(Sub() Me.Cursor = Cursors.Default)
            BeginInvoke(Sub() MessageBox.Show(ex.Message))
        End Try
    End Sub

#End Region

#Region "Sinusfit"

    ''' <summary>
    ''' Fits value = p1*sin(2π/p0*(t - p2)) + p3, with t counted from JD(0), p0 the period, p1 the
    ''' amplitude, p2 T0 and p3 gamma. The start values come from the boxes and the results are
    ''' written back to them, so each further click starts from the last fit.
    ''' </summary>
    Private Sub cmdSinusfit_Click(sender As Object, e As EventArgs) Handles cmdSinusfit.Click

        Try
            'Sinusfit Eingabeparameter
            Dim Zeit(), RV0(), p(), Ph(,) As Double
            ReDim Zeit(L), RV0(L), p(3), Ph(2, L), RVSin(L), ResSin(L), PhSin(1, 2 * L + 1), yRMS(L)
            FormChartSinus.rbsinus1.Checked = True

            If RadioButtonSinusOhne.Checked And RadioButtonNoTrend.Checked Then
                MessageBox.Show("no long-term removed data") : Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            TabControl2.SelectedIndex = 2

            p(1) = txtSinusAmplitude.Text
            p(0) = txtSinusPeriod.Text
            ' T0 is moved into the same frame as Zeit, days since JD(0), and is moved back when it
            ' is shown.
            p(2) = CDbl(txtSinusT0.Text) - JD(0)
            p(3) = txtSinusGamma.Text

            txtSinusFehlerPeriod.Text = " "
            txtSinusFehlerAmplitude.Text = " "
            txtSinusFehlerT0.Text = " "
            txtSinusFehlerGamma.Text = " "

            If RadioButtonSinusOriginal.Checked Then
                RV0 = RV
            ElseIf RadioButtonSinusOhne.Checked And Not RadioButtonNoTrend.Checked Then
                RV0 = RVT
            ElseIf RadioButtonSinusOhne.Checked And RadioButtonNoTrend.Checked Then
                MessageBox.Show("no long-term removed data") : Exit Sub
            End If

            'Sinusfit LevenbergMarquardt
            Dim i As Integer

            For i = 0 To L
                Zeit(i) = JD(i) - JD(0)
                RVSin(i) = RV0(i)
            Next i

            ' LM refines p in place. If the amplitude comes out zero or negative, it is reset to
            ' the box value before the second run, which happens in every case and starts from the
            ' first run's result.
            Num.LM("Sinus", Zeit, RVSin, p)
            If p(1) <= 0 Then p(1) = txtSinusAmplitude.Text
            Num.LM("Sinus", Zeit, RVSin, p)

            'Ermittlung des Fitwerts ySin und des Residums
            For i = 0 To L
                yRMS(i) = p(1) * Math.Sin((((2 * Math.PI) / p(0)) * (Zeit(i) - p(2)))) + p(3)
                ' Residuals are centred on gamma rather than on zero: a value of 12 where the fit
                ' is 11 and gamma is 10 gives 11.
                ResSin(i) = RV0(i) - yRMS(i) + p(3)
            Next i

            ' The RMS compares the fitted data in RVSin with the model at the same times.
            TxtSinusRMS.Text = Math.Round(Stat.RMS(RVSin, yRMS), 5)

            ' The model is evaluated at 1001 evenly spaced times across the span. xSin stays
            ' relative to JD(0) until it is plotted.
            For i = 0 To 1000
                xSin(i) = ((Zeit(L) - Zeit(0)) / 1000) * i
                ySin(i) = p(1) * Math.Sin((((2 * Math.PI) / p(0)) * (xSin(i) - p(2)))) + p(3)
            Next i

            ' A negative amplitude gives the same curve as its absolute value half a period later, so
            ' T0 moves with it and the values shown describe the fitted curve.
            If p(1) < 0 Then p(1) = -p(1) : p(2) = p(2) + p(0) / 2

            'Ausgabe der berechneten Parameter
            txtSinusAmplitude.Text = Mat.Betrag(Math.Round(p(1), 5))
            txtSinusPeriod.Text = Math.Round(p(0), 7)
            ' Adding JD(0) back shows T0 on the data's own time axis.
            txtSinusT0.Text = Math.Round(p(2) + JD(0), 5)
            txtSinusGamma.Text = Math.Round(p(3), 5)

            'Temporäre Charts antitialisieren
            With ChartSinusfit

                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series4").Points.Clear()
                .Series("Series5").Points.Clear()
                .Series("Series6").Points.Clear()

            End With


            For i = 0 To L
                ChartSinusfit.Series("Series1").Points.AddXY(Zeit(i) + JD(0), RVSin(i))
                ChartSinusfit.Series("Series4").Points.AddXY(Zeit(i) + JD(0), ResSin(i))
            Next i

            ' The time-axis model curve is drawn only when the span covers fewer than 50 periods.
            ' A 400-day span at period 10 gives 40 and is drawn; at period 5 it gives 80 and is
            ' skipped.
            If (JD(L) - JD(0)) / p(0) < 50 Then
                For i = 0 To 1000
                    ChartSinusfit.Series("Series2").Points.AddXY(xSin(i) + JD(0), ySin(i))
                Next i
            End If

            ' Folds the values used in the fit at the fitted period. Each point is then stored
            ' twice, at its phase and at phase+1, so Series3 shows two cycles.
            Astro.Phase(p(0), JD, RV0, Ph)

            'Herbeiholen der Phaseninformation und Verdopplung
            For i = 0 To L
                PhSin(0, i) = Ph(0, i)
                PhSin(1, i) = Ph(1, i)
                PhSin(0, i + L + 1) = Ph(0, i) + 1
                PhSin(1, i + L + 1) = Ph(1, i)
            Next i

            For i = 0 To 2 * L + 1
                ChartSinusfit.Series("Series3").Points.AddXY(PhSin(0, i), PhSin(1, i))
            Next i

            ' The 501 points run from phase 0 to 2 in steps of 0.004. Subtracting p2/p0 turns T0
            ' from days into a phase offset, so T0 2.5 at period 10 is a shift of 0.25.
            For i = 0 To 500
                xPhSin(i) = 0 + 0.004 * i
                yPhSin(i) = p(1) * Math.Sin(2 * Math.PI * (xPhSin(i) - p(2) / p(0))) + p(3)
                ChartSinusfit.Series("Series6").Points.AddXY(xPhSin(i), yPhSin(i))
            Next i

            ' The separate sine chart is refreshed only when it is already shown.
            If FormChartSinus.Visible Then ZeigeSinus()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region


End Class
