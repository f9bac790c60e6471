' Jobs 2 to 5, 7 and 8: bit places, the single sign, output formats and the font tables.
Public Class SingleSignTests
    <Fact>
    Public Sub BitPlacesMoveTheSegmentsInTheByte()
        ' StartForm writes the default config, which puts segments A to P on bits 0 to 7, and
        ' deletes the last session, so each test starts from the same state.
        Dim form = StartForm()
        Try
            ' Segment A alone sits on bit 0, shown in binary with a leading space and a trailing
            ' b.
            form.CBK_SegmentA.Checked = True
            Assert.Equal(" 00000001b", form.TextBox1.Text)
            ' A is moved to bit 7, where P sits by default. P goes to bit 0 so that no two
            ' segments share a place; then A's lit bit moves to the top of the byte.
            form.CBX_BitPlaceA.SelectedIndex = 7
            form.CBX_BitPlaceP.SelectedIndex = 0
            Assert.Equal(" 10000000b", form.TextBox1.Text)
        Finally
            ' CloseForm also asserts that closing shows no message box, so a clash or a dialog
            ' left open fails the test here.
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub ABitClashIsMarkedAndDisablesTheGroupsUntilUndone()
        Dim form = StartForm()
        Try
            ' By default B is on bit 1, so setting D to 1 puts two segments on one bit. Only the
            ' labels of the two clashing segments, B and D, show "<-"; all the others keep "OK".
            form.CBX_BitPlaceD.SelectedIndex = 1
            Assert.Equal({"OK", "<-", "OK", "<-", "OK", "OK", "OK", "OK"},
                         {form.LBL_BitPlaceA.Text, form.LBL_BitPlaceB.Text, form.LBL_BitPlaceC.Text, form.LBL_BitPlaceD.Text,
                          form.LBL_BitPlaceE.Text, form.LBL_BitPlaceF.Text, form.LBL_BitPlaceG.Text, form.LBL_BitPlaceP.Text})
            Assert.Equal(Color.Red, form.LBL_BitPlaceB1.ForeColor)
            Assert.False(form.GP_MakaDataTable.Enabled Or form.GP_Display.Enabled Or form.GP_Specifig_Signs.Enabled)
            ' Moving D back to its default bit 3 removes the clash: the mark and the red colour
            ' go, and the three groups are enabled again.
            form.CBX_BitPlaceD.SelectedIndex = 3
            Assert.Equal("OK", form.LBL_BitPlaceB.Text)
            Assert.Equal(Color.Black, form.LBL_BitPlaceB1.ForeColor)
            Assert.True(form.GP_MakaDataTable.Enabled And form.GP_Display.Enabled And form.GP_Specifig_Signs.Enabled)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub PointOnNoneClearsAndDisablesThePoint()
        Dim form = StartForm()
        Try
            form.CBK_P_ON.Checked = True
            ' With the point on and nothing else lit, only P's bit 7 is set.
            Assert.Equal(" 10000000b", form.TextBox1.Text)
            ' Index 8 is the entry after bits 0 to 7 (the test name calls it none). Choosing it
            ' clears the point from the byte and disables the three point controls.
            form.CBX_BitPlaceP.SelectedIndex = 8
            Assert.False(form.CBK_SegmentP.Checked)
            Assert.False(form.CBK_SegmentP.Enabled Or form.CBK_P_ON.Enabled Or form.CBK_P_OnOff.Enabled)
            Assert.Equal(" 00000000b", form.TextBox1.Text)
            form.CBX_BitPlaceP.SelectedIndex = 7
            Assert.True(form.CBK_SegmentP.Enabled And form.CBK_P_ON.Enabled And form.CBK_P_OnOff.Enabled)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub StockCharacterGivesItsByteAndClearEmptiesIt()
        Dim form = StartForm()
        Try
            ' ComboBox11 index 2 is hexadecimal, the third number base after binary and decimal.
            form.ComboBox11.SelectedIndex = 2
            form.ComboBox8.SelectedItem = "8"
            ' Stock "8" lights A to G, bits 0 to 6, so 1+2+4+8+16+32+64 = 127 = 7Fh.
            Assert.Equal(" 7Fh", form.TextBox1.Text)
            Assert.Equal("8", form.TB_SignName.Text)
            ' ComboBox10 index 2 is the C format, whose hex front is 0x and whose back is empty.
            form.ComboBox10.SelectedIndex = 2
            Assert.Equal(" 0x7F", form.TextBox1.Text)
            ' Y lights B, C, D, F and G: 2+4+8+32+64 = 110 = 0x6E.
            form.ComboBox8.SelectedItem = "Y"
            Assert.Equal(" 0x6E", form.TextBox1.Text)
            ' Clearing gives 0 with no leading zeros and empties the sign name.
            form.Button16.PerformClick()
            Assert.Equal(" 0x0", form.TextBox1.Text)
            Assert.Equal("", form.TB_SignName.Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub NumberBasesInvertAndPointOn()
        Dim form = StartForm()
        Try
            form.CBK_P_ON.Checked = True
            ' "1" lights B and C (0x06). The point adds bit 7, giving 0x86 = 134, and the name
            ' gains a trailing ".".
            form.ComboBox8.SelectedItem = "1"
            Assert.Equal("1.", form.TB_SignName.Text)
            Assert.Equal(" 10000110b", form.TextBox1.Text)
            form.ComboBox11.SelectedIndex = 1
            Assert.Equal(" 134d", form.TextBox1.Text)
            form.ComboBox11.SelectedIndex = 2
            Assert.Equal(" 86h", form.TextBox1.Text)
            ' Inverting flips all eight bits: 0x86 becomes 0x79, which is 01111001 in binary.
            form.InvertCheck.Checked = True
            Assert.Equal(" 79h", form.TextBox1.Text)
            form.ComboBox11.SelectedIndex = 0
            Assert.Equal(" 01111001b", form.TextBox1.Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub EachFormatKeepsItsOwnFields()
        Dim form = StartForm()
        Try
            ' Index 1 is the AVR format, whose fields are filled from the config's second format
            ' block.
            form.ComboBox10.SelectedIndex = 1
            Assert.Equal({".db", "0b", "0x", ";"}, {form.DataByte.Text, form.Databf.Text, form.Datahf.Text, form.CommentSign.Text})
            ' The edits belong to the AVR format alone. Switching to 8051 and C shows their own
            ' fields, and switching back to AVR brings "$" and "#" again.
            form.Datahf.Text = "$"
            form.CommentSign.Text = "#"
            form.ComboBox10.SelectedIndex = 0
            Assert.Equal({"DB", "", "h", ";"}, {form.DataByte.Text, form.Datahf.Text, form.Datahb.Text, form.CommentSign.Text})
            Assert.True(form.DataByte.Enabled)
            form.ComboBox10.SelectedIndex = 2
            Assert.False(form.DataByte.Enabled)
            Assert.Equal("//", form.CommentSign.Text)
            form.ComboBox10.SelectedIndex = 1
            Assert.Equal({"$", "#"}, {form.Datahf.Text, form.CommentSign.Text})
            form.ComboBox11.SelectedIndex = 2
            form.ComboBox8.SelectedItem = "8"
            ' The edited hex front replaces 0x, and the empty hex back adds nothing after 7F.
            Assert.Equal(" $7F", form.TextBox1.Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub NumberTableInCWithLettersAndPoint()
        Dim form = StartForm()
        Try
            form.ComboBox10.SelectedIndex = 2
            form.ComboBox11.SelectedIndex = 2
            form.CBK_Ascii.Checked = True
            form.CBK_P_OnOff.Checked = True
            form.Button5.PerformClick()
            Dim lines = form.TB_DataOutput.Lines
            Assert.Equal("//7 segment font table 0 to F and letters. Generated with ""7 Segment X51"" powered by DraroMex.", lines(0))
            Assert.Equal(36, lines.Count(Function(l) l.StartsWith("#define SIGN_NUMBER_") AndAlso l.Contains("_P ")))
            ' The point adds bit 7, so 8 becomes 0x7F+0x80 = 0xFF and Y becomes 0x6E+0x80 = 0xEE.
            Assert.Equal("#define SIGN_NUMBER_8_P " & vbTab & " 0xFF" & vbTab & "// 8.", lines(10))
            Assert.Equal("#define SIGN_NUMBER_Y_P " & vbTab & " 0xEE" & vbTab & "// Y.", lines(37))
        Finally
            CloseForm(form)
        End Try
    End Sub

    ' One C_MakeData makes many signs: a point lit for one must not stay lit for the next.
    <Fact>
    Public Sub APointLitForOneSignIsNotKeptForTheNext()
        Dim data As New C_MakeData
        Dim bits = {0, 1, 2, 3, 4, 5, 6, 7}
        ' Only the last argument differs between the two calls. The second call must come out as
        ' plain 0x06; a point bit left over from the first call would turn it into 10000110.
        Assert.Equal("  11111111,", data.Make_Sign_Number_Array(8, bits, 0, New C_ConfigData, False, True))
        Assert.Equal("  00000110,", data.Make_Sign_Number_Array(1, bits, 0, New C_ConfigData, False, False))
    End Sub

    <Fact>
    Public Sub ListAndArrayTablesAndTheirTrailingCommas()
        Dim form = StartForm()
        Try
            form.ComboBox11.SelectedIndex = 2
            form.Button5.PerformClick()
            Dim lines = form.TB_DataOutput.Lines
            Assert.Equal(18, lines.Length)
            Assert.Equal("DB " & vbTab & " 3Fh" & vbTab & "; 0", lines(2))
            Assert.Equal("DB " & vbTab & " 71h" & vbTab & "; F", lines(17))

            form.CBK_ArrayData.Checked = True
            ' Toggling the array checkbox empties the output until the table is made again.
            Assert.Equal("", form.TB_DataOutput.Text)
            form.Button5.PerformClick()
            lines = form.TB_DataOutput.Lines
            Assert.Equal("DISPLAY_7SEG_Number_Tab: ", lines(1))
            Assert.StartsWith(";SIGN's: 0 , 1 , 2 ,", lines(2))
            ' Array entries are separated by commas, and the last entry has none. Hex values carry
            ' no leading zero, as in 6h and 7h.
            Assert.Equal("DB   3Fh,  6h,  5Bh,  4Fh,  66h,  6Dh,  7Dh,  7h,  7Fh,  6Fh,  77h,  7Ch,  58h,  5Eh,  79h,  71h", lines(3))

            form.ComboBox10.SelectedIndex = 2
            form.CBK_ArrayData.Checked = True
            form.Button5.PerformClick()
            ' In C, the array closes with "};" right after the last value.
            Assert.EndsWith("= {   0x3F,  0x6,  0x5B,  0x4F,  0x66,  0x6D,  0x7D,  0x7,  0x7F,  0x6F,  0x77,  0x7C,  0x58,  0x5E,  0x79,  0x71};", form.TB_DataOutput.Lines(2))

            form.CBK_ArrayData.Checked = False
            form.ComboBox10.SelectedIndex = 1
            form.Button5.PerformClick()
            Assert.Equal(".db " & vbTab & " 0x71" & vbTab & "; F", form.TB_DataOutput.Lines.Last())
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub SpecificTableNamesTheSignsInC()
        Dim form = StartForm()
        Try
            form.ComboBox10.SelectedIndex = 2
            form.ComboBox11.SelectedIndex = 2
            form.ComboBox8.SelectedItem = "C"
            form.TB_SignName.Text = "deg c."
            ' The pump lets the window handle the typed name before the display button is pressed.
            Pump()
            form.BTN_Display2.PerformClick()
            form.CBK_SegmentG.Checked = True
            Pump()
            form.BTN_Make_Speci_Data.PerformClick()
            Dim lines = form.TB_DataOutput.Lines
            Assert.Equal("//Please check for duplicate names and names with ""!NONAME!"" Indicated. This leads to an error when compiling!", lines(1))
            ' The name is upper-cased, its space becomes "_", and its trailing point becomes "_P".
            ' Stock C is 0x58 here, matching entry C of the number table.
            Assert.Equal("#define SIGN_DEG_C_P " & vbTab & " 0x58" & vbTab & "// deg c.", lines(4))
            ' An entry without a name gets !NONAME!, as the warning line says. G alone is bit 6,
            ' which is 0x40.
            Assert.Equal("#define SIGN_!NONAME! " & vbTab & " 0x40" & vbTab & "// ", lines(5))
            Assert.Equal(12, lines.Length)

            form.CBK_ArrayData.Checked = True
            form.BTN_Make_Speci_Data.PerformClick()
            ' The specific array has eight entries. Only the two set above are non-zero.
            Assert.Equal("const unsigned char DISPLAY_7SEG_Specific_Tab[] = {   0x58,  0x40,  0x0,  0x0,  0x0,  0x0,  0x0,  0x0};", form.TB_DataOutput.Lines.Last())
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub SaveTextWritesTheTableIntoTheNamedFile()
        Dim file = Path.Combine(Path.GetTempPath(), "7seg-table.h")
        Dim form = StartForm()
        Try
            form.Button5.PerformClick()
            form.SFD_SpecificData.FileName = file
            ' With answer OK, the Answerer clicks the save dialog's accept button, so the file
            ' name set above is used.
            ClickAnswering(form.BTN_TXT_Save, DialogResult.OK)
            Assert.Equal(form.TB_DataOutput.Text, IO.File.ReadAllText(file))
        Finally
            CloseForm(form)
            ' The temp file is deleted even when the assertion fails.
            IO.File.Delete(file)
        End Try
    End Sub
End Class
