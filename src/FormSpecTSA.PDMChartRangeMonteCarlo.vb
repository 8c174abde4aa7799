' Saves and plots analysis results, limits the data to a chosen range or restores all of it, sets
' axis titles, and estimates fit errors by Monte Carlo on background threads. The save handlers
' copy paired arrays into two vectors and pass them to Datei.Text2Speichern. Range and reset
' rebuild JD and RV from JDOriginal and RVOriginal, set L, redraw the time series and clear the
' other charts. L is the last valid index of JD and RV, and the loops here use it as their
' inclusive upper bound. Each Monte Carlo run adds noise to a model curve, refits it with Num.LM
' on every pass, and reports the standard deviation of each fitted parameter.
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class FormSpecTSA
    Inherits Form

    ''' <summary>
    ''' Pairs each time JD(li) with the sinus residual ResSin(li) for indices 0 to L, so both arrays
    ''' need at least L + 1 entries; an index or save failure is caught and shown as a message.
    ''' </summary>
    Private Sub cmdSaveSinRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xSin(L) As Double
        Dim ySin(L) As Double
        Try
            For li As Integer = 0 To L
                xSin(li) = JD(li)
                ySin(li) = ResSin(li)
            Next
            Datei.Text2Speichern(xSin, ySin)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the sinus save, but pairs JD with the Kepler residuals in ResKep.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xKep(L) As Double
        Dim yKep(L) As Double
        Try
            For li As Integer = 0 To L
                xKep(li) = JD(li)
                yKep(li) = ResKep(li)
            Next
            Datei.Text2Speichern(xKep, yKep)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    'mnuInfo
    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        MessageBox.Show("SpecTSA, Version 2.0" & vbCrLf & "by Max Mustermann" & vbCrLf & "July 2013", "Info", MessageBoxButtons.OK, MessageBoxIcon.Question)
    End Sub

    Private Sub FormSpecTSA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'For scientific applications, you can change the separator from comma (,) to a period (.) 
        'with no effect on your work with Spec TSA. It means, if you load data with comma separator, 
        'you can still load data with period separator and vice versa. Just Change this separator in Regional 
        'and language options from Control Panel.

        Control.CheckForIllegalCrossThreadCalls = False
        GC.Collect()
        ' Formats zero with one decimal under the current culture, giving "0.0" or "0,0", and
        ' takes the character at index 1, which is the decimal separator.
        Dezimalzeichen = String.Format("{0:0.0}", 0)(1)
        ' Reads the y-axis label once at load; cmdTitle_Click refreshes it later.
        Try
            textYAxis = txtYaxis.Text
        Catch ex As Exception
            'no label y-axis
        End Try
    End Sub

    Private Sub FormSpecTSA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    'Save PDM-Spectra
    Private Sub cmdSavePDMChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSavePDMChart.Click
        ' Takes nPer + 1 points: row 0 of fk gives the x values and row 1 gives theta, the same
        ' pairs ZeigePDM plots.
        Dim FunkPer(nPer) As Double
        Dim FunkAmp(nPer) As Double
        Try
            For j As Integer = 0 To nPer
                FunkPer(j) = fk(0, j)
                FunkAmp(j) = fk(1, j)
            Next
            Datei.Text2Speichern(FunkPer, FunkAmp)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdSavePDMPhase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSavePDMPhase.Click
        Dim xx(L) As Double
        Dim yy(L) As Double
        Try
            For j As Integer = 0 To L
                ' Only columns 0 to L are saved, while the phase chart plots 0 to 2L + 1 over two
                ' phase cycles.
                xx(j) = PhaseDaten(0, j)
                yy(j) = PhaseDaten(1, j)
            Next
            Datei.Text2Speichern(xx, yy)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Making the chart window topmost while it is filled brings it to the front; resetting it
    ''' afterwards lets other windows cover it again.
    ''' </summary>
    Private Sub cmdOpenPDMChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenPDMChart.Click
        FormChartPDM.TopMost = True
        ZeigePDM()
        FormChartPDM.TopMost = False
    End Sub

    ''' <summary>
    ''' Clears the single series and fills it according to the checked radio button; if neither
    ''' button is checked, the series stays empty but the axis text boxes still receive the current
    ''' titles.
    ''' </summary>
    Public Sub ZeigePDM()
        Try
            FormChartPDM.ChartGrafik.Series("Series1").Points.Clear()
            FormChartPDM.Show()
            If RadioButtonPDMFunk.Checked = True Then
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Day"
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = "Theta"
                ' The x axis spans the first to the last x value in row 0 of fk.
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = fk(0, 0)
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = fk(0, nPer)
                FormChartPDM.ChartGrafik.Series("Series1").ChartType = SeriesChartType.FastLine
                For j As Integer = 0 To nPer
                    FormChartPDM.ChartGrafik.Series("Series1").Points.AddXY(fk(0, j), fk(1, j))
                Next
            ElseIf RadioButtonPDMPhase.Checked = True Then
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Phase"
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = 0.0
                FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = 2.0
                FormChartPDM.ChartGrafik.Series("Series1").ChartType = SeriesChartType.Point
                ' PhaseDaten must hold 2L + 2 columns, since phases are plotted over 0 to 2.
                For j As Integer = 0 To 2 * L + 1
                    FormChartPDM.ChartGrafik.Series("Series1").Points.AddXY(PhaseDaten(0, j), PhaseDaten(1, j))
                Next
            End If
            ' Copies the chosen axis titles into the chart window's text boxes so they can be
            ' edited there.
            FormChartPDM.txtxaxis.Text = FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title
            FormChartPDM.txtyaxis.Text = FormChartPDM.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the same y title on every chart area, with the residual areas getting an "O - C"
    ''' prefix.
    ''' </summary>
    Private Sub cmdTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTitle.Click
        textYAxis = txtYaxis.Text
        ChartTimeSerie.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text
        ChartTimeSerie.ChartAreas("ChartArea2").AxisY.Title = txtYaxis.Text
        ChartPDM.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text
        ChartSinusfit.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text
        ChartSinusfit.ChartAreas("ChartArea2").AxisY.Title = txtYaxis.Text
        ChartSinusfit.ChartAreas("ChartArea3").AxisY.Title = "O - C  " & txtYaxis.Text
        ChartBinary.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text
        ChartBinary.ChartAreas("ChartArea2").AxisY.Title = txtYaxis.Text
        ChartBinary.ChartAreas("ChartArea3").AxisY.Title = "O - C  " & txtYaxis.Text
    End Sub

    Private Sub cmdRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRange.Click
        'Definition des Bereichs für die Datenanalyse
        Dim ivon, ibis As Double
        ' If either box does not convert, a message is shown and the range stays as it was.
        Try
            ' Assigning text to a Double converts it under the current culture; text that does not
            ' parse throws and is caught below.
            ivon = txtRangefrom.Text
            ibis = txtRangeto.Text
        Catch ex As Exception
            MessageBox.Show("no range fixed")
            Exit Sub
        End Try

        Try

            'Auffinden der JD-Werte
            Dim i As Integer = 0

            ' Initial starts at 0, so if the lower bound is 0 or less the search loop does not run
            ' and Schritt stays 0.
            Dim Initial, Final As Double
            Dim Schritt As Integer = 0
            Dim Endschritt As Integer

            ' Finds the first original time that is at least the lower bound; Schritt ends up as
            ' its index. Example: with JDOriginal = 10, 11, 12, 13, 14 and from = 11.5, Initial
            ' steps through 10, 11 and 12, and Schritt becomes 2.
            While (Initial < ivon)
                Initial = JDOriginal(i)
                Schritt = i
                i = i + 1
            End While

            i = 0

            ' Finds the first time at least the upper bound. Continuing the example with to = 13,
            ' Endschritt becomes 3, so L = 3 - 2 - 1 = 0 and only JD = {12} is kept; the point at
            ' the upper bound itself is left out.
            Do
                Final = JDOriginal(i)
                Endschritt = i
                i = i + 1
            Loop Until (Final >= ibis)

            'Neue Anzahl der Daten
            L = Endschritt - Schritt - 1

            'Anpassung der Textboxen
            txtNumberData.Text = L + 1

            'Neue Vektoren erstellen
            Dim n As Integer = 0
            ' ReDim gives JD and RV new arrays, so the copy below leaves JDOriginal and RVOriginal
            ' unchanged for a later reset.
            ReDim JD(L), RV(L)
            For i = Schritt To Endschritt - 1
                JD(n) = JDOriginal(i)
                RV(n) = RVOriginal(i)
                n = n + 1
            Next

            'Graph erstellen
            ChartTimeSerie.ChartAreas("ChartArea1").AxisX.Maximum = ibis
            ' Old fit, spectrum and phase points are cleared because they belong to the previous
            ' data range.
            ChartTimeSerie.Series("Series1").Points.Clear()
            For i = 0 To L
                ChartTimeSerie.Series("Series1").Points.AddXY(JD(i), RV(i))
            Next
            ChartTimeSerie.Series("Series2").Points.Clear()
            ChartTimeSerie.Series("Series3").Points.Clear()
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
            End With
            With ChartBinary
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series4").Points.Clear()
                .Series("Series5").Points.Clear()
            End With
        Catch
            TabControl2.SelectedIndex = 0
        End Try
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        'Menu: Analyse\Reset
        'Alle Datensätze zur Analyse freigeben

        JD = JDOriginal
        ' JD and RV now refer to the same arrays as JDOriginal and RVOriginal, so writing into JD
        ' also changes JDOriginal until cmdRange_Click allocates new arrays.
        RV = RVOriginal

        'Anpassung der Textboxen
        txtRangefrom.Text = JD(0)
        ' The range boxes show the first and last original times, at indices 0 and nD.
        txtRangeto.Text = JD(nD)
        txtNumberData.Text = nD + 1

        ' nD is the last index of the original data, so all nD + 1 points are analysed again.
        L = nD

        'Graph erstellen
        ChartTimeSerie.ChartAreas("ChartArea1").AxisX.Maximum = Double.NaN
        ChartTimeSerie.Series("Series1").Points.Clear()
        For i As Integer = 0 To L
            ChartTimeSerie.Series("Series1").Points.AddXY(JD(i), RV(i))
        Next
        ChartTimeSerie.Series("Series2").Points.Clear()
        ChartTimeSerie.Series("Series3").Points.Clear()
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
        End With
        With ChartBinary
            .Series("Series1").Points.Clear()
            .Series("Series2").Points.Clear()
            .Series("Series3").Points.Clear()
            .Series("Series4").Points.Clear()
            .Series("Series5").Points.Clear()
        End With
    End Sub

    Private Sub cmdRunSinusMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRunSinusMC.Click
        ' Each click starts a new thread that reads the text boxes and moves the progress bar
        ' through Invoke, since only the thread that made the controls may change them. While a
        ' run is going, a click starts no second one.
        If AufgabeSinus IsNot Nothing AndAlso AufgabeSinus.IsAlive Then Exit Sub
        AufgabeSinus = New Thread(AddressOf SinusFehler)
        AufgabeSinus.Start()
    End Sub

    Private Sub cmdStopSinusMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopSinusMC.Click
        If AufgabeSinus IsNot Nothing Then AufgabeSinus.Abort()
        ' An aborted worker never reaches its own cursor reset, because the abort is raised again
        ' after its Catch, so the cursor and progress bar are reset here.
        Cursor = Cursors.Default
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads text boxes directly, which the cross-thread check
    ''' switched off at load allows; only cursor and progress changes go through Invoke.
    ''' </summary>
    Private Sub SinusFehler()
        Invoke(Sub() Cursor = Cursors.WaitCursor)
        Try
            Dim xdelta(L) As Double
            Dim noise As Double
            Dim ySim(L) As Double
            Dim TP(3) As Double

            'Ergebnis/Starwerte aus der Least-Square-Rechnung mit Sinus
            TP(1) = txtSinusAmplitude.Text   'Amplitude
            TP(0) = txtSinusPeriod.Text 'Period
            ' T0 is shifted by JD(0) so it matches xdelta, in which times are counted from the
            ' first observation.
            TP(2) = txtSinusT0.Text - JD(0)   'T0
            TP(3) = txtSinusGamma.Text   'Gamma

            'Noise = RMS-Wert from Sinus fit
            noise = TxtSinusRMS.Text

            ' The loop runs from 0 to iend, so typing 100 gives 101 fits and 101 entries per
            ' result array, while the progress bar maximum is 100.
            Dim iend As Integer = txtSinusMCLoop.Text
            Dim UPeriod(iend), UAmp(iend), UT0(iend), UGamma(iend) As Double

            'xdelta für die späteren Fits
            For i As Integer = 0 To L
                ' Measuring times from JD(0) keeps the x values small for the fit.
                xdelta(i) = JD(i) - JD(0)
            Next

            Invoke(Sub() ToolStripProgressBar1.Step = 1)
            Invoke(Sub() ToolStripProgressBar1.Maximum = iend)

            For j As Integer = 0 To iend    'Anzahl der Schleifendurchläufe
                ' Randomize reseeds Visual Basic's random generator from the system timer on every
                ' pass.
                Randomize()

                For i As Integer = 0 To L   'Neue Daten mit Rauschen generieren
                    ' Each simulated point is the value in yRMS(i) plus a random deviate from
                    ' Mat.rnd_gauss scaled by the RMS read from the text box.
                    ySim(i) = Mat.rnd_gauss(3, noise) + yRMS(i)
                Next

                'Suche Sinus-Funktion FEHLER
                Num.LM("Sinus", xdelta, ySim, TP)

                ' A non-positive amplitude is replaced by the start amplitude from the text box,
                ' and the same simulated data are fitted again.
                If TP(1) <= 0.0 Then
                    'Amplitude <=0, dann neue Suche von TP(1) aber gleiche ySim() beibehalten
                    TP(1) = txtSinusAmplitude.Text
                End If

                ' This second fit runs on every pass, whether or not the amplitude was reset.
                Num.LM("Sinus", xdelta, ySim, TP)

                UPeriod(j) = TP(0)
                UAmp(j) = TP(1)
                UT0(j) = TP(2)
                UGamma(j) = TP(3)

                Invoke(Sub() ToolStripProgressBar1.PerformStep())

            Next

            ' The scatter of the fitted values across all passes, rounded to six decimals, is the
            ' error of each parameter.
            Invoke(Sub()
                txtSinusFehlerPeriod.Text = Math.Round(Stat.Standabw(UPeriod), 6)
                txtSinusFehlerAmplitude.Text = Math.Round(Stat.Standabw(UAmp), 6)
                txtSinusFehlerT0.Text = Math.Round(Stat.Standabw(UT0), 6)
                txtSinusFehlerGamma.Text = Math.Round(Stat.Standabw(UGamma), 6)
                ToolStripProgressBar1.Value = 0
            End Sub)
        Catch ex As ThreadAbortException
            ' Stop's abort needs no message; any other failure ends the run with one.
        Catch ex As Exception
            Invoke(Sub()
                ToolStripProgressBar1.Value = 0
                MessageBox.Show(ex.Message)
            End Sub)
        End Try
        Invoke(Sub() Cursor = Cursors.Default)
    End Sub

    Private Sub cmdRunBinaryMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRunBinaryMC.Click
        If AufgabeBinary IsNot Nothing AndAlso AufgabeBinary.IsAlive Then Exit Sub
        AufgabeBinary = New Thread(AddressOf BinaryFehler)
        AufgabeBinary.Start()
    End Sub

    Private Sub cmdStopBinaryMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopBinaryMC.Click
        If AufgabeBinary IsNot Nothing Then AufgabeBinary.Abort()
        Cursor = Cursors.Default
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Works like SinusFehler with six Kepler parameters, but fits against JD directly with T0 not
    ''' shifted, adds noise to y(i), and fits each pass once with no amplitude check.
    ''' </summary>
    Private Sub BinaryFehler()
        Invoke(Sub() Cursor = Cursors.WaitCursor)
        Try
            Dim noise As Double
            Dim ySim(L) As Double
            Dim TP(5) As Double

            'Ergebnis/Starwerte aus der Least-Square-Rechnung mit Kepler
            TP(0) = txtKeplerPeriode.Text   'Periode
            TP(1) = txtKeplerAmplitude.Text   'Amplitude
            TP(2) = txtKeplerExcentrizität.Text   'Excentricity
            ' Omega is entered in degrees and converted to radians for the fit; its error is
            ' converted back to degrees below.
            TP(3) = Mat.Rad(CDbl(txtKeplerOmega.Text))   'Omega [°] in radiant umwandeln
            TP(4) = txtKeplerT0.Text    'T0
            TP(5) = txtKeplerGamma.Text   'Gamma

            'Noise = RMS-Wert von Binary
            noise = txtRMS.Text

            Dim iend As Integer = txtBinaryMCLoop.Text
            Dim UPeriod(iend), UAmp(iend), UExcen(iend), UOmega(iend), UT0(iend), UGamma(iend) As Double

            Invoke(Sub() ToolStripProgressBar1.Step = 1)
            Invoke(Sub() ToolStripProgressBar1.Maximum = iend)

            '!!!!!!!!!!!!!!!!!!!!!begin monte carlo simulation!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!
            For j As Integer = 0 To iend    'Anzahl der Schleifendurchläufe
                Randomize()
                'Generierung neuer Daten durch Zufallselement 
                'Dabei wird Rauschen = noise ermittelt
                For i As Integer = 0 To L
                    ySim(i) = Mat.rnd_gauss(3, noise) + y(i)
                Next

                'Suche Kepler-Funktion FEHLER
                Num.LM("Kepler", JD, ySim, TP)

                UPeriod(j) = TP(0)
                UAmp(j) = TP(1)
                UExcen(j) = TP(2)
                UOmega(j) = TP(3)
                UT0(j) = TP(4)
                UGamma(j) = TP(5)

                Invoke(Sub() ToolStripProgressBar1.PerformStep())

            Next
            'Ermittlung der Fehler/Standardabweichung

            Invoke(Sub()
                txtBinaryFehlerPeriod.Text = Math.Round(Stat.Standabw(UPeriod), 6)
                txtBinaryFehlerAmplitude.Text = Math.Round(Stat.Standabw(UAmp), 6)
                txtBinaryFehlerE.Text = Math.Round(Stat.Standabw(UExcen), 6)
                ' Multiplying by 180 / π converts the radian spread back to degrees; a spread of
                ' 0.01 rad is shown as about 0.572958.
                txtBinaryFehlerOmega.Text = Math.Round(Stat.Standabw(UOmega) * 180 / Math.PI, 6)
                txtBinaryFehlerT0.Text = Math.Round(Stat.Standabw(UT0), 6)
                txtBinaryFehlerGamma.Text = Math.Round(Stat.Standabw(UGamma), 6)
                ToolStripProgressBar1.Value = 0
            End Sub)

        Catch ex As ThreadAbortException
        Catch ex As Exception
            Invoke(Sub()
                ToolStripProgressBar1.Value = 0
                MessageBox.Show(ex.Message)
            End Sub)
        End Try
        Invoke(Sub() Cursor = Cursors.Default)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit dispose; the base Dispose sits in
            ' Finally so it runs even if disposing them throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
