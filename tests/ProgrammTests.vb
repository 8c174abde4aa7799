''' <summary>One test a job of the program, run as a user runs it: the buttons clicked.</summary>
Public Class ProgrammTests

    <Fact>
    Public Sub Start_MenueSchaltetBeideSeitenUndInfoZeigtVersion()
        Dim f As FormSpecTSA = Haupt()
        Assert.Equal({"Time-Serie", "Period", "Sinusfit", "Binary", "Info"}, f.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(m) m.Text).ToArray())
        Dim menues As ToolStripMenuItem() = {f.TimeserieToolStripMenuItem, f.PeriodToolStripMenuItem, f.SinusfitToolStripMenuItem, f.BinaryToolStripMenuItem}
        For i As Integer = 3 To 0 Step -1
            menues(i).PerformClick()
            Assert.Equal(i, f.TabControl1.SelectedIndex)
            Assert.Equal(i, f.TabControl2.SelectedIndex)
        Next
        Meldungen.Clear()
        f.InfoToolStripMenuItem.PerformClick()
        Assert.Contains("Version 2.0", Meldungen.Single())
    End Sub

    <Fact>
    Public Sub Oeffnen_FuelltZeitraumAnzahlDiagrammUndStartwerte()
        Dim f As FormSpecTSA = Oeffnen(Beispiel())
        Assert.Empty(Meldungen)
        Assert.Equal("2456002.24974", f.txtObservationFrom.Text)
        Assert.Equal("2456058.57531", f.txtObservationTo.Text)
        Assert.Equal("56.32557", f.txtObervationPeriod.Text)
        Assert.Equal("48", f.txtNumberData.Text)
        Assert.Equal(48, Punkte(f.ChartTimeSerie, "Series1").Count)
        Assert.Equal("28", f.txtPDMTmax.Text)
        Assert.Equal("1", f.txtSinusPeriod.Text)
        Assert.Equal(f.txtObservationFrom.Text, f.txtSinusT0.Text)
        Assert.Equal(f.txtSinusAmplitude.Text, f.txtKeplerAmplitude.Text)
        Assert.Equal(f.txtSinusGamma.Text, f.txtKeplerGamma.Text)
    End Sub
End Class
