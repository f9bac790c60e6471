' Jobs 6, 9, 10 and 11: specific signs, .s7d files, picture and print.
Public Class SpecificSignTests
    ' Picture coordinates of display 1 (display n is 123 pixels further right).
    Private Const SegmentAX As Integer = 74, SegmentAY As Integer = 45, PointX As Integer = 111, PointY As Integer = 162

    ''' <summary>
    ''' Holds a version 1.1 signs file with one sign line: the line label, the name "deg", eight
    ''' tab-separated segment flags and a trailing tab; StartTests also writes it to disk as a file
    ''' to load.
    ''' </summary>
    Public Const SignsV11 As String = "DraroMex 7 Segment X51 Data File (S7D) - Version1.1" & vbCrLf &
        "Specificdata1:" & vbTab & "deg" & vbTab & "True" & vbTab & "True" & vbTab & "False" & vbTab & "False" & vbTab & "False" & vbTab & "True" & vbTab & "True" & vbTab & "False" & vbTab & vbCrLf

    <Fact>
    Public Sub PickADisplayToggleASegmentAndNameIt()
        Dim form = StartForm()
        Try
            form.BTN_Display3.PerformClick()
            ' Display 3 lies 2 × 123 = 246 pixels right of display 1, so this click lands on
            ' segment A of display 3 and also selects that display.
            ClickPicture(form, SegmentAX + 246, SegmentAY)
            form.TB_SignName.Text = "top"
            Assert.True(form.CBK_SegmentA.Checked)
            ' Only segment A is on, so the expected binary text has just its lowest bit set.
            Assert.Equal(" 00000001b", form.TextBox1.Text)
            ' The selected display's button blinks by blanking its caption; sampling every 100 ms
            ' for 12 ticks (about 1.2 s) should catch at least one blank moment.
            Dim blinked = False
            For tick = 1 To 12
                Pump(100)
                blinked = blinked Or form.BTN_Display3.Text = ""
            Next
            Assert.True(blinked)
            ' Only the selected display's button blinks, so display 1 keeps its caption.
            Assert.Equal("Display 1", form.BTN_Display1.Text)
            Dim pic = Picture(form)
            Assert.Equal(Color.Red.ToArgb(), pic.GetPixel(SegmentAX + 246, SegmentAY).ToArgb())
            ' The same spot on display 2 (one offset of 123) stays light gray, the unlit colour,
            ' so the click changed display 3 only.
            Assert.Equal(Color.LightGray.ToArgb(), pic.GetPixel(SegmentAX + 123, SegmentAY).ToArgb())
            ' Scans x from 255 to 371 on row 202, the strip under display 3, for any dark pixel
            ' left by the drawn name "top".
            Assert.True(Enumerable.Range(255, 117).Any(Function(x) pic.GetPixel(x, 202).GetBrightness() < 0.5), "no name under display 3")

            ' Selecting display 1 switches the check boxes to its own segments, which are still
            ' off.
            form.BTN_Display1.PerformClick()
            Assert.False(form.CBK_SegmentA.Checked)
            ' The test expects this button to bring display 3's sign to display 1, with both its
            ' segment and its name.
            form.BTN_DisplayUP3.PerformClick()
            Assert.True(form.CBK_SegmentA.Checked)
            Assert.Equal("top", form.TB_SignName.Text)
            Assert.Equal(Color.Red.ToArgb(), Picture(form).GetPixel(SegmentAX, SegmentAY).ToArgb())
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub AClickTogglesTheSegmentOfTheDisplayUnderIt()
        Dim form = StartForm()
        Try
            ' Display 8 starts 7 × 123 = 861 pixels to the right, so x = 963 is 102 pixels into
            ' that display, where segment B sits.
            ClickPicture(form, 963, 70)                  ' segment B of display 8
            Assert.Equal({False, True}, {form.CBK_SegmentA.Checked, form.CBK_SegmentB.Checked})
            ClickPicture(form, 963, 70)
            Assert.False(form.CBK_SegmentB.Checked)
            ' 190 − 123 = 67 on display 2, at the height of the middle segment G.
            ClickPicture(form, 190, 99)                  ' segment G of display 2
            Assert.True(form.CBK_SegmentG.Checked)
            ' A click that hits no segment still selects the display under it, so the boxes now
            ' show display 1, whose G is off.
            ClickPicture(form, 130, 99)                  ' left of x = 132 is still display 1
            Assert.False(form.CBK_SegmentG.Checked)
            ClickPicture(form, 134, 99)                  ' display 2 again, on no segment
            Assert.True(form.CBK_SegmentG.Checked)
            ClickPicture(form, PointX, PointY)
            Assert.True(form.CBK_SegmentP.Checked)
            ' Index 8 is the "none" bit place, which leaves the point no bit to set.
            form.CBX_BitPlaceP.SelectedIndex = 8
            ' Point of display 2; with "none" the click must not set P.
            ClickPicture(form, PointX + 123, PointY)     ' no point to toggle on "none"
            Assert.False(form.CBK_SegmentP.Checked)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub EachSkinDrawsItsColours()
        ' Sixteen skins in four groups of four, one lit-segment colour per skin; the third group's
        ' third skin is the odd one out.
        Dim lit = {Color.Red, Color.Red, Color.Red, Color.Red, Color.SpringGreen, Color.SpringGreen, Color.SpringGreen, Color.SpringGreen,
                   Color.Yellow, Color.Yellow, Color.LightYellow, Color.Yellow, Color.Blue, Color.Blue, Color.Blue, Color.Blue}
        ' Background colour per skin, read at (2, 2) below.
        Dim back = {Color.White, Color.White, Color.Brown, Color.White, Color.White, Color.White, Color.DarkGreen, Color.White,
                    Color.White, Color.White, Color.Yellow, Color.White, Color.White, Color.White, Color.DarkBlue, Color.White}
        Dim form = StartForm()
        Try
            form.CBK_SegmentA.Checked = True
            For skin = 0 To 15
                form.ComboBox9.SelectedIndex = skin
                Dim pic = Picture(form)
                Assert.Equal(lit(skin).ToArgb(), pic.GetPixel(SegmentAX, SegmentAY).ToArgb())
                Assert.Equal(back(skin).ToArgb(), pic.GetPixel(2, 2).ToArgb())
                ' Pixel (12, 12) is gray only for the first skin of each group; skin 4 gives Gray,
                ' while skin 6 gives its background, DarkGreen.
                Dim gap = If(skin Mod 4 = 0, Color.Gray, back(skin))
                Assert.Equal(gap.ToArgb(), pic.GetPixel(12, 12).ToArgb())
                ' An unlit segment is light gray for the first two skins of each group and
                ' background otherwise: skin 1 gives LightGray, skin 2 gives Brown.
                Dim off = If(skin Mod 4 < 2, Color.LightGray, back(skin))
                Assert.Equal(off.ToArgb(), pic.GetPixel(SegmentAX, 153).ToArgb())
            Next
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub PointNoneHidesThePointUnlessAlwaysShown()
        Dim form = StartForm()
        Try
            ' With the default bit place, the unlit point is drawn light gray like any other off
            ' segment.
            Assert.Equal(Color.LightGray.ToArgb(), Picture(form).GetPixel(PointX, PointY).ToArgb())
            form.CBX_BitPlaceP.SelectedIndex = 8
            ' On "none" the point is drawn gray instead, as if it were absent.
            Assert.Equal(Color.Gray.ToArgb(), Picture(form).GetPixel(PointX, PointY).ToArgb())
            ' Always showing the point brings back the normal unlit colour even on "none".
            form.CBK_Always_P.Checked = True
            Assert.Equal(Color.LightGray.ToArgb(), Picture(form).GetPixel(PointX, PointY).ToArgb())
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub SignsSaveAndLoadAsS7d()
        Dim file = Path.Combine(Path.GetTempPath(), "7seg-signs.s7d")
        ' The file is deleted first, so the read below can only see what this run saved.
        IO.File.Delete(file)
        Dim form = StartForm()
        Try
            ' Picking the preset "8" with the point on should give the name "8." and all eight
            ' flags set.
            form.CBK_P_ON.Checked = True
            form.ComboBox8.SelectedItem = "8"
            Pump()
            form.SFD_SpecificData.FileName = file
            ' ClickAnswering answers the save dialog with OK, so the save goes to the file name
            ' set just above.
            ClickAnswering(form.BTN_Save_S7D, DialogResult.OK)
        Finally
            CloseForm(form)
        End Try
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal("DraroMex 7 Segment X51 Data File (S7D) - Version1.1", lines(0))
        ' Each saved sign line has the label, the name, eight flags and a trailing tab.
        Assert.Equal("Specificdata1:" & vbTab & "8." & vbTab & String.Join(vbTab, Enumerable.Repeat("True", 8)) & vbTab, lines(1))

        ' A fresh form, so everything checked next can only come from the loaded file.
        form = StartForm()
        Try
            form.OFD_SpecificData.FileName = file
            ClickAnswering(form.BTN_Load_S7D, DialogResult.OK)
            Assert.Equal("8.", form.TB_SignName.Text)
            Assert.True(form.CBK_SegmentD.Checked And form.CBK_SegmentP.Checked And form.CBK_P_ON.Checked)
            Assert.Equal(Color.Red.ToArgb(), Picture(form).GetPixel(PointX, PointY).ToArgb())
        Finally
            CloseForm(form)
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub TheOlderVersion10LayoutLoadsAndOtherFilesAreRefused()
        Dim file = Path.Combine(Path.GetTempPath(), "7seg-old.s7d")
        ' The 1.0 layout has, for each of eight signs, eight flag lines followed by a name line,
        ' all after the header.
        Dim text As New Text.StringBuilder("DraroMex 7 Segment X51 Data File (S7D) - Version1.0" & vbCrLf)
        For sign = 1 To 8
            For segment = 0 To 7
                ' Sign n has only flag n − 1 set, so sign 1 lights only A and sign 4 lights only
                ' D.
                text.Append(If(segment = sign - 1, "True", "False") & vbCrLf)
            Next
            text.Append("old" & sign & vbCrLf)
        Next
        IO.File.WriteAllText(file, text.ToString())
        Dim form = StartForm()
        Try
            form.OFD_SpecificData.FileName = file
            ClickAnswering(form.BTN_Load_S7D, DialogResult.OK)
            Assert.Equal({"old1", "True", "False"}, {form.TB_SignName.Text, form.CBK_SegmentA.Checked.ToString(), form.CBK_SegmentB.Checked.ToString()})
            form.BTN_Display4.PerformClick()
            Assert.Equal({"old4", "True", "False"}, {form.TB_SignName.Text, form.CBK_SegmentD.Checked.ToString(), form.CBK_SegmentA.Checked.ToString()})

            ' A config header is not a signs header, so this load must fail.
            IO.File.WriteAllText(file, "DraroMex 7 Segment X51 Config File - Version1.0" & vbCrLf)
            Dim seen = ClickAnswering(form.BTN_Load_S7D, DialogResult.OK)
            ' The last message shown repeats the failure text twice, joined by a line break.
            Assert.Equal("Failed to load the file!" & vbCrLf & "Failed to load the file!", seen.Last())
            ' A failed load keeps the signs already in the form.
            Assert.Equal("old4", form.TB_SignName.Text)
        Finally
            CloseForm(form)
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub PictureSavesAsBmpGifAndPng()
        Dim form = StartForm()
        Try
            For Each kind In {Drawing.Imaging.ImageFormat.Bmp, Drawing.Imaging.ImageFormat.Gif, Drawing.Imaging.ImageFormat.Png}
                ' The format's name in lower case becomes the extension: "bmp", "gif" or "png".
                Dim file = Path.Combine(Path.GetTempPath(), "7seg-picture." & kind.ToString().ToLower())
                IO.File.Delete(file)
                form.SFD_SavePicture.FileName = file
                ClickAnswering(form.BTN_Save_All_Pic, DialogResult.OK)
                Using image = Drawing.Image.FromFile(file)
                    ' The format GUID proves the content, and not just the extension, is of that
                    ' kind.
                    Assert.Equal(kind.Guid, image.RawFormat.Guid)
                    ' The whole strip of eight displays, 1000 by 216 pixels.
                    Assert.Equal(New Size(1000, 216), image.Size)
                End Using
                IO.File.Delete(file)
            Next
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub PrintPutsPictureCaptionAndDateOnALandscapePage()
        Dim form = StartForm()
        Try
            form.ComboBox8.SelectedItem = "8"
            Pump()
            ' The preview controller renders the printed pages into images instead of sending them
            ' to a printer.
            Dim preview As New Drawing.Printing.PreviewPrintController()
            Dim landscape As Boolean
            form.PD_Zeichen.PrintController = preview
            ' The page event reports the settings actually used for the page.
            AddHandler form.PD_Zeichen.PrintPage, Sub(sender, e) landscape = e.PageSettings.Landscape
            ClickAnswering(form.BTN_Print, DialogResult.OK)
            Assert.True(landscape)
            Dim pages = preview.GetPreviewPageInfo()
            Assert.Single(pages)
            Dim page = CType(pages(0).Image, Bitmap)
            ' Reports whether any pixel in a 100 by 12 block at (left, top) is darker than
            ' brightness 0.3, which text leaves behind.
            Dim dark = Function(left As Integer, top As Integer) Enumerable.Range(left, 100).Any(Function(x) Enumerable.Range(top, 12).Any(Function(y) page.GetPixel(x, y).GetBrightness() < 0.3))
            ' The picture is placed 100 pixels in from the page's top-left corner, so display 1's
            ' segment A shows up shifted by that amount.
            Assert.Equal(Color.Red.ToArgb(), page.GetPixel(100 + SegmentAX, 100 + SegmentAY).ToArgb())
            Assert.True(dark(50, 5), "no caption")
            Assert.True(dark(50, 500), "no date")
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class
