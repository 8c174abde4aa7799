Imports System.Math
Imports System.Threading
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting.Chart


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSpecTSA
    Inherits System.Windows.Forms.Form

    '//////////////////////////////////////////////
    'Deklarationen

    'Klassen

    'Objekte von allen Klassen

    'Threads für die alle Prozeduren und Funktionen 
    Private Aufgabe As Thread 'Thread für die Spektralanalyse
    ''' <summary>
    ''' A Thread object can be started only once, so every new run needs a fresh Thread assigned to
    ''' its field before Start. Code running on these threads must not touch form controls directly.
    ''' Windows Forms controls may only be changed on the thread that created them, so updates go
    ''' through Invoke or BeginInvoke.
    ''' </summary>
    Private AufgabeSinus As Thread 'Thread für das Sinusfitten
    Private AufgabeBinary As Thread

    'Arrays zur Datenhaltung
    '--------------------------------------------
    'Für die Zeitreihe
    Private RV() As Double
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until ReDim or an assignment gives them storage.
    ''' Reading Length or UBound before that throws a NullReferenceException.
    ''' </summary>
    Private RVT() As Double
    Private RVSin() As Double
    Private ResSin() As Double
    Private RVKep() As Double
    Private ResKep() As Double
    Private RVRedSin() As Double
    Private RVRedKep() As Double
    Private yRMS() As Double
    Private y() As Double
    ''' <summary>
    ''' Doubles start at 0, so a period or range read before it is set yields zero-length spans.
    ''' </summary>
    Private ObservationPeriod As Double
    Private Tmin As Double
    Private Tmax As Double

    'Für die Phase

    'Für Daten
    Private JDOriginal() As Double
    Private RVOriginal() As Double

    'Für das Plotten
    Public JD() As Double
    Public PhSin(,) As Double
    Public PhKep(,) As Double

    'Variablen
    '--------------------------------------------
    Public nD As Integer 'Anzahl der Daten in dem Datensatz
    Public nPer As Integer 'Anzahl der Zeitreihen
    Public L As Integer
    Private textYAxis As String 'Beschriftungstext für die Y-Achse der Zeitreihe
    ''' <summary>
    ''' CDbl and Double.Parse follow the separator of the current culture. Text that uses the other
    ''' separator is either misread or rejected, so the separator has to be known before converting.
    ''' </summary>
    Private Dezimalzeichen As String 'Dezimalzeichen Punkt oder Komma
    ''' <summary>
    ''' Starts as False until set.
    ''' </summary>
    Private ismonoton As Boolean


#Region "Vom Designer geschriebener Code"

    ''' <summary>
    ''' Erforderliche Designervariable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

End Class
