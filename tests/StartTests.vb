Public Class StartTests
    <Fact>
    Public Sub StartShowsTheValuesOfTheConfigFile()
        Dim seen As New List(Of String)
        Dim form = StartForm("7|6|5|4|3|2|1|0|2|True|" &
                             "%|b|+|d|$|h|DB|;|False|False|" &
                             "0b|||||0x|.db|;|True|False|" &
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
            Assert.Equal({"Do you really want to load this ""--port"" file?" & vbCrLf & "If the specific characters at the last session have not saved, then it will lost."}, seen)
        Finally
            form.Close()
        End Try
    End Sub
End Class
