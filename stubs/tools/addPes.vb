' Stand-in for addPes.exe, the outside tool that Form1 runs to add a PES header. "addPes.exe FILE"
' puts one PES header in front of the file's bytes and writes the file back in place: 00 00 01,
' stream id C0, the 16-bit packet length, two flag bytes and a header data length of 0.
Module addPes

    Sub Main(ByVal args As String())
        Dim bPayload() As Byte = IO.File.ReadAllBytes(args(0))
        ' The packet length counts the 3 header bytes after it and the payload, at most 65535.
        Dim iLength As Integer = Math.Min(3 + bPayload.Length, 65535)
        Dim bHeader() As Byte = {0, 0, 1, &HC0, iLength >> 8, iLength And 255, &H80, 0, 0}
        IO.File.WriteAllBytes(args(0), bHeader.Concat(bPayload).ToArray())
    End Sub

End Module
