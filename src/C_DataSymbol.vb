''' <summary>
''' Für jede Datendarstellung gibt es einen solchen Datensatz mit Inhalt dieser Form.
''' </summary>
Friend Class C_DataSymbol
    Protected Friend Front As String  '----- Alles was vorne steht.  z.B.: "10100111" "+12" "&H0F"
    Protected Friend Back As String   '----- Die Zahlenbasis.  z.B.: "" "" "H"

    Public Sub New()
        '----- Leer anlegen.
    End Sub

    ''' <summary>
    ''' In Datei mit file.WriteLine() sichern.
    ''' </summary>
    ''' <param name="file">Zum Sichern offene Datei.</param>
    Public Function Save_Data(ByVal [file] As System.IO.StreamWriter) As Boolean
        '----- Zu sichernde Daten in die Datei schreiben.
        [file].WriteLine(Front)
        ' Load_Data reads these two lines back in the same order, so Front and Back must keep this
        ' order in both methods.
        [file].WriteLine(Back)
        Return False
    End Function  'Save_Data

    ''' <summary>
    ''' Aus Datei mit file.ReadLine() laden.
    ''' </summary>
    ''' <param name="file">Zum Laden offene Datei.</param>
    Public Function Load_Data(ByVal [file] As System.IO.StreamReader) As Boolean
        '----- Daten von der Datei lesen und zurückgeben.
        Front = [file].ReadLine
        ' At the end of the stream ReadLine returns Nothing, so a short file leaves the field
        ' Nothing rather than failing here.
        Back = [file].ReadLine
        Return False
    End Function  'Load_Data
End Class  'C_DataSymbol
