''' <summary>
''' Drives the program as a user does: the main window is the program's own default instance,
''' buttons are clicked, file dialogs get a file name typed in and message boxes are answered OK.
''' </summary>
Friend Module Helfer
    Public ReadOnly Meldungen As New List(Of String)
    Private ReadOnly Dateinamen As New Queue(Of String)
    Private Antworter As Timer

    Public Function Haupt() As FormSpecTSA
        Dim f As FormSpecTSA = Global.SpecTSA_2._0.My.MyProject.Forms.FormSpecTSA
        If Antworter Is Nothing Then
            Antworter = New Timer With {.Interval = 50}
            AddHandler Antworter.Tick, AddressOf Antworten
            Antworter.Start()
        End If
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Function Formulare() As Global.SpecTSA_2._0.My.MyProject.MyForms
        Return Global.SpecTSA_2._0.My.MyProject.Forms
    End Function

    ''' <summary>Clicks the button; each file dialog it opens gets the next of the file names.</summary>
    Public Sub Klick(knopf As Button, ParamArray dateien() As String)
        Ausfuehren(AddressOf knopf.PerformClick, dateien)
    End Sub

    ''' <summary>Runs the action with the file names queued for its file dialogs.</summary>
    Public Sub Ausfuehren(aktion As Action, ParamArray dateien() As String)
        Meldungen.Clear()
        For Each d As String In dateien
            Dateinamen.Enqueue(d)
        Next
        aktion()
        Application.DoEvents()
    End Sub

    ''' <summary>Opens a data file with "Open Datafile" on the Time-Serie page.</summary>
    Public Function Oeffnen(datei As String) As FormSpecTSA
        Dim f As FormSpecTSA = Haupt()
        f.TimeserieToolStripMenuItem.PerformClick()
        Klick(f.cmdOpenFile, datei)
        Return f
    End Function

    Public Function Beispiel() As String
        Dim ordner As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(ordner, "examples", "example.dat"))
            ordner = Path.GetDirectoryName(ordner.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(ordner, "examples", "example.dat")
    End Function

    Public ReadOnly Ordner As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "spectsa-" & Guid.NewGuid().ToString("N"))).FullName

    Public Function NeueDatei(Optional inhalt As String = Nothing) As String
        Dim name As String = Path.Combine(Ordner, Guid.NewGuid().ToString("N") & ".dat")
        If inhalt IsNot Nothing Then File.WriteAllText(name, inhalt)
        Return name
    End Function

    ''' <summary>Pumps the message loop until the condition holds, as the open program does.</summary>
    Public Sub Warten(bedingung As Func(Of Boolean), Optional sekunden As Integer = 120)
        Dim ende As Date = Date.Now.AddSeconds(sekunden)
        Do Until bedingung()
            If Date.Now > ende Then Throw New TimeoutException()
            Application.DoEvents()
        Loop
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps the message loop for the given time.</summary>
    Public Sub Pause(sekunden As Double)
        Dim ende As Date = Date.Now.AddSeconds(sekunden)
        Warten(Function() Date.Now > ende)
    End Sub

    Public Function Punkte(chart As DataVisualization.Charting.Chart, serie As String) As DataVisualization.Charting.DataPointCollection
        Return chart.Series(serie).Points
    End Function

    Public Function Zahl(box As TextBox) As Double
        Return Double.Parse(box.Text, Globalization.CultureInfo.CurrentCulture)
    End Function

    Private Sub Antworten(sender As Object, e As EventArgs)
        For Each fenster As Form In Application.OpenForms.Cast(Of Form).ToList()
            Select Case fenster.GetType().Name
                Case "DialogForm"
                    If Dateinamen.Count = 0 Then
                        fenster.DialogResult = DialogResult.Cancel
                    Else
                        Dim alle As Control() = Alles(fenster).ToArray()
                        alle.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Dateinamen.Dequeue()
                        alle.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                    End If
                Case "MessageBoxForm", "ThreadExceptionDialog"
                    Dim feld = fenster.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Meldungen.Add(If(feld Is Nothing, fenster.Text, CStr(feld.GetValue(fenster))))
                    fenster.DialogResult = DialogResult.OK
            End Select
        Next
    End Sub

    Private Iterator Function Alles(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each u As Control In Alles(k)
                Yield u
            Next
        Next
    End Function
End Module

''' <summary>
''' All tests that open windows share one collection, so they run one after another on one thread;
''' at the end the windows are disposed there, before the runner unloads, and the files removed.
''' </summary>
<CollectionDefinition("Fenster")>
Public Class Fenster
    Implements ICollectionFixture(Of Fenster), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Directory.Delete(Ordner, True)
    End Sub
End Class
