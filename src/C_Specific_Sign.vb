''' <summary>
''' Renders a row of eight seven-segment digits, each with a decimal point and a caption, into one
''' shared 1000×216 bitmap, and keeps each digit's segment states and caption in public arrays.
''' Make_Sign_Big_Picture writes the segments passed in into the row chosen by Anzeige_Nummer, then
''' redraws all eight digits from the arrays using a skin and a scale factor. Save_Sign_Big_Picture
''' and Print_Sign_Big_Picture output whatever that bitmap last held, so they need a prior render to
''' show anything. Load_Sign_Data and Save_Sign_Data move the arrays to and from a text stream that
''' the caller opens and closes, and only the header-tagged tab format written here round-trips.
''' </summary>
Class C_Specific_Sign

#Region "Private Variablen"
    ''' <summary>
    ''' Single canvas reused by every render. The function returns this same object, so a caller's
    ''' reference changes when the next render draws over it.
    ''' </summary>
    Private Zeichen_Bitmap As New Bitmap(1000, 216)
#End Region
#Region "Public Variablen"
    ''' <summary>
    ''' Only indices 1 to 8 are read or written; index 0 stays unused.
    ''' </summary>
    Public SignName(8) As String
    ''' <summary>
    ''' Row is the digit number 1 to 8 (row 0 unused). Columns 0 to 6 hold segments 1 to 7, and
    ''' column 7 holds the decimal point.
    ''' </summary>
    Public AnzeigePen(8, 7) As Boolean
    ''' <summary>
    ''' Selects the row that Make_Sign_Big_Picture overwrites with its segment arguments. The other
    ''' seven rows keep their stored states.
    ''' </summary>
    Public Anzeige_Nummer As Integer = 1
#End Region
#Region "Public Functions&Subs"

#Region "Make Sign Big Picture"
    ''' <summary>
    ''' Returns Nothing if an exception escapes the outer Try, because the Catch does not return.
    ''' For example, a Skin_Number outside 0 to 15 leaves every brush unset, so the first
    ''' FillRectangle throws.
    ''' </summary>
    Public Function Make_Sign_Big_Picture(ByVal Faktor As Integer, ByVal SignSeg1 As Boolean, ByVal SignSeg2 As Boolean, ByVal SignSeg3 As Boolean, ByVal SignSeg4 As Boolean, ByVal SignSeg5 As Boolean, ByVal SignSeg6 As Boolean, ByVal SignSeg7 As Boolean, ByVal SignSegP As Boolean, ByVal Without_P As Boolean, ByRef Skin_Number As Integer) As Bitmap
        Try
            Dim Drawing_Color_Background As Brush
            Dim Drawing_Color_PenOFF As Color
            Dim Big_Graphic As Graphics = Graphics.FromImage(Zeichen_Bitmap)
            ' Seven separate 9-pixel pens, one per segment, recoloured on or off for each digit.
            ' The width does not scale with Faktor.
            Dim Seg_0 As New Pen(Color.Red, 9)
            Dim Seg_1 As New Pen(Color.Red, 9)
            Dim Seg_2 As New Pen(Color.Red, 9)
            Dim Seg_3 As New Pen(Color.Red, 9)
            Dim Seg_4 As New Pen(Color.Red, 9)
            Dim Seg_5 As New Pen(Color.Red, 9)
            Dim Seg_6 As New Pen(Color.Red, 9)
            Dim LedP_PenColor As Brush
            Seg_0.StartCap = Drawing2D.LineCap.Triangle
            Seg_1.StartCap = Drawing2D.LineCap.Triangle
            Seg_2.StartCap = Drawing2D.LineCap.Triangle
            Seg_3.StartCap = Drawing2D.LineCap.Triangle
            Seg_4.StartCap = Drawing2D.LineCap.Triangle
            Seg_5.StartCap = Drawing2D.LineCap.Triangle
            Seg_6.StartCap = Drawing2D.LineCap.Triangle
            Seg_0.EndCap = Drawing2D.LineCap.Triangle
            Seg_1.EndCap = Drawing2D.LineCap.Triangle
            Seg_2.EndCap = Drawing2D.LineCap.Triangle
            Seg_3.EndCap = Drawing2D.LineCap.Triangle
            Seg_4.EndCap = Drawing2D.LineCap.Triangle
            Seg_5.EndCap = Drawing2D.LineCap.Triangle
            Seg_6.EndCap = Drawing2D.LineCap.Triangle
            ' The X offset is computed again for each digit inside the loop. CType rounds
            ' 10/Faktor to the nearest even integer on ties, so Faktor 4 gives 2.5, which becomes
            ' 2.
            Dim Signversatz_Big As Integer = CType(10 / Faktor, Integer) + (41 * Anzeige_Nummer)
            ' The caption font is a fixed 12 pixels, so captions do not grow with Faktor.
            Dim SignNameFont As New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            'Designeinstellungen
            Dim Drawing_Color_PenON_Brush As Brush
            Dim Drawing_Color_PenON As Color
            Dim Drawing_Color_Background_Transparent As Brush
            Dim Drawing_Color_Background_Cover As Brush
            ' Skins come in groups of four per colour. In the first two, unlit segments are light
            ' gray, and they differ only in the gap brush (Gray or Transparent). In the last two,
            ' unlit segments and the unlit point are transparent, so only lit segments show on the
            ' background brush.
            Select Case Skin_Number
                Case 0 'Rot_Normal
                    Drawing_Color_PenON = Color.Red
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.Red
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Gray
                Case 1 'Rot_Luecken
                    Drawing_Color_PenON = Color.Red
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.Red
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 2 'Rot_AnImmer_Rostrot
                    Drawing_Color_PenON = Color.Red
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.Red
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.Brown
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 3 'Rot_AnImmer_Rotschwarz
                    Drawing_Color_PenON = Color.Red
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.Red
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 4 'Grn_Normal
                    Drawing_Color_PenON = Color.SpringGreen
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.SpringGreen
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Gray
                Case 5 'Grn_Luecken
                    Drawing_Color_PenON = Color.SpringGreen
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.SpringGreen
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 6 'Grn_AnImmer_Gruendunkelgrn
                    Drawing_Color_PenON = Color.SpringGreen
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.SpringGreen
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.DarkGreen
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 7 'Grn_AnImmer_Gruenschwarz
                    Drawing_Color_PenON = Color.SpringGreen
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.SpringGreen
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 8 'Gelb_Normal
                    Drawing_Color_PenON = Color.Yellow
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.Yellow
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Gray
                Case 9 'Gelb_Luecken
                    Drawing_Color_PenON = Color.Yellow
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.Yellow
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 10 'Gelb_AnImmer_Hellgelb
                    Drawing_Color_PenON = Color.LightYellow
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.LightYellow
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.Yellow
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 11 'Gelb_AnImmer_Gelbschwarz
                    Drawing_Color_PenON = Color.Yellow
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.Yellow
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 12 'Blau_Normal
                    Drawing_Color_PenON = Color.Blue
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.Blue
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Gray
                Case 13 'Blau_Luecken
                    Drawing_Color_PenON = Color.Blue
                    Drawing_Color_PenOFF = Color.LightGray
                    Drawing_Color_PenON_Brush = Brushes.Blue
                    Drawing_Color_Background_Cover = Brushes.LightGray
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 14 'Blau_AnImmer_Blaudunkelblau
                    Drawing_Color_PenON = Color.Blue
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.Blue
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.DarkBlue
                    Drawing_Color_Background_Transparent = Brushes.Transparent
                Case 15 'Blau_AnImmer_Blauschwarz
                    Drawing_Color_PenON = Color.Blue
                    Drawing_Color_PenOFF = Color.Transparent
                    Drawing_Color_PenON_Brush = Brushes.Blue
                    Drawing_Color_Background_Cover = Brushes.Transparent
                    Drawing_Color_Background = Brushes.White
                    Drawing_Color_Background_Transparent = Brushes.Transparent
            End Select

            ' Hintergrund loeschen
            Big_Graphic.FillRectangle(Drawing_Color_Background, 0, 0, 1000, 216)
            ' The new state goes into the stored row before drawing, so this digit shows the
            ' arguments while the other seven show earlier calls or loaded data.
            AnzeigePen(Anzeige_Nummer, 0) = SignSeg1
            AnzeigePen(Anzeige_Nummer, 1) = SignSeg2
            AnzeigePen(Anzeige_Nummer, 2) = SignSeg3
            AnzeigePen(Anzeige_Nummer, 3) = SignSeg4
            AnzeigePen(Anzeige_Nummer, 4) = SignSeg5
            AnzeigePen(Anzeige_Nummer, 5) = SignSeg6
            AnzeigePen(Anzeige_Nummer, 6) = SignSeg7
            AnzeigePen(Anzeige_Nummer, 7) = SignSegP

            ' Every digit is redrawn on each call because the background fill above erases the
            ' whole canvas. Example with Faktor 3: the offset for digit 8 is 3 + 287 = 290. Its
            ' box starts at x 870 and is 117 wide, ending at 987, and the caption ends at y 209,
            ' so everything fits in 1000×216.
            For Index As Integer = 1 To 8
                Signversatz_Big = CType(10 / Faktor, Integer) + (41 * (Index - 1))
                ' A failure while drawing one digit skips only the rest of that digit; the loop
                ' continues with the next one.
                Try
                    ' Lücke
                    Big_Graphic.FillRectangle(Drawing_Color_Background_Transparent, Faktor * Signversatz_Big, Faktor * 3, Faktor * 39, Faktor * 60)

                    ' Segment1
                    If AnzeigePen(Index, 0) = True Then
                        Seg_0.Color = Drawing_Color_PenON
                    Else
                        Seg_0.Color = Drawing_Color_PenOFF
                    End If
                    ' Segment 1 is the top bar at y 15. All coordinates are in the unscaled 39×60
                    ' digit box and are multiplied by Faktor.
                    Big_Graphic.DrawLine(Seg_0, Faktor * (Signversatz_Big + 14), Faktor * 15, Faktor * (Signversatz_Big + 31), Faktor * 15)

                    ' Segment2
                    If AnzeigePen(Index, 1) = True Then
                        Seg_1.Color = Drawing_Color_PenON
                    Else
                        Seg_1.Color = Drawing_Color_PenOFF
                    End If
                    ' Segment 2 is the upper right bar. Its X moves from 32 to 30 going down,
                    ' which slants the digit to the right.
                    Big_Graphic.DrawLine(Seg_1, Faktor * (Signversatz_Big + 32), Faktor * 16, Faktor * (Signversatz_Big + 30), Faktor * 31)

                    ' Segment3
                    If AnzeigePen(Index, 2) = True Then
                        Seg_2.Color = Drawing_Color_PenON
                    Else
                        Seg_2.Color = Drawing_Color_PenOFF
                    End If
                    ' Segment 3 is the lower right bar, continuing the slant from 29 to 27.
                    Big_Graphic.DrawLine(Seg_2, Faktor * (Signversatz_Big + 29), Faktor * 35, Faktor * (Signversatz_Big + 27), Faktor * 49)

                    ' Segment4
                    If AnzeigePen(Index, 3) = True Then
                        Seg_3.Color = Drawing_Color_PenON
                    Else
                        Seg_3.Color = Drawing_Color_PenOFF
                    End If
                    ' Segment 4 is the bottom bar at y 51, shifted left of the top bar to follow
                    ' the slant.
                    Big_Graphic.DrawLine(Seg_3, Faktor * (Signversatz_Big + 8), Faktor * 51, Faktor * (Signversatz_Big + 26), Faktor * 51)

                    ' Segment5
                    If AnzeigePen(Index, 4) = True Then
                        Seg_4.Color = Drawing_Color_PenON
                    Else
                        Seg_4.Color = Drawing_Color_PenOFF
                    End If
                    ' Segment 5 is the lower left bar.
                    Big_Graphic.DrawLine(Seg_4, Faktor * (Signversatz_Big + 9), Faktor * 35, Faktor * (Signversatz_Big + 7), Faktor * 49)

                    ' Segment6
                    If AnzeigePen(Index, 5) = True Then
                        Seg_5.Color = Drawing_Color_PenON
                    Else
                        Seg_5.Color = Drawing_Color_PenOFF
                    End If
                    ' Segment 6 is the upper left bar.
                    Big_Graphic.DrawLine(Seg_5, Faktor * (Signversatz_Big + 12), Faktor * 16, Faktor * (Signversatz_Big + 10), Faktor * 31)

                    ' Segment7
                    If AnzeigePen(Index, 6) = True Then
                        Seg_6.Color = Drawing_Color_PenON
                    Else
                        Seg_6.Color = Drawing_Color_PenOFF
                    End If
                    ' Segment 7 is the middle bar at y 33. The fractional ends are scaled before
                    ' rounding, e.g. Faktor 2 with offset 87 gives 2 × 97.1 = 194.2, which becomes
                    ' 194.
                    Big_Graphic.DrawLine(Seg_6, CType(Faktor * (Signversatz_Big + 10.1), Integer), Faktor * 33, CType(Faktor * (Signversatz_Big + 28.9), Integer), Faktor * 33)

                    ' Punkt
                    If Without_P = True Then
                        LedP_PenColor = Brushes.Transparent
                    ElseIf AnzeigePen(Index, 7) = True Then
                        LedP_PenColor = Drawing_Color_PenON_Brush
                    Else
                        ' An unlit point is filled with the cover brush rather than the unlit pen
                        ' colour. In the last two skins of each group this brush is transparent,
                        ' so the point disappears.
                        LedP_PenColor = Drawing_Color_Background_Cover
                    End If
                    ' The point's position scales with Faktor, but its 13×13 size does not.
                    Big_Graphic.FillEllipse(LedP_PenColor, Faktor * (Signversatz_Big + 32), Faktor * 52, 13, 13)
                    ' The caption box is as wide as the scaled digit and sits below it. Its height
                    ' stays 14 pixels, matching the unscaled font.
                    Dim SignNamePos As New RectangleF(Faktor * Signversatz_Big, Faktor * 65, Faktor * 39, 14)
                    Dim SignNameFormat As New StringFormat()
                    SignNameFormat.Alignment = StringAlignment.Center
                    Big_Graphic.DrawString(SignName(Index), SignNameFont, Brushes.Black, SignNamePos, SignNameFormat)
                    SignNameFormat.Dispose()
                Catch ex As Exception
                End Try
            Next
            ' Only the drawing objects created here are disposed. The bitmap field is kept because
            ' it is returned and later used by Save and Print.
            Big_Graphic.Dispose() : SignNameFont.Dispose()
            Seg_0.Dispose() : Seg_1.Dispose() : Seg_2.Dispose() : Seg_3.Dispose() : Seg_4.Dispose() : Seg_5.Dispose() : Seg_6.Dispose()
            Return Zeichen_Bitmap
        Catch ex As Exception
        End Try
    End Function
#End Region
#Region "Save Sign Big Picture"
    Public Function Save_Sign_Big_Picture(ByVal Filename As String)
        ' The extension is compared in any case; any extension other than GIF or PNG is written as
        ' BMP data under the given name.
        If Filename.EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Then
            ' Saves the last rendered canvas. Before any render, the bitmap has not been drawn on.
            Zeichen_Bitmap.Save(Filename, System.Drawing.Imaging.ImageFormat.Gif)
        ElseIf Filename.EndsWith(".png", StringComparison.OrdinalIgnoreCase) Then
            Zeichen_Bitmap.Save(Filename, System.Drawing.Imaging.ImageFormat.Png)
        Else
            Zeichen_Bitmap.Save(Filename, System.Drawing.Imaging.ImageFormat.Bmp)
        End If
    End Function
#End Region
#Region "Print Sign Big Picture"
    Public Function Print_Sign_Big_Picture(ByVal Print As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim GraphicToPrint As Graphics = Print.Graphics
            ' The image is drawn at its pixel size at the top-left margin corner and is not fitted
            ' to the page.
            GraphicToPrint.DrawImageUnscaled(Zeichen_Bitmap, Print.MarginBounds.X, Print.MarginBounds.Y)
            ' Everything fits on one page, so printing ends after this page.
            Print.HasMorePages = False
        Catch
        End Try
    End Function
#End Region
#Region "Load_Sign_Data"
    ''' <summary>
    ''' The caller owns the stream; it is neither closed nor rewound here. The first line must match
    ''' one of the two headers exactly. An exception midway leaves the arrays partly overwritten
    ''' with the new data.
    ''' </summary>
    Public Function Load_Sign_Data(ByVal file As System.IO.StreamReader)
        Try
            Const File_Identifier_Text_V10 = "DraroMex 7 Segment X51 Data File (S7D) - Version1.0"
            Const File_Identifier_Text_V11 = "DraroMex 7 Segment X51 Data File (S7D) - Version1.1"
            Dim Lies_String As String = file.ReadLine
            ' In the 1.0 layout, each digit has eight lines of segment values followed by a
            ' caption line. Each value line is converted implicitly from string to Boolean, so
            ' text such as "True" or "False" is accepted.
            If Lies_String = File_Identifier_Text_V10 Then
                For Sign_Number As Integer = 1 To 8
                    For Segment_Number As Integer = 0 To 7
                        AnzeigePen(Sign_Number, Segment_Number) = file.ReadLine
                    Next
                    SignName(Sign_Number) = file.ReadLine
                Next
            ElseIf Lies_String = File_Identifier_Text_V11 Then
                For Sign_Number As Integer = 1 To 8
                    ' In the 1.1 layout, each digit is one tab-separated line. Field 0 is a label,
                    ' field 1 is the caption, and fields 2 to 9 are the eight segment values.
                    ' Extra fields, such as the trailing empty one written by Save_Sign_Data, are
                    ' ignored.
                    Dim Sign_Fields As String() = file.ReadLine.Split(Chr(9))
                    SignName(Sign_Number) = Sign_Fields(1)
                    For Segment_Number As Integer = 0 To 7
                        AnzeigePen(Sign_Number, Segment_Number) = CBool(Sign_Fields(Segment_Number + 2))
                    Next
                Next
            Else
                ' An unknown header leaves the arrays untouched.
                MsgBox("Failed to load the file!" & Chr(13) & Chr(10) & "Failed to load the file!") : Exit Function
            End If
        Catch ex As Exception
            MsgBox("Failed to load the file!" & Chr(13) & Chr(10) & ex.ToString) : Exit Function
        End Try
    End Function
#End Region
#Region "Save_Sign_Data"
    ''' <summary>
    ''' Always writes the 1.1 layout that Load_Sign_Data reads back. Captions must not contain tabs,
    ''' since loading splits each line on tabs. The stream is not flushed or closed here.
    ''' </summary>
    Public Function Save_Sign_Data(ByVal file As System.IO.StreamWriter)
        file.WriteLine("DraroMex 7 Segment X51 Data File (S7D) - Version1.1")
        For Sign_Number As Integer = 1 To 8
            ' The label field is written for readability only; loading skips it and relies on line
            ' order for the digit number.
            file.Write("Specificdata" & Sign_Number & ":" & Chr(9) & SignName(Sign_Number) & Chr(9))
            For Segment_Number As Integer = 0 To 7
                ' CStr writes "True" or "False", which CBool parses on load. Each value is
                ' followed by a tab, leaving an empty last field before the line break.
                file.Write(CStr(AnzeigePen(Sign_Number, Segment_Number)) & Chr(9))
            Next
            file.Write(Chr(13) & Chr(10))
        Next
    End Function
#End Region
#End Region

End Class
