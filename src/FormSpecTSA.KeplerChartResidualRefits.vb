Imports System.Math
Imports System.Drawing.Graphics

Partial Public Class FormSpecTSA
    Inherits Form

    ''' <summary>
    ''' Fills FormChartBinary with one of three views of the Kepler results, chosen by RadioButton5
    ''' (RV and model over Julian Date), RadioButton6 (residuals) or RadioButton7 (phase). Both
    ''' series are cleared first so that repeated calls from the fit and trend buttons do not stack
    ''' points.
    ''' </summary>
    Public Sub ZeigeKepler()

        Try
            FormChartBinary.ChartGrafik.Series("Series1").Points.Clear()
            FormChartBinary.ChartGrafik.Series("Series2").Points.Clear()
            FormChartBinary.Show()


            If RadioButton5.Checked Then

                FormChartBinary.GroupBox1.Hide()
                FormChartBinary.GroupBox2.Show()
                FormChartBinary.Button3.Show()
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Julian Date"
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text

                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = JD(0)
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = JD(L)
                ' The Y limits are copied from the matching area of ChartBinary (ChartArea1 for
                ' RV, ChartArea3 for O - C, ChartArea2 for phase), so both charts share a scale.
                ' If that axis is on automatic scaling its limits are NaN, and this chart stays
                ' automatic too.
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = ChartBinary.ChartAreas("ChartArea1").AxisY.Minimum
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = ChartBinary.ChartAreas("ChartArea1").AxisY.Maximum

                For i As Integer = 0 To L
                    FormChartBinary.ChartGrafik.Series("Series1").Points.AddXY(JD(i), RVKep(i))
                Next

                ' This is the same rule as in the fit: the 1001-point model curve is drawn only if
                ' the data cover fewer than 50 periods. The period is read from the text box.
                ' Empty or non-numeric text throws into the Catch after Series1 is already filled.
                ' A period of 0 gives Infinity or NaN, so no curve is drawn.
                If (JD(L) - JD(0)) / Convert.ToDouble(txtKeplerPeriode.Text) < 50 Then
                    For i As Integer = 0 To 1000
                        FormChartBinary.ChartGrafik.Series("Series2").Points.AddXY(xKep(i), yKep(i))
                    Next
                End If
                FormChartBinary.txtxmin.Text = Convert.ToString(JD(0))
                FormChartBinary.txtxmax.Text = Convert.ToString(JD(L))
                FormChartBinary.txtymin.Text = Convert.ToString(ChartBinary.ChartAreas("ChartArea1").AxisY.Minimum)
                FormChartBinary.txtymax.Text = Convert.ToString(ChartBinary.ChartAreas("ChartArea1").AxisY.Maximum)


            ElseIf RadioButton6.Checked Then

                FormChartBinary.GroupBox1.Hide()
                FormChartBinary.GroupBox2.Hide()

                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Julian Date"
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = "(O - C)  " + textYAxis

                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = JD(0)
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = JD(L)
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = ChartBinary.ChartAreas("ChartArea3").AxisY.Minimum
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = ChartBinary.ChartAreas("ChartArea3").AxisY.Maximum

                For i As Integer = 0 To L
                    FormChartBinary.ChartGrafik.Series("Series1").Points.AddXY(JD(i), ResKep(i))
                Next

                For i As Integer = 0 To 1000
                    ' xKepRes holds offsets from JD(0), so JD(0) is added back here. xKep in the
                    ' first view is already absolute.
                    FormChartBinary.ChartGrafik.Series("Series2").Points.AddXY(xKepRes(i) + JD(0), yKepRes(i))
                Next
                FormChartBinary.txtxmin.Text = Convert.ToString(JD(0))
                FormChartBinary.txtxmax.Text = Convert.ToString(JD(L))
                FormChartBinary.txtymin.Text = Convert.ToString(ChartBinary.ChartAreas("ChartArea3").AxisY.Minimum)
                FormChartBinary.txtymax.Text = Convert.ToString(ChartBinary.ChartAreas("ChartArea3").AxisY.Maximum)

            ElseIf RadioButton7.Checked Then

                FormChartBinary.GroupBox1.Show()
                FormChartBinary.GroupBox2.Hide()
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Phase"
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = 0
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = 2
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = ChartBinary.ChartAreas("ChartArea2").AxisY.Minimum
                FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = ChartBinary.ChartAreas("ChartArea2").AxisY.Maximum
                ' PhKep holds 2L + 2 points. The first half are phases 0..1 and the second half
                ' are the same values shifted by +1, so the 0..2 axis shows two cycles.
                For i As Integer = 0 To 2 * L + 1
                    FormChartBinary.ChartGrafik.Series("Series1").Points.AddXY(PhKep(0, i), PhKep(1, i))
                Next

                For i As Integer = 0 To 500
                    FormChartBinary.ChartGrafik.Series("Series2").Points.AddXY(xPhKep(i), yPhkep(i))
                Next
                FormChartBinary.txtxmin.Text = Convert.ToString(FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum)
                FormChartBinary.txtxmax.Text = Convert.ToString(FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum)
                FormChartBinary.txtymin.Text = Convert.ToString(ChartBinary.ChartAreas("ChartArea2").AxisY.Minimum)
                FormChartBinary.txtymax.Text = Convert.ToString(ChartBinary.ChartAreas("ChartArea2").AxisY.Maximum)

            End If
            ' This runs after the branch so the title boxes show whichever view was drawn.
            FormChartBinary.txtxaxis.Text = FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title

            FormChartBinary.txtyaxis.Text = FormChartBinary.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes a long-term trend for the sine model. The trend is fitted to the residuals of the
    ''' last sine fit (ResSin) and subtracted from that fit's data (RVSin), giving RVRedSin, which
    ''' Button5_Click then fits again. Both ResSin and RVSin must come from an earlier sine fit.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'long-term trend anpassen und von den Sinus-Daten subtrahieren => erhalte reduzierte RV
        Try
            Dim xpoly(L) As Double              'x-Werte Polynomapproximation
            Dim koeff(0) As Double              'Polynomkoeffizienten 
            ' This ReDim must stay ahead of the loops. After a sine fit, RVSin points to the same
            ' array as RVRedSin, and ReDim gives RVRedSin a new array, so RVSin keeps the values
            ' read in the subtraction.
            ReDim RVRedSin(L)                   'reduzierte RV, L vom Einlesen bereits bekannt
            ReDim xSinRes(1000 + L)             'resultierendes Sinusmodell
            ReDim ySinRes(1000 + L)             'resultierendes Sinusmodell

            ' Convert.ToInt16 throws for non-numeric text or values outside Int16, which ends in
            ' the Catch. The cap of 20 is checked first, then the order is limited to L - 1.
            ' For example, L = 9 (ten points) turns 12 or 25 into 8.
            Dim order As Integer = Convert.ToInt16(txtOrderSin.Text)            'order muss weiter eingeschränkt werden
            If order > 20 Then                                                  'wenn Input größer als 20
                order = 20                                                      'order = 20 (um Rechenzeit zu sparen)
                txtOrderSin.Text = order                                        'order gleich 20 in textbox
            End If
            If order > L - 1 Then                                               'wenn Input größer als L - 1
                order = L - 1                                                   'die höchstmögliche order für diese Anzahl  Datenpunkte
                txtOrderSin.Text = order                                        'order = L - 1 in textbox
            End If

            'Zeitskala auf Anfangswert der JD stellen
            For i As Integer = 0 To L
                ' Measuring time from the first observation keeps Pow small. With full Julian
                ' Dates near 2.4e6, x to the 20th power would reach about 1e127.
                xpoly(i) = JD(i) - JD(0)
            Next

            'long-term trend mit unterschiedlichen Methoden entfernen
            If RadioButton2sin.Checked Then              'Polynomanpassung
                'Koeffizienten Polynom
                Num.Polyregress(order, xpoly, ResSin, koeff)


                'Dorezog
                For i As Integer = 0 To L
                    RVRedSin(i) = 0
                    For j As Integer = 0 To order - 1
                        ' koeff(0) is the constant term and koeff(1..order) are the powers, so
                        ' koeff must hold order + 1 entries after Polyregress. Example with order
                        ' 2: y = k0 + k1·x + k2·x². This sum has no reset and relies on the ReDim
                        ' above leaving ySinRes at zero.
                        ySinRes(i) = ySinRes(i) + koeff(j + 1) * Pow(xpoly(i), j + 1)
                    Next
                    ySinRes(i) = koeff(0) + ySinRes(i)
                    RVRedSin(i) = RVSin(i) - ySinRes(i)

                Next

                'Polynom über den Datenwert-Zeitraum
                For i As Integer = 0 To 1000
                    ' These are 1001 equally spaced points from 0 to the data span; a 500-day span
                    ' gives steps of 0.5 days. They overwrite ySinRes(0..1000), which held the
                    ' trend at the data points.
                    xSinRes(i) = ((JD(L) - JD(0)) / 1000) * i
                    ySinRes(i) = 0
                    For j As Integer = 0 To order - 1
                        ySinRes(i) = ySinRes(i) + koeff(j + 1) * Pow(xSinRes(i), j + 1)
                    Next
                    ySinRes(i) = koeff(0) + ySinRes(i)
                Next

            ElseIf RadioButton3sin.Checked Then             'Smoothing Spline
                Dim weights(L) As Double
                Dim u As Double
                For i As Integer = 0 To L
                    ' Equal weights make every measurement count the same in the spline.
                    weights(i) = 1
                Next

                ' Each trackbar step multiplies the smoothing factor by e: a value of 0 gives 1,
                ' and 3 gives about 20.1.
                u = Exp(TrackBar2.Value)
                Num.SmoothingSpline(xpoly, ResSin, weights, u, xpoly, ySinRes)

                For i As Integer = 0 To L
                    RVRedSin(i) = RVSin(i) - ySinRes(i)
                Next

                For i As Integer = 0 To 1000
                    xSinRes(i) = ((JD(L) - JD(0)) / 1000) * i
                    Num.SmoothingSpline(xpoly, ResSin, weights, u, xSinRes, ySinRes)
                    ySinRes(i) = koeff(0) + ySinRes(i)
                Next
            End If

            'Plotten
            With ChartSinusfit
                .Series("Series5").Points.Clear()
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series6").Points.Clear()
            End With
            For i As Integer = 0 To 1000                                                  'Reihe an ySinRes anpassen
                ChartSinusfit.Series("Series5").Points.AddXY(xSinRes(i) + JD(0), ySinRes(i))
            Next
            For i As Integer = 0 To L                                                     'plotte den reduzierten RV-Datensatz über Julianisches Datum
                ChartSinusfit.Series("Series1").Points.AddXY(JD(i), RVRedSin(i))
            Next
            If FormChartSinus.Visible Then ZeigeSinus()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'sinusoidales Model mit LM anpassen

        Try
            'VAR---------------------------------------------------------------------------

            Dim x(L) As Double              'Zeitskala mit Anfangswert = 0
            Dim param(3) As Double          'Sinus-Parameter = [Periode,Amplitude,Phase shift,gamma]
            Dim ph(2, L) As Double          'Phasenzwischenspeicher
            ReDim RVSin(L)                 'benötigte Größe der Schwerpunktsgeschwindigkeit ( länge Zeitlageskala)
            ReDim ResSin(L)                'Länge Residuenskala
            ReDim PhSin(1, 2 * L + 1)      'Phasenfunktion und Zeitachse
            ReDim xSinRes(1000)             'x,y Achse für Plot des OC Diagramm, 1000 Punkte Lage von y-Wert
            ReDim ySinRes(1000)             'y-Werte im Residuenplot

            ReDim yRMS(L)                   'RMS Fit

            FormChartSinus.rbsinus1.Checked = True

            'RV2---------------------------------------------------------------------------------------------
            If RadioButtonSinusOhne.Checked And RadioButtonNoTrend.Checked Then
                ' The method leaves before the cursor changes, so nothing needs restoring.
                MessageBox.Show("no long-term removed data")
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            TabControl2.SelectedIndex = 2


            param(1) = txtSinusAmplitude.Text
            param(0) = txtSinusPeriod.Text
            ' T0 is moved onto the same origin as x (JD - JD(0)), and the output below adds JD(0)
            ' back.
            param(2) = txtSinusT0.Text - JD(0)
            param(3) = txtSinusGamma.Text

            txtSinusFehlerPeriod.Text = " "
            txtSinusFehlerAmplitude.Text = " "
            txtSinusFehlerT0.Text = " "
            txtSinusFehlerGamma.Text = " "

            'x-Werte Model == Zeitachse
            For i As Integer = 0 To L
                x(i) = JD(i) - JD(0)
            Next

            'LM
            Num.LM("Sinus", x, RVRedSin, param)

            'berichtigte Parameter
            '-----------------------------------

            'RMS Fit
            '-----------------------------------
            'y-Werte des Fits
            For i As Integer = 0 To L
                ' This uses param as left by LM, so the fitted values must be written into the
                ' same array that held the start values.
                yRMS(i) = param(1) * Sin((2 * PI / param(0)) * (x(i) - param(2))) + param(3)
                ResSin(i) = RVRedSin(i) - yRMS(i)   'Residuen Fit
            Next
            'y-Werte berechnen und RMS
            TxtSinusRMS.Text = Round(Stat.RMS(RVRedSin, yRMS), 5)        'RMS


            'irrelevantes
            '----------------------------------

            'Fit für Plot
            For i As Integer = 0 To 1000
                ' xSin and ySin are not resized here and must already hold at least 1001 entries.
                xSin(i) = ((x(L) - x(0)) / 1000) * i        'Zeitachse
                ySin(i) = param(1) * Sin((2 * PI / param(0)) * (xSin(i) - param(2))) + param(3)   'fit-Wert
            Next

            'ausgeben
            '----------------------------------
            ' As in the first fit: a negative amplitude is shown as its absolute value with T0 half
            ' a period later, which is the same curve.
            If param(1) < 0 Then param(1) = -param(1) : param(2) = param(2) + param(0) / 2
            txtSinusAmplitude.Text = Mat.Betrag(Round(param(1), 5))
            txtSinusPeriod.Text = Round(param(0), 7)
            txtSinusT0.Text = Round(param(2) + JD(0), 5)
            txtSinusGamma.Text = Round(param(3), 5)

            ' RVSin now refers to the same array as RVRedSin, not a copy. Only the ReDim in
            ' Button8_Click separates them again.
            RVSin = RVRedSin

            'Plotten
            With ChartSinusfit
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series4").Points.Clear()
                .Series("Series5").Points.Clear()
                .Series("Series6").Points.Clear()
            End With

            For i As Integer = 0 To L
                ChartSinusfit.Series("Series1").Points.AddXY(x(i) + JD(0), RVSin(i))   'RV mit fit
                ChartSinusfit.Series("Series4").Points.AddXY(x(i) + JD(0), ResSin(i))   'Residuen
            Next
            ' Example: 1000 days at P = 10 is 100 cycles, so the 1001-point curve would have only
            ' about 10 points per cycle and is left out.
            If (JD(L) - JD(0)) / param(0) < 50 Then 'Daten nur für weniger 50 Umläufe anzeigen
                For i As Integer = 0 To 1000
                    ChartSinusfit.Series("Series2").Points.AddXY(xSin(i) + JD(0), ySin(i)) 'Sinus Fit
                Next
            End If

            'Phasenfunktion
            '----------------------------------
            Astro.Phase(param(0), JD, RVSin, ph)

            For i As Integer = 0 To L                   'Phasendiagramm arrayvariable
                PhSin(0, i) = ph(0, i)
                PhSin(1, i) = ph(1, i)
                PhSin(0, i + L + 1) = ph(0, i) + 1
                PhSin(1, i + L + 1) = ph(1, i)

            Next
            For i As Integer = 0 To 2 * L + 1                   'Diagramm 3
                ChartSinusfit.Series("Series3").Points.AddXY(PhSin(0, i), PhSin(1, i))
            Next

            'Fit für Plot
            For i As Integer = 0 To 500    'Zeit        
                xPhSin(i) = 2 / 500 * i
                ' This is the same model on a phase axis. With t = φ·P, (2π/P)(t - T0) equals 2π(φ
                ' - T0/P). Steps of 2/500 give phases from 0 to 2.
                yPhSin(i) = param(1) * Sin(2 * PI * ((xPhSin(i) - (param(2) / param(0))))) + param(3)
                ChartSinusfit.Series("Series6").Points.AddXY(xPhSin(i), yPhSin(i))
            Next
            If FormChartSinus.Visible = True Then ZeigeSinus()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Button8_Click, for the Kepler model: a trend fitted to ResKep is subtracted
    ''' from RVKep to give RVRedKep.
    ''' </summary>
    Private Sub cmdKepTrend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKepTrend.Click
        Try
            Dim xpoly(L) As Double              'x-Werte Polynomapproximation
            Dim koeff(0) As Double              'Polynomkoeffizienten 
            ReDim RVRedKep(L)                   'reduzierte RV
            ReDim xKepRes(1000 + L)             'resultierendes Keplersches Model
            ReDim yKepRes(1000 + L)             'resultierendes Keplersches Model

            Dim order As Integer = Convert.ToInt16(txtKepOrder.Text)            'order muss weiter eingeschränkt werden
            If order > 20 Then                                                  'wenn Input größer als 20
                order = 20                                                      'order = 20 (um Rechenzeit zu sparen)
                txtKepOrder.Text = order                                        'order gleich 20 in textbox
            End If
            If order > L - 1 Then                                               'wenn Input größer als L - 1
                order = L - 1                                                   'die höchstmögliche order für diese Anzahl  Datenpunkte
                txtKepOrder.Text = order                                        'order = L - 1 in textbox
            End If

            'Zeitskala auf Anfangswert der JD stellen
            For i As Integer = 0 To L
                xpoly(i) = JD(i) - JD(0)
            Next

            'long-term trend mit unterschiedlichen Methoden entfernen
            If RadioButtonKepPoly.Checked Then              'Polynomanpassung
                'Koeffizienten Polynom
                Num.Polyregress(order, xpoly, ResKep, koeff)


                'Dorezog
                For i As Integer = 0 To L
                    RVRedKep(i) = 0
                    For j As Integer = 0 To order - 1
                        yKepRes(i) = yKepRes(i) + koeff(j + 1) * Pow(xpoly(i), j + 1)
                    Next
                    yKepRes(i) = koeff(0) + yKepRes(i)
                    RVRedKep(i) = RVKep(i) - yKepRes(i)

                Next

                'Polynom über den Datenwert-Zeitraum
                For i As Integer = 0 To 1000
                    xKepRes(i) = ((JD(L) - JD(0)) / 1000) * i
                    yKepRes(i) = 0
                    For j As Integer = 0 To order - 1
                        yKepRes(i) = yKepRes(i) + koeff(j + 1) * Pow(xKepRes(i), j + 1)
                    Next
                    yKepRes(i) = koeff(0) + yKepRes(i)
                Next

            ElseIf RadioButtonKepSpline.Checked Then             'Smoothing Spline
                Dim weights(L) As Double
                Dim u As Double
                For i As Integer = 0 To L
                    weights(i) = 1
                Next

                u = Exp(TrackBar3.Value)
                Num.SmoothingSpline(xpoly, ResKep, weights, u, xpoly, yKepRes)

                For i As Integer = 0 To L
                    RVRedKep(i) = RVKep(i) - yKepRes(i)
                Next

                For i As Integer = 0 To 1000
                    xKepRes(i) = ((JD(L) - JD(0)) / 1000) * i
                    Num.SmoothingSpline(xpoly, ResKep, weights, u, xKepRes, yKepRes)
                    yKepRes(i) = koeff(0) + yKepRes(i)
                Next
            End If

            'Plotten
            With ChartBinary
                .Series("Series5").Points.Clear()
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series6").Points.Clear()
            End With
            For i As Integer = 0 To 1000                                                  'Reihe an yKepRes anpassen
                ChartBinary.Series("Series5").Points.AddXY(xKepRes(i) + JD(0), yKepRes(i))
            Next
            For i As Integer = 0 To L                                                     'plotte den reduzierten RV-Datensatz über Julianisches Datum
                ChartBinary.Series("Series1").Points.AddXY(JD(i), RVRedKep(i))
            'Neu 04.03.2011 JD anstatt X(i)
            Next
            If FormChartBinary.Visible Then ZeigeKepler()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Fits the Kepler model with LM. Unlike the sine fit, times are passed as absolute Julian
    ''' Dates rather than JD - JD(0), so T0 in param(4) is entered and shown as a full Julian Date.
    ''' </summary>
    Private Sub cmdKepFit_Click(ByVal sender As System.Object, ByVal eArgs As System.EventArgs) Handles cmdKepFit.Click
        'binäres System mit Keplerschem Modell anpassen

        Try

            'keplerschen Fit mit LM
            Dim x(L) As Double              'Zeitskala mit Anfangswert = 0
            Dim param(5) As Double          'Keplersche Parameter = [Periode, Amplitude, exzentrizität, argument of periastron(radiant), T0 - Julia Date, Schwerpunktsgeschwindigkeit]
            Dim ph(2, L) As Double          'Phasenzwischenspeicher
            ReDim RVKep(L)                  'benötigte Größe der Schwerpunktsgeschwindigkeit (bereits eingelesen länge Zeitlageskala)
            ReDim PhKep(1, 2 * L + 1)      'Phasenfunktion und Zeitachse
            ReDim xKepRes(1000)             'x,y Achse für Plot des OC Diagramm, 1000 Punkte Lage von y-Wert
            ReDim yKepRes(1000)
            ReDim ResKep(L)                 'Residuen Fit

            ReDim y(L)                   'RMS Fit


            FormChartBinary.rbbinary1.Checked = True

            If RadioButton2Binary.Checked And RadioButtonNoTrend.Checked Then
                MessageBox.Show("no long-term removed data")
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            TabControl2.SelectedIndex = 3

            param(0) = txtKeplerPeriode.Text
            param(1) = txtKeplerAmplitude.Text
            param(2) = txtKeplerExcentrizität.Text
            ' The omega text is in degrees. param(3) is kept in radians and converted back with
            ' 180/π when written out.
            param(3) = Mat.Rad(txtKeplerOmega.Text)
            param(4) = txtKeplerT0.Text
            param(5) = txtKeplerGamma.Text

            txtBinaryFehlerPeriod.Text = " "
            txtBinaryFehlerAmplitude.Text = " "
            txtBinaryFehlerE.Text = " "
            txtBinaryFehlerOmega.Text = " "
            txtBinaryFehlerT0.Text = " "
            txtBinaryFehlerGamma.Text = " "


            'LM
            Num.LM("Kepler", JD, RVRedKep, param)

            'berichtigte Parameter
            '-----------------------------------

            'RMS Fit
            '-----------------------------------
            'y-Werte des Fits
            For i As Integer = 0 To L
                '-----------------------------------------------------------------------------------------------------------------------------------------
                Dim M, E, f As Double 'M=Mittlere Anomalie, E=exzentrische Anomalie, f=wahre Anomalie in Abhängigkeit der Zeit(julianisches Datum)
                '-----------------------------------------------------------------------------------------------------------------------------------------
                'y-Werte des Fits
                M = 2 * PI * ((JD(i) - param(4)) / param(0) - Truncate((JD(i) - param(4)) / param(0))) 'Mittlere Anomalie in Zeitabhängigkeit, JD-T0=bisher verstrichene Zeit
                E = M + param(2) * Sin(M) / (1 - Sin(M + param(2)) + Sin(M))                             'Newtonsche Iterationsmethode
                ' This holds only for eccentricity 0 <= e < 1. Above 1 the square root gets a
                ' negative argument and Sqrt returns NaN, so every fitted value, residual and the
                ' RMS become NaN without an exception.
                f = 2 * Atan(Sqrt((1 + param(2)) / (1 - param(2))) * Tan(E / 2))                         'Zusammenhang zwischen wahrer und exzentrischer Anomalie
                y(i) = param(1) * (Cos(f + param(3)) + param(2) * Cos(param(3))) + param(5)              'RV-Kurve, analog zum Sinusmodell, nur mit um f erweitertem Argument
                ResKep(i) = RVRedKep(i) - y(i)                                                             'Residuen Fit
            Next
            TxtRMS.Text = Round(Stat.RMS(RVRedKep, y), 5)        'RMS



            '--------------------------------------------------------------------------------------------
            'Fit für Plot                                               'Plotfunktion. Lasse XPlot bei Bedarf über 5% größer zu
            For i As Integer = 0 To 1000
                Dim M, E, f As Double
                ' xKep holds absolute Julian Dates because JD(0) is added here, whereas xKepRes
                ' holds offsets from JD(0). ZeigeKepler relies on this and adds JD(0) only to
                ' xKepRes.
                xKep(i) = ((JD(L) - JD(0)) / 1000) * i + JD(0)

                ' The mean anomaly is reduced to one orbit by keeping only the fractional part of
                ' the elapsed cycles. Example: xKep - T0 = 25 days with P = 10 gives 2.5 cycles,
                ' then 0.5, so M = π. Truncate rounds toward zero, so before T0 M is negative: -25
                ' days gives -0.5 and M = -π.
                M = 2 * PI * ((xKep(i) - param(4)) / param(0) - Truncate((xKep(i) - param(4)) / param(0)))        'Mittlere Anomalie in Zeitabhängigkeit
                E = M + param(2) * Sin(M) / (1 - Sin(M + param(2)) + Sin(M))                             'Newtonsche Iterationsmethode
                f = 2 * Atan(Sqrt((1 + param(2)) / (1 - param(2))) * Tan(E / 2))                         'wahre Anomalie, Gleichung 91

                yKep(i) = param(1) * (Cos(f + param(3)) + param(2) * Cos(param(3))) + param(5)              'RV-Fit
            Next

            'ausgeben
            '----------------------------------
            With ChartBinary
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series4").Points.Clear()
                .Series("Series5").Points.Clear()
                .Series("Series6").Points.Clear()
            End With

            TabControl2.SelectedIndex = 4

            ' As in the sine fit, RVKep and RVRedKep become one array here. The ReDim in
            ' cmdKepTrend_Click splits them, so RVKep keeps the data that the trend is subtracted
            ' from.
            RVKep = RVRedKep
            For i As Integer = 0 To L
                ChartBinary.Series("Series1").Points.AddXY(JD(i), RVKep(i))  'RV mit fit, Hinzufügen eines Punktes, Ändern eines bestehenden hier nicht nötig
                ChartBinary.Series("Series4").Points.AddXY(JD(i), ResKep(i)) 'Residuen
            Next

            If (JD(L) - JD(0)) / param(0) < 50 Then                          'Daten nur für weniger 50 Umläufe anzeigen
                For i As Integer = 0 To 1000
                    ChartBinary.Series("Series2").Points.AddXY(xKep(i), yKep(i))  'Kepler Fit
                Next
            End If
            'Phasenfunktion
            '----------------------------------
            Astro.Phase(param(0), JD, RVKep, ph)
            For i As Integer = 0 To L                   'Phasendiagramm arrayvariable
                PhKep(0, i) = ph(0, i)
                PhKep(1, i) = ph(1, i)

                PhKep(0, i + L + 1) = ph(0, i) + 1
                PhKep(1, i + L + 1) = ph(1, i)
            Next
            For i As Integer = 0 To 2 * L + 1                   'Diagramm 3
                ChartBinary.Series("Series3").Points.AddXY(PhKep(0, i), PhKep(1, i))
            Next

            'Phasenfunktion
            '-----------------------------------
            'Fit für Plot
            For i As Integer = 0 To 500                         'entspricht x-Achse                 
                Dim M, E, f As Double
                ' The model is sampled over two periods starting at JD(0), using 501 points, and
                ' each time is then turned into phase. Example: P = 4 days gives steps of 0.016
                ' days, which become phase steps of 0.004 from 0 to 2.
                xPhKep(i) = 2 * param(0) / 500 * i + JD(0)   'Dabei wird die x-Achse auf die eben berechnete Phase gesetzt

                M = 2 * PI * ((xPhKep(i) - param(4)) / param(0) - Truncate((xPhKep(i) - param(4)) / param(0)))      'Mittlere Anomalie in Zeitabhängigkeit
                E = M + param(2) * Sin(M) / (1 - Sin(M + param(2)) + Sin(M))                                        'Newtonsche Iterationsmethode
                f = 2 * Atan(Sqrt((1 + param(2)) / (1 - param(2))) * Tan(E / 2))                                    'wahre Anomalie, Gleichung 91

                yPhkep(i) = param(1) * (Cos(f + param(3)) + param(2) * Cos(param(3))) + param(5)
                xPhKep(i) = (xPhKep(i) - JD(0)) / param(0)                           'Phasenachse
                ChartBinary.Series("Series6").Points.AddXY(xPhKep(i), yPhkep(i)) 'RV-Modell Phase   'Plotwerterweiterung
            Next
            'System bei Nulldurchgang mit peraistron für Werte zwischen 0 und 2 pi bilden
            If param(3) < 0 And param(2) >= 0 Then
                ' When e is not negative, this brings a negative ω into 0..2π for display. The
                ' curves were already computed with the unchanged value, which gives the same
                ' cosines. Example: -π/2 becomes 3π/2, shown as 270.
                param(3) = 2 * PI + param(3)
            End If

            'ausgeben
            '----------------------------------
            txtKeplerPeriode.Text = Round(param(0), 7)
            txtKeplerAmplitude.Text = Round(param(1), 5)
            txtKeplerExcentrizität.Text = Round(param(2), 5)
            txtKeplerOmega.Text = Round(param(3) * 180 / PI, 5)
            txtKeplerT0.Text = Round(param(4), 5)
            txtKeplerGamma.Text = Round(param(5), 5)

            Me.Cursor = Cursors.Default


            ' This must come after the text boxes are written, because ZeigeKepler reads the
            ' period from txtKeplerPeriode rather than from param.
            If FormChartBinary.Visible Then ZeigeKepler()


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)

        End Try
    End Sub

   
End Class
