Imports System.Reflection

' All tests share the config and last-session files beside the program, and the forms of one thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ' The layout Form1_Closing writes, one line per "|": bit places A..P, number base, invert, the
    ' 8051, AVR and C formats (Bin, Dec, Hex front/back, directive, comment, array, without P),
    ' skin, format, letters, always point. These are the defaults of Form1_Load.
    Public Const DefaultConfig As String = "0|1|2|3|4|5|6|7|0|False|" &
        "|b||d||h|DB|;|False|False|" &
        "0b||||0x||.db|;|False|False|" &
        "0b||||0x|||//|False|False|" &
        "0|0|False|False"
    Public Const ConfigHeader As String = "DraroMex 7 Segment X51 Config File - Version1.0"

    ' Beside the program, as Form1_Load and Form1_Closing find it.
    Public Function ExeFile(name As String) As String
        Return Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), name)
    End Function

    Public ReadOnly ConfigFile As String = ExeFile("7 Segment X51-config.spinf")
    Public ReadOnly LastSessionFile As String = ExeFile("7 Segment X51-olddata.s7d")

    ' Starts the program's window as a user who ran it before: with this config and no last
    ' session. With config Nothing the files beside the program stay as they are. Message boxes
    ' of the start (the test host's "--port" argument among them) get the given answer.
    Public Function StartForm(Optional config As String = DefaultConfig, Optional answer As DialogResult = DialogResult.No,
                              Optional seen As List(Of String) = Nothing) As Form1
        If config IsNot Nothing Then
            File.WriteAllText(ConfigFile, ConfigHeader & vbCrLf & config.Replace("|", vbCrLf) & vbCrLf)
            File.Delete(LastSessionFile)
        End If
        Dim form As New Form1()
        Using answering As New Answerer(answer)
            form.Show()
            Pump()
            If seen IsNot Nothing Then seen.AddRange(answering.Seen)
        End Using
        Return form
    End Function

    ' Closes the window as a user does; the program's closing shows no message.
    Public Sub CloseForm(form As Form1)
        Using answering As New Answerer(DialogResult.OK)
            form.Close()
            Pump(100)
            Assert.Empty(answering.Seen)
        End Using
    End Sub

    ' Lets the window handle its messages and timers for a while.
    Public Sub Pump(Optional milliseconds As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ' Clicks a button the program opens a dialog or message box from, and answers it.
    Public Function ClickAnswering(button As Button, answer As DialogResult) As List(Of String)
        Using answering As New Answerer(answer)
            button.PerformClick()
            Pump()
            Return answering.Seen
        End Using
    End Function

    ' A mouse click on the picture at (x, y), as PB_Zeichen hands it to the program.
    Public Sub ClickPicture(form As Form1, x As Integer, y As Integer)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.PB_Zeichen, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Pump()
    End Sub

    Public Function Picture(form As Form1) As Bitmap
        Pump()
        Return CType(form.PB_Zeichen.Image, Bitmap)
    End Function

    ' Answers every other open window (a message box, a file or print dialog) as a user would.
    Public Class Answerer
        Implements IDisposable
        Private WithEvents Ticker As New Timer With {.Interval = 200, .Enabled = True}
        Private ReadOnly Answer As DialogResult
        Public ReadOnly Seen As New List(Of String)

        Public Sub New(answer As DialogResult)
            Me.Answer = answer
        End Sub

        Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
            For Each other As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If TypeOf other Is Form1 OrElse Not other.Visible Then Continue For
                Dim text = other.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(If(text Is Nothing, other.Text, CStr(text.GetValue(other))))
                ' A file dialog takes its name only from its own Save or Open button.
                If text Is Nothing AndAlso Answer = DialogResult.OK AndAlso other.AcceptButton IsNot Nothing Then
                    other.AcceptButton.PerformClick()
                Else
                    other.DialogResult = Answer
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Ticker.Dispose()
        End Sub
    End Class
End Module
