Imports System.IO

''' <summary>
''' Provides Windows Forms file dialogs for reading and writing columns of numbers as plain text,
''' and for exporting a chart as an image. Most methods ask for a path through a dialog and show
''' "Abbruch" when the user cancels. Text2Öffnen instead takes its path from the caller. Savers
''' write one line per array index, with columns separated by a single blank. Readers load the whole
''' file at once, split it into lines on LF, trim each line, resize the caller's ByRef arrays to the
''' line count and parse whitespace-separated tokens. Exceptions are caught and shown in a message
''' box instead of reaching the caller.
''' </summary>
Public Class DatenClass
    '**************************************************************************************************************
    '                       Deklaration variabler Stream und File 
    '**************************************************************************************************************
    Private _Cursor As Cursor
    Private Property Cursor() As Cursor
        Get
            Return _Cursor
        End Get
        Set(ByVal value As Cursor)
            _Cursor = value
        End Set
    End Property

    '**************************************************************************************************************
    '                             Öffnen einer Datei
    '**************************************************************************************************************

    Public Sub DateiÖffnen(ByRef dateiöffnen As String)
        ' On OK the caller's string receives the full path of the chosen file. On cancel it keeps
        ' whatever value it had, and only a message is shown.
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.InitialDirectory = "C:\Eigene Dateien"
        ' The filter has one entry whose pattern list matches both .txt and .dat files.
        OpenFileDialog1.Filter = "Datei (*.txt; *dat)|*.txt;*.dat"
        OpenFileDialog1.Title = "Datei zum Öffnen auswählen"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            dateiöffnen = OpenFileDialog1.FileName
        Else
            MessageBox.Show("Abbruch")
        End If
    End Sub
    ''' <summary>
    ''' On cancel Dateinamen keeps its previous array.
    ''' </summary>
    Public Sub DateienÖffnen(ByRef Dateinamen() As String)
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.InitialDirectory = "C:\Eigene Dateien"
        OpenFileDialog1.Filter = "Datei (*.txt; *dat)|*.txt;*.dat"
        OpenFileDialog1.Title = "Datei zum Öffnen auswählen"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            Dim i As Integer
            ' The array is declared with the upper bound of FileNames, so its length equals the
            ' number of selected files; three files give upper bound 2 and indices 0 to 2.
            Dim DateienName(OpenFileDialog1.FileNames.GetUpperBound(0)) As String
            For i = 0 To OpenFileDialog1.FileNames.GetUpperBound(0)
                DateienName(i) = OpenFileDialog1.FileNames(i)
                ' Dateinamen refers to the same array on each pass, so after the loop it holds
                ' every selected name.
                Dateinamen = DateienName
            Next

        Else
            MessageBox.Show("Abbruch")
        End If
    End Sub

    '**************************************************************************************************************
    '                                 Speichern einer Datei, 1 Spaltig
    '**************************************************************************************************************
    Public Sub Text1Speichern(ByVal zeile() As Double)
        ' Writes one value per line.
        Dim i As Integer
        Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog
        SaveFileDialog1.InitialDirectory = "C:\Eigene Dateien"
        SaveFileDialog1.Filter = "Datei (*.txt; *dat)|*.txt;*.dat"
        SaveFileDialog1.Title = "Datei zum Speichern auswählen"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            MessageBox.Show("Speichern unter: " & SaveFileDialog1.FileName)
        Else
            MessageBox.Show("Abbruch")
            Exit Sub
        End If

        Dim f As IO.StreamWriter
        Dim fs As IO.FileStream

        ' For an empty array GetUpperBound returns -1, so the loop below never runs and the file
        ' is created empty.
        Dim zeilenAnzahl As Integer = zeile.GetUpperBound(0)

        Try
            ' FileMode.Create replaces the contents of an existing file or creates a new one.
            fs = New System.IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)
            f = New System.IO.StreamWriter(fs)


            For i = 0 To zeilenAnzahl
                ' WriteLine(Double) formats with the writer's default format provider, the current
                ' culture, so 2.5 is written as "2,5" where the culture uses a decimal comma.
                f.WriteLine(zeile(i))
            Next
            f.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' After the normal path the writer is already closed, and closing it again has no
            ' further effect.
            If f IsNot Nothing Then f.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Writes each string as given on its own line, so a string holding line breaks spans several
    ''' lines of the file.
    ''' </summary>
    Public Sub TextSpeichern(ByVal zeile() As String)
        Dim i As Integer
        Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog
        SaveFileDialog1.InitialDirectory = "C:\Eigene Dateien"
        SaveFileDialog1.Filter = "Datei (*.txt; *dat)|*.txt;*.dat"
        SaveFileDialog1.Title = "Datei zum Speichern auswählen"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            MessageBox.Show("Speichern unter: " & SaveFileDialog1.FileName)
        Else
            MessageBox.Show("Abbruch")
            Exit Sub
        End If

        Dim f As IO.StreamWriter
        Dim fs As IO.FileStream

        Dim sr As String

        Dim zeilenAnzahl As Integer = zeile.GetUpperBound(0)

        Try
            fs = New System.IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)
            f = New System.IO.StreamWriter(fs)


            For i = 0 To zeilenAnzahl
                sr = zeile(i)
                f.WriteLine(sr)
            Next
            f.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If f IsNot Nothing Then f.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Only the first column is read. ReDim drops x's old contents. If a line fails to parse, a
    ''' message is shown and the rows from there on stay 0.
    ''' </summary>
    Public Sub Text1Öffnen(ByRef x() As Double)

        Dim i As Integer
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.InitialDirectory = "C:\Eigene Dateien"
        OpenFileDialog1.Filter = "Datei (*.txt; *dat)|*.txt;*.dat"
        OpenFileDialog1.Title = "Datei zum Öffnen auswählen"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim SaveDateiname As String
            SaveDateiname = OpenFileDialog1.FileName
        Else
            MessageBox.Show("Abbruch")
        End If

        Dim f As StreamReader
        Dim fs As FileStream

        Dim sr As String
        Dim ZeilenWerte() As String = {0}

        Try
            ' The whole file is read into one string and both streams are closed before any
            ' parsing starts.
            fs = New FileStream(OpenFileDialog1.FileName, FileMode.Open)
            f = New StreamReader(fs)
            sr = ""
            sr &= f.ReadToEnd()
            fs.Close()
            f.Close()

            ' With an empty array, TrimStart and TrimEnd remove whitespace, so a trailing newline
            ' adds no empty last line; "1\r\n2\r\n" becomes "1\r\n2", which splits into "1\r" and
            ' "2".
            ZeilenWerte = sr.TrimStart(New Char() {}).TrimEnd(New Char() {}).Split(vbLf)

            ' j is the index of the last line, one less than the line count.
            Dim j As Integer = ZeilenWerte.GetLength(0) - 1

            Dim zeile As String

            For i = 0 To j
                zeile = ZeilenWerte(i)
                ' Trim removes the CR left when CRLF files are split on LF.
                ZeilenWerte(i) = zeile.Trim
            Next


            ' ReDim x(j) gives j + 1 elements, one per line.
            ReDim x(j)

            Dim daten As String()
            For i = 0 To j
                ' An empty separator array splits on any whitespace. Repeated blanks give empty
                ' entries, but on a trimmed non-empty line the first and last entries are never
                ' empty.
                daten = ZeilenWerte(i).Split(New Char() {})

                Dim Anzahl As Integer = daten.Length - 1


                x(i) = Convert.ToDouble(daten(0))

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Reads a two-column file from a path supplied by the caller, without a dialog. zeichen
    ''' selects which decimal separator the text is normalised to before parsing.
    ''' </summary>
    Public Sub Text2Öffnen(ByVal File As String, ByRef x() As Double, ByRef y() As Double, ByVal zeichen As String)

        Dim f As StreamReader
        Dim sr As String
        Dim zeile As String

        Dim ZeilenWerte() As String = {0}
        Dim daten() As String

        Try
            ' Opens the file by path; the whole text is read and the reader closed before parsing,
            ' as in Text1Öffnen.
            f = New StreamReader(File)

            sr = ""
            sr &= f.ReadToEnd()
            f.Close()


            ' Trimming the whole text drops leading and trailing blank lines before the split, so
            ' no empty line results from them.
            ZeilenWerte = sr.TrimStart(New Char() {}).TrimEnd(New Char() {}).Split(vbLf)
            Dim j As Integer = ZeilenWerte.GetLength(0) - 1


            For i As Integer = 0 To j
                zeile = ZeilenWerte(i)
                ZeilenWerte(i) = zeile.Trim
            Next

            ' Both arrays are resized to the line count and lose their previous contents.
            ReDim x(j)
            ReDim y(j)
            Dim Anzahl As Integer
            For i As Integer = 0 To j
                zeile = ZeilenWerte(i)
                ' Semicolons become blanks before the separator swap. With zeichen "." the line
                ' "1,5;2,5" becomes "1.5 2.5", giving x = 1.5 and y = 2.5.
                zeile = zeile.Replace(";", " ")
                ' Any zeichen other than "." or "," leaves commas and points unchanged.
                If zeichen = "." Then
                    zeile = zeile.Replace(",", ".")
                ElseIf zeichen = "," Then
                    zeile = zeile.Replace(".", ",")

                End If

                ' Splitting on any whitespace lets columns be separated by blanks, tabs or the
                ' blanks that replaced semicolons.
                daten = zeile.Split(New Char() {})

                Anzahl = daten.Length - 1


                x(i) = Convert.ToDouble(daten(0))
                ' y takes the last token, not the second. A line with three columns gives the
                ' first and third values, and a line with a single value "4" sets both x and y to
                ' 4.
                y(i) = Convert.ToDouble(daten(Anzahl))


            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

    End Sub

    '**************************************************************************************************************
    '                                 Speichern einer Datei, 2 Spaltig
    '**************************************************************************************************************
    Public Sub Text2Speichern(ByVal x() As Double, ByVal y() As Double)
        ' Writes "x y" pairs, one per line.
        Dim i As Integer
        Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog
        SaveFileDialog1.InitialDirectory = "C:\Eigene Dateien"
        SaveFileDialog1.Filter = "Datei (*.txt; *dat)|*.txt;*.dat"
        SaveFileDialog1.Title = "Datei zum Speichern auswählen"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            MessageBox.Show("Speichern unter: " & SaveFileDialog1.FileName)
        Else
            MessageBox.Show("Abbruch")
            Exit Sub
        End If

        Dim f As IO.StreamWriter
        Dim fs As IO.FileStream

        Dim sr As String

        ' The row count comes from x, so y needs at least as many elements.
        Dim zeilenAnzahl As Integer = x.GetUpperBound(0)

        Try
            fs = New System.IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)
            f = New System.IO.StreamWriter(fs)


            For i = 0 To zeilenAnzahl
                ' The & operator converts each Double with the current culture. Under a comma
                ' culture, 1.5 and 2 give "1,5 2", which Text2Öffnen reads back with zeichen ",".
                sr = x(i) & " " & y(i)
                f.WriteLine(sr)
            Next
            f.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If f IsNot Nothing Then f.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The row count comes from x, so y and z need at least as many elements.
    ''' </summary>
    Public Sub Text3Speichern(ByVal x() As Double, ByVal y() As Double, ByVal z() As Double)
        Dim i As Integer
        Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog
        SaveFileDialog1.InitialDirectory = "C:\Eigene Dateien"
        SaveFileDialog1.Filter = "Datei (*.txt; *dat)|*.txt;*.dat"
        SaveFileDialog1.Title = "Datei zum Speichern auswählen"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            MessageBox.Show("Speichern unter: " & SaveFileDialog1.FileName)
        Else
            MessageBox.Show("Abbruch")
            Exit Sub
        End If

        Dim f As IO.StreamWriter
        Dim fs As IO.FileStream

        Dim sr As String

        Dim zeilenAnzahl As Integer = x.GetUpperBound(0)

        Try
            fs = New System.IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)
            f = New System.IO.StreamWriter(fs)


            For i = 0 To zeilenAnzahl
                ' Text2Öffnen reading this file would return the first and last columns, x and z.
                sr = x(i) & " " & y(i) & " " & z(i)
                f.WriteLine(sr)
            Next
            f.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If f IsNot Nothing Then f.Close()
        End Try

    End Sub

    '**************************************************************************************************************
    '                                Datei Speichern Chart - Bild
    '**************************************************************************************************************
    Public Sub SaveChart(ByVal Chartname As System.Windows.Forms.DataVisualization.Charting.Chart)

        Dim SaveFileDialog1 As SaveFileDialog = New SaveFileDialog
        ' Name is replaced by the chosen path on OK; on cancel the method exits before Name is
        ' used.
        Dim Name As String = "0"
        Try
            SaveFileDialog1.InitialDirectory = "C:\Eigene Dateien"
            ' The four filter pairs define FilterIndex values 1 to 4.
            SaveFileDialog1.Filter = "*.jpeg|*.jpeg|*.gif|*.gif|*.tiff|*.tiff|*.bmp|*.bmp"
            SaveFileDialog1.Title = "Datei zum Öffnen auswählen"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Name = SaveFileDialog1.FileName


            Else
                MessageBox.Show("Abbruch")
                Exit Sub
            End If
            ' FilterIndex is 1-based and follows the filter pairs: 1 JPEG, 2 GIF, 3 TIFF, 4 BMP.
            ' The format follows the chosen entry, not the typed extension.
            Dim l As Integer = SaveFileDialog1.FilterIndex
            ' A FilterIndex outside 1 to 4 matches no branch, so no image is written and no
            ' message appears.
            If l = 1 Then
                Chartname.SaveImage(Name, System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf l = 2 Then
                Chartname.SaveImage(Name, System.Drawing.Imaging.ImageFormat.Gif)
            ElseIf l = 3 Then
                Chartname.SaveImage(Name, System.Drawing.Imaging.ImageFormat.Tiff)
            ElseIf l = 4 Then
                Chartname.SaveImage(Name, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
        Catch ex As Exception
            ' Failures from the dialog or from SaveImage, such as an unwritable path, are reported
            ' here.
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

    End Sub

End Class
