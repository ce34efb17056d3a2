''' <summary>The Edit menu's jobs, run through the stand-ins for addPes.exe and ffmpeg.exe.</summary>
Public Class EditTests
    Inherits FormTest

    ' A frame header and more audio than one PES packet can hold.
    Private Shared ReadOnly Audio() As Byte = WindowTests.Header.Concat(New Byte(69999) {}).ToArray()

    ''' <summary>A quarter of a second of silence as 16-bit mono PCM at 8000 Hz.</summary>
    Private Shared Function Wave() As Byte()
        ' Writes a 44-byte RIFF header and then the data. The header holds a chunk size of 36 +
        ' 4000 and a 16-byte PCM format chunk: one channel at 8000 Hz, 16000 bytes a second and
        ' 2-byte samples. So 4000 data bytes are 2000 samples, a quarter of a second.
        Using stream As New IO.MemoryStream, writer As New IO.BinaryWriter(stream)
            writer.Write("RIFF".ToCharArray()) : writer.Write(36 + 4000) : writer.Write("WAVEfmt ".ToCharArray())
            writer.Write(16) : writer.Write(1S) : writer.Write(1S) : writer.Write(8000) : writer.Write(16000) : writer.Write(2S) : writer.Write(16S)
            writer.Write("data".ToCharArray()) : writer.Write(4000) : writer.Write(New Byte(3999) {})
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' The first click comes before any file is loaded and only reports an invalid file. Wrapping
    ''' the 70004 bytes makes two packets of 9 header bytes each, since at most 65532 payload bytes
    ''' fit in one, for 70022 bytes. The second accepted wrap adds two more packets, giving 70040
    ''' bytes, which is Audio.Length + 36.
    ''' </summary>
    <Fact>
    Public Sub AddPesHeaderWrapsTheClipAndAsksBeforeWrappingAgain()
        Form.AddPESHeaderToolStripMenuItem.PerformClick()
        Dim path As String = Clip("clip.mp2", Audio)
        Drop(path)
        Form.AddPESHeaderToolStripMenuItem.PerformClick()
        WaitFor(Function() Form.Check1.Checked AndAlso Form.Check1.BackColor = Color.LightGreen)
        ' A No answer leaves the file as it is. Only the Yes that follows wraps it again, which
        ' puts a PES header straight after the outer one and makes Multipes visible.
        Reply = DialogResult.No
        Form.AddPESHeaderToolStripMenuItem.PerformClick()
        Reply = DialogResult.Yes
        Form.AddPESHeaderToolStripMenuItem.PerformClick()
        WaitFor(Function() Form.Multipes.Visible)
        Assert.Equal(Audio.Length + 36, New IO.FileInfo(path).Length)
        Const question As String = "This file already contains PES headers.  Are you sure you wish to proceed?"
        Assert.Equal({"Not a valid file", question, question}, Messages)
    End Sub

    ''' <summary>
    ''' Removing headers from a file that has none asks first and then reports that none were found.
    ''' After one wrap, removal gives back exactly the payload bytes of both packets.
    ''' </summary>
    <Fact>
    Public Sub RemovePesHeaderKeepsThePayloadOfEveryPacket()
        Form.RemovePESHeaderToolStripMenuItem.PerformClick()
        Dim path As String = Clip("clip.mp2", Audio)
        Drop(path)
        Reply = DialogResult.Yes
        Form.RemovePESHeaderToolStripMenuItem.PerformClick()
        Form.AddPESHeaderToolStripMenuItem.PerformClick()
        WaitFor(Function() Form.Check1.Checked)
        Form.RemovePESHeaderToolStripMenuItem.PerformClick()
        WaitFor(Function() Not Form.Check1.Checked AndAlso Form.IDText.Text = "MPEG 1")
        Assert.Equal(Audio, IO.File.ReadAllBytes(path))
        ' A single packet of length 7 holds the 3 flag bytes and the 4-byte frame header. The .wav
        ' name draws the extra question about the file not being an mp2.
        Drop(Clip("clip.wav", New Byte() {0, 0, 1, &HC0, 0, 7, &H80, 0, 0}.Concat(WindowTests.Header).ToArray()))
        Form.RemovePESHeaderToolStripMenuItem.PerformClick()
        ' The edit is made in place, at the path still shown in the filename box.
        Assert.Equal(WindowTests.Header, IO.File.ReadAllBytes(Form.FilenameBox.Text))
        Assert.Equal({"No valid file loaded",
                      "This file does not appear to have a PES header. Are you sure you wish to proceed?",
                      "No PES header found",
                      "This will alter the existing file. Are you sure you wish to proceed?",
                      "This does not appear to be an mp2 file. Are you sure you wish to proceed?"}, Messages)
    End Sub

    ''' <summary>
    ''' The WAV bytes have no frame sync, so each drop reports that. A file with no extension is
    ''' converted into a new file with .mp2 appended, while a .mp2 file is overwritten in place.
    ''' </summary>
    <Fact>
    Public Sub ConvertMakesTheDefaultFormat()
        Reply = DialogResult.Yes
        Dim tone As String = Clip("tone", Wave())
        Drop(tone)
        Form.ConvertToExpectedFomatToolStripMenuItem.PerformClick()
        WaitFor(Function() Form.SampleText.Text = "48 KHz")
        Assert.Equal(tone & ".mp2", Form.FilenameBox.Text)
        Drop(Clip("tone.mp2", Wave()))
        Form.ConvertToExpectedFomatToolStripMenuItem.PerformClick()
        WaitFor(Function() Form.SampleText.Text = "48 KHz")
        Assert.Equal({"MPEG 1", "Layer 2", "128 kbps"}, {Form.IDText.Text, Form.LayerText.Text, Form.BitRateText.Text})
        ' No tone.mp2.mp2 appears, because the second conversion kept the same path.
        Assert.False(IO.File.Exists(Form.FilenameBox.Text & ".mp2"))
        Const noSync As String = "Frame sync not found. The file may not be a valid mpeg clip"
        Assert.Equal({noSync, "This will convert the file to an mp2. Do you wish to proceed?",
                      noSync, "This will overwrite the existing file. Do you wish to proceed?"}, Messages)
    End Sub

End Class
