''' <summary>One test a job of the program, run as a user runs it: the buttons clicked.</summary>
<Collection("Fenster")>
Public Class ProgrammTests

    ''' <summary>
    ''' Each of the four page menu items must select the same page index in both TabControl1 and
    ''' TabControl2, and Info must show a message carrying the version text.
    ''' </summary>
    <Fact>
    Public Sub Start_MenueSchaltetBeideSeitenUndInfoZeigtVersion()
        Dim f As FormSpecTSA = Haupt()
        ' The menu order is fixed: the four page items sit at positions 0 to 3, matching the tab
        ' indices checked below, with Info last.
        Assert.Equal({"Time-Serie", "Period", "Sinusfit", "Binary", "Info"}, f.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(m) m.Text).ToArray())
        Dim menues As ToolStripMenuItem() = {f.TimeserieToolStripMenuItem, f.PeriodToolStripMenuItem, f.SinusfitToolStripMenuItem, f.BinaryToolStripMenuItem}
        ' Counting down from 3 means each click selects a page other than the one just checked,
        ' and the loop leaves the form on page 0, Time-Serie.
        For i As Integer = 3 To 0 Step -1
            menues(i).PerformClick()
            Assert.Equal(i, f.TabControl1.SelectedIndex)
            Assert.Equal(i, f.TabControl2.SelectedIndex)
        Next
        ' Meldungen is emptied first so that Single() fails if Info shows no message, or more than
        ' one.
        Meldungen.Clear()
        f.InfoToolStripMenuItem.PerformClick()
        Assert.Contains("Version 2.0", Meldungen.Single())
        ' Started as a user starts it, My.MyApplication opens the window and keeps running.
        Dim programm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SpecTSA20.exe")
        ' The built program runs under mono as its own process, with the quoted path so spaces
        ' survive, and outside the shell so the Process object is returned.
        Using prozess As Process = Process.Start(New ProcessStartInfo("mono", """" & programm & """") With {.UseShellExecute = False})
            ' WaitForExit returning False means the process was still running after 5000 ms, so
            ' startup did not end early; Kill then stops it before the Using block disposes the
            ' handle.
            Assert.False(prozess.WaitForExit(5000))
            prozess.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub Oeffnen_FuelltZeitraumAnzahlDiagrammUndStartwerte()
        ' Opening the ordered example must raise no message at all.
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        Assert.Empty(Meldungen)
        Assert.Equal("2456000.27625", f.txtObservationFrom.Text)
        Assert.Equal("2456059.80983", f.txtObservationTo.Text)
        ' The period is To minus From: 2456059.80983 − 2456000.27625 = 59.53358.
        Assert.Equal("59.53358", f.txtObervationPeriod.Text)
        Assert.Equal("60", f.txtNumberData.Text)
        Assert.Equal(60, Punkte(f.ChartTimeSerie, "Series1").Count)
        Assert.Equal("29", f.txtPDMTmax.Text)
        Assert.Equal("1", f.txtSinusPeriod.Text)
        ' The sine fit starts from the first observation time as T0, and the Kepler fit shares the
        ' sine fit's starting amplitude and gamma.
        Assert.Equal(f.txtObservationFrom.Text, f.txtSinusT0.Text)
        Assert.Equal(f.txtSinusAmplitude.Text, f.txtKeplerAmplitude.Text)
        Assert.Equal(f.txtSinusGamma.Text, f.txtKeplerGamma.Text)
    End Sub

    <Fact>
    Public Sub Zeitordnung_ZeigtFehlstelleRotSpeichertKorrigiertUndSchliesst()
        ' Only the first 20 lines are used, so the window's line count can be checked exactly.
        Dim zeilen As List(Of String) = File.ReadAllLines(Beispiel()).Take(20).ToList()
        ' Swapping entries 7 and 8 leaves entry 7 with a later date than entry 8, a single break
        ' in time order.
        zeilen.Reverse(7, 2)
        ' Opening the out-of-order file shows FormMonotonie, as the Visible check asserts.
        Oeffnen(NeueDatei(String.Join(vbLf, zeilen)))
        Dim fenster As FormMonotonie = Formulare().FormMonotonie
        Assert.True(fenster.Visible)
        Dim box As RichTextBox = fenster.RichBoxJD
        Assert.Equal(20, box.Lines.Count(Function(z) z <> ""))
        ' Only entry 7, the one followed by an earlier date, starts in red; its neighbours 6 and 8
        ' must not. The first three characters of each line are selected to read their colour.
        For zeile As Integer = 6 To 8
            box.Select(box.GetFirstCharIndexFromLine(zeile), 3)
            Assert.Equal(zeile = 7, box.SelectionColor = Color.Red)
        Next
        Dim korrigiert As String = NeueDatei()
        ' The second argument is the path the save writes to, as the read-back shows; saving also
        ' hides the window.
        Klick(fenster.cmdSaveAs, korrigiert)
        Assert.False(fenster.Visible)
        Assert.Equal(20, File.ReadAllLines(korrigiert).Count(Function(z) z <> ""))

        ' The saved copy loads with all 20 entries, so the save kept every line.
        Dim f As FormSpecTSA = Oeffnen(korrigiert)
        Assert.Equal("20", f.txtNumberData.Text)
        fenster = Formulare().FormMonotonie
        Klick(fenster.cmdCancel)
        Assert.False(fenster.Visible)

        ' The same main form f is reused across opens: after the ordered example loads, f's chart
        ' shows its 60 points and the order window stays hidden.
        Oeffnen(Beispiel())
        Assert.False(Formulare().FormMonotonie.Visible)
        Assert.Equal(60, Punkte(f.ChartTimeSerie, "Series1").Count)
    End Sub

    <Fact>
    Public Sub Bereich_BehaeltPunkteVonBisUndResetBringtAlle()
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        ' Each line's first space-separated field is the Julian date, parsed
        ' culture-independently, so jd(i) is the date of observation i.
        Dim jd As Double() = File.ReadAllLines(Beispiel()).Select(Function(z) Double.Parse(z.Split(" "c)(0), Globalization.CultureInfo.InvariantCulture)).ToArray()
        ' The range ends are written with Convert.ToString, so their text uses the current
        ' culture's number format.
        f.txtRangefrom.Text = Convert.ToString(jd(10))
        f.txtRangeto.Text = Convert.ToString(jd(30))
        Klick(f.cmdRange)
        ' From jd(10) to jd(30) keeps indices 10 through 29, 20 points: the start date is included
        ' and the end date is not, as the first and last X values show.
        Assert.Equal("20", f.txtNumberData.Text)
        Assert.Equal(20, Punkte(f.ChartTimeSerie, "Series1").Count)
        Assert.Equal(jd(10), Punkte(f.ChartTimeSerie, "Series1")(0).XValue)
        Assert.Equal(jd(29), Punkte(f.ChartTimeSerie, "Series1")(19).XValue)
        ' Reset brings back all 60 loaded points.
        Klick(f.cmdReset)
        Assert.Equal("60", f.txtNumberData.Text)
        Assert.Equal(60, Punkte(f.ChartTimeSerie, "Series1").Count)
        ' An end that does not convert is reported and leaves the range as it was.
        f.txtRangeto.Text = ""
        Klick(f.cmdRange)
        ' Exactly one message is shown, and the chart keeps its 60 points.
        Assert.Equal({"no range fixed"}, Meldungen)
        Assert.Equal(60, Punkte(f.ChartTimeSerie, "Series1").Count)
        ' Reset, and a file opened after a range, give the X axis back its automatic end.
        Assert.True(Double.IsNaN(f.ChartTimeSerie.ChartAreas("ChartArea1").AxisX.Maximum))
        f.txtRangeto.Text = Convert.ToString(jd(30))
        Klick(f.cmdRange)
        ' Opening a file through the menu button, after a new range, also clears the fixed X
        ' maximum.
        Klick(f.cmdOpenFile, Beispiel())
        Assert.True(Double.IsNaN(f.ChartTimeSerie.ChartAreas("ChartArea1").AxisX.Maximum))
    End Sub

    <Fact>
    Public Sub Trend_PolynomSplineOderKeinerUndSpeichern()
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        f.txtOrder.Text = "1"
        f.RadioButtonPolynom.Checked = True
        Klick(f.cmdTrend)
        Assert.Empty(Meldungen)
        ' The trend curve in Series2 is drawn with 1001 points; Series3 holds one residual per
        ' observation.
        Assert.Equal(1001, Punkte(f.ChartTimeSerie, "Series2").Count)
        Dim rest As DataVisualization.Charting.DataPointCollection = Punkte(f.ChartTimeSerie, "Series3")
        Assert.Equal(60, rest.Count)
        ' A fitted straight line leaves residuals with zero sum.
        Assert.Equal(0, rest.Sum(Function(p) p.YValues(0)), 6)
        Dim ziel As String = NeueDatei()
        ' Button1 writes the residuals one per line as X, a space, then Y, in default
        ' Double-to-string form.
        Klick(f.Button1, ziel)
        Dim gespeichert As String() = File.ReadAllLines(ziel)
        Assert.Equal(60, gespeichert.Length)
        Assert.Equal(rest(5).XValue & " " & rest(5).YValues(0), gespeichert(5))

        f.RadioButtonSpline.Checked = True
        Klick(f.cmdTrend)
        Assert.Equal(1001, Punkte(f.ChartTimeSerie, "Series2").Count)
        Assert.Equal(60, Punkte(f.ChartTimeSerie, "Series3").Count)
        ' The spline trend gives a curve of the same length, and every residual is a number.
        Assert.All(Punkte(f.ChartTimeSerie, "Series3"), Sub(p) Assert.False(Double.IsNaN(p.YValues(0))))

        f.RadioButtonNoTrend.Checked = True
        Klick(f.cmdTrend)
        ' With no trend chosen, both the curve and the residual series are emptied.
        Assert.Empty(Punkte(f.ChartTimeSerie, "Series2"))
        Assert.Empty(Punkte(f.ChartTimeSerie, "Series3"))
    End Sub

    <Fact>
    Public Sub Titel_SetztDieYAchseAllerDiagramme()
        Dim f As FormSpecTSA = Haupt()
        f.TimeserieToolStripMenuItem.PerformClick()
        f.txtYaxis.Text = "Flux"
        ' The Y title is set from the text box only on a click; the box is changed afterwards to
        ' show that the charts keep "Flux".
        Klick(f.cmdTitle)
        f.txtYaxis.Text = "RV [km/s]"
        For Each chart As DataVisualization.Charting.Chart In {f.ChartTimeSerie, f.ChartPDM, f.ChartSinusfit, f.ChartBinary}
            Assert.Equal("Flux", chart.ChartAreas("ChartArea1").AxisY.Title)
        Next
        ' The residual areas take the same title with an "O - C" prefix and two spaces.
        Assert.Equal("O - C  Flux", f.ChartSinusfit.ChartAreas("ChartArea3").AxisY.Title)
        Assert.Equal("O - C  Flux", f.ChartBinary.ChartAreas("ChartArea3").AxisY.Title)
        ' The residuals in the chart window take the updated title too.
        SinusGefittet().RadioButton9.Checked = True
        Klick(f.Button3)
        Assert.Equal("(O - C)  Flux", Formulare().FormChartSinus.txtyaxis.Text)
        f.TimeserieToolStripMenuItem.PerformClick()
        ' A last click applies the text still in the box, so the charts end with the "RV [km/s]"
        ' title rather than "Flux".
        Klick(f.cmdTitle)
    End Sub

    <Fact>
    Public Sub PDM_FindetPeriodeUndStopBeendetLauf()
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        f.PeriodToolStripMenuItem.PerformClick()
        f.RadioButton1.Checked = True
        f.txtDeltaT.Text = "0.0001"
        ' A step of 0.0001 makes the PDM scan long enough to stop it partway through.
        StopHaeltLaufAn(f, f.cmdRunPDM, f.cmdStopPDM, f.txtPDMPeriod)

        f.txtDeltaT.Text = "0.01"
        Klick(f.cmdRunPDM)
        ' A single space is the empty result text, so the wait ends once a period is written.
        Warten(Function() f.txtPDMPeriod.Text <> " ")
        Assert.InRange(Zahl(f.txtPDMPeriod), 5.25, 5.35)
        ' The best PDM period is carried over as the sine fit's start period.
        Assert.Equal(f.txtPDMPeriod.Text, f.txtSinusPeriod.Text)
        ' 2801 theta values at step 0.01 span (2801 − 1) × 0.01 = 28; at step 0.1 the same span
        ' gives 281 values, as the next test shows.
        Assert.Equal(2801, Punkte(f.ChartPDM, "Series2").Count)
        ' 120 phase points are twice the 60 observations; the sine chart window's phase points lie
        ' between 0 and 2.
        Assert.Equal(120, Punkte(f.ChartPDM, "Series1").Count)
    End Sub

    <Fact>
    Public Sub PDM_SpeichernUndDiagrammfenster()
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        f.PeriodToolStripMenuItem.PerformClick()
        f.RadioButton1.Checked = True
        f.txtDeltaT.Text = "0.1"
        Klick(f.cmdRunPDM)
        Warten(Function() f.txtPDMPeriod.Text <> " ")
        Dim theta As String = NeueDatei()
        Klick(f.cmdSavePDMChart, theta)
        ' The saved theta file has one line per trial period, 281 at step 0.1.
        Assert.Equal(281, File.ReadAllLines(theta).Length)
        Dim phase As String = NeueDatei()
        Klick(f.cmdSavePDMPhase, phase)
        ' The saved phase file has one line per observation, not the 120 points the chart shows.
        Assert.Equal(60, File.ReadAllLines(phase).Length)

        f.RadioButtonPDMFunk.Checked = True
        Klick(f.cmdOpenPDMChart)
        ' The same FormChartPDM instance is reused when the chart type changes below.
        Dim fenster As FormChartPDM = Formulare().FormChartPDM
        Assert.True(fenster.Visible)
        Assert.Equal(281, Punkte(fenster.ChartGrafik, "Series1").Count)
        Assert.Equal("Theta", fenster.txtyaxis.Text)
        fenster.txtxaxis.Text = "Period [d]"
        Klick(fenster.cmdAxis)
        Assert.Equal("Period [d]", fenster.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title)
        f.RadioButtonPDMPhase.Checked = True
        Klick(f.cmdOpenPDMChart)
        Assert.Equal(120, Punkte(fenster.ChartGrafik, "Series1").Count)
        Assert.Equal("Phase", fenster.txtxaxis.Text)
        Dim bild As String = NeueDatei()
        Klick(fenster.Button1, bild)
        ' The saved image has the chart's exact pixel size.
        Using gespeichert As New Bitmap(bild)
            Assert.Equal(fenster.ChartGrafik.Size, gespeichert.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Sinusfit_FindetPeriodeAmplitudeUndSpeichert()
        ' The sine fit works on detrended data here, so a linear trend is removed first.
        Dim f As FormSpecTSA = Bereinigt()
        f.SinusfitToolStripMenuItem.PerformClick()
        f.RadioButtonSinusOhne.Checked = True
        f.txtSinusPeriod.Text = "5.3"
        Klick(f.cmdSinusfit)
        Assert.Empty(Meldungen)
        Assert.InRange(Zahl(f.txtSinusPeriod), 5.25, 5.35)
        Assert.InRange(Zahl(f.txtSinusAmplitude), 19, 21)
        Assert.InRange(Zahl(f.TxtSinusRMS), 0.3, 1.2)
        For Each serie As String In {"Series1", "Series4"}
            Assert.Equal(60, Punkte(f.ChartSinusfit, serie).Count)
        Next
        Assert.Equal(1001, Punkte(f.ChartSinusfit, "Series2").Count)
        ' Series3 holds 120 phase points, Series6 the phased curve in 501 points, and Series2 the
        ' curve over time in 1001 points.
        Assert.Equal(120, Punkte(f.ChartSinusfit, "Series3").Count)
        Assert.Equal(501, Punkte(f.ChartSinusfit, "Series6").Count)
        ' RBSinus2 chooses the residuals, Series4, as the data to save.
        f.RBSinus2.Checked = True
        Dim ziel As String = NeueDatei()
        Klick(f.cmdSaveSinusData, ziel)
        Dim residuen As DataVisualization.Charting.DataPointCollection = Punkte(f.ChartSinusfit, "Series4")
        ' The file must match Series4 line by line, in the same "X Y" form.
        Assert.Equal(residuen.Select(Function(p) p.XValue & " " & p.YValues(0)), File.ReadAllLines(ziel))
        NegativeAmplitudeZeigtT0DerPositiven(f, f.cmdSinusfit)
    End Sub

    <Fact>
    Public Sub SinusTrend_RestTrendEntferntUndNeuerFitKleineresRMS()
        Dim f As FormSpecTSA = SinusGefittet()
        Dim vorher As Double = Zahl(f.TxtSinusRMS)
        f.RadioButton2sin.Checked = True
        f.txtOrderSin.Text = "1"
        Klick(f.Button8)
        Assert.Equal(1001, Punkte(f.ChartSinusfit, "Series5").Count)
        Assert.Equal(60, Punkte(f.ChartSinusfit, "Series1").Count)
        Klick(f.Button5)
        Assert.Empty(Meldungen)
        ' Fitting a linear trend on the residuals and fitting again must at least halve the RMS.
        Assert.InRange(Zahl(f.TxtSinusRMS), 0.3, vorher / 2)
        Assert.InRange(Zahl(f.txtSinusPeriod), 5.25, 5.35)
        NegativeAmplitudeZeigtT0DerPositiven(f, f.Button5)
    End Sub

    <Fact>
    Public Sub SinusMonteCarlo_FuelltFehlerUndStopBeendet()
        Dim f As FormSpecTSA = SinusGefittet()
        f.txtSinusMCLoop.Text = "100000"
        ' 100000 loops make a run long enough to stop.
        StopHaeltLaufAn(f, f.cmdRunSinusMC, f.cmdStopSinusMC, f.txtSinusFehlerPeriod)

        f.txtSinusMCLoop.Text = "30"
        Klick(f.cmdRunSinusMC)
        ' The gamma error is the box waited on; the other three are checked after it is filled.
        Warten(Function() f.txtSinusFehlerGamma.Text <> " ")
        For Each box As TextBox In {f.txtSinusFehlerPeriod, f.txtSinusFehlerAmplitude, f.txtSinusFehlerT0, f.txtSinusFehlerGamma}
            ' Every error must be positive and below 2.
            Assert.InRange(Zahl(box), 0.000001, 2)
        Next
        ' A loop count that is no number ends the run with a message.
        f.txtSinusMCLoop.Text = "x"
        Klick(f.cmdRunSinusMC)
        ' The wait ends on any message; its text is not checked.
        Warten(Function() Meldungen.Count > 0, 10)
    End Sub

    <Fact>
    Public Sub SinusDiagrammfenster_TitelGrenzenPhasennullpunktUndSpeichern()
        Dim f As FormSpecTSA = SinusGefittet()
        f.RadioButton10.Checked = True
        ' RadioButton10 plots against time: 60 points and the 1001-point curve.
        Klick(f.Button3)
        Dim fenster As FormChartSinus = Formulare().FormChartSinus
        Dim grafik As DataVisualization.Charting.Chart = fenster.ChartGrafik
        Assert.True(fenster.Visible)
        Assert.Equal(60, Punkte(grafik, "Series1").Count)
        Assert.Equal(1001, Punkte(grafik, "Series2").Count)
        Assert.Equal("Julian Date", fenster.txtxaxis.Text)
        fenster.txtxaxis.Text = "HJD"
        Klick(fenster.cmdAxis)
        Assert.Equal("HJD", grafik.ChartAreas("ChartArea1").AxisX.Title)
        fenster.txtXmin.Text = "2456010"
        fenster.txtXmax.Text = "2456020"
        fenster.txtYmin.Text = "-40"
        fenster.txtYmax.Text = "30"
        ' Button2 applies all four limits at once; the X minimum and Y maximum are checked.
        Klick(fenster.Button2)
        Assert.Equal(2456010, grafik.ChartAreas("ChartArea1").AxisX.Minimum)
        Assert.Equal(30, grafik.ChartAreas("ChartArea1").AxisY.Maximum)
        fenster.CheckBox2.Checked = False
        ' With CheckBox2 cleared, Button4 removes the curve; setting it again redraws the curve.
        Klick(fenster.Button4)
        Assert.Empty(Punkte(grafik, "Series2"))
        fenster.CheckBox2.Checked = True
        Klick(fenster.Button4)
        Assert.Equal(1001, Punkte(grafik, "Series2").Count)

        f.RadioButton8.Checked = True
        ' RadioButton8 switches to the phase plot, whose curve has 501 points.
        Klick(f.Button3)
        Assert.Equal(120, Punkte(grafik, "Series1").Count)
        Dim kurve As Double() = Punkte(grafik, "Series2").Select(Function(p) p.YValues(0)).ToArray()
        Assert.Equal(501, kurve.Length)
        ' With CheckBox1 set, Button3 moves the phase zero: rbsinus4 puts the curve's maximum at
        ' the first point and rbsinus3 its minimum.
        fenster.CheckBox1.Checked = True
        fenster.rbsinus4.Checked = True
        Klick(fenster.Button3)
        Assert.Equal(kurve.Max(), Punkte(grafik, "Series2")(0).YValues(0))
        fenster.rbsinus3.Checked = True
        Klick(fenster.Button3)
        Assert.Equal(kurve.Min(), Punkte(grafik, "Series2")(0).YValues(0))
        Assert.Equal(120, Punkte(grafik, "Series1").Count)
        ' After shifting, all 120 points still lie in phases 0 to 2.
        Assert.All(Punkte(grafik, "Series1"), Sub(p) Assert.InRange(p.XValue, 0, 2))
        ' With CheckBox1 cleared, Button3 leaves the curve empty.
        fenster.CheckBox1.Checked = False
        Klick(fenster.Button3)
        Assert.Empty(Punkte(grafik, "Series2"))

        Dim bild As String = NeueDatei()
        Klick(fenster.Button1, bild)
        Using gespeichert As New Bitmap(bild)
            Assert.Equal(grafik.Size, gespeichert.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Keplerfit_FindetBahnUndSpeichert()
        Dim f As FormSpecTSA = Bereinigt()
        f.BinaryToolStripMenuItem.PerformClick()
        f.RadioButton2Binary.Checked = True
        f.txtKeplerPeriode.Text = "5.3"
        Klick(f.cmdKepler)
        Assert.Empty(Meldungen)
        Assert.InRange(Zahl(f.txtKeplerPeriode), 5.25, 5.35)
        Assert.InRange(Zahl(f.txtKeplerAmplitude), 19, 21)
        ' The eccentricity must come out between 0 and 0.1.
        Assert.InRange(Zahl(f.txtKeplerExcentrizität), 0, 0.1)
        Assert.InRange(Zahl(f.txtRMS), 0.3, 1.2)
        For Each serie As String In {"Series1", "Series4"}
            Assert.Equal(60, Punkte(f.ChartBinary, serie).Count)
        Next
        Assert.Equal(1001, Punkte(f.ChartBinary, "Series2").Count)
        Assert.Equal(120, Punkte(f.ChartBinary, "Series3").Count)
        Assert.Equal(501, Punkte(f.ChartBinary, "Series6").Count)
        f.RBBinary2.Checked = True
        Dim ziel As String = NeueDatei()
        Klick(f.cmdSaveBinaryData, ziel)
        ' RBBinary2 chose the residuals, Series4, so the file matches them line by line.
        Assert.Equal(Punkte(f.ChartBinary, "Series4").Select(Function(p) p.XValue & " " & p.YValues(0)), File.ReadAllLines(ziel))
    End Sub

    <Fact>
    Public Sub KeplerTrend_RestTrendEntferntUndNeuerFitKleineresRMS()
        Dim f As FormSpecTSA = KeplerGefittet()
        Dim vorher As Double = Zahl(f.txtRMS)
        f.RadioButtonKepPoly.Checked = True
        f.txtKepOrder.Text = "1"
        Klick(f.cmdKepTrend)
        Assert.Equal(1001, Punkte(f.ChartBinary, "Series5").Count)
        Assert.Equal(60, Punkte(f.ChartBinary, "Series1").Count)
        Klick(f.cmdKepFit)
        Assert.Empty(Meldungen)
        ' As for the sine, a linear trend fitted on the Kepler residuals must at least halve the
        ' RMS on the next fit.
        Assert.InRange(Zahl(f.txtRMS), 0.3, vorher / 2)
        Assert.InRange(Zahl(f.txtKeplerPeriode), 5.25, 5.35)
    End Sub

    <Fact>
    Public Sub KeplerMonteCarlo_FuelltFehlerUndStopBeendet()
        Dim f As FormSpecTSA = KeplerGefittet()
        f.txtBinaryMCLoop.Text = "100000"
        StopHaeltLaufAn(f, f.cmdRunBinaryMC, f.cmdStopBinaryMC, f.txtBinaryFehlerPeriod)

        f.txtBinaryMCLoop.Text = "20"
        Klick(f.cmdRunBinaryMC)
        Warten(Function() f.txtBinaryFehlerGamma.Text <> " ")
        For Each box As TextBox In {f.txtBinaryFehlerPeriod, f.txtBinaryFehlerAmplitude, f.txtBinaryFehlerE, f.txtBinaryFehlerOmega, f.txtBinaryFehlerT0, f.txtBinaryFehlerGamma}
            ' Each of the six errors must lie between 0.0000001 and 90.
            Assert.InRange(Zahl(box), 0.0000001, 90)
        Next
        f.txtBinaryMCLoop.Text = "x"
        Klick(f.cmdRunBinaryMC)
        Warten(Function() Meldungen.Count > 0, 10)
    End Sub

    <Fact>
    Public Sub BinaerDiagrammfenster_TitelGrenzenPhasennullpunktUndSpeichern()
        Dim f As FormSpecTSA = KeplerGefittet()
        f.RadioButton5.Checked = True
        ' RadioButton5 opens the time plot in the binary chart window.
        Klick(f.Button2)
        Dim fenster As FormChartBinary = Formulare().FormChartBinary
        Dim grafik As DataVisualization.Charting.Chart = fenster.ChartGrafik
        Assert.True(fenster.Visible)
        Assert.Equal(60, Punkte(grafik, "Series1").Count)
        Assert.Equal(1001, Punkte(grafik, "Series2").Count)
        fenster.txtyaxis.Text = "v"
        Klick(fenster.cmdAxis)
        Assert.Equal("v", grafik.ChartAreas("ChartArea1").AxisY.Title)
        fenster.txtxmin.Text = "2456010"
        fenster.txtxmax.Text = "2456020"
        Klick(fenster.Button2)
        ' The X limits from Button2 show up as the axis maximum 2456020.
        Assert.Equal(2456020, grafik.ChartAreas("ChartArea1").AxisX.Maximum)
        fenster.CheckBox2.Checked = False
        Klick(fenster.Button4)
        Assert.Empty(Punkte(grafik, "Series2"))

        f.RadioButton7.Checked = True
        Klick(f.Button2)
        Dim kurve As Double() = Punkte(grafik, "Series2").Select(Function(p) p.YValues(0)).ToArray()
        fenster.CheckBox1.Checked = True
        ' rbbinary2 keeps the 120 phase points; rbbinary4 and rbbinary3 move the curve's maximum
        ' and minimum to its first point.
        fenster.rbbinary2.Checked = True
        Klick(fenster.Button3)
        Assert.Equal(120, Punkte(grafik, "Series1").Count)
        fenster.rbbinary4.Checked = True
        Klick(fenster.Button3)
        Assert.Equal(kurve.Max(), Punkte(grafik, "Series2")(0).YValues(0))
        fenster.rbbinary3.Checked = True
        Klick(fenster.Button3)
        Assert.Equal(kurve.Min(), Punkte(grafik, "Series2")(0).YValues(0))

        Dim bild As String = NeueDatei()
        Klick(fenster.Button1, bild)
        Using gespeichert As New Bitmap(bild)
            Assert.Equal(grafik.Size, gespeichert.Size)
        End Using
    End Sub

    <Fact>
    Public Sub OhneTrend_LehnenPDMSinusUndKeplerBereinigteDatenAb()
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        ' With no trend removed, there is no detrended data for the three fits that ask for it.
        f.RadioButtonNoTrend.Checked = True
        Klick(f.cmdTrend)
        f.PeriodToolStripMenuItem.PerformClick()
        ' RadioButton2 makes PDM use detrended data, so the run is refused with a message.
        f.RadioButton2.Checked = True
        Klick(f.cmdRunPDM)
        Warten(Function() Meldungen.Count > 0)
        ' The same message, and only that one, is shown for PDM, the sine fit and the Kepler fit.
        Assert.Equal({"no long-term removed data"}, Meldungen)
        f.SinusfitToolStripMenuItem.PerformClick()
        f.RadioButtonSinusOhne.Checked = True
        Klick(f.cmdSinusfit)
        Assert.Equal({"no long-term removed data"}, Meldungen)
        f.BinaryToolStripMenuItem.PerformClick()
        f.RadioButton2Binary.Checked = True
        Klick(f.cmdKepler)
        Assert.Equal({"no long-term removed data"}, Meldungen)
        ' The form is left on the Period page with PDM set to the original data.
        f.PeriodToolStripMenuItem.PerformClick()
        f.RadioButton1.Checked = True
    End Sub

    ''' <summary>The example opened and its linear trend removed.</summary>
    Private Shared Function Bereinigt() As FormSpecTSA
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        ' A polynomial of order 1 is a straight-line trend.
        f.RadioButtonPolynom.Checked = True
        f.txtOrder.Text = "1"
        Klick(f.cmdTrend)
        Return f
    End Function

    ''' <summary>The example opened and fitted with a sine from period 5.3 on the original data.</summary>
    Private Shared Function SinusGefittet() As FormSpecTSA
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        f.SinusfitToolStripMenuItem.PerformClick()
        ' RadioButtonSinusOriginal fits the data as loaded, with its trend still in it.
        f.RadioButtonSinusOriginal.Checked = True
        f.txtSinusPeriod.Text = "5.3"
        Klick(f.cmdSinusfit)
        Return f
    End Function

    ''' <summary>The example opened and fitted with a Kepler orbit from period 5.3 on the original data.</summary>
    Private Shared Function KeplerGefittet() As FormSpecTSA
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        f.BinaryToolStripMenuItem.PerformClick()
        ' RadioButton1Binary, like the sine fit's original-data choice, fits the loaded data with
        ' no trend removed.
        f.RadioButton1Binary.Checked = True
        f.txtKeplerPeriode.Text = "5.3"
        Klick(f.cmdKepler)
        Return f
    End Function

    ''' <summary>Starts the sine fit half a period off, where it ends on a negative amplitude: T0 is
    ''' shown for the positive amplitude shown, a whole number of periods from the last fit.</summary>
    Private Shared Sub NegativeAmplitudeZeigtT0DerPositiven(f As FormSpecTSA, fit As Button)
        Dim t0 As Double = Zahl(f.txtSinusT0), periode As Double = Zahl(f.txtSinusPeriod)
        ' Shifting T0 by half a period, e.g. P = 5.3 moves it by 2.65, starts the fit in
        ' antiphase, where it ends on a negative amplitude.
        f.txtSinusT0.Text = Convert.ToString(t0 + periode / 2)
        Klick(fit)
        Dim versatz As Double = (Zahl(f.txtSinusT0) - t0) / periode
        ' versatz is the shift from the old T0 in periods; for example, 3.01 leaves 0.01 and
        ' passes, while a T0 left in antiphase would give about 0.5 and fail.
        Assert.InRange(versatz - Math.Round(versatz), -0.02, 0.02)
    End Sub

    ''' <summary>Starts a long run, stops it, and checks that it makes no more progress and leaves no result.</summary>
    Private Shared Sub StopHaeltLaufAn(f As FormSpecTSA, start As Button, halt As Button, ergebnis As TextBox)
        Klick(start)
        ' Stop is clicked only after the progress bar passes 5, so the run has started.
        Warten(Function() f.ToolStripProgressBar1.Value > 5)
        Klick(halt)
        ' After half a second the bar must read 0 or 1 and stay there for another second, so the
        ' run has ended.
        Pause(0.5)
        Dim stand As Integer = f.ToolStripProgressBar1.Value
        Pause(1)
        Assert.InRange(stand, 0, 1)
        Assert.Equal(stand, f.ToolStripProgressBar1.Value)
        ' A stopped run leaves the result box at the single-space empty text.
        Assert.Equal(" ", ergebnis.Text)
    End Sub
End Class
