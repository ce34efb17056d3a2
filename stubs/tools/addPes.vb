' Stand-in for addPes.exe, the outside tool that Form1 runs to add PES headers. "addPes.exe FILE"
' splits the file's bytes into PES packets and writes the file back in place. Each packet starts
' 00 00 01, stream id C0, the 16-bit packet length, two flag bytes and a header data length of 0.
Module addPes

    Sub Main(ByVal args As String())
        Dim bPayload() As Byte = IO.File.ReadAllBytes(args(0))
        Dim bPackets As New List(Of Byte)
        ' The packet length counts the 3 header bytes after it and the payload, at most 65535.
        For iStart As Integer = 0 To bPayload.Length - 1 Step 65532
            Dim iLength As Integer = 3 + Math.Min(bPayload.Length - iStart, 65532)
            bPackets.AddRange(New Byte() {0, 0, 1, &HC0, iLength >> 8, iLength And 255, &H80, 0, 0})
            bPackets.AddRange(bPayload.Skip(iStart).Take(iLength - 3))
        Next
        IO.File.WriteAllBytes(args(0), bPackets.ToArray())
    End Sub

End Module
