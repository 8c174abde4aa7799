' Fits a Keplerian orbit to the radial-velocity series, draws the data, fit, residuals and
' phase-folded curve on ChartBinary, and saves or re-displays results from the Kepler and sinus
' fits. cmdKepler_Click is the main path: it reads start values from the Kepler text boxes into
' Py, hands JD, a copy of the velocities and Py to Num.LM, evaluates the model with Py at the data
' times and on dense grids, and writes the rounded parameters back. The save handlers write JD
' with the series a radio button selects through Datei.Text2Speichern, and ZeigeSinus copies the
' sinus-fit results into FormChartSinus. They share form-level arrays such as JD, RVT, RVSin,
' ResSin, PhSin, RVKep, ResKep and PhKep, so a save or display shows whatever the most recent fit
' left there.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class FormSpecTSA
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

    ' SpectSA

    ' Sinusfit

    ' KeplerFit

    ' Chart PhaseSinus

    ' Global
#End Region

#Region "Binary"
    Private Sub cmdKepler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKepler.Click

        Try
            'Variables
            Dim phase, anomaly, w, pg(), Py(), rom(,) As Double
            ' PhKep gets 2 * L + 2 columns so it can hold each phase point twice. xKep, yKep,
            ' xPhKep and yPhkep are not resized here and must already reach indexes 1000 and 500.
            ReDim pg(L), Py(5), rom(2, L), RVKep(L), PhKep(1, 2 * L + 1), ResKep(L), y(L)
            FormChartBinary.rbbinary1.Checked = True

            ' Trend-removed data was chosen while the no-trend option is set, so there is no RVT
            ' to fit; this check runs before the wait cursor is set.
            If RadioButton2Binary.Checked And RadioButtonNoTrend.Checked = True Then MessageBox.Show("no long-term removed data") : Exit Sub
            Cursor = Cursors.WaitCursor
            TabControl2.SelectedIndex = 3

            'initial parameter
            Py(0) = txtKeplerPeriode.Text           ' initial value for fit // Period 
            Py(1) = txtKeplerAmplitude.Text         ' initial value for fit // amplitude        
            Py(2) = txtKeplerExcentrizität.Text     ' initial value for fit // excentrizität
            ' Omega is typed in degrees, as it is written back below as Py(3) * 180 / PI, and is
            ' held in radians inside Py.
            Py(3) = Mat.Rad(txtKeplerOmega.Text)        ' initial value for fit // omega
            Py(4) = txtKeplerT0.Text                ' initial value for fit // T (perihelion passage)
            Py(5) = txtKeplerGamma.Text

            ' Blanking the error boxes keeps uncertainties from an earlier fit from standing next
            ' to the new values.
            Me.txtBinaryFehlerPeriod.Text = " "
            Me.txtBinaryFehlerAmplitude.Text = " "
            Me.txtBinaryFehlerE.Text = " "
            Me.txtBinaryFehlerOmega.Text = " "
            Me.txtBinaryFehlerT0.Text = " "
            Me.txtBinaryFehlerGamma.Text = " "
            ' Select Case Radio Buttons
            If RadioButton1Binary.Checked = True Then
                ' pg refers to the chosen array, not a copy; if neither radio button is checked it
                ' stays the zero-filled array from the ReDim.
                pg = RV
            ElseIf RadioButton2Binary.Checked = True And RadioButtonNoTrend.Checked = False Then
                pg = RVT
            ElseIf RadioButton2Binary.Checked = True And RadioButtonNoTrend.Checked = True Then
                MessageBox.Show("no long-term removed data") : Exit Sub

            End If

            ' Fill up RVKep()
            For i As Integer = 0 To L
                ' RVKep gets its own copy for the fit, while the residuals below subtract the
                ' model from pg.
                RVKep(i) = pg(i)
            Next i
            ' Py goes in holding the start values; every model evaluation after this call reads
            ' Py, and the same Py is rounded into the text boxes at the end.
            Num.LM("Kepler", JD, RVKep, Py)
            ' kepler fit
            For i As Integer = 0 To L
                ' Mean anomaly is 2π times the fractional part of (t - T0) / P. For t = 10, T0 =
                ' 2, P = 3 the fraction is 8/3 - 2 = 0.667, giving 4.19 rad. Truncate cuts toward
                ' zero, so t = 0 gives -0.667 and -4.19 rad, the same direction as +2.09 rad.
                anomaly = 2 * PI * ((JD(i) - Py(4)) / Py(0) - Truncate((JD(i) - Py(4)) / Py(0)))
                ' One-step approximation of the eccentric anomaly from the mean anomaly and e =
                ' Py(2); with e = 0 it equals anomaly.
                phase = anomaly + Py(2) * Sin(anomaly) / (1 - Sin(anomaly + Py(2)) + Sin(anomaly))
                ' Turns the eccentric anomaly into the true anomaly w; e must stay below 1, since
                ' at e = 1 the quotient divides by zero and above 1 Sqrt gives NaN, which flows
                ' into y and the RMS without an exception.
                w = 2 * Atan(Sqrt((1 + Py(2)) / (1 - Py(2))) * Tan(phase / 2))
                ' Radial velocity K * (cos(w + omega) + e * cos(omega)) + gamma, with K = Py(1)
                ' and gamma = Py(5).
                y(i) = Py(1) * (Cos(w + Py(3)) + Py(2) * Cos(Py(3))) + Py(5)
                ' Observed minus computed; plotted as Series4 and saved by the RBBinary2 option.
                ResKep(i) = pg(i) - y(i)
            Next i

            txtRMS.Text = Round(Stat.RMS(RVKep, y), 5)

            ' Chart erweiterung
            For i As Integer = 0 To 1000

                ' 1001 evenly spaced times from the first to the last observation; JD(0) = 100 and
                ' JD(L) = 110 give a step of 0.01 days.
                xKep(i) = (JD(L) - JD(0)) / 1000 * i + JD(0)
                anomaly = 2 * PI * ((xKep(i) - Py(4)) / Py(0) - Truncate((xKep(i) - Py(4)) / Py(0)))
                phase = anomaly + Py(2) * Sin(anomaly) / (1 - Sin(anomaly + Py(2)) + Sin(anomaly))
                w = 2 * Atan(Sqrt((1 + Py(2)) / (1 - Py(2))) * Tan(phase / 2))
                yKep(i) = Py(1) * (Cos(w + Py(3)) + Py(2) * Cos(Py(3))) + Py(5)
            Next i

            ' All six series are cleared so a new fit does not append to points from an earlier
            ' one.
            With ChartBinary
                ' Löschen der Charts
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                .Series("Series3").Points.Clear()
                .Series("Series4").Points.Clear()
                .Series("Series5").Points.Clear()
                .Series("Series6").Points.Clear()

            End With

            TabControl2.SelectedIndex = 4

            ' Chart RV Curve
            For i As Integer = 0 To L
                ChartBinary.Series("Series1").Points.AddXY(JD(i), RVKep(i))
                ChartBinary.Series("Series4").Points.AddXY(JD(i), ResKep(i))
            Next i

            'Chart Binary Kepler Curve
            If (JD(L) - JD(0)) / Py(0) < 50 Then
                ' The smooth curve is drawn only for spans under 50 periods; at 50 periods the
                ' 1001 samples would give only 20 per cycle.
                For i As Integer = 0 To 1000
                    ChartBinary.Series("Series2").Points.AddXY(xKep(i), yKep(i))
                Next i
            End If

            ' Chart Phase curve
            Astro.Phase(Py(0), JD, pg, rom)
            ' Each folded point is stored twice, the copy shifted by 1 in x, so Series3 shows two
            ' cycles; with L = 3 the originals fill columns 0 to 3 and the copies 4 to 7.
            For i As Integer = 0 To L
                PhKep(0, i) = rom(0, i)
                PhKep(1, i) = rom(1, i)
                PhKep(0, i + L + 1) = rom(0, i) + 1
                PhKep(1, i + L + 1) = rom(1, i)
            Next i
            For i As Integer = 0 To 2 * L + 1
                ChartBinary.Series("Series3").Points.AddXY(PhKep(0, i), PhKep(1, i))
            Next i

            For i As Integer = 0 To 500
                ' 501 times spanning two periods from JD(0), step 2 * P / 500; after the model is
                ' evaluated, each time is overwritten with its phase relative to JD(0), running 0
                ' to 2 to match the doubled points.
                xPhKep(i) = (2 * Py(0) / 500) * i + JD(0)
                anomaly = 2 * PI * ((xPhKep(i) - Py(4)) / Py(0) - Truncate((xPhKep(i) - Py(4)) / Py(0)))
                phase = anomaly + Py(2) * Sin(anomaly) / (1 - Sin(anomaly + Py(2)) + Sin(anomaly))
                w = 2 * Atan(Sqrt((1 + Py(2)) / (1 - Py(2))) * Tan(phase / 2))
                yPhkep(i) = Py(1) * (Cos(w + Py(3)) + Py(2) * Cos(Py(3))) + Py(5)
                xPhKep(i) = (xPhKep(i) - JD(0)) / Py(0)
                ChartBinary.Series("Series6").Points.AddXY(xPhKep(i), yPhkep(i))
            Next i


            ' The separate binary chart is refreshed only when it is already open.
            If FormChartBinary.Visible Then ZeigeKepler()

            ' omega cycline
            If Py(3) < 0 And Py(2) >= 0 Then Py(3) = 2 * PI + Py(3)

            ' Textboxen für PArameter
            txtKeplerPeriode.Text = Round(Py(0), 7)
            ' Rounding is for display, but the next click reads these boxes as start values, so a
            ' repeat fit starts from the rounded numbers. Omega was made non-negative just above:
            ' -0.5 rad becomes 5.78 rad, shown as 331.35 degrees.
            txtKeplerAmplitude.Text = Round(Py(1), 5)
            txtKeplerExcentrizität.Text = Round(Py(2), 5)
            txtKeplerOmega.Text = Round(Py(3) * 180 / PI, 5)
            txtKeplerT0.Text = Round(Py(4), 5)
            txtKeplerGamma.Text = Round(Py(5), 5)

            Cursor = Cursors.Default
        Catch ex As Exception
            ' Any failure, including a bad text box entry, restores the normal cursor before the
            ' message.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdChartTS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only shows the sinus chart form; unlike Button3 it does not refill it through
        ' ZeigeSinus.
        FormChartSinus.Show()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            ' Saves JD with RVT, the long-term-removed series used by the second Kepler option.
            Datei.Text2Speichern(JD, RVT)
        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmdSaveSinusData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveSinusData.Click
        Try
            If RBSinus1.Checked Then
                Datei.Text2Speichern(JD, RVSin)
            ElseIf RBSinus2.Checked Then
                Datei.Text2Speichern(JD, ResSin)
            ElseIf RBSinus3.Checked Then
                ' Only columns 0 to L of PhSin are copied, leaving out the columns above L that
                ' the phase chart also draws.
                Dim x(L), y(L) As Double, i As Integer
                For i = 0 To L
                    x(i) = PhSin(0, i)
                    y(i) = PhSin(1, i)
                Next i
                Datei.Text2Speichern(x, y)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same export as the RBSinus3 branch, without the radio-button choice.
        Dim x(L), y(L) As Double, i As Integer
        Try
            For i = 0 To L
                x(i) = PhSin(0, i)
                y(i) = PhSin(1, i)
            Next i
            Datei.Text2Speichern(x, y)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdSaveBinaryData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveBinaryData.Click
        Try
            If RBBinary1.Checked Then
                Datei.Text2Speichern(JD, RVKep)
            ElseIf RBBinary2.Checked Then
                Datei.Text2Speichern(JD, ResKep)
            ElseIf RBBinary3.Checked Then
                ' Columns 0 to L of PhKep hold the unshifted phases; the +1 copies in columns L +
                ' 1 to 2 * L + 1 are not saved.
                Dim x(L), y(L) As Double, i As Integer
                For i = 0 To L
                    x(i) = PhKep(0, i)
                    y(i) = PhKep(1, i)
                Next i
                Datei.Text2Speichern(x, y)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same export as the RBBinary3 branch.
        Dim x(L), y(L) As Double, i As Integer
        Try
            For i = 0 To L
                x(i) = PhKep(0, i)
                y(i) = PhKep(1, i)
            Next i
            Datei.Text2Speichern(x, y)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' TopMost brings the chart form in front while it is refilled and shown, then is dropped
        ' so it does not stay above other windows.
        FormChartSinus.TopMost = True

        ZeigeSinus()
        FormChartSinus.TopMost = False
    End Sub

    Sub ZeigeSinus()
        Try
            With FormChartSinus
                ' Löschen der Charts
                .ChartGrafik.Series("Series1").Points.Clear()
                .ChartGrafik.Series("Series2").Points.Clear()
                ' The form is shown before filling, so it is visible even if a later step throws.
                .Show()

                ' RadioButton10 picks data with fit against Julian Date, RadioButton9 the
                ' residuals, RadioButton8 the phase plot; with none checked the chart stays empty
                ' and only the titles are copied.
                If RadioButton10.Checked Then

                    .GroupBox1.Hide()
                    .GroupBox2.Show()

                    ' Achsenbeschriftung
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Julian Date"
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text

                    ' Achsenskalierung
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = JD(0)
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = JD(L)
                    ' The Y range is copied from ChartSinusfit so both charts use the same scale.
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = ChartSinusfit.ChartAreas("ChartArea1").AxisY.Minimum
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = ChartSinusfit.ChartAreas("ChartArea1").AxisY.Maximum

                    ' Chart Sinusfit
                    For i As Integer = 0 To L
                        .ChartGrafik.Series("Series1").Points.AddXY(JD(i), RVSin(i))
                    Next i

                    ' The period comes from the text box, so a non-numeric entry throws into the
                    ' Catch; xSin holds times relative to JD(0), hence the added offset.
                    If ((JD(L) - JD(0)) / Convert.ToDouble(txtSinusPeriod.Text)) < 50 Then
                        For i As Integer = 0 To 1000
                            .ChartGrafik.Series("Series2").Points.AddXY(xSin(i) + JD(0), ySin(i))
                        Next i
                    End If

                    .txtXmin.Text = Convert.ToString(JD(0))
                    .txtXmax.Text = Convert.ToString(JD(L))
                    .txtYmin.Text = Convert.ToString(ChartSinusfit.ChartAreas("ChartArea1").AxisY.Minimum)
                    .txtYmax.Text = Convert.ToString(ChartSinusfit.ChartAreas("ChartArea1").AxisY.Maximum)

                ElseIf RadioButton9.Checked Then

                    ' Verstecke Gruopbox
                    .GroupBox1.Hide()
                    .GroupBox2.Hide()

                    ' Achsenbeschriftung
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Julian Date"
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = "(O - C)  " + textYAxis

                    ' Achsenskalierung
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = JD(0)
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = JD(L)
                    ' ChartArea3 of ChartSinusfit supplies the residual Y range; the residual
                    ' curve below has no 50-period check.
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = ChartSinusfit.ChartAreas("ChartArea3").AxisY.Minimum
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = ChartSinusfit.ChartAreas("ChartArea3").AxisY.Maximum

                    ' Chart Sinusfit
                    For i As Integer = 0 To L
                        .ChartGrafik.Series("Series1").Points.AddXY(JD(i), ResSin(i))
                    Next i

                    For i As Integer = 0 To 1000
                        .ChartGrafik.Series("Series2").Points.AddXY(xSinRes(i) + JD(0), ySinRes(i))
                    Next i

                    .txtXmin.Text = Convert.ToString(JD(0))
                    .txtXmax.Text = Convert.ToString(JD(L))
                    .txtYmin.Text = Convert.ToString(ChartSinusfit.ChartAreas("ChartArea3").AxisY.Minimum)
                    .txtYmax.Text = Convert.ToString(ChartSinusfit.ChartAreas("ChartArea3").AxisY.Maximum)

                ElseIf RadioButton8.Checked Then

                    ' Zeige Groupbox
                    .GroupBox1.Show()
                    .GroupBox2.Hide()

                    ' Achsenbeschriftung
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = "Phase"
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtYaxis.Text

                    ' Achsenskalierung
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = 0
                    ' The phase axis spans 0 to 2, the two cycles held in PhSin columns 0 to 2 * L
                    ' + 1.
                    .ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = 2
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = ChartSinusfit.ChartAreas("ChartArea2").AxisY.Minimum
                    .ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = ChartSinusfit.ChartAreas("ChartArea2").AxisY.Maximum

                    ' Chart Sinusfit
                    For i As Integer = 0 To 2 * L + 1
                        .ChartGrafik.Series("Series1").Points.AddXY(PhSin(0, i), PhSin(1, i))
                    Next i

                    For i As Integer = 0 To 500
                        .ChartGrafik.Series("Series2").Points.AddXY(xPhSin(i), yPhSin(i))
                    Next i

                    ' Textboxen vorhanden
                    .txtXmin.Text = Convert.ToString(.ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum)
                    .txtXmax.Text = Convert.ToString(.ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum)
                    .txtYmin.Text = Convert.ToString(ChartSinusfit.ChartAreas("ChartArea2").AxisY.Minimum)
                    .txtYmax.Text = Convert.ToString(ChartSinusfit.ChartAreas("ChartArea2").AxisY.Maximum)

                End If
                ' The axis titles set by whichever branch ran are mirrored into the chart form's
                ' text boxes.
                .txtxaxis.Text = .ChartGrafik.ChartAreas("ChartArea1").AxisX.Title
                .txtyaxis.Text = .ChartGrafik.ChartAreas("ChartArea1").AxisY.Title
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same front-then-release pattern as Button3, for the Kepler chart.
        FormChartBinary.TopMost = True

        ZeigeKepler()
        FormChartBinary.TopMost = False
    End Sub


End Class
