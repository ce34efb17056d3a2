''' <summary>The frame header rules that every job rests on, and the messages for bad files.</summary>
Public Class AnalysisTests
    Inherits FormTest

    ''' <summary>
    ''' Joins the six analysis fields with bars and trims the trailing bars, so a row lists fields
    ''' only up to the last filled one, as in "MPEG 1|INVALID".
    ''' </summary>
    Private Function Fields() As String
        Return String.Join("|", {Form.IDText.Text, Form.LayerText.Text, Form.ProtectionText.Text,
                                 Form.BitRateText.Text, Form.SampleText.Text, Form.ModeText.Text}).TrimEnd("|"c)
    End Function

    ' Green is 1 and salmon 0, for the PES box, ID, layer, protection, bit rate, sample rate, mode.
    <Theory>
    <InlineData(New Byte() {&HFF, &HFD, &H84, 0}, False, False,
                "MPEG 1|Layer 2|No CRC|128 kbps|48 KHz|Stereo", "0111111")>
    <InlineData(New Byte() {0, 0, 1, &HC0, 0, 12, &H80, &H80, 5, 1, 2, 3, 4, 5, &HFF, &HF2, &HC0, &H40}, True, False,
                "MPEG 2|Layer 3|Has CRC|128 kbps|22.050 KHz|Joint stereo", "1001100")>
    <InlineData(New Byte() {0, 0, 1, &HC0, 0, 3, &H80, 0, 0, 0, 0, 1, &HC0, 0, 3, &H80, 0, 0, &HFF, &HFD, &H84, 0}, True, True,
                "MPEG 1|Layer 2|No CRC|128 kbps|48 KHz|Stereo", "0111111")>
    <InlineData(New Byte() {&HFF, &HE7, &H84, &HC0}, False, False,
                "MPEG 2.5|Layer 1|No CRC|128 kbps|12.000 KHz|Mono", "0001101")>
    <InlineData(New Byte() {&HFF, &HFB, &H98, &H80}, False, False,
                "MPEG 1|Layer 3|No CRC|128 kbps|32 KHz|Dual channel", "0101100")>
    Public Sub HeaderIsDecodedAndTheExpectedFormatIsGreen(ByVal bytes() As Byte, ByVal pes As Boolean, ByVal multiple As Boolean,
                                                          ByVal texts As String, ByVal greens As String)
        ' In the second row the PES packet length is 12: the 3 flag bytes, the 5 header data bytes
        ' that the ninth byte announces, and the 4-byte frame header. That puts the frame sync at
        ' offset 14.
        Drop(Clip("clip.mp2", bytes))
        Assert.Empty(Messages)
        Assert.Equal(pes, Form.Check1.Checked)
        ' Multipes shows only in the third row, where an empty PES packet of length 3 is followed
        ' straight away by another one.
        Assert.Equal(multiple, Form.Multipes.Visible)
        Assert.Equal(texts, Fields())
        Dim colors = {Form.Check1, Form.IDText, Form.LayerText, Form.ProtectionText, Form.BitRateText, Form.SampleText, Form.ModeText}
        ' Each control gives one digit. Stereo and mono are green, while dual channel and joint
        ' stereo are salmon. The protection field is green with or without CRC. The PES box is
        ' green for the single-packet row but salmon for the two-packet row.
        Assert.Equal(greens, String.Concat(colors.Select(Function(c) If(c.BackColor = Color.LightGreen, "1", "0"))))
    End Sub

    ''' <summary>
    ''' Row three's header carries a reserved version, so only the ID field gets INVALID. Row four
    ''' is MPEG 1 with a reserved layer, so analysis stops at the layer. Row five ends after two
    ''' bytes, and the form reports the failed read as a runtime error.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, "File does not exist", "")>
    <InlineData(New Byte() {&H12, &H34, &H56, &H78}, "Frame sync not found. The file may not be a valid mpeg clip", "")>
    <InlineData(New Byte() {&HFF, &HEB, &H84, 0}, "The file may not be a valid sound clip", "INVALID")>
    <InlineData(New Byte() {&HFF, &HF9, &H84, 0}, "The file may not be a valid sound clip", "MPEG 1|INVALID")>
    <InlineData(New Byte() {&HFF, &HFD}, "A Runtime error occured. The file may not be a valid sound clip", "")>
    Public Sub BadFilesAreReported(ByVal bytes() As Byte, ByVal message As String, ByVal texts As String)
        ' A fresh GUID name in the temp folder gives a path that does not exist.
        Dim path As String = If(bytes Is Nothing, IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString()), Clip("bad.mp2", bytes))
        Drop(path)
        Assert.Equal({message}, Messages)
        Assert.Equal(texts, Fields())
        ' The analysis leaves no file open: the same file can be written again.
        If bytes IsNot Nothing Then IO.File.WriteAllBytes(path, bytes)
    End Sub

End Class
