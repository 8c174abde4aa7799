''' <summary>
''' Writes the text box's lines to a file through the form's DatenClass instance and closes the
''' form. On any exception it shows the message and leaves the form open, while Cancel simply
''' closes.
''' </summary>
Public Class FormMonotonie
    Dim nD As Integer
    Dim Datei As New DatenClass
    Private Sub cmdSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAs.Click
        Dim datenString(nD) As String
        Try
            datenString = RichBoxJD.Lines
            Datei.TextSpeichern(datenString)
            Me.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
