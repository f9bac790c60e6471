' Turns segment settings from the form into display-code text for a 7-segment display. One method
' builds a preview value for the segments ticked on the form. Two button handlers fill
' TB_DataOutput with either the built-in character table or eight user-defined signs. ComboBox10
' selects the output style: index 2 writes C declarations, while indexes 0 and 1 write a label
' followed by DataByte.Text entries. Each handler either calls Make_Data_Number_Array or
' Make_Data_Specific_Array to produce one array, or loops over the C_MakeData list methods to
' produce one line per character. In every path, the chosen bit position for each segment comes
' from the CBX_BitPlace combo boxes, read in the order A to G and then P.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Global definition"
#End Region

#Region "Create Data"
    ''' <summary>
    ''' Builds the preview for the segments currently ticked: each checkbox state is stored at the
    ''' bit position its combo box selects, and the formatted value goes to TextBox1. If two
    ''' segments share a position, the later assignment in this list wins.
    ''' </summary>
    Private Function Make_Data()
        TB_DataOutput.Clear()
        Dim Data As New C_MakeData
        Try
            Data.Bit(CBX_BitPlaceA.SelectedIndex) = CBK_SegmentA.Checked
            Data.Bit(CBX_BitPlaceB.SelectedIndex) = CBK_SegmentB.Checked
            Data.Bit(CBX_BitPlaceC.SelectedIndex) = CBK_SegmentC.Checked
            Data.Bit(CBX_BitPlaceD.SelectedIndex) = CBK_SegmentD.Checked
            Data.Bit(CBX_BitPlaceE.SelectedIndex) = CBK_SegmentE.Checked
            Data.Bit(CBX_BitPlaceF.SelectedIndex) = CBK_SegmentF.Checked
            Data.Bit(CBX_BitPlaceG.SelectedIndex) = CBK_SegmentG.Checked
            Data.Bit(CBX_BitPlaceP.SelectedIndex) = CBK_SegmentP.Checked


            ' Any exception raised while building the value is discarded, and the picture box
            ' repaint below still runs.
            TextBox1.Text = Data.Make_Sign_Bits("", ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked)

        Catch ex As Exception
        End Try

        Try
            ' Forces PB_Zeichen to repaint so its paint code can redraw the sign.
            PB_Zeichen.Invalidate()
        Catch
        End Try


    End Function


    ''' <summary>
    ''' Writes the fixed character table. [goTo] is the last index into Ascii, so 15 gives the 16
    ''' entries 0 to F and 35 gives all 36 entries including letters.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Data As New C_MakeData
        Dim comSign As String
        Dim [goTo] As Byte

        If CBK_Ascii.Checked = True Then
            [goTo] = 35
            comSign = "7 segment font table 0 to F and letters. "
        Else
            [goTo] = 15
            comSign = "7 segment font table 0 to F. "
        End If
        Dim BitArray() As Integer
        Dim i As Byte
        Dim Define_Name As String
        Dim Ascii(35) As String
        Ascii(0) = "0"
        Ascii(1) = "1"
        Ascii(2) = "2"
        Ascii(3) = "3"
        Ascii(4) = "4"
        Ascii(5) = "5"
        Ascii(6) = "6"
        Ascii(7) = "7"
        Ascii(8) = "8"
        Ascii(9) = "9"
        Ascii(10) = "A"
        Ascii(11) = "B"
        Ascii(12) = "C"
        Ascii(13) = "D"
        Ascii(14) = "E"
        Ascii(15) = "F"
        Ascii(16) = "g"
        Ascii(17) = "G"
        Ascii(18) = "h"
        Ascii(19) = "H"
        Ascii(20) = "i"
        Ascii(21) = "I"
        Ascii(22) = "J"
        Ascii(23) = "L"
        Ascii(24) = "n"
        Ascii(25) = "N"
        Ascii(26) = "o"
        Ascii(27) = "O"
        Ascii(28) = "P"
        Ascii(29) = "q"
        Ascii(30) = "r"
        Ascii(31) = "S"
        Ascii(32) = "t"
        Ascii(33) = "u"
        Ascii(34) = "U"
        Ascii(35) = "Y"

        ' Array mode puts every character into one data line, and list mode writes one line per
        ' character.
        If CBK_ArrayData.Checked = True Then
            If ComboBox10.SelectedIndex = 0 Then
                TB_DataOutput.Text = CommentSign.Text + comSign + "Generated with ""7 Segment X51"" powered by DraroMex." + vbCrLf + _
                                    "DISPLAY_7SEG_Number_Tab: " + vbCrLf + CommentSign.Text + "SIGN's: "
                ' Style 0 and style 1 produce the same text here, because both use DataByte.Text
                ' as the line prefix and add no closing text.
                Make_Data_Number_Array(Data, DataByte.Text, "", [goTo], Ascii)
            ElseIf ComboBox10.SelectedIndex = 1 Then
                TB_DataOutput.Text = CommentSign.Text + comSign + "Generated with ""7 Segment X51"" powered by DraroMex." + vbCrLf + _
                                    "DISPLAY_7SEG_Number_Tab: " + vbCrLf + CommentSign.Text + "SIGN's: "
                Make_Data_Number_Array(Data, DataByte.Text, "", [goTo], Ascii)
            ElseIf ComboBox10.SelectedIndex = 2 Then
                TB_DataOutput.Text = CommentSign.Text + comSign + "Generated with ""7 Segment X51"" powered by DraroMex." + vbCrLf + _
                                    CommentSign.Text + "SIGN's: "
                If CBK_P_OnOff.Checked = True Then
                    ' With the P segment option on, the C array gets a _P suffix in its name,
                    ' which keeps it apart from the table without P.
                    Make_Data_Number_Array(Data, "const unsigned char DISPLAY_7SEG_Number_P_Tab[] = {", "};", [goTo], Ascii)
                Else
                    Make_Data_Number_Array(Data, "const unsigned char DISPLAY_7SEG_Number_Tab[] = {", "};", [goTo], Ascii)
                End If
            End If
        Else
            ' Holds the bit position chosen for each segment, in the order A, B, C, D, E, F, G, P,
            ' and is passed to the number formatting calls.
            BitArray = {CBX_BitPlaceA.SelectedIndex, CBX_BitPlaceB.SelectedIndex, CBX_BitPlaceC.SelectedIndex, CBX_BitPlaceD.SelectedIndex, _
                            CBX_BitPlaceE.SelectedIndex, CBX_BitPlaceF.SelectedIndex, CBX_BitPlaceG.SelectedIndex, CBX_BitPlaceP.SelectedIndex}

            If ComboBox10.SelectedIndex = 0 Then

                TB_DataOutput.Text = CommentSign.Text + comSign + "Generated with ""7 Segment X51"" powered by DraroMex." + vbCrLf + _
                "DISPLAY_7SEG_Number_Tab: "

                For i = 0 To [goTo]
                    TB_DataOutput.Text += vbCrLf + Data.Make_Sign_Number_List(i, BitArray, ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked, CBK_P_OnOff.Checked)
                Next
            ElseIf ComboBox10.SelectedIndex = 1 Then

                TB_DataOutput.Text = CommentSign.Text + comSign + "Generated with ""7 Segment X51"" powered by DraroMex." + vbCrLf + _
                "DISPLAY_7SEG_Number_Tab: "

                For i = 0 To [goTo]
                    TB_DataOutput.Text += vbCrLf + Data.Make_Sign_Number_List(i, BitArray, ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked, CBK_P_OnOff.Checked)
                Next
                ' Removes any trailing commas that the last list entry leaves on the text.
                TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",")
            ElseIf ComboBox10.SelectedIndex = 2 Then
                TB_DataOutput.Text = CommentSign.Text + comSign + "Generated with ""7 Segment X51"" powered by DraroMex." + vbCrLf + _
                CommentSign.Text + "DISPLAY_7SEG_Number_Tab: "
                For i = 0 To [goTo]
                    If CBK_P_OnOff.Checked = True Then
                        ' Builds the macro name from the table character, for example index 10
                        ' gives "A", so the line starts "#define SIGN_NUMBER_A_P" when P is on.
                        Define_Name = Ascii(i) + "_P"
                    Else
                        Define_Name = Ascii(i)
                    End If
                    TB_DataOutput.Text += vbCrLf + "#define SIGN_NUMBER_" + Define_Name + Data.Make_Sign_Number_List(i, BitArray, ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked, CBK_P_OnOff.Checked)
                Next

                TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",")
            End If
        End If
    End Sub
#End Region

#Region "Button: Make Data"
    ''' <summary>
    ''' Writes the eight user-defined signs, entries 1 to 8 of Specific_Data. Before each entry is
    ''' formatted, Set_Data_Bits loads its segments into the same C_MakeData instance.
    ''' </summary>
    Private Sub BTN_Make_Speci_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Make_Speci_Data.Click
        Dim data As New C_MakeData
        Dim I As Byte
        Dim Define_Name As String
        TB_DataOutput.Text = CommentSign.Text + "7 segment specific font table. Generated with ""7 Segment X51"" powered by DraroMex."
        ' The warning line is always written, because names come from user input and may be
        ' missing or repeated.
        TB_DataOutput.Text += vbCrLf + CommentSign.Text + "Please check for duplicate names and names with ""!NONAME!"" Indicated. This leads to an error when compiling!" + vbCrLf
        If CBK_ArrayData.Checked = True Then
            If ComboBox10.SelectedIndex = 0 Then
                TB_DataOutput.Text += vbCrLf + "DISPLAY_7SEG_Specific_Tab: " + vbCrLf + CommentSign.Text + "SIGN's: "
                Make_Data_Specific_Array(data, DataByte.Text, "")
            ElseIf ComboBox10.SelectedIndex = 1 Then
                TB_DataOutput.Text += vbCrLf + "DISPLAY_7SEG_Specific_Tab: " + vbCrLf + CommentSign.Text + "SIGN's: "
                Make_Data_Specific_Array(data, DataByte.Text, "")
            ElseIf ComboBox10.SelectedIndex = 2 Then
                TB_DataOutput.Text += vbCrLf + CommentSign.Text + "SIGN's: "
                Make_Data_Specific_Array(data, "const unsigned char DISPLAY_7SEG_Specific_Tab[] = {", "};")
            End If
        Else
            If ComboBox10.SelectedIndex = 0 Then
                TB_DataOutput.Text += vbCrLf + "DISPLAY_7SEG_Specific_Tab: "
                For I = 1 To 8
                    Set_Data_Bits(data, I)
                    TB_DataOutput.Text += vbCrLf + data.Make_Sign_for_List(Specific_Data.SignName(I), ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked)
                Next
            ElseIf ComboBox10.SelectedIndex = 1 Then
                TB_DataOutput.Text += vbCrLf + "DISPLAY_7SEG_Specific_Tab: "
                For I = 1 To 8
                    Set_Data_Bits(data, I)
                    TB_DataOutput.Text += vbCrLf + data.Make_Sign_for_List(Specific_Data.SignName(I), ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked)
                Next
                TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",")
            ElseIf ComboBox10.SelectedIndex = 2 Then
                TB_DataOutput.Text += vbCrLf + CommentSign.Text + "DISPLAY_7SEG_Specific_Tab: "
                For I = 1 To 8
                    Set_Data_Bits(data, I)

                    If Specific_Data.SignName(I) <> Nothing Then
                        ' Turns the sign name into a macro name: it is upper-cased, spaces become
                        ' "_" and "." becomes "_P", so "my sign." gives "MY_SIGN_P".
                        Define_Name = Specific_Data.SignName(I).ToUpper.Replace(" ", "_").Replace(".", "_P")
                    Else
                        ' A missing or empty name gets a placeholder. The placeholder is not a
                        ' valid macro identifier, so compiling the output stops at it, as the
                        ' warning line says.
                        Define_Name = "!NONAME!"
                    End If

                    TB_DataOutput.Text += vbCrLf + "#define " + "SIGN_" + Define_Name + data.Make_Sign_for_List(Specific_Data.SignName(I), ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked)
                Next
                TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",")
            End If
        End If
    End Sub
#End Region

#Region "Make Data Specific_Array"
    ''' <summary>
    ''' Appends one comment line listing the eight sign names, then a line that starts with
    ''' DataByte. The eight formatted values follow on that line, then endSign. Data is late-bound,
    ''' so its members are resolved at run time.
    ''' </summary>
    Public Function Make_Data_Specific_Array(ByRef Data As Object, ByVal DataByte As String, ByVal endSign As String)
        Dim i As Integer
        For i = 1 To 8
            If (Specific_Data.SignName(i) = Nothing) = False Then
                TB_DataOutput.Text += Specific_Data.SignName(i) + " , "
            Else
                ' The placeholder keeps the name list at eight entries, so it still lines up with
                ' the values written below.
                TB_DataOutput.Text += "!no name! , "
            End If
            TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",")
        Next
        TB_DataOutput.Text += vbCrLf + DataByte + " "
        For i = 1 To 8
            ' Each entry must be loaded into Data before Make_Sign_for_Array reads it.
            Set_Data_Bits(Data, i)
            TB_DataOutput.Text &= Data.Make_Sign_for_Array(Specific_Data.SignName(i), ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked)
        Next
        ' Trailing commas left by the last value are removed before endSign is added, for example
        ' "};" in the C output.
        TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",") + endSign
    End Function
#End Region

#Region "Make Data Number_Array"
    ''' <summary>
    ''' Works like Make_Data_Specific_Array, but for table characters 0 to gotoEnd. Values come from
    ''' the character index and the bit positions, not from stored segment states. AsciiChar must
    ''' have at least gotoEnd + 1 entries.
    ''' </summary>
    Public Function Make_Data_Number_Array(ByRef Data As Object, ByVal DataByte As String, ByVal endSign As String, ByVal gotoEnd As Integer, ByVal AsciiChar() As String)
        Dim BitArray() As Integer = {CBX_BitPlaceA.SelectedIndex, CBX_BitPlaceB.SelectedIndex, CBX_BitPlaceC.SelectedIndex, CBX_BitPlaceD.SelectedIndex, _
                                          CBX_BitPlaceE.SelectedIndex, CBX_BitPlaceF.SelectedIndex, CBX_BitPlaceG.SelectedIndex, CBX_BitPlaceP.SelectedIndex}

        Dim i As Integer
        For i = 0 To gotoEnd
            ' Writes the character header first, so the order of the names matches the values on
            ' the next line.
            TB_DataOutput.Text += AsciiChar(i) + " , "
        Next
        TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",").TrimEnd(",")

        TB_DataOutput.Text += vbCrLf + DataByte + " "

        For i = 0 To gotoEnd
            ' The P option is passed on so that the formatter can include the P segment in each
            ' value.
            TB_DataOutput.Text &= Data.Make_Sign_Number_Array(i, BitArray, ComboBox11.SelectedIndex, Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex), InvertCheck.Checked, CBK_P_OnOff.Checked)

        Next
        TB_DataOutput.Text = TB_DataOutput.Text.TrimEnd(",") + endSign
    End Function
#End Region

#Region "Set data"
    ''' <summary>
    ''' Copies the eight segment states of Specific_Data entry i into Data. Column 0 to 7 of
    ''' AnzeigePen maps to segments A to G and then P, each stored at the bit position its combo box
    ''' selects.
    ''' </summary>
    Public Function Set_Data_Bits(ByRef Data As Object, ByVal i As Integer)
        Data.Bit(CBX_BitPlaceA.SelectedIndex) = Specific_Data.AnzeigePen(i, 0)
        Data.Bit(CBX_BitPlaceB.SelectedIndex) = Specific_Data.AnzeigePen(i, 1)
        Data.Bit(CBX_BitPlaceC.SelectedIndex) = Specific_Data.AnzeigePen(i, 2)
        Data.Bit(CBX_BitPlaceD.SelectedIndex) = Specific_Data.AnzeigePen(i, 3)
        Data.Bit(CBX_BitPlaceE.SelectedIndex) = Specific_Data.AnzeigePen(i, 4)
        Data.Bit(CBX_BitPlaceF.SelectedIndex) = Specific_Data.AnzeigePen(i, 5)
        Data.Bit(CBX_BitPlaceG.SelectedIndex) = Specific_Data.AnzeigePen(i, 6)
        Data.Bit(CBX_BitPlaceP.SelectedIndex) = Specific_Data.AnzeigePen(i, 7)

    End Function
#End Region

End Class
