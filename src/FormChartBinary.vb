' Displays curves taken from arrays on FormSpecTSA in ChartGrafik. Series1 comes from the two-row
' PhKep table, with x in row 0 and y in row 1. Series2 comes from either the 501-point
' xPhKep/yPhkep pair or the 1001-point xKep/yKep pair. Button3 finds the minimum, the maximum and
' the point nearest their midpoint in yPhkep, turns the chosen index into an offset on a 0 to 2 x
' scale, and redraws with x shifted cyclically so that offset lands at 0. The arrays are read from
' FormSpecTSA at click time, so they must be filled before Button3 or Button4 is used.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class FormChartBinary
    ''' <summary>
    ''' Kept for the whole form life; its only use here is handing ChartGrafik to SaveChart.
    ''' </summary>
    Dim Datei As New DatenClass
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Any exception from saving is swallowed, so a failed save gives the user no message.
        Try
            Datei.SaveChart(ChartGrafik)
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Titles are applied only on this click, not as the text boxes change; empty text clears a
    ''' title.
    ''' </summary>
    Private Sub cmdAxis_Click(sender As System.Object, e As System.EventArgs) Handles cmdAxis.Click
        ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = txtxaxis.Text
        ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtyaxis.Text
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            Dim xmin, xmax, ymin, ymax As Double
            ' When GroupBox1 is shown, the x maximum is capped at 2. The text box itself is
            ' rewritten, so the check below reads "2". Plain And evaluates both operands, but the
            ' visibility test still gates the cap.
            If GroupBox1.Visible = True And Double.TryParse(txtxmax.Text, xmax) AndAlso xmax > 2 Then
                txtxmax.Text = Convert.ToString(2)
            End If
            If Double.TryParse(txtxmin.Text, xmin) And Double.TryParse(txtxmax.Text, xmax) AndAlso xmin < xmax Then
                ChartGrafik.ChartAreas("ChartArea1").AxisX.Minimum = Convert.ToDouble(txtxmin.Text)
                ChartGrafik.ChartAreas("ChartArea1").AxisX.Maximum = Convert.ToDouble(txtxmax.Text)
            End If
            If Double.TryParse(txtymin.Text, ymin) And Double.TryParse(txtymax.Text, ymax) AndAlso ymin < ymax Then
                ChartGrafik.ChartAreas("ChartArea1").AxisY.Minimum = Convert.ToDouble(txtymin.Text)
                ChartGrafik.ChartAreas("ChartArea1").AxisY.Maximum = Convert.ToDouble(txtymax.Text)
            End If
        Catch
        End Try
    End Sub


    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Highest index of the PhKep columns. For example, L = 100 gives L2 = 201, so the table
        ' loops run over 202 points.
        Dim L2 As Integer = FormSpecTSA.L * 2 + 1
        Dim yPhkepminIndex, yPhkepmaxIndex, PhkepminIndex, PhkepmaxIndex, PhkepmittelwertIndex, yPhkepmittelwertIndex As Integer
        Dim PhKep2(1, L2) As Double
        Dim xPhKep2(500) As Double
        Dim yPhKep2(500) As Double
        Dim yKep2(500) As Double
        Dim yPhKepmittelwert As Double
        Dim xKep2(L2) As Double
        Dim yKep(L2) As Double

        ' No Try here, so yPhkep and xPhKep must expose at least indices 0 to 500, and PhKep
        ' columns 0 to L2. Otherwise the click throws.
        PhKep2 = FormSpecTSA.PhKep
        xPhKep2 = FormSpecTSA.xPhKep
        yPhKep2 = FormSpecTSA.yPhkep
        ' The ±10000 starting values mean any sample below 10000 or above -10000 wins. If none
        ' does, the index stays at its default of 0. Strict comparisons keep the first occurrence
        ' of ties.
        yPhkepmittelwert = 10000
        For n As Integer = 0 To 500 Step 1
            If yPhKep2(n) < yPhkepmittelwert Then
                yPhkepmittelwert = yPhKep2(n)
                yPhkepminIndex = n
            End If
        Next
        yPhkepmittelwert = -10000
        For m As Integer = 0 To 500 Step 1
            If yPhKep2(m) > yPhkepmittelwert Then
                yPhkepmittelwert = yPhKep2(m)
                yPhkepmaxIndex = m
            End If
        Next
        ' Midpoint between the extreme values, not the mean of all samples.
        yPhkepmittelwert = (yPhKep2(yPhkepminIndex) + yPhKep2(yPhkepmaxIndex)) / 2

        ' Searches for the sample whose squared distance to the midpoint is smallest, starting
        ' from index 0; ties keep the earlier index.
        Dim Differenz2 = (yPhKep2(0) - yPhkepmittelwert) ^ 2
        yPhkepmittelwertIndex = 0
        For x As Integer = 0 To 500 Step 1
            If (yPhKep2(x) - yPhkepmittelwert) ^ 2 < Differenz2 Then
                yPhkepmittelwertIndex = x
                Differenz2 = (yPhKep2(x) - yPhkepmittelwert) ^ 2
            End If
        Next

        ' Rescales a 0 to 500 index onto the 0 to L2 table by truncation. With L2 = 201, index 250
        ' gives 100.5, which becomes 100.
        PhkepminIndex = Convert.ToInt32(Math.Truncate(yPhkepminIndex * L2 / 500))
        PhkepmaxIndex = Convert.ToInt32(Math.Truncate(yPhkepmaxIndex * L2 / 500))
        PhkepmittelwertIndex = Convert.ToInt32(Math.Truncate(yPhkepmittelwertIndex * L2 / 500))

        ' Converts a 0 to 500 index to an x position on a 0 to 2 scale; index 125 gives 0.5.
        Dim maxPhkep As Double = ((yPhKepmaxIndex) * 2) / 500
        Dim minPhkep As Double = ((yPhKepminIndex) * 2) / 500
        Dim mittelwertPhkep As Double = ((yPhkepmittelwertIndex) * 2) / 500

        ' Only one radio button applies. If none is checked, the chart is left as it was, apart
        ' from the CheckBox1 step at the end.
        If rbbinary1.Checked = True Then
            With ChartGrafik
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()
                For n As Integer = 0 To L2
                    ChartGrafik.Series("Series1").Points.AddXY(PhKep2(0, n), PhKep2(1, n))
                Next
                For m As Integer = 0 To 500
                    ChartGrafik.Series("Series2").Points.AddXY(xPhKep2(m), yPhKep2(m))
                Next
            End With
        ElseIf rbbinary2.Checked = True Then
            With ChartGrafik
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()

                ' Rotates the 501 samples left by the midpoint index with wraparound. With index
                ' 100, sample 100 moves to slot 0 and sample 0 to slot 401. Series2 keeps the
                ' original x values.
                For n As Integer = 0 To 500
                    If n < yPhkepmittelwertIndex Then
                        yKep2(501 - yPhkepmittelwertIndex + n) = yPhKep2(n)
                    Else
                        yKep2(n - yPhkepmittelwertIndex) = yPhKep2(n)
                    End If
                Next
                For m As Integer = 0 To 500
                    ChartGrafik.Series("Series2").Points.AddXY(xPhKep2(m), yKep2(m))
                Next
                For k As Integer = 0 To L2
                    If k <= PhkepmittelwertIndex Then
                        yKep(L2 - PhkepmittelwertIndex + k) = PhKep2(1, k)
                    Else
                        yKep(k - PhkepmittelwertIndex) = PhKep2(1, k)
                    End If
                Next
                ' Shifts x so the midpoint position becomes 0, and wraps values below it by adding
                ' 2. With offset 0.5, x = 0.7 becomes 0.2 and x = 0.3 becomes 1.8. Series1 y
                ' values keep their original order.
                For n As Integer = 0 To L2
                    If PhKep2(0, n) < mittelwertPhkep Then
                        xKep2(n) = PhKep2(0, n) + 2 - mittelwertPhkep
                    Else
                        xKep2(n) = PhKep2(0, n) - mittelwertPhkep
                    End If
                Next
                For m As Integer = 0 To L2
                    ChartGrafik.Series("Series1").Points.AddXY(xKep2(m), PhKep2(1, m))
                Next
            End With
        ElseIf rbbinary3.Checked = True Then
            With ChartGrafik
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()

                ' Same rotation as above, anchored on the minimum sample.
                For n As Integer = 0 To 500
                    If n < yPhkepminIndex Then
                        yKep2(501 - yPhkepminIndex + n) = yPhKep2(n)
                    Else
                        yKep2(n - yPhkepminIndex) = yPhKep2(n)
                    End If
                Next
                For m As Integer = 0 To 500
                    ChartGrafik.Series("Series2").Points.AddXY(xPhKep2(m), yKep2(m))
                Next
                For k As Integer = 0 To L2
                    If k < PhkepminIndex Then
                        yKep(L2 - PhkepminIndex + k) = PhKep2(1, k)
                    Else
                        yKep(k - PhkepminIndex) = PhKep2(1, k)
                    End If
                Next
                ' Same wrap on the 0 to 2 scale, with the minimum position moved to x = 0.
                For n As Integer = 0 To L2
                    If PhKep2(0, n) < minPhkep Then
                        xKep2(n) = PhKep2(0, n) + 2 - minPhkep
                    Else
                        xKep2(n) = PhKep2(0, n) - minPhkep
                    End If
                Next
                For m As Integer = 0 To L2
                    ChartGrafik.Series("Series1").Points.AddXY(xKep2(m), PhKep2(1, m))
                Next
            End With
        ElseIf rbbinary4.Checked = True Then
            With ChartGrafik
                .Series("Series1").Points.Clear()
                .Series("Series2").Points.Clear()

                ' Same rotation as above, anchored on the maximum sample.
                For n As Integer = 0 To 500
                    If n < yPhkepmaxIndex Then
                        yKep2(501 - yPhkepmaxIndex + n) = yPhKep2(n)
                    Else
                        yKep2(n - yPhkepmaxIndex) = yPhKep2(n)
                    End If
                Next
                For m As Integer = 0 To 500
                    ChartGrafik.Series("Series2").Points.AddXY(xPhKep2(m), yKep2(m))
                Next
                For k As Integer = 0 To L2
                    If k <= PhkepmaxIndex Then
                        yKep(L2 - PhkepmaxIndex + k) = PhKep2(1, k)
                    Else
                        yKep(k - PhkepmaxIndex) = PhKep2(1, k)
                    End If
                Next
                ' Same wrap, with the maximum position moved to x = 0.
                For n As Integer = 0 To L2
                    If PhKep2(0, n) < maxPhkep Then
                        xKep2(n) = PhKep2(0, n) + 2 - maxPhkep
                    Else
                        xKep2(n) = PhKep2(0, n) - maxPhkep
                    End If
                Next
                For m As Integer = 0 To L2
                    ChartGrafik.Series("Series1").Points.AddXY(xKep2(m), PhKep2(1, m))
                Next
            End With
        End If
        ' Series2 is filled in every branch and then discarded here unless CheckBox1 is ticked, so
        ' only Series1 remains visible.
        If CheckBox1.Checked = False Then
            ChartGrafik.Series("Series2").Points.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Leaves Series1 untouched. It either hides Series2 or replaces it with indices 0 to 1000 of
    ''' FormSpecTSA.xKep/yKep, which must therefore hold at least 1001 values.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If CheckBox2.Checked = False Then
            ChartGrafik.Series("Series2").Points.Clear()
        End If
        ' Series2 is cleared first, so each click with the box checked shows the 1001 points once.
        If CheckBox2.Checked = True Then
            ChartGrafik.Series("Series2").Points.Clear()
            For n As Integer = 0 To 1000
                ChartGrafik.Series("Series2").Points.AddXY(FormSpecTSA.xKep(n), FormSpecTSA.yKep(n))
            Next
        End If
    End Sub
End Class
