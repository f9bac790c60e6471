' Handles the part of the main window that edits a single seven-segment sign. Eight combo boxes
' assign segments A–G and the point P to bit positions, eight check boxes switch the segments of
' the current sign, and a character list fills those check boxes with a preset pattern. Nearly
' every edit ends in a call to Make_Data, unless the shared flags Start or Change_Display suppress
' it, and bit-position changes first pass through IndexData_Controll, which blocks data generation
' while two segments share a position. On closing, the form writes its settings and the sign data
' to two files beside the executable.
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks that the eight bit-position combo boxes hold eight different indices. Every box that
    ''' shares its index with another gets "&lt;-" on its label, the others show "OK", and the
    ''' data-table, display and specific-signs groups are enabled or disabled to match. Returns True
    ''' only when all positions differ. Example: A=2 and C=2 gives a match for A at i=2 and a match
    ''' for C at i=0, so both labels show "&lt;-" and the result is False.
    ''' </summary>
    Private Function IndexData_Controll(ByVal make As Boolean) As Boolean
        ' Any runtime error jumps to fehler and yields False, so callers then skip Make_Data. One
        ' such error: a combo box with no selection has SelectedIndex -1, which cannot be stored
        ' in a Byte and raises an overflow before the labels are reset.
        On Error GoTo fehler
        Dim doppelt As Boolean
        Dim i As Integer
        ' Snapshot of the eight selected indices in the order A, B, C, D, E, F, G, P; the loop
        ' index i refers to this order.
        Dim tmp_data(7) As Byte

        ' While Start is True (it is set at the start of Form1_Closing), no validation runs and
        ' False is returned, so the index-change handlers do not rebuild the data.
        If Start = True Then Return False

        tmp_data(0) = CBX_BitPlaceA.SelectedIndex
        tmp_data(1) = CBX_BitPlaceB.SelectedIndex
        tmp_data(2) = CBX_BitPlaceC.SelectedIndex
        tmp_data(3) = CBX_BitPlaceD.SelectedIndex
        tmp_data(4) = CBX_BitPlaceE.SelectedIndex
        tmp_data(5) = CBX_BitPlaceF.SelectedIndex
        tmp_data(6) = CBX_BitPlaceG.SelectedIndex
        tmp_data(7) = CBX_BitPlaceP.SelectedIndex
        ' Every label is reset before the loop, so a mark left from an earlier duplicate
        ' disappears once that duplicate is resolved.
        LBL_BitPlaceA.Text = "OK"
        LBL_BitPlaceB.Text = "OK"
        LBL_BitPlaceC.Text = "OK"
        LBL_BitPlaceD.Text = "OK"
        LBL_BitPlaceE.Text = "OK"
        LBL_BitPlaceF.Text = "OK"
        LBL_BitPlaceG.Text = "OK"
        LBL_BitPlaceP.Text = "OK"

        ' Each box is compared with every snapshot slot; the "i <> own position" condition keeps a
        ' box from matching its own slot, so a box is marked only when another box holds the same
        ' index. Marks therefore always come in pairs or larger groups.
        For i = 0 To 7
            If ((tmp_data(i) = CBX_BitPlaceA.SelectedIndex) And (i <> 0)) Then
                LBL_BitPlaceA.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

            If ((tmp_data(i) = CBX_BitPlaceB.SelectedIndex) And (i <> 1)) Then
                LBL_BitPlaceB.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

            If ((tmp_data(i) = CBX_BitPlaceC.SelectedIndex) And (i <> 2)) Then
                LBL_BitPlaceC.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

            If ((tmp_data(i) = CBX_BitPlaceD.SelectedIndex) And (i <> 3)) Then
                LBL_BitPlaceD.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

            If ((tmp_data(i) = CBX_BitPlaceE.SelectedIndex) And (i <> 4)) Then
                LBL_BitPlaceE.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

            If ((tmp_data(i) = CBX_BitPlaceF.SelectedIndex) And (i <> 5)) Then
                LBL_BitPlaceF.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

            If ((tmp_data(i) = CBX_BitPlaceG.SelectedIndex) And (i <> 6)) Then
                LBL_BitPlaceG.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

            If ((tmp_data(i) = CBX_BitPlaceP.SelectedIndex) And (i <> 7)) Then
                LBL_BitPlaceP.Text = "<-"
                GP_MakaDataTable.Enabled = False
                doppelt = True

            End If

        Next

        ' These three lines decide the final state of the groups from doppelt alone, whatever the
        ' loop assigned before.
        GP_MakaDataTable.Enabled = Not doppelt
        GP_Display.Enabled = Not doppelt
        GP_Specifig_Signs.Enabled = Not doppelt
        ' Locals start as False in VB, so doppelt stays False when no match was found.
        Return Not doppelt
' Reached only through On Error; the normal path has already returned above.
fehler:
        Return False
    End Function

    ''' <summary>
    ''' A checked segment box is shown red and an unchecked one RosyBrown. The colour is updated
    ''' even when Change_Display suppresses the rebuild, so preset changes still show on screen.
    ''' Segments B to G and P repeat this pattern.
    ''' </summary>
    Private Sub CBK_SegmentA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentA.CheckedChanged
        If CBK_SegmentA.Checked = True Then
            CBK_SegmentA.BackColor = Color.Red
        Else
            CBK_SegmentA.BackColor = Color.RosyBrown
        End If
        ' Change_Display is True while ComboBox8 sets all segments at once; exiting here avoids
        ' one Make_Data per segment, and the preset handler calls it once at the end.
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    Private Sub CBK_SegmentB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentB.CheckedChanged
        If CBK_SegmentB.Checked = True Then
            CBK_SegmentB.BackColor = Color.Red
        Else
            CBK_SegmentB.BackColor = Color.RosyBrown
        End If
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    Private Sub CBK_SegmentC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentC.CheckedChanged
        If CBK_SegmentC.Checked = True Then
            CBK_SegmentC.BackColor = Color.Red
        Else
            CBK_SegmentC.BackColor = Color.RosyBrown
        End If
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    Private Sub CBK_SegmentD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentD.CheckedChanged
        If CBK_SegmentD.Checked = True Then
            CBK_SegmentD.BackColor = Color.Red
        Else
            CBK_SegmentD.BackColor = Color.RosyBrown
        End If
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    Private Sub CBK_SegmentE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentE.CheckedChanged
        If CBK_SegmentE.Checked = True Then
            CBK_SegmentE.BackColor = Color.Red
        Else
            CBK_SegmentE.BackColor = Color.RosyBrown
        End If
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    Private Sub CBK_SegmentF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentF.CheckedChanged
        If CBK_SegmentF.Checked = True Then
            CBK_SegmentF.BackColor = Color.Red
        Else
            CBK_SegmentF.BackColor = Color.RosyBrown
        End If
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    Private Sub CBK_SegmentG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentG.CheckedChanged
        If CBK_SegmentG.Checked = True Then
            CBK_SegmentG.BackColor = Color.Red
        Else
            CBK_SegmentG.BackColor = Color.RosyBrown
        End If
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    ''' <summary>
    ''' P follows the same pattern, but the preset handler sets it from the point option rather than
    ''' from the character table.
    ''' </summary>
    Private Sub CBK_SegmentP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBK_SegmentP.CheckedChanged
        If CBK_SegmentP.Checked = True Then
            CBK_SegmentP.BackColor = Color.Red
        Else
            CBK_SegmentP.BackColor = Color.RosyBrown
        End If
        If Change_Display = True Then Exit Sub
        Make_Data()
    End Sub

    ''' <summary>
    ''' Loads a character's segment pattern into the A–G check boxes, then sets P and the sign name
    ''' from the point option, and rebuilds the data once. Segments follow the usual seven-segment
    ''' layout: for "1" only B and C are on, and for "8" all seven are on.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        ' Suppresses Make_Data in the segment handlers while up to eight boxes change one after
        ' another.
        Change_Display = True
        ' SelectedItem is compared as a string, so the cases are case-sensitive: "g" and "G", or
        ' "h" and "H", select different patterns.
        Select Case ComboBox8.SelectedItem
            Case "0"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = False
            Case "1"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = False
            Case "2"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = True
            Case "3"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = True
            Case "4"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "5"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "6"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "7"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = False
            Case "8"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "9"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "A"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "B"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "C"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = True
            Case "D"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = True
            Case "E"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "F"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            ' Lowercase g lights the same segments as "9".
            Case "g"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "G"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = False
            Case "h"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "H"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "i"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = False
            Case "I"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = False
            Case "J"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = False
            Case "L"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = False
            Case "n"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = True
            Case "N"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = False
            Case "o"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = True
            Case "O"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = False
            Case "P"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "q"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "r"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = False
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = True
            Case "S"
                CBK_SegmentA.Checked = True
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "t"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = False
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            Case "u"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = False
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = False
                CBK_SegmentG.Checked = False
            Case "U"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = True
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = False
            Case "Y"
                CBK_SegmentA.Checked = False
                CBK_SegmentB.Checked = True
                CBK_SegmentC.Checked = True
                CBK_SegmentD.Checked = True
                CBK_SegmentE.Checked = False
                CBK_SegmentF.Checked = True
                CBK_SegmentG.Checked = True
            ' An item without a case leaves the segment boxes as they were; the point and the name
            ' below are still updated.
            Case Else
        End Select
        ' With the point option on, P is lit and a dot is appended to the name, so "A" becomes
        ' "A.".
        If CBK_P_ON.Checked = True Then
            CBK_SegmentP.Checked = True
            TB_SignName.Text = ComboBox8.SelectedItem & "."
        Else
            CBK_SegmentP.Checked = False
            TB_SignName.Text = ComboBox8.SelectedItem
        End If
        ' Cleared before the final call so Make_Data runs; if it stayed True, every later segment
        ' click would only recolour.
        Change_Display = False
        Make_Data()
    End Sub

    ''' <summary>
    ''' Each of these three handlers only rebuilds the data; without a Handles clause, such a
    ''' handler runs only if attached with AddHandler.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Make_Data()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Make_Data()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Make_Data()
    End Sub

    ''' <summary>
    ''' Data is rebuilt only after IndexData_Controll confirms that all eight positions differ; the
    ''' handlers for B to P use the same gate.
    ''' </summary>
    Private Sub CBX_BitPlaceA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceA.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If

    End Sub

    Private Sub CBX_BitPlaceB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceB.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If

    End Sub

    Private Sub CBX_BitPlaceC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceC.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If

    End Sub

    Private Sub CBX_BitPlaceD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceD.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If

    End Sub

    Private Sub CBX_BitPlaceE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceE.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If
    End Sub

    Private Sub CBX_BitPlaceF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceF.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If

    End Sub

    Private Sub CBX_BitPlaceG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceG.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If

    End Sub

    Private Sub CBX_BitPlaceP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_BitPlaceP.SelectedIndexChanged
        If IndexData_Controll(False) = True Then
            Make_Data()
        End If
        ' This check runs whether or not validation passed. Index 8 in the P box unchecks P and
        ' disables the point controls, and any other index enables them again; set_text_to_data is
        ' called in both branches.
        If CBX_BitPlaceP.SelectedIndex = 8 Then
            set_text_to_data()
            ' If P was checked, unchecking it raises its CheckedChanged handler, which calls
            ' Make_Data when Change_Display is False.
            CBK_SegmentP.Checked = False
            CBK_P_ON.Enabled = False
            CBK_SegmentP.Enabled = False
            CBK_P_OnOff.Enabled = False

        Else
            set_text_to_data()
            CBK_P_ON.Enabled = True
            CBK_SegmentP.Enabled = True
            CBK_P_OnOff.Enabled = True

        End If

    End Sub

    'Quit application; closing the window saves the config and the signs in Form1_Closing
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        ' Passes a relative file name of the help document to the shell; any error, such as a
        ' missing file or no associated viewer, is ignored.
        Process.Start("7 Segment X51-help.pdf")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Hands the homepage address to the shell; errors are ignored, so a missing handler does
        ' not stop the program.
        Process.Start("www.vendor-homepage.example")
    End Sub

    ''' <summary>
    ''' Runs only the duplicate check, refreshing the "OK"/"&lt;-" labels and the group states
    ''' without rebuilding the data.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call IndexData_Controll(False)
    End Sub

    ''' <summary>
    ''' Toggling inversion changes the generated data, so it is rebuilt directly, without
    ''' validation.
    ''' </summary>
    Private Sub InvertCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertCheck.CheckedChanged
        Make_Data()
    End Sub

    ''' <summary>
    ''' Saves the configuration and the current sign data to two files in the executable's directory
    ''' whenever the form closes; the close is not cancelled, even if saving fails.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim dateipfad As String
        Dim exe_name As String
        Dim i As Integer
        Dim Sign_File As StreamWriter
        Dim exc As Exception
        ' Set first, so that control events raised during shutdown find IndexData_Controll
        ' returning False and skip Make_Data.
        Start = True
        Try
            ' Location gives the full path of the running assembly; only its directory part is
            ' used, so the files land beside the executable whatever the working directory is.
            exe_name = System.Reflection.Assembly.GetExecutingAssembly().Location
            dateipfad = Path.GetDirectoryName(exe_name)

            ' The False argument means overwrite, so the file holds only this session's values;
            ' enc is the shared encoding used for both files.
            Sign_File = New StreamWriter(dateipfad & "\7 Segment X51-config.spinf", False, enc)
            ' The header comes first, then one value per line in a fixed order that forms the file
            ' layout; a reader has to consume them in the same sequence, and inserting a value
            ' shifts every later one.
            Sign_File.WriteLine("DraroMex 7 Segment X51 Config File - Version1.0")
            ' Bit positions are written as indices in the order A–G, then P, matching the snapshot
            ' order in IndexData_Controll; a box with no selection writes -1.
            Sign_File.WriteLine(CBX_BitPlaceA.SelectedIndex)
            Sign_File.WriteLine(CBX_BitPlaceB.SelectedIndex)
            Sign_File.WriteLine(CBX_BitPlaceC.SelectedIndex)
            Sign_File.WriteLine(CBX_BitPlaceD.SelectedIndex)
            Sign_File.WriteLine(CBX_BitPlaceE.SelectedIndex)
            Sign_File.WriteLine(CBX_BitPlaceF.SelectedIndex)
            Sign_File.WriteLine(CBX_BitPlaceG.SelectedIndex)
            Sign_File.WriteLine(CBX_BitPlaceP.SelectedIndex)
            Sign_File.WriteLine(ComboBox11.SelectedIndex)
            ' WriteLine writes a Boolean as the text True or False.
            Sign_File.WriteLine(InvertCheck.Checked)
            ' Each entry of Sign_Config_ASM_C_BAT_AVR writes its own lines into the same stream,
            ' so the number of lines here depends on the array length and on Save_Data.
            For i = 0 To Sign_Config_ASM_C_BAT_AVR.Length - 1
                Sign_Config_ASM_C_BAT_AVR(i).Save_Data(Sign_File)
            Next
            ' These four values follow the per-entry block, so their line positions move whenever
            ' the array length or the Save_Data output changes.
            Sign_File.WriteLine(ComboBox9.SelectedIndex)
            Sign_File.WriteLine(ComboBox10.SelectedIndex)
            Sign_File.WriteLine(CBK_Ascii.Checked)
            Sign_File.WriteLine(CBK_Always_P.Checked)
            ' The config file is closed before the variable is reused for the second writer;
            ' closing flushes its buffered lines.
            Sign_File.Close()
            ' The sign data goes to a separate file, also overwritten each time and written
            ' entirely by Specific_Data.Save_Sign_Data.
            Sign_File = New StreamWriter(dateipfad & "\7 Segment X51-olddata.s7d", False, enc)
            Specific_Data.Save_Sign_Data(Sign_File)
            Sign_File.Close()
        Catch exc
            MsgBox(exc.ToString)
        End Try
    End Sub

End Class
