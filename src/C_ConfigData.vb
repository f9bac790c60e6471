''' <summary>
''' Ein solcher Datensatz enthält alle das einzelne Byte beschreibenden Elemente.
''' </summary>
Friend Class C_ConfigData
    Inherits C_DataSymbol

    Public Bin As New C_DataSymbol   '----- Binäre Darstellung (mit "%").
    Public Dec As New C_DataSymbol   '----- Dezimale Darstellung.
    Public Hex As New C_DataSymbol   '----- Hexadezimale Darstellung.

    Public Comment As String     '----- Kommentar.
    Public DataByte As String    '----- Die Zahl, die dann später die Hardware ansteuert.

    Public ArrayData As Boolean  '----- Soll es zur Groupierung der Daten mehrerer Bytes in Form eines Arry kommen?
    Public WithoutP As Boolean    '----- Ohne "&H" vor der Hex-Zahl?

    ''' <summary>
    ''' The parameters are untyped, so each one is converted here. CBool throws if a flag cannot be
    ''' read as a Boolean.
    ''' </summary>
    Public Function Set_Data(ByVal Bin_Front, ByVal Bin_Back, ByVal Dec_Front, ByVal Dec_Back, ByVal Hex_Front, ByVal Hex_Back, ByVal Comment_This, ByVal DataByte_This, ByVal ArrayData_This, ByVal WithoutP_This)
        '----- Der Reihe nach alle Daten zuweisen.
        Bin.Front = CStr(Bin_Front)
        Bin.Back = CStr(Bin_Back)
        Dec.Front = CStr(Dec_Front)
        Dec.Back = CStr(Dec_Back)
        Hex.Front = CStr(Hex_Front)
        Hex.Back = CStr(Hex_Back)
        Comment = CStr(Comment_This)
        DataByte = CStr(DataByte_This)
        ArrayData = CBool(ArrayData_This)
        WithoutP = CBool(WithoutP_This)
    End Function  'Set_Data

    ''' <summary>
    ''' In Datei mit file.WriteLine() sichern.
    ''' </summary>
    ''' <param name="file">Zum Sichern offene Datei.</param>
    Public Shadows Function Save_Data(ByVal [file] As System.IO.StreamWriter) As Boolean
        '----- Zu sichernde Daten in die Datei schreiben.
        Bin.Save_Data(file)   '----  Erklärung siehe C_DataSymbol.vb
        ' The record is nine lines in a fixed order: Bin, Dec and Hex with two lines each, then
        ' DataByte, Comment and the two flags. Load_Data reads them in this order.
        Dec.Save_Data(file)
        Hex.Save_Data(file)
        [file].WriteLine(DataByte)
        [file].WriteLine(Comment)
        ' A Boolean is written as the text "True" or "False", which CBool parses back when
        ' loading.
        [file].WriteLine(ArrayData)
        [file].WriteLine(WithoutP)
        Return False
    End Function  'Save_Data

    ''' <summary>
    ''' Aus Datei mit file.ReadLine() laden.
    ''' </summary>
    ''' <param name="file">Zum Laden offene Datei.</param>
    Public Shadows Function Load_Data(ByVal [file] As System.IO.StreamReader) As Boolean
        '----- Daten von der Datei lesen und zurückgeben.
        Bin.Load_Data(file)   '----  Erklärung siehe C_DataSymbol.vb
        ' These methods shadow rather than override, so a variable typed C_DataSymbol calls the
        ' base version.
        Dec.Load_Data(file)
        Hex.Load_Data(file)
        DataByte = [file].ReadLine
        Comment = [file].ReadLine
        ArrayData = CBool([file].ReadLine)
        WithoutP = CBool([file].ReadLine)
        Return False
    End Function  'Load_Data
End Class  'C_ConfigData
