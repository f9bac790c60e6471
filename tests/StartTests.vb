' Jobs 1, 9 (a file named at start), 12 and 13: start, first start, restore, help, close and quit.
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheValuesOfTheConfigFile()
        Dim seen As New List(Of String)
        ' The config is given as values separated by "|"; the assertions below read back the bit
        ' places of A and P, the number format, output language, comment sign, prefix, suffix,
        ' array mode, skin, ASCII and always-point settings.
        Dim form = StartForm("7|6|5|4|3|2|1|0|2|True|" &
                             "%|b|+|d|$|h|DB|;|False|False|" &
                             "0b||||0x||.db|;|True|False|" &
                             "0b|U||U|0x|U||//|True|False|" &
                             "5|2|True|True", seen:=seen)
        Try
            Assert.Equal(7, form.CBX_BitPlaceA.SelectedIndex)
            Assert.Equal(0, form.CBX_BitPlaceP.SelectedIndex)
            Assert.Equal("hexadecimal", form.ComboBox11.Text)
            Assert.True(form.InvertCheck.Checked)
            Assert.Equal("C", form.ComboBox10.Text)
            Assert.Equal("//", form.CommentSign.Text)
            Assert.Equal("0x", form.Datahf.Text)
            Assert.Equal("U", form.Datahb.Text)
            Assert.True(form.CBK_ArrayData.Checked)
            Assert.False(form.DataByte.Enabled)
            Assert.Equal(5, form.ComboBox9.SelectedIndex)
            Assert.True(form.CBK_Ascii.Checked)
            Assert.True(form.CBK_Always_P.Checked)
            ' Under dotnet test the host passes "--port" as the first argument, so the start asks
            ' about loading a file by that name; this is the only message shown.
            Assert.Equal({"Do you really want to load this ""--port"" file?" & vbCrLf & "If the specific characters at the last session have not saved, then it will lost."}, seen)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub AFileNamedAtStartIsLoadedAfterYes()
        ' Under dotnet test the first argument is the test host's "--port": a signs file of that
        ' name in the working folder is what the program is asked to load.
        Dim before = Environment.CurrentDirectory
        ' The relative name "--port" is resolved in the temp folder, where the file is written
        ' next.
        Environment.CurrentDirectory = Path.GetTempPath()
        IO.File.WriteAllText("--port", SpecificSignTests.SignsV11)
        Try
            ' Answering Yes makes the start load the "deg" sign from that file.
            Dim form = StartForm(answer:=DialogResult.Yes)
            Try
                Assert.Equal("deg", form.TB_SignName.Text)
                ' In SignsV11, F and G are flagged True and C is flagged False.
                Assert.True(form.CBK_SegmentF.Checked And form.CBK_SegmentG.Checked And Not form.CBK_SegmentC.Checked)
            Finally
                CloseForm(form)
            End Try
        Finally
            ' The working folder is put back even on failure, so later tests do not run in the
            ' temp folder.
            IO.File.Delete("--port")
            Environment.CurrentDirectory = before
        End Try
    End Sub

    <Fact>
    Public Sub CloseSavesAndTheNextStartRestores()
        Dim form = StartForm()
        ' These changes, made to one form, are only kept if the close writes them to the config
        ' and last-session files.
        form.CBX_BitPlaceA.SelectedIndex = 7
        form.CBX_BitPlaceP.SelectedIndex = 0
        form.ComboBox11.SelectedIndex = 1
        form.ComboBox10.SelectedIndex = 1
        form.Datahf.Text = "$"
        form.ComboBox9.SelectedIndex = 6
        form.CBK_Always_P.Checked = True
        form.BTN_Display2.PerformClick()
        form.ComboBox8.SelectedItem = "L"
        Pump()
        CloseForm(form)
        ' Closing wrote the config file, and its header comes first.
        Assert.Equal(ConfigHeader, IO.File.ReadLines(ConfigFile).First())

        ' Nothing for the config leaves in place what the close just wrote, so this start restores
        ' it.
        form = StartForm(Nothing)
        Try
            Assert.Equal({7, 0, 1, 1, 6}, {form.CBX_BitPlaceA.SelectedIndex, form.CBX_BitPlaceP.SelectedIndex, form.ComboBox11.SelectedIndex,
                                           form.ComboBox10.SelectedIndex, form.ComboBox9.SelectedIndex})
            Assert.Equal("$", form.Datahf.Text)
            Assert.True(form.CBK_Always_P.Checked)
            form.BTN_Display2.PerformClick()
            Assert.Equal("L", form.TB_SignName.Text)
            ' The "L" preset lights D, E and F but not A.
            Assert.True(form.CBK_SegmentD.Checked And form.CBK_SegmentE.Checked And form.CBK_SegmentF.Checked And Not form.CBK_SegmentA.Checked)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub FirstStartSaysTheConfigFailedAndUsesTheDefaults()
        ' The test runs twice: once with no config file and once with a file whose content is not
        ' a config.
        For Each config In {Nothing, "Another file"}
            ' The last-session file is removed too, so no earlier signs or settings leak in.
            IO.File.Delete(LastSessionFile)
            IO.File.Delete(ConfigFile)
            If config IsNot Nothing Then IO.File.WriteAllText(ConfigFile, config)
            Dim seen As New List(Of String)
            Dim form = StartForm(Nothing, DialogResult.OK, seen)
            Try
                Assert.Equal("Failed to load the configuration file!", seen(0))
                ' The defaults give bit places 0 to 7 for A to P, and the first entry of both
                ' number combo boxes.
                Assert.Equal({0, 1, 2, 3, 4, 5, 6, 7, 0, 0}, {form.CBX_BitPlaceA.SelectedIndex, form.CBX_BitPlaceB.SelectedIndex, form.CBX_BitPlaceC.SelectedIndex,
                              form.CBX_BitPlaceD.SelectedIndex, form.CBX_BitPlaceE.SelectedIndex, form.CBX_BitPlaceF.SelectedIndex,
                              form.CBX_BitPlaceG.SelectedIndex, form.CBX_BitPlaceP.SelectedIndex, form.ComboBox10.SelectedIndex, form.ComboBox11.SelectedIndex})
                Assert.Equal({"DB", "h", ";"}, {form.DataByte.Text, form.Datahb.Text, form.CommentSign.Text})
            Finally
                CloseForm(form)
            End Try
        Next
    End Sub
    ' The help that Button2 opens lies beside the program; Mono hands it to no viewer (README).
    <Fact>
    Public Sub HelpFileLiesBesideTheProgram()
        ' CodeBase is a URI, so it is turned into a local path to find the program's folder.
        Dim folder = Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath)
        Dim help = File.ReadAllBytes(Path.Combine(folder, "7 Segment X51-help.pdf"))
        ' Every PDF file begins with the ASCII bytes "%PDF".
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(help, 0, 4))
        Dim form = StartForm()
        Try
            ' Opening the help must raise no message box, even where no viewer takes the file.
            Assert.Empty(ClickAnswering(form.Button2, DialogResult.OK))
        Finally
            CloseForm(form)
        End Try
    End Sub

    ' Quit ends the whole process, so it runs as the README starts it: mono with the program,
    ' in its own folder, clicked through xdotool. It closes the window, which saves the signs.
    <Fact>
    Public Sub QuitEndsTheProgram()
        Dim exe = New Uri(GetType(Form1).Assembly.CodeBase).LocalPath
        ' A valid default config, with the header and one value per line, lets the program start
        ' without the failure message.
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(exe), "7 Segment X51-config.spinf"), ConfigHeader & vbCrLf & DefaultConfig.Replace("|", vbCrLf) & vbCrLf)
        ' Deleting the signs file first means its existence at the end shows that the close saved
        ' it.
        File.Delete(Path.Combine(Path.GetDirectoryName(exe), "7 Segment X51-olddata.s7d"))
        Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(exe)})
            Try
                ' xdotool waits for the visible window with that exact title, and timeout cuts the
                ' wait off after 60 seconds.
                Dim search = Process.Start(New ProcessStartInfo("timeout", "60 xdotool search --sync --onlyvisible --name ""^7 Segment X51$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim window = search.StandardOutput.ReadLine()
                ' A short pause lets the window finish drawing before the click.
                Threading.Thread.Sleep(1000)
                ' Clicks the Quit button at (976, 276) inside the window that was found.
                Process.Start("xdotool", "mousemove --window " & window & " 976 276 click 1").WaitForExit()
                Assert.True(program.WaitForExit(20000), "still running")
                Assert.Equal(0, program.ExitCode)
                Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(exe), "7 Segment X51-olddata.s7d")), "signs not saved")
            Finally
                ' A program that has not ended is killed, so a failed run leaves no process
                ' behind.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
