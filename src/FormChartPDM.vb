' Lets the user save ChartGrafik through a DatenClass instance, or title ChartArea1's X and Y axes
' from two text boxes.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class FormChartPDM
    Dim Datei As New DatenClass

#Region "Grafik"
    
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            ' Any exception from the save is caught and dropped, so the form stays open.
            Datei.SaveChart(Me.ChartGrafik)
        Catch
        End Try

    End Sub

    Private Sub cmdAxis_Click(sender As System.Object, e As System.EventArgs) Handles cmdAxis.Click
        Me.ChartGrafik.ChartAreas("ChartArea1").AxisX.Title = txtxaxis.Text
        Me.ChartGrafik.ChartAreas("ChartArea1").AxisY.Title = txtyaxis.Text

    End Sub
#End Region


End Class
