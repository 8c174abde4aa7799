' Plots a fitted periodic curve from FormSpecTSA in the chart ChartGrafik and reshapes it on
' request. Every handler reaches Series1, Series2 and ChartArea1 by name. Button3 reads the folded
' points PhSin and the 501-sample curve xPhSin/yPhSin and finds the curve's lowest and highest
' samples. It then redraws both series either unchanged or shifted so that the midpoint, the
' minimum or the maximum sits at phase zero. Button4 instead fills Series2 with the 1001-point fit
' xSin/ySin, offset by JD(0), while the remaining buttons set axis titles and ranges or pass the
' chart to the Datei helper for saving. Every handler that fills a series clears it first, so
' repeated clicks replace points rather than add to them.
Option Explicit On

Imports System.Math
Imports System.Convert
Imports System.Windows

Public Class FormChartSinus
    ''' <summary>
    ''' Helper used only by the save button, which hands it the chart control itself.
    ''' </summary>
    Dim Datei As New DatenClass()
    '----------------------------------------------------------------------------------------------------------------------------------------
    '-                                                                                                                                      -
    '-                                                                 Button Speichern                                                     -
    '-                                                                                                                                      -
    '----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Any exception thrown by SaveChart is caught and dropped, so a failed save shows no
        ' message and leaves the chart as it was.
        Try
            Datei.SaveChart(ChartGrafik)
        Catch
        End Try

    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------------
    '-                                                                                                                                      -
    '-                                                                 XAxis und YAxis Title                                                -
    '-                                                                                                                                      -
    '----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub cmdAxis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAxis.Click

        ' Titles are copied exactly as typed, so an empty text box gives an empty axis title.
        ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = txtxaxis.Text
        ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtyaxis.Text

    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------------
    '-                                                                                                                                      -
    '-                                                                 XAchsen min max einstellen                                           -
    '-                                                                                                                                      -
    '----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Achsen an die Werte initialisieren
        Try
            Dim xMinValue, xMaxValue, yMinValue, yMaxValue As Double

            ' While GroupBox1 is shown, an X maximum above 2 is rewritten to "2" in the text box
            ' before the range check below reads it again; for example 3.5 becomes 2, while text
            ' that does not parse is left as it is and then fails that check.
            If GroupBox1.Visible AndAlso Double.TryParse(txtXmax.Text, xMaxValue) AndAlso xMaxValue > 2 Then
                txtXmax.Text = "2"
            End If

            If Double.TryParse(txtXmin.Text, xMinValue) AndAlso Double.TryParse(txtXmax.Text, xMaxValue) AndAlso xMinValue < xMaxValue Then
                ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = ToDouble(txtXmin.Text)
                ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = ToDouble(txtXmax.Text)
            End If

            ' Y is checked independently of X with the same rule but no clamp, so one axis can
            ' change while the other stays as it was.
            If Double.TryParse(txtYmin.Text, yMinValue) AndAlso Double.TryParse(txtYmax.Text, yMaxValue) AndAlso yMinValue < yMaxValue Then
                ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = ToDouble(txtYmin.Text)
                ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = ToDouble(txtYmax.Text)
            End If


        Catch ex As Exception
        End Try

    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------------
    '-                                                                                                                                      -
    '-                                                                 Button Nullphase ok                                                  -
    '-                                                                 Phasen verschiebung wird übernommen                                  -
    '-                                                                                                                                      -
    '----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' a is L * 2 + 1, and PhSin must hold columns 0..a, with phase in row 0 and value in row 1.
        ' Every loop over the points depends on that bound.
        Dim a As Integer = FormSpecTSA.L * 2 + 1
        Dim iminindex, imaxindex, imin, imax, kmin, kmax, no, nominindex As Integer
        Dim yPhas_Sinus(1, a) As Double
        Dim xPhas_Sinus(500), y2Phas_Sinus(500), yFalt(500) As Double
        Dim yPhas_min, yPhas_max As Double
        Dim y(a) As Double
        Dim yy(a) As Double
        Dim kminReal, kmaxReal, noReal As Double


        ' Variablen ersetzen zur bessern Übersicht
        yPhas_Sinus = FormSpecTSA.PhSin
        ' These assignments make the local names refer to FormSpecTSA's arrays. The loops from 0
        ' to 500 below need xPhSin and yPhSin to hold at least 501 elements.
        xPhas_Sinus = FormSpecTSA.xPhSin
        y2Phas_Sinus = FormSpecTSA.yPhSin

        '' Maximum und Minimum Wert und Position des phasenverschobenen Sinus bestimmen
        yPhas_min = 10000
        ' Linear scan for the smallest of the 501 samples. The strict comparison keeps the first
        ' index when values tie, and iminindex stays 0 if no sample lies below the start value of
        ' 10000.
        imin = 0
        Do Until imin > 500
            If y2Phas_Sinus(imin) < yPhas_min Then
                yPhas_min = y2Phas_Sinus(imin)
                iminindex = imin
            End If
            imin = imin + 1
        Loop

        ' The same scan for the largest sample: the first index wins on ties, and imaxindex stays
        ' 0 if no sample exceeds -10000.
        yPhas_max = -10000
        imax = 0
        Do Until imax > 500
            If y2Phas_Sinus(imax) > yPhas_max Then
                yPhas_max = y2Phas_Sinus(imax)
                imaxindex = imax
            End If
            imax = imax + 1
        Loop

        ' Mittelwert des iminindex und imaxindex als Referenzpunkt
        nominindex = Round(iminindex + imaxindex) / 2

        ' Berechnen der Positionen von imin, imax und Mittelwert in FormSpecTSA.PhSin Wert von 0...1
        kmin = Truncate((iminindex * a) / 500)
        ' kmin, kmax and no scale sample indices 0..500 onto the PhSin columns 0..a and truncate
        ' the result; for example, with L = 10, a is 21 and iminindex 125 gives 125 * 21 / 500 =
        ' 5.25, so kmin is 5.
        kmax = Truncate((imaxindex * a) / 500)
        ' nominindex is the index sum halved and then stored as an Integer with
        ' round-half-to-even, for example 125 + 374 = 499, then 249.5, then 250. It is scaled here
        ' in the same way as kmin.
        no = Truncate((nominindex * a) / 500)

        ' Realen Wert von iminimum und imaxmum, no        
        kminReal = (iminindex * 2) / 500
        ' These values place the same sample indices on the 0..2 phase scale that the wrap below
        ' relies on: index 500 maps to 2, and iminindex 125 gives kminReal 0.5.
        kmaxReal = (imaxindex * 2) / 500
        noReal = (nominindex * 2) / 500

        ' Unterbinden das die Funktionen immer mehrere male übereinander geplottet (overlaped) werden
        '----------------------------------------------------------------------------------------------------------------------------------------
        '-                                                                                                                                      -
        '-                        Phasen verschiebung JD0                                                                                                -
        '-                                                                                                                                      -
        '----------------------------------------------------------------------------------------------------------------------------------------
        If rbsinus1.Checked = True Then

            ' This option draws both data sets as stored, with no shift: Series1 receives the a +
            ' 1 phase points and Series2 the 501 curve samples.
            With ChartGrafik

                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()

            End With
            ' Initialisieren
            For i = 0 To a
                ChartGrafik.Series("Series1").Points.AddXY(yPhas_Sinus(0, i), yPhas_Sinus(1, i))
            Next

            For i = 0 To 500
                ChartGrafik.Series("Series2").Points.AddXY(xPhas_Sinus(i), y2Phas_Sinus(i))
            Next
            '----------------------------------------------------------------------------------------------------------------------------------------
            '-                                                                                                                                      -
            '-                        Phasen verschiebung zero                                                                                                -
            '-                                                                                                                                      -
            '----------------------------------------------------------------------------------------------------------------------------------------
        ElseIf rbsinus2.Checked = True Then
            With ChartGrafik

                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()

            End With
            '' Phase-verschieben zum verschoben
            For i = 0 To 500
                ' Rotates the 501 samples left by nominindex, so sample nominindex lands in slot 0
                ' and the earlier samples wrap to the end; for example, with nominindex 250,
                ' sample 0 goes to slot 251 and sample 250 to slot 0. The x values stay as they
                ' are, so only the curve moves.
                If i < nominindex Then
                    yFalt(501 - nominindex + i) = y2Phas_Sinus(i)
                Else
                    yFalt(i - nominindex) = y2Phas_Sinus(i)
                End If
            Next

            For i = 0 To 500
                ChartGrafik.Series("Series2").Points.AddXY(xPhas_Sinus(i), yFalt(i))
            Next


            For i = 0 To a

                If i <= no Then
                    yy(a - no + i) = yPhas_Sinus(1, i)
                Else
                    yy(i - no) = yPhas_Sinus(1, i)
                End If
            Next
            '' Phase-verschieben zum verschoben auch die X-Werte entsprechend Phase verschieben
            For i = 0 To a
                ' Each phase is moved left by noReal and raised by 2 when it would otherwise fall
                ' below zero, which keeps a 0..2 range; for example, with noReal 1.0, phase 0.3
                ' becomes 1.3 and phase 1.5 becomes 0.5. Only x changes, and every point keeps its
                ' own y value.
                If yPhas_Sinus(0, i) < noReal Then
                    y(i) = (yPhas_Sinus(0, i) + 2 - noReal)
                Else
                    y(i) = (yPhas_Sinus(0, i) - noReal)
                End If
            Next

            For i = 0 To a
                ' Points are added in the original column order, so after the wrap the x values
                ' are no longer in ascending order and Series1 receives them exactly in that
                ' order.
                ChartGrafik.Series("Series1").Points.AddXY(y(i), yPhas_Sinus(1, i))
            Next

            '----------------------------------------------------------------------------------------------------------------------------------------
            '-                                                                                                                                      -
            '-                        Phasen verschiebung min                                                                                                -
            '-                                                                                                                                      -
            '----------------------------------------------------------------------------------------------------------------------------------------
        ElseIf rbsinus3.Checked = True Then
            ' Same procedure as the midpoint option, but anchored at the lowest sample iminindex
            ' and its phase kminReal, so the curve's minimum moves to phase zero.
            With ChartGrafik

                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()

            End With
            '' Phase-verschieben zum verschoben
            For i = 0 To 500
                ' When iminindex is 0, every sample takes the Else branch and the order of the
                ' curve stays unchanged.
                If i < iminindex Then
                    yFalt(501 - iminindex + i) = y2Phas_Sinus(i)
                Else
                    yFalt(i - iminindex) = y2Phas_Sinus(i)
                End If
            Next

            For i = 0 To 500
                ChartGrafik.Series("Series2").Points.AddXY(xPhas_Sinus(i), yFalt(i))
            Next


            For i = 0 To a

                If i < kmin Then
                    yy(a - kmin + i) = yPhas_Sinus(1, i)
                Else
                    yy(i - kmin) = yPhas_Sinus(1, i)
                End If
            Next
            '' Phase-verschieben zum verschoben auch die X-Werte entsprechend Phase verschieben
            For i = 0 To a
                ' A phase exactly equal to kminReal maps to 0 rather than 2, because only strictly
                ' smaller phases are raised.
                If yPhas_Sinus(0, i) < kminReal Then
                    y(i) = (yPhas_Sinus(0, i) + 2 - kminReal)
                Else
                    y(i) = (yPhas_Sinus(0, i) - kminReal)
                End If
            Next

            For i = 0 To a
                ChartGrafik.Series("Series1").Points.AddXY(y(i), yPhas_Sinus(1, i))
            Next

            '----------------------------------------------------------------------------------------------------------------------------------------
            '-                                                                                                                                      -
            '-                        Phasen verschiebung max                                                                                                -
            '-                                                                                                                                      -
            '----------------------------------------------------------------------------------------------------------------------------------------
        ElseIf rbsinus4.Checked = True Then

            ' Maximum option: the highest sample imaxindex and its phase kmaxReal are moved to
            ' zero with the same rotation and wrap used for the midpoint and the minimum.
            With ChartGrafik

                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()

            End With

            '' Phase-verschieben zum verschoben
            For i = 0 To 500
                If i < imaxindex Then
                    yFalt(501 - imaxindex + i) = y2Phas_Sinus(i)
                Else
                    yFalt(i - imaxindex) = y2Phas_Sinus(i)
                End If
            Next

            For i = 0 To 500
                ' Series2 keeps the original xPhSin values, so the rotation shows only as a change
                ' of the y values at each x.
                ChartGrafik.Series("Series2").Points.AddXY(xPhas_Sinus(i), yFalt(i))
            Next

            For i = 0 To a

                If i <= kmax Then
                    yy(a - kmax + i) = yPhas_Sinus(1, i)
                Else
                    yy(i - kmax) = yPhas_Sinus(1, i)
                End If
            Next
            '' Phase-verschieben zum verschoben auch die X-Werte entsprechend Phase verschieben
            For i = 0 To a
                If yPhas_Sinus(0, i) < kmaxReal Then
                    y(i) = (yPhas_Sinus(0, i) + 2 - kmaxReal)
                Else
                    y(i) = (yPhas_Sinus(0, i) - kmaxReal)
                End If
            Next

            For i = 0 To a
                ' Series1 again keeps each point's original y value and changes only its x value.
                ChartGrafik.Series("Series1").Points.AddXY(y(i), yPhas_Sinus(1, i))
            Next
        End If

        ' With CheckBox1 unchecked, the curve just drawn into Series2 is removed, leaving only the
        ' phase points. When no radio button is checked, this is the only change the click makes.
        If CheckBox1.Checked = False Then
            ChartGrafik.Series("Series2").Points.Clear()
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------------
    '-                                                                                                                                      -
    '-                                                                 Button Sinusfit ok                                                   -
    '-                                                                                                                                      -
    '----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer


        ' Series2 is cleared whatever the checkbox state, and only a checked CheckBox2 refills it,
        ' so unchecking hides the fit while Series1 stays.
        If CheckBox2.Checked = False Then
            ChartGrafik.Series("Series2").Points.Clear()
        End If

        If CheckBox2.Checked = True Then
            ChartGrafik.Series("Series2").Points.Clear()
            ' Adds 1001 fit points, shifting each x value by FormSpecTSA.JD(0). This needs xSin
            ' and ySin to hold at least 1001 elements and JD at least one.
            For i = 0 To 1000
                ChartGrafik.Series("Series2").Points.AddXY(FormSpecTSA.xSin(i) + FormSpecTSA.JD(0), FormSpecTSA.ySin(i))

            Next

        End If

    End Sub

End Class
