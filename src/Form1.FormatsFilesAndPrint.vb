' Provides part of a seven-segment sign editor: it makes the button of the selected display blink,
' fills and stores the settings of the chosen output format, saves and loads sign data as .s7d
' files, prints the sign picture and saves the generated output text. Edits reach the stored data
' through set_text_to_data, which the flags Start and DataChange suppress while dialogs run or
' while fields are filled from the data. Change_Display is held True while segment check boxes are
' set in a batch, and Make_Data then runs once afterwards. Options that change the output format
' clear TB_DataOutput, so it must be generated again.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Each tick flips the caption of the selected display's button between its text and empty, so
    ''' it blinks at the timer interval. Every other button is forced back to its caption, which
    ''' also restores a button left blank when the selection moved. Example: with Anzeige_Nummer =
    ''' 3, one tick blanks BTN_Display3 and the next restores "Display 3", while buttons 1, 2 and 4
    ''' to 8 keep their text. A number outside 1 to 8 makes no button blink.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' ***** DISPLAY 1 *****

        If Specific_Data.Anzeige_Nummer = 1 Then
            If BTN_Display1.Text = "Display 1" Then
                BTN_Display1.Text = ""
            Else
                BTN_Display1.Text = "Display 1"
            End If
        Else
            BTN_Display1.Text = "Display 1"
        End If

        ' ***** DISPLAY 2 *****

        If Specific_Data.Anzeige_Nummer = 2 Then
            If BTN_Display2.Text = "Display 2" Then
                BTN_Display2.Text = ""
            Else
                BTN_Display2.Text = "Display 2"
            End If
        Else
            BTN_Display2.Text = "Display 2"
        End If

        ' ***** DISPLAY 3 *****

        If Specific_Data.Anzeige_Nummer = 3 Then
            If BTN_Display3.Text = "Display 3" Then
                BTN_Display3.Text = ""
            Else
                BTN_Display3.Text = "Display 3"
            End If
        Else
            BTN_Display3.Text = "Display 3"
        End If

        ' ***** DISPLAY 4 *****

        If Specific_Data.Anzeige_Nummer = 4 Then
            If BTN_Display4.Text = "Display 4" Then
                BTN_Display4.Text = ""
            Else
                BTN_Display4.Text = "Display 4"
            End If
        Else
            BTN_Display4.Text = "Display 4"
        End If

        ' ***** DISPLAY 5 *****

        If Specific_Data.Anzeige_Nummer = 5 Then
            If BTN_Display5.Text = "Display 5" Then
                BTN_Display5.Text = ""
            Else
                BTN_Display5.Text = "Display 5"
            End If
        Else
            BTN_Display5.Text = "Display 5"
        End If

        ' ***** DISPLAY 6 *****

        If Specific_Data.Anzeige_Nummer = 6 Then
            If BTN_Display6.Text = "Display 6" Then
                BTN_Display6.Text = ""
            Else
                BTN_Display6.Text = "Display 6"
            End If
        Else
            BTN_Display6.Text = "Display 6"
        End If

        ' ***** DISPLAY 7 *****

        If Specific_Data.Anzeige_Nummer = 7 Then
            If BTN_Display7.Text = "Display 7" Then
                BTN_Display7.Text = ""
            Else
                BTN_Display7.Text = "Display 7"
            End If
        Else
            BTN_Display7.Text = "Display 7"
        End If

        ' ***** DISPLAY 8 *****

        If Specific_Data.Anzeige_Nummer = 8 Then
            If BTN_Display8.Text = "Display 8" Then
                BTN_Display8.Text = ""
            Else
                BTN_Display8.Text = "Display 8"
            End If
        Else
            BTN_Display8.Text = "Display 8"
        End If

    End Sub

    ''' <summary>
    ''' DataChange stays True while the eight fields and the check box are filled, so each
    ''' TextChanged or CheckedChanged handler's call to set_text_to_data returns at once. Without
    ''' it, the first assignment would store a half-updated set of fields back into the entry being
    ''' read.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox10.SelectedIndexChanged

        DataChange = True
        Databf.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Bin.Front
        Databb.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Bin.Back
        Datadf.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Dec.Front
        Datadb.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Dec.Back
        Datahf.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Hex.Front
        Datahb.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Hex.Back
        DataByte.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).DataByte
        CommentSign.Text = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Comment
        ' This can raise CBK_ArrayData_CheckedChanged, which clears TB_DataOutput; Make_Data below
        ' then rebuilds the output.
        CBK_ArrayData.Checked = Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).ArrayData
        ' DataByte can be edited only for the first two formats (index 0 and 1); it is greyed out
        ' for all others.
        If ComboBox10.SelectedIndex < 2 Then DataByte.Enabled = True Else DataByte.Enabled = False
        Make_Data()
        DataChange = False


    End Sub

    Private Sub Databf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Databf.TextChanged
        set_text_to_data()
    End Sub

    Private Sub Databb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Databb.TextChanged
        set_text_to_data()
    End Sub

    Private Sub Datahf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datahf.TextChanged
        set_text_to_data()
    End Sub

    Private Sub Datahb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datahb.TextChanged
        set_text_to_data()
    End Sub

    Private Sub Datadf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datadf.TextChanged
        set_text_to_data()
    End Sub

    Private Sub Datadb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datadb.TextChanged
        set_text_to_data()
    End Sub

    Private Sub DataByte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataByte.TextChanged
        set_text_to_data()
    End Sub

    Private Sub CommentSign_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentSign.TextChanged
        set_text_to_data()
    End Sub

    ''' <summary>
    ''' Writes the editor fields back into the format entry selected in ComboBox10. Declared without
    ''' a return type, it returns Nothing and its callers ignore the result. The last argument is
    ''' True only when the P bit place combo is on index 8 and CBK_Always_P is unchecked. The call
    ''' is skipped while a file dialog runs (Start) or while fields are being filled (DataChange).
    ''' </summary>
    Public Function set_text_to_data()
        If Start Then Exit Function
        If DataChange Then Exit Function
        Try

            ' Any exception from the lookup or from Set_Data is swallowed, so bad input gives no
            ' message.
            Sign_Config_ASM_C_BAT_AVR(ComboBox10.SelectedIndex).Set_Data(Databf.Text, Databb.Text, Datadf.Text, Datadb.Text, Datahf.Text, Datahb.Text, CommentSign.Text, DataByte.Text, CBK_ArrayData.Checked, (CBX_BitPlaceP.SelectedIndex = 8) And Not CBK_Always_P.Checked)
        Catch
        End Try

    End Function

    ''' <summary>
    ''' Clears all eight segments and the sign name. Emptying TB_SignName raises its TextChanged
    ''' handler, so the stored name of the current display is cleared as well.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Change_Display = True
        CBK_SegmentA.Checked = False
        CBK_SegmentB.Checked = False
        CBK_SegmentC.Checked = False
        CBK_SegmentD.Checked = False
        CBK_SegmentE.Checked = False
        CBK_SegmentF.Checked = False
        CBK_SegmentG.Checked = False
        CBK_SegmentP.Checked = False
        TB_SignName.Text = ""
        Change_Display = False
        Make_Data()
    End Sub

    ''' <summary>
    ''' Start blocks set_text_to_data while the dialog is open and the file is written. The shared
    ''' encoding enc is also used by the load, so both sides read and write the same bytes.
    ''' </summary>
    Private Sub BTN_Save_S7D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Save_S7D.Click
        Start = True
        SFD_SpecificData.Title = "Save Specific 7 Segment Data"
        SFD_SpecificData.Filter = "Specific 7 Segment Data (*.s7d)|*.s7d"

        If SFD_SpecificData.ShowDialog = DialogResult.OK Then
            ' A name ending in ".s7d" in any case keeps it; any other name gets ".s7d" appended.
            If Not SFD_SpecificData.FileName.EndsWith(".s7d", StringComparison.OrdinalIgnoreCase) Then SFD_SpecificData.FileName = SFD_SpecificData.FileName & ".s7d"
            Dim writer As New IO.StreamWriter(SFD_SpecificData.FileName, False, enc)
            Specific_Data.Save_Sign_Data(writer)
            writer.Close()
        End If
        Start = False
    End Sub

    ''' <summary>
    ''' Start is held True across the dialog, the read and the refresh below.
    ''' </summary>
    Private Sub BTN_Load_S7D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Load_S7D.Click
        Start = True
        OFD_SpecificData.Title = "Load Specific 7 Segment Data"
        OFD_SpecificData.Filter = "Specific 7 Segment Data (*.s7d)|*.s7d"

        If OFD_SpecificData.ShowDialog = DialogResult.OK Then
            ' A picked name without the extension (in any case) gets it appended before opening, so
            ' the reader opens the extended path, not the one picked.
            If Not OFD_SpecificData.FileName.EndsWith(".s7d", StringComparison.OrdinalIgnoreCase) Then OFD_SpecificData.FileName = OFD_SpecificData.FileName & ".s7d"
            Dim reader As New IO.StreamReader(OFD_SpecificData.FileName, enc)
            Specific_Data.Load_Sign_Data(reader)
            reader.Close()
        End If
        ' This runs even when the dialog is cancelled, so the check boxes are always reloaded from
        ' the current display.
        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    ''' <summary>
    ''' Copies pens 0 to 7 of display Number into segment boxes A to G and P, and copies the
    ''' display's name into TB_SignName. Setting TB_SignName raises its handler, which stores the
    ''' text under Anzeige_Nummer. When Number differs from Anzeige_Nummer, the loaded name is
    ''' therefore also copied to the current display. Pen 7 sets CBK_SegmentP before CBK_P_ON, so
    ''' CBK_P_ON's handler writes back the same value and then calls Make_Data.
    ''' </summary>
    Public Function Load_7Segment(ByVal Number As Byte)
        CBK_SegmentA.Checked = Specific_Data.AnzeigePen(Number, 0)
        CBK_SegmentB.Checked = Specific_Data.AnzeigePen(Number, 1)
        CBK_SegmentC.Checked = Specific_Data.AnzeigePen(Number, 2)
        CBK_SegmentD.Checked = Specific_Data.AnzeigePen(Number, 3)
        CBK_SegmentE.Checked = Specific_Data.AnzeigePen(Number, 4)
        CBK_SegmentF.Checked = Specific_Data.AnzeigePen(Number, 5)
        CBK_SegmentG.Checked = Specific_Data.AnzeigePen(Number, 6)
        CBK_SegmentP.Checked = Specific_Data.AnzeigePen(Number, 7)
        TB_SignName.Text = Specific_Data.SignName(Number)
        CBK_P_ON.Checked = Specific_Data.AnzeigePen(Number, 7)

    End Function

    ''' <summary>
    ''' Each of the eight DisplayUP buttons loads the pattern of its own display into the editor
    ''' boxes without changing Anzeige_Nummer.
    ''' </summary>
    Private Sub BTN_DisplayUP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP1.Click
        Load_7Segment(1)
    End Sub

    Private Sub BTN_DisplayUP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP2.Click
        Load_7Segment(2)
    End Sub

    Private Sub BTN_DisplayUP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP3.Click
        Load_7Segment(3)
    End Sub

    Private Sub BTN_DisplayUP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP4.Click
        Load_7Segment(4)
    End Sub

    Private Sub BTN_DisplayUP5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP5.Click
        Load_7Segment(5)
    End Sub

    Private Sub BTN_DisplayUP6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP6.Click
        Load_7Segment(6)
    End Sub

    Private Sub BTN_DisplayUP7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP7.Click
        Load_7Segment(7)
    End Sub

    Private Sub BTN_DisplayUP8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DisplayUP8.Click
        Load_7Segment(8)
    End Sub

    ''' <summary>
    ''' The name is always stored under the current display number, whichever display's pattern is
    ''' shown.
    ''' </summary>
    Private Sub TB_SignName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_SignName.TextChanged
        Specific_Data.SignName(Specific_Data.Anzeige_Nummer) = TB_SignName.Text
    End Sub

    Private Sub Form1_MenuStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MenuStart

    End Sub

    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox11.SelectedIndexChanged
        Make_Data()
    End Sub

    ''' <summary>
    ''' The format entry is stored and the old output text dropped, because it no longer matches the
    ''' array setting.
    ''' </summary>
    Private Sub CBK_ArrayData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_ArrayData.CheckedChanged
        set_text_to_data()
        TB_DataOutput.Clear()
    End Sub

    ''' <summary>
    ''' CBK_SegmentP is set to match CBK_P_ON inside the Change_Display batch, and the data is then
    ''' rebuilt once.
    ''' </summary>
    Private Sub CBK_P_ON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_P_ON.CheckedChanged
        Change_Display = True
        CBK_SegmentP.Checked = CBK_P_ON.Checked
        Change_Display = False
        Make_Data()
    End Sub

    Private Sub CBK_WithoutP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This option changes the output format, so the old output text is cleared.
    ''' </summary>
    Private Sub CBK_P_OnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_P_OnOff.CheckedChanged
        TB_DataOutput.Clear()
    End Sub

    ''' <summary>
    ''' Landscape is set before the dialog opens, so the dialog's page settings already show it.
    ''' AllowSomePages lets the user enter a page range.
    ''' </summary>
    Private Sub BTN_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Print.Click
        With PrintDialog1
            .Document = PD_Zeichen
            .AllowSomePages = True
            PD_Zeichen.DefaultPageSettings.Landscape = True
            If .ShowDialog = DialogResult.OK Then
                PD_Zeichen.Print()
            End If

        End With
    End Sub

    ''' <summary>
    ''' The sign picture comes from Specific_Data. A caption is drawn at (50, 5) and a timestamp at
    ''' (50, 500) in 12-pixel Arial. HasMorePages is never set, so each print job has one page.
    ''' </summary>
    Private Sub PD_Zeichen_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD_Zeichen.PrintPage
        Dim printGraphics As Graphics = e.Graphics
        Dim arialFont As New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
        Specific_Data.Print_Sign_Big_Picture(e)
        printGraphics.DrawString("With 7 Segment X51 by DraroMex™ printed", arialFont, Brushes.Black, 50, 5)
        ' CStr(Now) formats the date and time with the current culture.
        printGraphics.DrawString(CStr(Now), arialFont, Brushes.Black, 50, 500)
        ' The font is created for each page, so it is disposed here after drawing.
        arialFont.Dispose()

    End Sub

    Private Sub GP_MakaDataTable_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GP_MakaDataTable.Enter

    End Sub

    ''' <summary>
    ''' On Error Resume Next drops any failure to start the browser, such as when no handler is
    ''' registered.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        Process.Start("http://www.draromex.example/index.php?option=com_content&view=article&id=13:spm9000&catid=7:spm8xxx&Itemid=12")
    End Sub

    ''' <summary>
    ''' Switching the ASCII option changes the output format, so the old output text is cleared.
    ''' </summary>
    Private Sub CBK_Ascii_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_Ascii.CheckedChanged
        TB_DataOutput.Clear()
    End Sub

    ''' <summary>
    ''' Writes TB_DataOutput exactly as shown, using Encoding.Default rather than the enc used for
    ''' .s7d files. Unlike the .s7d save, the code adds no extension itself.
    ''' </summary>
    Private Sub BTN_TXT_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_TXT_Save.Click
        Start = True
        SFD_SpecificData.Title = "Save Data"
        SFD_SpecificData.Filter = "Header file (*.h)|*.h|C-file (*.c)|*.c|Assembler file (*.asm)|*.asm|Text file (*.txt)|*.txt|All (*.*)|*.*"

        If SFD_SpecificData.ShowDialog = DialogResult.OK Then

            Dim writer As New IO.StreamWriter(SFD_SpecificData.FileName, False, System.Text.Encoding.Default)
            writer.Write(TB_DataOutput.Text)
            writer.Close()
        End If
        Start = False

    End Sub

    Private Sub GP_Specifig_Signs_Menu_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GP_Specifig_Signs_Menu.Enter

    End Sub

    Private Sub LBL_BitPlaceA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceA.Click

    End Sub

    ''' <summary>
    ''' A label showing "&lt;-" marks this bit place, and the label, its companion label and its
    ''' combo box turn red. Any other text turns all three black.
    ''' </summary>
    Private Sub LBL_BitPlaceA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceA.TextChanged
        If LBL_BitPlaceA.Text = "<-" Then
            LBL_BitPlaceA.ForeColor = Color.Red
            LBL_BitPlaceA1.ForeColor = Color.Red
            CBX_BitPlaceA.ForeColor = Color.Red

        Else
            LBL_BitPlaceA.ForeColor = Color.Black
            LBL_BitPlaceA1.ForeColor = Color.Black
            CBX_BitPlaceA.ForeColor = Color.Black

        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule for the segment B bit place.
    ''' </summary>
    Private Sub LBL_BitPlaceB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceB.TextChanged
        If LBL_BitPlaceB.Text = "<-" Then
            LBL_BitPlaceB.ForeColor = Color.Red
            LBL_BitPlaceB1.ForeColor = Color.Red
            CBX_BitPlaceB.ForeColor = Color.Red

        Else
            LBL_BitPlaceB.ForeColor = Color.Black
            LBL_BitPlaceB1.ForeColor = Color.Black
            CBX_BitPlaceB.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule for the segment C bit place.
    ''' </summary>
    Private Sub LBL_BitPlaceC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceC.TextChanged
        If LBL_BitPlaceC.Text = "<-" Then
            LBL_BitPlaceC.ForeColor = Color.Red
            LBL_BitPlaceC1.ForeColor = Color.Red
            CBX_BitPlaceC.ForeColor = Color.Red

        Else
            LBL_BitPlaceC.ForeColor = Color.Black
            LBL_BitPlaceC1.ForeColor = Color.Black
            CBX_BitPlaceC.ForeColor = Color.Black

        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule for the segment D bit place.
    ''' </summary>
    Private Sub LBL_BitPlaceD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceD.TextChanged
        If LBL_BitPlaceD.Text = "<-" Then
            LBL_BitPlaceD.ForeColor = Color.Red
            LBL_BitPlaceD1.ForeColor = Color.Red
            CBX_BitPlaceD.ForeColor = Color.Red
        Else
            LBL_BitPlaceD.ForeColor = Color.Black
            LBL_BitPlaceD1.ForeColor = Color.Black
            CBX_BitPlaceD.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule for the segment E bit place.
    ''' </summary>
    Private Sub LBL_BitPlaceE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceE.TextChanged
        If LBL_BitPlaceE.Text = "<-" Then
            LBL_BitPlaceE.ForeColor = Color.Red
            LBL_BitPlaceE1.ForeColor = Color.Red
            CBX_BitPlaceE.ForeColor = Color.Red

        Else
            LBL_BitPlaceE.ForeColor = Color.Black
            LBL_BitPlaceE1.ForeColor = Color.Black
            CBX_BitPlaceE.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule for the segment F bit place.
    ''' </summary>
    Private Sub LBL_BitPlaceF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceF.TextChanged
        If LBL_BitPlaceF.Text = "<-" Then
            LBL_BitPlaceF.ForeColor = Color.Red
            LBL_BitPlaceF1.ForeColor = Color.Red
            CBX_BitPlaceF.ForeColor = Color.Red

        Else
            LBL_BitPlaceF.ForeColor = Color.Black
            LBL_BitPlaceF1.ForeColor = Color.Black
            CBX_BitPlaceF.ForeColor = Color.Black

        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule for the segment G bit place.
    ''' </summary>
    Private Sub LBL_BitPlaceG_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceG.TextChanged
        If LBL_BitPlaceG.Text = "<-" Then
            LBL_BitPlaceG.ForeColor = Color.Red
            LBL_BitPlaceG1.ForeColor = Color.Red
            CBX_BitPlaceG.ForeColor = Color.Red

        Else
            LBL_BitPlaceG.ForeColor = Color.Black
            LBL_BitPlaceG1.ForeColor = Color.Black
            CBX_BitPlaceG.ForeColor = Color.Black

        End If
    End Sub

    ''' <summary>
    ''' Same colouring rule for the P bit place, whose combo index 8 also feeds the last argument of
    ''' Set_Data in set_text_to_data.
    ''' </summary>
    Private Sub LBL_BitPlaceP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_BitPlaceP.TextChanged
        If LBL_BitPlaceP.Text = "<-" Then
            LBL_BitPlaceP.ForeColor = Color.Red
            LBL_BitPlaceP1.ForeColor = Color.Red
            CBX_BitPlaceP.ForeColor = Color.Red

        Else
            LBL_BitPlaceP.ForeColor = Color.Black
            LBL_BitPlaceP1.ForeColor = Color.Black
            CBX_BitPlaceP.ForeColor = Color.Black
        End If
    End Sub

End Class
