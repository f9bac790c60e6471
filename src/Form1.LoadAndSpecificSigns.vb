' Sets up the main form on load and runs the editor for characters drawn on seven-segment digits.
' Form1_Load restores settings from a file beside the executable, or falls back to fixed defaults.
' It then loads character data from a file named on the command line, or else from the olddata
' file. The shared Start flag is held True while settings or the selected digit change, and
' PB_Zeichen_Paint builds no picture while it is set. Painting is throttled by Zeichen_Stop and
' Timer2, and mouse clicks pick a digit cell and toggle the segment hit in
' Specific_Data.AnzeigePen.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form1 Routinen"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim exe_name$, iPath$
        ' Stays False unless the command-line file loads without error, which decides whether the
        ' olddata file is read later.
        Dim Load_Olddata As Boolean
        ' Starts as Nothing so the Catch block can tell whether the reader was ever opened before
        ' closing it.
        Dim CfgFile As StreamReader = Nothing

        ' Held True for the whole load so that paints triggered while controls are being filled do
        ' not build the picture from half-set values.
        Start = True

        Sign_Config_ASM_C_BAT_AVR(0) = New C_ConfigData()
        Sign_Config_ASM_C_BAT_AVR(1) = New C_ConfigData()
        Sign_Config_ASM_C_BAT_AVR(2) = New C_ConfigData()

        exe_name = System.Reflection.Assembly.GetExecutingAssembly().Location
        iPath = System.IO.Path.GetDirectoryName(exe_name)

        Try
            ' An old-extension config is renamed to .spinf only when no .spinf exists yet, so an
            ' existing .spinf is never replaced by the old file.
            If System.IO.File.Exists(iPath & "\7 Segment X51-config.inf") And Not System.IO.File.Exists(iPath & "\7 Segment X51-config.spinf") Then
                System.IO.File.Delete(iPath & "\7 Segment X51-config.spinf")
                System.IO.File.Move(iPath & "\7 Segment X51-config.inf", iPath & "\7 Segment X51-config.spinf")
            End If
            ' A missing .spinf makes the constructor throw, which lands in the Catch block and
            ' applies the defaults.
            CfgFile = New StreamReader(iPath & "\7 Segment X51-config.spinf", enc)
            ' The header must match exactly; any other first line, including an empty file, takes
            ' the Else branch with defaults instead.
            If CfgFile.ReadLine = "DraroMex 7 Segment X51 Config File - Version1.0" Then

                ' The read order below is the file format: each line is converted implicitly to an
                ' Integer or Boolean. A non-numeric line or an index outside a combo's item range
                ' throws, and the Catch block applies the defaults.
                CBX_BitPlaceA.SelectedIndex = CfgFile.ReadLine()
                CBX_BitPlaceB.SelectedIndex = CfgFile.ReadLine()
                CBX_BitPlaceC.SelectedIndex = CfgFile.ReadLine()
                CBX_BitPlaceD.SelectedIndex = CfgFile.ReadLine()
                CBX_BitPlaceE.SelectedIndex = CfgFile.ReadLine()
                CBX_BitPlaceF.SelectedIndex = CfgFile.ReadLine()
                CBX_BitPlaceG.SelectedIndex = CfgFile.ReadLine()
                CBX_BitPlaceP.SelectedIndex = CfgFile.ReadLine()

                ComboBox11.SelectedIndex = CfgFile.ReadLine()
                InvertCheck.Checked = CfgFile.ReadLine()

                ' The three config objects read their own lines from the same reader in order 0,
                ' 1, 2, so they consume the stream between ComboBox11/InvertCheck and ComboBox9.
                For i = 0 To Sign_Config_ASM_C_BAT_AVR.Length - 1
                    Sign_Config_ASM_C_BAT_AVR(i).Load_Data(CfgFile)
                Next

                ComboBox9.SelectedIndex = CfgFile.ReadLine()
                ComboBox10.SelectedIndex = CfgFile.ReadLine()

                CBK_Ascii.Checked = CfgFile.ReadLine
                CBK_Always_P.Checked = CfgFile.ReadLine


                CfgFile.Close()
            Else
                ' Default bit places map segments A to P onto bit positions 0 to 7 in order.
                CBX_BitPlaceA.SelectedIndex = 0
                CBX_BitPlaceB.SelectedIndex = 1
                CBX_BitPlaceC.SelectedIndex = 2
                CBX_BitPlaceD.SelectedIndex = 3
                CBX_BitPlaceE.SelectedIndex = 4
                CBX_BitPlaceF.SelectedIndex = 5
                CBX_BitPlaceG.SelectedIndex = 6
                CBX_BitPlaceP.SelectedIndex = 7

                ComboBox11.SelectedIndex = 0

                ' Entry 0 gets ";" comments, "DB" data lines and the suffixes b, d and h. Entries
                ' 1 and 2 use prefixes 0b and 0x, with ";" plus ".db" for entry 1, and "//" with
                ' an empty data keyword for entry 2.
                Dim i = 0
                Sign_Config_ASM_C_BAT_AVR(i).Comment = ";"
                Sign_Config_ASM_C_BAT_AVR(i).DataByte = "DB"
                Sign_Config_ASM_C_BAT_AVR(i).Bin.Back = "b"
                Sign_Config_ASM_C_BAT_AVR(i).Dec.Back = "d"
                Sign_Config_ASM_C_BAT_AVR(i).Hex.Back = "h"
                i = 1
                Sign_Config_ASM_C_BAT_AVR(i).Comment = ";"
                Sign_Config_ASM_C_BAT_AVR(i).DataByte = ".db"
                Sign_Config_ASM_C_BAT_AVR(i).Bin.Front = "0b"
                Sign_Config_ASM_C_BAT_AVR(i).Hex.Front = "0x"
                i = 2
                Sign_Config_ASM_C_BAT_AVR(i).Comment = "//"
                Sign_Config_ASM_C_BAT_AVR(i).DataByte = ""
                Sign_Config_ASM_C_BAT_AVR(i).Bin.Front = "0b"
                Sign_Config_ASM_C_BAT_AVR(i).Hex.Front = "0x"

                ComboBox9.SelectedIndex = 0
                ComboBox10.SelectedIndex = 0

                CfgFile.Close()
                MsgBox("Failed to load the configuration file!")
            End If
        Catch
            ' A line that will not convert leaves the reader open; it is closed so that closing the
            ' window can write the config again.
            If CfgFile IsNot Nothing Then CfgFile.Close()
            ' These defaults repeat the Else branch and must be kept in step with it.
            CBX_BitPlaceA.SelectedIndex = 0
            CBX_BitPlaceB.SelectedIndex = 1
            CBX_BitPlaceC.SelectedIndex = 2
            CBX_BitPlaceD.SelectedIndex = 3
            CBX_BitPlaceE.SelectedIndex = 4
            CBX_BitPlaceF.SelectedIndex = 5
            CBX_BitPlaceG.SelectedIndex = 6
            CBX_BitPlaceP.SelectedIndex = 7

            ComboBox11.SelectedIndex = 0
            Dim i = 0
            Sign_Config_ASM_C_BAT_AVR(i).Comment = ";"
            Sign_Config_ASM_C_BAT_AVR(i).DataByte = "DB"
            Sign_Config_ASM_C_BAT_AVR(i).Bin.Back = "b"
            Sign_Config_ASM_C_BAT_AVR(i).Dec.Back = "d"
            Sign_Config_ASM_C_BAT_AVR(i).Hex.Back = "h"
            i = 1
            Sign_Config_ASM_C_BAT_AVR(i).Comment = ";"
            Sign_Config_ASM_C_BAT_AVR(i).DataByte = ".db"
            Sign_Config_ASM_C_BAT_AVR(i).Bin.Front = "0b"
            Sign_Config_ASM_C_BAT_AVR(i).Hex.Front = "0x"
            i = 2
            Sign_Config_ASM_C_BAT_AVR(i).Comment = "//"
            Sign_Config_ASM_C_BAT_AVR(i).DataByte = ""
            Sign_Config_ASM_C_BAT_AVR(i).Bin.Front = "0b"
            Sign_Config_ASM_C_BAT_AVR(i).Hex.Front = "0x"

            ComboBox9.SelectedIndex = 0
            ComboBox10.SelectedIndex = 0

            MsgBox("Failed to load the configuration file!")
        End Try

        ' args(0) is the program path, so a length above 1 means at least one extra argument, and
        ' only args(1) is used.
        Dim args As String() = Environment.GetCommandLineArgs()
        If args.Length > 1 Then
            ' Declining leaves Load_Olddata False, so the olddata file is loaded instead.
            If MsgBox("Do you really want to load this """ & args(1) & """ file?" & vbCrLf & "If the specific characters at the last session have not saved, then it will lost.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    If System.IO.File.Exists(args(1)) Then
                        Dim fs_data_load = New StreamReader(args(1), enc)
                        Specific_Data.Load_Sign_Data(fs_data_load)
                        fs_data_load.Close()
                        Load_7Segment(Specific_Data.Anzeige_Nummer)
                        ' Set only after a successful load. A path that does not exist skips this,
                        ' so the olddata file is still tried.
                        Load_Olddata = True
                    End If
                Catch
                    MsgBox("Failed to load the file!")
                End Try
            End If
        End If

        If Not Load_Olddata Then
            Try
                ' The olddata file in the executable's folder is read only when nothing came from
                ' the command line, and it is silently skipped if absent.
                If System.IO.File.Exists(iPath & "\7 Segment X51-olddata.s7d") Then
                    Dim fs_data_load = New StreamReader(iPath & "\7 Segment X51-olddata.s7d", enc)
                    Specific_Data.Load_Sign_Data(fs_data_load)
                    fs_data_load.Close()
                    Load_7Segment(Specific_Data.Anzeige_Nummer)
                End If
            Catch
                MsgBox("Failed to load the olddata file!")
            End Try
        End If

        ' Clearing Start before Invalidate lets the queued paint build the first picture.
        Start = False
        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try
    End Sub

    Private Sub cbk_avrC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

#Region "Specific_Sign"
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        Zeichen_Stop = False
        PB_Zeichen.Invalidate()
    End Sub

    Private Sub PB_Zeichen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Zeichen.Click
    End Sub

    Private Sub PB_Zeichen_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PB_Zeichen.Paint
        Dim Err_meld As Exception
        ' A paint that arrives while Zeichen_Stop is set is dropped. Timer2_Tick clears the flag
        ' and invalidates again, so at most one image build runs per timer interval.
        If Zeichen_Stop Then Exit Sub
        ' The timer is armed before the Start check, so a paint skipped during Start is retried on
        ' the next tick, when Start may be False.
        Timer2.Enabled = True
        Zeichen_Stop = True
        If Start Then Exit Sub
        Try
            ' Faktor is also the scale of the click hit-tests. The dot is hidden when
            ' CBX_BitPlaceP is at index 8, unless CBK_Always_P is checked.
            PB_Zeichen.Image = Specific_Data.Make_Sign_Big_Picture(Faktor, CBK_SegmentA.Checked, CBK_SegmentB.Checked, _
            CBK_SegmentC.Checked, CBK_SegmentD.Checked, CBK_SegmentE.Checked, CBK_SegmentF.Checked, _
            CBK_SegmentG.Checked, CBK_SegmentP.Checked, CBX_BitPlaceP.SelectedIndex = 8 And Not CBK_Always_P.Checked, ComboBox9.SelectedIndex)
        Catch Err_meld
            ' Any error while building the picture is reported in full rather than crashing the
            ' paint handler.
            MsgBox(Err_meld.ToString)
        End Try
    End Sub

    Private Sub PB_Zeichen_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Zeichen.MouseDown
        Dim X_pos, i

        ' Holds off picture builds while the digit and segment state change; the repaint follows
        ' once Start is cleared at the end.
        Start = True

        Try 'Korrigiert Postion des Klickes
            ' Each digit cell starts at (3 + 41*(i-1))*Faktor pixels, for example 9, 132, 255.
            ' Scanning from 8 down picks the rightmost cell that starts left of the click. If e.X is
            ' 9 or less, nothing matches, i ends at 0, and Anzeige_Nummer keeps its value.
            For i = 8 To 1 Step -1
                ' With Faktor at 1 or more and i left at 0, every X bound below is negative, so a
                ' click left of the first cell toggles nothing.
                If e.X > (3 + 41 * (i - 1)) * Faktor Then
                    Specific_Data.Anzeige_Nummer = i
                    Exit For
                End If
            Next
            ' Segment bounds below are in unscaled units from this cell origin and are multiplied
            ' by Faktor. The Y bounds are fixed pixel values.
            X_pos = 3 + 41 * (i - 1)

            'Segment A
            If e.X > Faktor * (X_pos + 14) And e.X < Faktor * (X_pos + 31) And e.Y > 40 And e.Y < 50 Then : Specific_Data.AnzeigePen(i, 0) = Not (Specific_Data.AnzeigePen(i, 0)) : GoTo Treu
            End If
            'Segment B
            If e.X > Faktor * (X_pos + 32) - 7 And e.X < (Faktor * (X_pos + 30)) + 5 + 2 And e.Y > 48 And e.Y < 93 Then : Specific_Data.AnzeigePen(i, 1) = Not (Specific_Data.AnzeigePen(i, 1)) : GoTo Treu
            End If
            'Segment C
            If e.X > Faktor * (X_pos + 29) - 7 And e.X < (Faktor * (X_pos + 27)) + 5 + 2 And e.Y > 105 And e.Y < 147 Then : Specific_Data.AnzeigePen(i, 2) = Not (Specific_Data.AnzeigePen(i, 2)) : GoTo Treu
            End If
            'Segment D
            If e.X > Faktor * (X_pos + 8) And e.X < Faktor * (X_pos + 26) And e.Y > 148 And e.Y < 158 Then : Specific_Data.AnzeigePen(i, 3) = Not (Specific_Data.AnzeigePen(i, 3)) : GoTo Treu
            End If
            'Segment E
            If e.X > Faktor * (X_pos + 9) - 7 And e.X < (Faktor * (X_pos + 7)) + 5 + 2 And e.Y > 105 And e.Y < 147 Then : Specific_Data.AnzeigePen(i, 4) = Not (Specific_Data.AnzeigePen(i, 4)) : GoTo Treu
            End If
            'Segment F
            If e.X > Faktor * (X_pos + 12) - 7 And e.X < (Faktor * (X_pos + 10)) + 5 + 2 And e.Y > 48 And e.Y < 93 Then : Specific_Data.AnzeigePen(i, 5) = Not (Specific_Data.AnzeigePen(i, 5)) : GoTo Treu
            End If
            'Segment G
            If e.X > Faktor * (X_pos + 10) And e.X < Faktor * (X_pos + 28) And e.Y > 94 And e.Y < 104 Then : Specific_Data.AnzeigePen(i, 6) = Not (Specific_Data.AnzeigePen(i, 6)) : GoTo Treu
            End If
            'Segment P
            If e.X > Faktor * (X_pos + 34 - 2.0) And e.X < Faktor * (X_pos + 34 + 2.0) And e.Y > 153 And e.Y < 165 AndAlso CBX_BitPlaceP.SelectedIndex < 8 Then : Specific_Data.AnzeigePen(i, 7) = Not (Specific_Data.AnzeigePen(i, 7)) : GoTo Treu
            End If
        Catch
        End Try
' Reached after a toggle, after a click that hits no segment, or after a swallowed error. In every
' case the selected digit is reloaded with Load_7Segment.
Treu:

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display8.Click
        ' Invalidate only queues a paint, and it runs after this handler returns with Start back
        ' at False. Start therefore only covers the work done inside Load_7Segment.
        Start = True
        Specific_Data.Anzeige_Nummer = 8

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display7.Click
        Start = True
        Specific_Data.Anzeige_Nummer = 7

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display6.Click
        Start = True
        Specific_Data.Anzeige_Nummer = 6

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display5.Click
        Start = True
        Specific_Data.Anzeige_Nummer = 5

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display4.Click
        Start = True
        Specific_Data.Anzeige_Nummer = 4

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display3.Click
        Start = True
        Specific_Data.Anzeige_Nummer = 3

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display2.Click
        Start = True
        Specific_Data.Anzeige_Nummer = 2

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Display1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Display1.Click
        Start = True
        Specific_Data.Anzeige_Nummer = 1

        Try
            PB_Zeichen.Invalidate()
        Catch
        End Try

        Load_7Segment(Specific_Data.Anzeige_Nummer)
        Start = False
    End Sub

    Private Sub BTN_Save_All_Pic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Save_All_Pic.Click
        SFD_SavePicture.Title = "Save Picture"
        ' AddExtension appends the extension of the chosen filter when the typed name has none.
        ' The file name alone is passed on, so the chosen filter index is not handed to
        ' Save_Sign_Big_Picture.
        SFD_SavePicture.Filter = "Bitmap (*.BMP)|*.bmp|CompuServe Bitmap (*.GIF)|*.gif|CompuServe PNG (*.PNG)|*.png"
        SFD_SavePicture.AddExtension = True
        If SFD_SavePicture.ShowDialog = Windows.Forms.DialogResult.OK Then
            Specific_Data.Save_Sign_Big_Picture(SFD_SavePicture.FileName)
        End If

    End Sub

#End Region

End Class
