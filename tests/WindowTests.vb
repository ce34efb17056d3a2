''' <summary>The window's own jobs: start and exit, open, drop, About and resize.</summary>
Public Class WindowTests
    Inherits FormTest

    ' MPEG 1, Layer 2, no CRC, 128 kbps, 48 KHz, stereo.
    Friend Shared ReadOnly Header() As Byte = {&HFF, &HFD, &H84, 0}

    ''' <summary>
    ''' Setting dlgOpen.FileName before the click lets the timer's press of the dialog's Open button
    ''' choose this file. The player gets the same path but is told not to start playing.
    ''' </summary>
    <Fact>
    Public Sub FileOpenAnalysesTheChosenFileAndLoadsItInThePlayer()
        Dim path As String = Clip("clip.mp2", Header)
        Form.dlgOpen.FileName = path
        Form.OpenToolStripMenuItem.PerformClick()
        Assert.Equal(path, Form.FilenameBox.Text)
        Assert.Equal("MPEG 1", Form.IDText.Text)
        Assert.Equal(path, Form.WindowsMediaPlayer1.URL)
        Assert.False(Form.WindowsMediaPlayer1.settings.autoStart)
    End Sub

    <Fact>
    Public Sub DroppingFilesAnalysesTheFirstAndOtherDataIsRefused()
        Dim first As String = Clip("first.mp2", Header)
        ' The second file holds only zeros and would raise the no-sync message. Messages staying
        ' empty therefore shows that only the first dropped file is analysed.
        Dim e As DragEventArgs = Drop(first, Clip("second.mp2", 0, 0, 0, 0))
        Assert.Equal(DragDropEffects.All, e.Effect)
        Assert.Equal(first, Form.FilenameBox.Text)
        Assert.Equal("Layer 2", Form.LayerText.Text)
        Assert.Empty(Messages)
        ' Plain text data makes the drag effect None, even when the text is a path, so it cannot
        ' be dropped.
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, first), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        GetType(Control).GetMethod("OnDragEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, {text})
        Assert.Equal(DragDropEffects.None, text.Effect)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheAboutBox()
        Form.AboutToolStripMenuItem.PerformClick()
        ' The label reading MPEGAnalyser is the product name that the box's Load handler sets.
        Dim about As Form = Application.OpenForms.OfType(Of MPEGAnalyser.AboutBox1).Single()
        Assert.Equal("About MPEG Analyser", about.Text)
        Assert.Contains(about.Controls.OfType(Of Label), Function(l) l.Text = "MPEGAnalyser")
        ' The accept button closes the box, which leaves no AboutBox1 open.
        about.AcceptButton.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of MPEGAnalyser.AboutBox1))
    End Sub

    <Fact>
    Public Sub WideningTheWindowWidensTheFields()
        ' The expected widths are exact pixels for a 500-pixel-wide window, so any change to the
        ' form's layout or anchoring changes them.
        Form.Width = 500
        Assert.Equal(461, Form.FilenameBox.Width)
        Assert.Equal(353, Form.Multipes.Width)
        Assert.Equal(368, Form.ModeText.Width)
    End Sub

End Class

''' <summary>The program run as its own process, as a user starts it.</summary>
Public Class ProgramTests

    ''' <summary>
    ''' Asks xdotool for visible windows titled MPEG Analyser and returns their ids, one per output
    ''' line.
    ''' </summary>
    Private Shared Function Windows() As String()
        Dim search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name ""MPEG Analyser""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Return search.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub StartShowsTheWindowAndFileExitEndsIt()
        ' Windows already open with this title are left out, so only the new process's window is
        ' taken.
        Dim others() As String = Windows()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MPEGAnalyser.exe")
        Using program As Process = Process.Start("mono", """" & exe & """")
            Dim window As String = Nothing
            ' Makes up to 100 tries 200 ms apart, about 20 seconds, for the window to show.
            For i As Integer = 1 To 100
                window = Windows().Except(others).FirstOrDefault()
                If window IsNot Nothing Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Assert.NotNull(window)
            ' Focuses the window and presses Alt+F, then X half a second later, which the test
            ' expects to choose Exit from the File menu.
            Process.Start("xdotool", "windowfocus --sync " & window & " key alt+f sleep 0.5 key x").WaitForExit()
            Assert.True(program.WaitForExit(20000))
            ' Exit code 0 shows that File Exit ended the program normally.
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

End Class
