''' <summary>
''' Turns a number from 0 to 35 into an eight-bit segment pattern and formats that pattern as text,
''' either as an array element or as a list line that ends in a label. Make_Sign_Number_Array and
''' Make_Sign_Number_List first call Make_Sign_Data. It writes the pattern into the shared Bit array
''' through the caller's ConfigBits mapping and returns the label, which is then handed to the
''' formatting methods. Make_Sign_Bits reads Bit(7) down to Bit(0) as a binary string, optionally
''' inverts it, and prints it in binary, decimal or hex between the prefix and suffix taken from
''' C_ConfigData. Bit lives on the instance, so each formatting call shows whatever the last writer
''' left there, and Bit entries that ConfigBits does not name keep their earlier values.
''' </summary>
Class C_MakeData
    ''' <summary>
    ''' Holds the current pattern of this instance. Make_Sign_Data writes it and Make_Sign_Bits
    ''' reads it, so on one object the writes must come first. The array has nine entries (0 to 8),
    ''' but only 0 to 7 reach the output, with Bit(7) as the leftmost digit.
    ''' </summary>
    Public Bit(8) As Boolean


    ''' <summary>
    ''' Selector values for the BinDecHex parameter: 0 prints the bit string, 1 its decimal value
    ''' and 2 its hexadecimal value.
    ''' </summary>
    Const Bin As Integer = 0
    Const Dec As Integer = 1
    Const Hex As Integer = 2

    ''' <summary>
    ''' Wraps the formatted value as an array element: a space, the output of Make_Sign_Bits (which
    ''' already starts with its own space) and a trailing comma. It formats whatever Bit holds at
    ''' the time of the call, so it also works after a caller has set Bit directly.
    ''' </summary>
    Public Function Make_Sign_for_Array(ByVal InfoText As String, ByVal BinDecHex As Integer, ByVal Config As C_ConfigData, ByVal Invert As Boolean) As String
        Return " " & Make_Sign_Bits(InfoText, BinDecHex, Config, Invert) & ","
    End Function

    ''' <summary>
    ''' Builds a list line from Config.DataByte, a space and a tab, the formatted value, another
    ''' tab, then Config.Comment, a space and InfoText, so the label from Make_Sign_Data ends up
    ''' after Config.Comment.
    ''' </summary>
    Public Function Make_Sign_for_List(ByVal InfoText As String, ByVal BinDecHex As Integer, ByVal Config As C_ConfigData, ByVal Invert As Boolean) As String
        Return Config.DataByte & " " & vbTab & Make_Sign_Bits(InfoText, BinDecHex, Config, Invert) & vbTab _
               & Config.Comment & " " & InfoText
    End Function

    ''' <summary>
    ''' Reads Bit(7) down to Bit(0) into eight "0"/"1" characters, passes them through InvertYN and
    ''' formats them as BinDecHex selects, using the Front and Back of the matching Config entry.
    ''' Example with ConfigBits mapping 0 to 7 onto bits 0 to 7 and Zahl 1: the string is
    ''' "00000110", giving 6 in decimal and "6" in hex; with Invert it becomes "11111001", 249 and
    ''' "F9".
    ''' </summary>
    Public Function Make_Sign_Bits(ByVal InfoText As String, ByVal BinDecHex As Integer, ByVal Config As C_ConfigData, ByVal Invert As Boolean) As String

        Dim Bin_String As String
        Dim Output As String

        ' CShort(True) is -1 in Visual Basic, so its text is "-1"; trimming the minus leaves "1",
        ' while False gives "0". The string is built most significant bit first, the order
        ' BinToDec expects.
        Bin_String = CShort(Bit(7)).ToString.TrimStart("-") _
                     & CShort(Bit(6)).ToString.TrimStart("-") _
                     & CShort(Bit(5)).ToString.TrimStart("-") _
                     & CShort(Bit(4)).ToString.TrimStart("-") _
                     & CShort(Bit(3)).ToString.TrimStart("-") _
                     & CShort(Bit(2)).ToString.TrimStart("-") _
                     & CShort(Bit(1)).ToString.TrimStart("-") _
                     & CShort(Bit(0)).ToString.TrimStart("-")

        If BinDecHex = Bin Then
            Output = " " & Config.Bin.Front & InvertYN(Bin_String, Invert) & Config.Bin.Back
        ElseIf BinDecHex = Dec Then
            ' Inversion is applied to the bit string before conversion, so the decimal and hex
            ' forms show the inverted value.
            Output = " " & Config.Dec.Front & BinToDec(InvertYN(Bin_String, Invert)) & Config.Dec.Back
        ElseIf BinDecHex = Hex Then
            ' Conversion.Hex is written out because the class constant Hex hides the Hex function
            ' inside this class. It prints uppercase digits without leading zeros, so 6 becomes
            ' "6", not "06".
            Output = " " & Config.Hex.Front & Conversion.Hex(BinToDec(InvertYN(Bin_String, Invert))) & Config.Hex.Back
        End If
        Return Output
    End Function

    ''' <summary>
    ''' The argument Make_Sign_Data(...) is evaluated before Make_Sign_for_List runs, so Bit already
    ''' holds the new pattern when it is read, and the returned label becomes the line's InfoText.
    ''' </summary>
    Public Function Make_Sign_Number_List(ByVal Zahl As Byte, ByVal ConfigBits() As Integer, ByVal BinDecHex As Integer, ByVal Config As C_ConfigData, ByVal Invert As Boolean, ByVal P_OnOff As Boolean) As String
        Return Make_Sign_for_List(Make_Sign_Data(Zahl, ConfigBits, P_OnOff), BinDecHex, Config, Invert)
    End Function

    ''' <summary>
    ''' Runs the same sequence for an array element. The label's point still sets its bit, but only
    ''' the bits appear in the text.
    ''' </summary>
    Public Function Make_Sign_Number_Array(ByVal Zahl As Byte, ByVal ConfigBits() As Integer, ByVal BinDecHex As Integer, ByVal Config As C_ConfigData, ByVal Invert As Boolean, ByVal P_OnOff As Boolean) As String
        Return Make_Sign_for_Array(Make_Sign_Data(Zahl, ConfigBits, P_OnOff), BinDecHex, Config, Invert)
    End Function

    ''' <summary>
    ''' Writes the pattern for Zahl into Bit and returns its label. ConfigBits(0) to ConfigBits(6)
    ''' choose which Bit entry each of the seven pattern positions goes to, and ConfigBits(7)
    ''' chooses the entry for the point. ConfigBits therefore needs at least eight entries, each
    ''' from 0 to 8, or the array access throws; when two entries share a value, the later
    ''' assignment wins. A Zahl above 35 matches no case: the pattern bits stay as they were, and
    ''' the result is Nothing, or "." with the point on.
    ''' </summary>
    Private Function Make_Sign_Data(ByVal Zahl As Byte, ByVal ConfigBits() As Integer, ByVal P_OnOff As Boolean) As String

        Dim Sign As String

        ' Each case assigns all seven pattern positions, so nothing of the previous pattern
        ' survives in them. Some labels reuse an earlier pattern (9 and "g", 1 and "I", 0 and "O",
        ' 5 and "S"), so only the returned label tells those apart.
        Select Case Zahl
            ' Example with the identity mapping and the point off: Zahl 0 sets positions 0 to 5
            ' and clears 6, which Make_Sign_Bits reads as "00111111", that is 63, or "3F" in hex.
            Case 0
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = False
                Sign = "0"
            Case 1
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = False
                Sign = "1"
            Case 2
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = True
                Sign = "2"
            Case 3
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = True
                Sign = "3"
            Case 4
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "4"
            Case 5
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "5"
            Case 6
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "6"
            Case 7
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = False
                Sign = "7"
            ' 8 sets every pattern position, so with the identity mapping and the point on the
            ' value is "11111111", that is 255, or "FF".
            Case 8
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "8"
            Case 9
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "9"
            ' Zahl 0 to 15 give the labels 0 to 9 and A to F, one per hex digit; 16 to 35 give
            ' further letters, some of them lowercase.
            Case 10
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "A"
            Case 11 '"b"
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "B"
            Case 12 '"C"
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = True
                Sign = "C"
            Case 13
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = True
                Sign = "D"
            Case 14
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "E"
            Case 15
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "F"
            Case 16
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "g"
            Case 17
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = False
                Sign = "G"
            Case 18
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "h"
            Case 19
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "H"
            Case 20
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = False
                Sign = "i"
            Case 21
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = False
                Sign = "I"
            Case 22
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = False
                Sign = "J"
            Case 23
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = False
                Sign = "L"
            Case 24
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = True
                Sign = "n"
            Case 25
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = False
                Sign = "N"
            Case 26
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = True
                Sign = "o"
            Case 27
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = False
                Sign = "O"
            Case 28
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "P"
            Case 29
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "q"
            Case 30
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = False : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = True
                Sign = "r"
            Case 31 'Buchstabe S
                Bit(ConfigBits(0)) = True : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "S"
            Case 32 'Buchstabe t
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = False
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "t"
            Case 33 'Buchstabe u
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = False : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = False : Bit(ConfigBits(6)) = False
                Sign = "u"
            Case 34 'Buchstabe U
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = True : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = False
                Sign = "U"
            Case 35 'Buchstabe Y
                Bit(ConfigBits(0)) = False : Bit(ConfigBits(1)) = True : Bit(ConfigBits(2)) = True
                Bit(ConfigBits(3)) = True : Bit(ConfigBits(4)) = False : Bit(ConfigBits(5)) = True : Bit(ConfigBits(6)) = True
                Sign = "Y"
        End Select

        ' The point follows P_OnOff on every call, so a point lit by an earlier call does not stay
        ' set. A lit point adds a trailing dot to the label, for example "8.".
        Bit(ConfigBits(7)) = P_OnOff
        If P_OnOff Then
            Sign = Sign & "."
        End If

        Return Sign
    End Function

    ''' <summary>
    ''' Walks the string from its last character to its first, doubling Potenz at each step and
    ''' adding it for every "1"; any other character counts as 0, and an empty string gives 0.
    ''' Example "00000110": the "1" characters at positions 1 and 2 from the right add 2 and 4, for
    ''' 6.
    ''' </summary>
    Private Function BinToDec(ByVal Binär As String) As Long
        Dim Dimension As Long
        Dim ZWErgebnis As Long
        Dim Potenz As Long

        Potenz = 1
        For Dimension = 0 To Len(Binär) - 1
            If Mid(Binär, Len(Binär) - Dimension, 1) = "1" Then
                ZWErgebnis += Potenz
            End If
            Potenz *= 2
        Next Dimension
        Return ZWErgebnis
    End Function

    ''' <summary>
    ''' Walks the text from the right, weighting position lng_Index by 16 to that power. Digits add
    ''' their value, and A to F in either case add 10 to 15; any other character adds nothing but
    ''' still takes up a position. Example "1F": F gives 15 and 1 gives 1 × 16, for 31.
    ''' </summary>
    Private Function HexToDec(ByVal Hexa As String) As Long
        Dim lng_Index As Long
        Dim Index_Hex2Dec As String
        Dim lng_Hex2Dec As Long

        For lng_Index = 0 To Len(Hexa) - 1
            ' Only this comparison sees the uppercased character. The digit branch reads the
            ' character from Hexa as given and relies on Visual Basic converting that
            ' one-character string to a number.
            Index_Hex2Dec = Mid(Hexa.ToUpper, Len(Hexa) - lng_Index, 1)
            ' CStr(0) and CStr(9) are "0" and "9", so this is a text comparison on a single
            ' character that, under the default binary comparison, holds for the digits 0 to 9.
            If Index_Hex2Dec >= CStr(0) AndAlso Index_Hex2Dec <= CStr(9) Then
                lng_Hex2Dec += Mid(Hexa, Len(Hexa) - lng_Index, 1) * 16 ^ lng_Index
            ElseIf Index_Hex2Dec = "A" Then
                lng_Hex2Dec += 10 * 16 ^ lng_Index
            ElseIf Index_Hex2Dec = "B" Then
                lng_Hex2Dec += 11 * 16 ^ lng_Index
            ElseIf Index_Hex2Dec = "C" Then
                lng_Hex2Dec += 12 * 16 ^ lng_Index
            ElseIf Index_Hex2Dec = "D" Then
                lng_Hex2Dec += 13 * 16 ^ lng_Index
            ElseIf Index_Hex2Dec = "E" Then
                lng_Hex2Dec += 14 * 16 ^ lng_Index
            ElseIf Index_Hex2Dec = "F" Then
                lng_Hex2Dec += 15 * 16 ^ lng_Index
            End If
        Next lng_Index
        Return lng_Hex2Dec
    End Function

    ''' <summary>
    ''' With YesNo True, the result is built from the right by prepending each flipped character:
    ''' "0" becomes "1" and any other character becomes "0", so length and order are kept, and
    ''' "00000110" turns into "11111001". With YesNo False the input comes back unchanged.
    ''' </summary>
    Private Function InvertYN(ByVal Binär As String, ByVal YesNo As Boolean) As String

        Dim Dimension As Long
        Dim ErgString As String

        If YesNo = True Then
            For Dimension = 0 To Len(Binär) - 1
                If Mid(Binär, Len(Binär) - Dimension, 1) = "0" Then
                    ErgString = "1" & ErgString
                Else
                    ErgString = "0" & ErgString
                End If
            Next Dimension
        Else
            ErgString = Binär
        End If
        Return ErgString
    End Function

End Class
