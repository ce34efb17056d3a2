''' <summary>
''' Shows the header fields of an MPEG audio clip chosen from the menu or dropped on the form, and
''' runs external tools on it. Analyse reads the first four bytes, skips any PES headers in front,
''' decodes the first frame header and fills the text boxes. getBitRate and getSampleRate turn its
''' index bits into text, using the version and layer that Analyse stores in iVersion and iLayer.
''' The add, convert and remove menu items change the file named in FilenameBox and then enable
''' Timer1, whose single tick calls Analyse again on that name. Check1 records whether the file
''' began with a PES header, and the add and remove items consult it.
''' </summary>
Friend Class Form1
    Inherits System.Windows.Forms.Form

    Private cancelled As Boolean
    ''' <summary>
    ''' Set by Analyse and passed to getBitRate and getSampleRate. iVersion holds 1, 2, 25 (MPEG
    ''' 2.5) or -1, and iLayer holds 1 to 3.
    ''' </summary>
    Dim iVersion, iLayer As Object
    ''' <summary>
    ''' addPes.exe and ffmpeg.exe are run from this folder, or from the one that the environment
    ''' variable MPEGANALYSER_TOOLS names. It must end with a separator because the exe names are
    ''' appended directly.
    ''' </summary>
    Dim toolsPath As String = If(Environment.GetEnvironmentVariable("MPEGANALYSER_TOOLS"), "C:\Documents and Settings\evvovo\My Documents\Sound Util\")

    ''' <summary>
    ''' Every field is cleared and turned salmon first, so a file that fails part way shows only the
    ''' fields decoded before the failure. Only MPEG 1, Layer 2, 128 kbps, 48 KHz, stereo, mono and
    ''' the protection field turn green.
    ''' </summary>
    Private Sub Analyse(ByVal Filename As String)
        Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Holds four consecutive bytes of the file. After the PES skipping below, these are the
        ' four bytes of the first frame header.
        Dim iWordHolder(3) As Byte
        Dim iFilenumber As Object
        Dim i As Object

        IDText.Text = ""
        LayerText.Text = ""
        ProtectionText.Text = ""
        BitRateText.Text = ""
        SampleText.Text = ""
        ModeText.Text = ""
        Multipes.Visible = False

        IDText.BackColor = Color.LightSalmon
        LayerText.BackColor = Color.LightSalmon
        ProtectionText.BackColor = Color.LightSalmon
        BitRateText.BackColor = Color.LightSalmon
        SampleText.BackColor = Color.LightSalmon
        ModeText.BackColor = Color.LightSalmon
        Check1.BackColor = Color.LightSalmon

        If My.Computer.FileSystem.FileExists(Filename) Then

            ' FreeFile gives an unused number for the legacy FileOpen/FileGet calls, which all
            ' identify the file by it.
            iFilenumber = FreeFile()
            ' From here on, any runtime error while opening or reading jumps to Err_Label1, which
            ' closes the file and blanks the fields.
            On Error GoTo Err_Label1
            FileOpen(iFilenumber, Filename, OpenMode.Binary, OpenAccess.Read)

            ' Reads bytes 0 to 3, each FileGet advancing one byte.
            For i = 0 To 3
                FileGet(iFilenumber, iWordHolder(i))
            Next

            ' 00 00 01 is the PES start code prefix, and the fourth byte just read is the stream
            ' id.
            If iWordHolder(0) = 0 And iWordHolder(1) = 0 And iWordHolder(2) = 1 Then
                'pes header found at start of file           
                Check1.CheckState = System.Windows.Forms.CheckState.Checked
                Check1.BackColor = Color.LightGreen
                ' Reads bytes 4 to 8, keeping only the last one. Byte 8 is the PES header data
                ' length, the count of optional header bytes that follow.
                For i = 0 To 4
                    FileGet(iFilenumber, iWordHolder(0))
                Next
                ' Skips that many header bytes. With a length of 0 the loop runs zero times and
                ' the frame header starts at offset 9. With 3 it starts at offset 12.
                For i = 0 To iWordHolder(0) - 1
                    FileGet(iFilenumber, iWordHolder(1))
                Next
                For i = 0 To 3
                    FileGet(iFilenumber, iWordHolder(i))
                Next
            Else
                Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
                Check1.BackColor = Color.LightSalmon
            End If

            ' Frame sync is byte 0 equal to 255 with the top three bits of byte 1 set (224). Each
            ' pass must find either sync or another PES header. The code does not scan forward
            ' byte by byte, so any other bytes end the analysis.
            Do Until iWordHolder(0) = 255 And (iWordHolder(1) And 224) = 224
                If iWordHolder(0) = 0 And iWordHolder(1) = 0 And iWordHolder(2) = 1 Then
                    'pes header found at start of file         
                    For i = 0 To 4
                        FileGet(iFilenumber, iWordHolder(0))
                    Next
                    For i = 0 To iWordHolder(0) - 1
                        FileGet(iFilenumber, iWordHolder(1))
                    Next
                    For i = 0 To 3
                        FileGet(iFilenumber, iWordHolder(i))
                    Next
                    ' Reached only when a second PES header follows the first one with no frame
                    ' header between. Check1 stays checked but turns salmon.
                    Multipes.Visible = True
                    Check1.BackColor = Color.LightSalmon
                Else
                    FileClose(iFilenumber)
                    MsgBox("Frame sync not found. The file may not be a valid mpeg clip", MsgBoxStyle.Critical)
                    ' Stops any pending timer re-analysis, since the file has just been rejected.
                    Timer1.Enabled = False
                    Exit Sub
                End If
            Loop
            ' All four header bytes are in memory, so the file is closed before decoding.
            FileClose(iFilenumber)
            ' Bits 4 and 3 of byte 1 give the version. 24 means MPEG 1, 16 MPEG 2, 0 MPEG 2.5, and
            ' 8 is rejected.
            Select Case iWordHolder(1) And 24
                Case 24 ' audio version id MPEG 1
                    iVersion = 1
                    IDText.Text = "MPEG 1"
                    IDText.BackColor = Color.LightGreen
                Case 16
                    iVersion = 2
                    IDText.Text = "MPEG 2"
                Case 0
                    iVersion = 25
                    IDText.Text = "MPEG 2.5"
                Case 8
                    iVersion = -1
                    IDText.Text = "INVALID"
                    MsgBox("The file may not be a valid sound clip", MsgBoxStyle.Critical)
                    ' Leaves the layer, protection, bitrate, rate and mode fields blank and
                    ' salmon.
                    Exit Sub
            End Select

            ' Bits 2 and 1 of byte 1 give the layer. Case Else catches 0, the only value left.
            Select Case iWordHolder(1) And 6
                Case 6 'layer 1
                    LayerText.Text = "Layer 1"
                    iLayer = 1
                Case 4 'layer2
                    LayerText.Text = "Layer 2"
                    iLayer = 2
                    LayerText.BackColor = Color.LightGreen
                Case 2 'layer 3
                    LayerText.Text = "Layer 3"
                    iLayer = 3
                Case Else
                    LayerText.Text = "INVALID"
                    MsgBox("The file may not be a valid sound clip", MsgBoxStyle.Critical)
                    Exit Sub
            End Select

            ' Bit 0 set means the frame carries no CRC.
            If (iWordHolder(1) And 1) = 1 Then
                ProtectionText.Text = "No CRC"
            Else
                ProtectionText.Text = "Has CRC"
            End If
            ProtectionText.BackColor = Color.LightGreen

            ' The top four bits of byte 2 become a bitrate index from 0 to 15. For byte 148, 148
            ' And 240 = 144, and 144 / 16 = 9, which is 160 kbps for MPEG 1 Layer 2. The division
            ' yields a Double, but it is always a whole number because the mask keeps only
            ' multiples of 16.
            BitRateText.Text = getBitRate(iVersion, iLayer, (iWordHolder(2) And 240) / (256 / 16))

            ' Bits 3 and 2 of byte 2 become a rate index from 0 to 3. For byte 148, 148 And 12 =
            ' 4, and 4 / 4 = 1, which is 48 KHz for MPEG 1.
            SampleText.Text = getSampleRate(iVersion, (iWordHolder(2) And 12) / (256 / 64))

            ' The top two bits of byte 3 give the channel mode. 0 is stereo, 64 joint stereo, 128
            ' dual channel and 192 mono.
            If (iWordHolder(3) And 192) = 0 Then
                ModeText.Text = "Stereo"
                ModeText.BackColor = Color.LightGreen
            ElseIf (iWordHolder(3) And 192) = 64 Then
                ModeText.Text = "Joint stereo"
            ElseIf (iWordHolder(3) And 192) = 128 Then
                ModeText.Text = "Dual channel"
            Else
                ModeText.Text = "Mono"
                ModeText.BackColor = Color.LightGreen
            End If

        Else
            MsgBox("File does not exist")
        End If
        ' Keeps the normal path from running into the error handler below.
        Exit Sub

        'error handler
        cancelled = True
        Resume Next
' Reached from the On Error GoTo above for any runtime error after the file is opened. It closes
' the file, clears every field and reports the file as invalid.
Err_Label1:
        FileClose(iFilenumber)
        IDText.Text = ""
        LayerText.Text = ""
        ProtectionText.Text = ""
        BitRateText.Text = ""
        SampleText.Text = ""
        ModeText.Text = ""
        Multipes.Visible = False
        MsgBox("A Runtime error occured. The file may not be a valid sound clip", MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Maps the version code from Analyse (1, 2 or 25) and a two-bit index to display text. Index 3
    ''' is reserved at every version. As a side effect it turns SampleText green, but only for MPEG
    ''' 1 index 1.
    ''' </summary>
    Private Function getSampleRate(ByRef version As Object, ByRef index As Object) As String
        Dim answer As String
        Select Case version
            Case 1
                Select Case index
                    Case 0 : answer = "44.1 KHz" 'oops 44.1
                    Case 1 : answer = "48 KHz"
                        SampleText.BackColor = Color.LightGreen
                    Case 2 : answer = "32 KHz"
                    Case 3 : answer = "INVALID"
                    Case Else : answer = "INVALID"
                End Select
            Case 2
                Select Case index
                    Case 0 : answer = "22.050 KHz"
                    Case 1 : answer = "24.000 KHz"
                    Case 2 : answer = "16.000 KHz"
                    Case 3 : answer = "INVALID"
                    Case Else : answer = "INVALID"
                End Select
            Case 25
                Select Case index
                    Case 0 : answer = "11.025 KHz" 'wrong 11.025
                    Case 1 : answer = "12.000 KHz"
                    Case 2 : answer = "8.000 KHz"
                    Case 3 : answer = "INVALID"
                    Case Else : answer = "INVALID"
                End Select
            Case Else : answer = "INVALID" 'actually will not happen as opening check - but just for safety
        End Select
        getSampleRate = answer
    End Function

    ''' <summary>
    ''' Maps version, layer and four-bit index to display text. MPEG 2 and 2.5 share tables, and at
    ''' those versions Layers 2 and 3 also share one. Index 0 is free format and index 15 invalid.
    ''' The only 128 kbps entries turn BitRateText green as a side effect, and the index that gives
    ''' 128 differs per table.
    ''' </summary>
    Private Function getBitRate(ByRef version As Object, ByRef layer As Object, ByRef index As Object) As String
        Dim answer As String
        If version = 1 Then
            If layer = 1 Then '1.1
                Select Case index
                    Case 0 : answer = "Free format"
                    Case 1 : answer = "32 kbps"
                    Case 2 : answer = "64 kbps"
                    Case 3 : answer = "96 kbps"
                    Case 4 : answer = "128 kbps"
                        BitRateText.BackColor = Color.LightGreen
                    Case 5 : answer = "160 kbps"
                    Case 6 : answer = "192 kbps"
                    Case 7 : answer = "224 kbps"
                    Case 8 : answer = "256 kbps"
                    Case 9 : answer = "288 kbps"
                    Case 10 : answer = "320 kbps"
                    Case 11 : answer = "352 kbps"
                    Case 12 : answer = "384 kbps"
                    Case 13 : answer = "416 kbps"
                    Case 14 : answer = "448 kbps"
                    Case 15 : answer = "Invalid bitrate"
                    Case Else : answer = "Invalid bitrate" 'will not happen due to header checking, just here for safety
                End Select
            ElseIf layer = 2 Then
                Select Case index
                    Case 0 : answer = "Free format"
                    Case 1 : answer = "32 kbps"
                    Case 2 : answer = "48 kbps"
                    Case 3 : answer = "56 kbps"
                    Case 4 : answer = "64 kbps"
                    Case 5 : answer = "80 kbps"
                    Case 6 : answer = "96 kbps"
                    Case 7 : answer = "112 kbps"
                    Case 8 : answer = "128 kbps"
                        BitRateText.BackColor = Color.LightGreen
                    Case 9 : answer = "160 kbps"
                    Case 10 : answer = "192 kbps"
                    Case 11 : answer = "224 kbps"
                    Case 12 : answer = "256 kbps"
                    Case 13 : answer = "320 kbps"
                    Case 14 : answer = "384 kbps"
                    Case 15 : answer = "Invalid bitrate"
                    Case Else : answer = "Invalid bitrate" 'will not happen due to header checking, just here for safety
                End Select
            ElseIf layer = 3 Then
                Select Case index
                    Case 0 : answer = "Free format"
                    Case 1 : answer = "32 kbps"
                    Case 2 : answer = "40 kbps"
                    Case 3 : answer = "48 kbps"
                    Case 4 : answer = "56 kbps"
                    Case 5 : answer = "64 kbps"
                    Case 6 : answer = "80 kbps"
                    Case 7 : answer = "96 kbps"
                    Case 8 : answer = "112 kbps"
                    Case 9 : answer = "128 kbps"
                        BitRateText.BackColor = Color.LightGreen
                    Case 10 : answer = "160 kbps"
                    Case 11 : answer = "192 kbps"
                    Case 12 : answer = "224 kbps"
                    Case 13 : answer = "256 kbps"
                    Case 14 : answer = "320 kbps"
                    Case 15 : answer = "Invalid bitrate"
                    Case Else : answer = "Invalid bitrate" 'will not happen due to header checking, just here for safety
                End Select
            Else
                answer = "Invalid bitrate" 'will not happen due to header checking, just here for safety
            End If
        ElseIf version = 2 Or version = 25 Then 'mpeg v2 or 2.5
            If layer = 1 Then
                Select Case index
                    Case 0 : answer = "Free format"
                    Case 1 : answer = "32 kbps"
                    Case 2 : answer = "48 kbps"
                    Case 3 : answer = "56 kbps"
                    Case 4 : answer = "64 kbps"
                    Case 5 : answer = "80 kbps"
                    Case 6 : answer = "96 kbps"
                    Case 7 : answer = "112 kbps"
                    Case 8 : answer = "128 kbps"
                        BitRateText.BackColor = Color.LightGreen
                    Case 9 : answer = "144 kbps"
                    Case 10 : answer = "160 kbps"
                    Case 11 : answer = "176 kbps"
                    Case 12 : answer = "192 kbps"
                    Case 13 : answer = "224 kbps"
                    Case 14 : answer = "256 kbps"
                    Case 15 : answer = "Invalid bitrate"
                    Case Else : answer = "Invalid bitrate" 'will not happen due to header checking, just here for safety
                End Select
            ElseIf layer = 2 Or layer = 3 Then '2.2 and 3.2
                Select Case index
                    Case 0 : answer = "Free format"
                    Case 1 : answer = "8 kbps"
                    Case 2 : answer = "16 kbps"
                    Case 3 : answer = "24 kbps"
                    Case 4 : answer = "32 kbps"
                    Case 5 : answer = "40 kbps"
                    Case 6 : answer = "48 kbps"
                    Case 7 : answer = "56 kbps"
                    Case 8 : answer = "64 kbps"
                    Case 9 : answer = "80 kbps"
                    Case 10 : answer = "96 kbps"
                    Case 11 : answer = "112 kbps"
                    Case 12 : answer = "128 kbps"
                        BitRateText.BackColor = Color.LightGreen
                    Case 13 : answer = "144 kbps"
                    Case 14 : answer = "160 kbps"
                    Case 15 : answer = "Invalid bitrate"
                    Case Else : answer = "Invalid bitrate" 'will not happen due to header checking, just here for safety
                End Select
            Else
                answer = "Invalid bitrate" 'will not happen due to header checking, just here for safety
            End If
        Else
            answer = "Invalid MPEG version or Layer" 'will not happen due to header checking, just here for safety
        End If
        getBitRate = answer
    End Function

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OpenToolStripMenuItem.Click
        ' Analyse and the player run only when the user confirms the dialog.
        If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            FilenameBox.Text = dlgOpen.FileName
            ' Moving the caret to the end keeps the file name visible when the path is longer than
            ' the box.
            FilenameBox.SelectionStart = FilenameBox.Text.Length
            Analyse(dlgOpen.FileName)
            ' The player only loads the clip here. Form1_Load turned autoStart off, so it does not
            ' start playing.
            WindowsMediaPlayer1.URL = dlgOpen.FileName
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole program at once.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim sFiles As System.Array
        ' The FileDrop data is an array of path strings. Only the first dropped file is used, and
        ' the rest are ignored.
        sFiles = e.Data.GetData(DataFormats.FileDrop)
        FilenameBox.Text = sFiles(0)
        ' Setting dlgOpen.FileName makes the open dialog start from the dropped file next time.
        dlgOpen.FileName = sFiles(0)
        Analyse(sFiles(0))
    End Sub

    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only dropped files are taken, as DragDrop reads the FileDrop list.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Check1 reflects the last analysis, so a file that already began with a PES header needs
    ''' extra confirmation. Paths are quoted so that spaces survive the command line.
    ''' </summary>
    Private Sub AddPESHeaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles AddPESHeaderToolStripMenuItem.Click
        If My.Computer.FileSystem.FileExists(FilenameBox.Text) Then
            If Check1.Checked Then
                If MsgBox("This file already contains PES headers.  Are you sure you wish to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' With Wait False, Shell returns at once. The later timer tick re-analyses the
                    ' file, giving addPes.exe the timer interval to finish first.
                    Shell("""" + toolsPath + "addPes.exe"" """ & FilenameBox.Text & """", AppWinStyle.MinimizedFocus, False, -1)
                    Timer1.Enabled = True
                End If
            Else
                Shell("""" + toolsPath + "addPes.exe"" """ & FilenameBox.Text & """", AppWinStyle.MinimizedFocus, False, -1)
                Timer1.Enabled = True
            End If
        Else
            MsgBox("Not a valid file", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Works as a one-shot timer. Each enabling gives exactly one re-analysis of the current
    ''' FilenameBox path, and the interval goes back to 500 so a 1000 set by the convert item lasts
    ''' only one run.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Analyse(FilenameBox.Text)
        Timer1.Enabled = False
        Timer1.Interval = 500
    End Sub

    ''' <summary>
    ''' Does nothing, with no message, when FilenameBox does not name an existing file. EndsWith is
    ''' case-sensitive, so ".MP2" takes the convert-to-new-file branch.
    ''' </summary>
    Private Sub ConvertToExpectedFomatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ConvertToExpectedFomatToolStripMenuItem.Click
        If My.Computer.FileSystem.FileExists(FilenameBox.Text) Then

            If FilenameBox.Text.EndsWith(".mp2") Then
                If MsgBox("This will overwrite the existing file. Do you wish to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' -y lets ffmpeg overwrite its output without prompting. Output is 128k
                    ' bitrate, 48000 Hz, 2 channels. ffmpeg cannot write over its own input, so it
                    ' writes a new file beside the clip, which replaces the clip once ffmpeg is done.
                    Dim sTempName As String = FilenameBox.Text & ".mp2"
                    ' Wait True with timeout -1 blocks until ffmpeg exits, so the temporary file
                    ' is complete before it is moved. For clip.mp2 the temporary name is
                    ' clip.mp2.mp2.
                    Shell("""" + toolsPath + "ffmpeg.exe"" -i """ & FilenameBox.Text & """ -ab 128k -ar 48000 -ac 2 -y " & """" & sTempName & """", AppWinStyle.MinimizedFocus, True, -1)
                    ' Overwriting is allowed so the converted file replaces the original. If
                    ' ffmpeg produced nothing, the original is left in place.
                    If My.Computer.FileSystem.FileExists(sTempName) Then My.Computer.FileSystem.MoveFile(sTempName, FilenameBox.Text, True)
                    Timer1.Interval = 1000
                    Timer1.Enabled = True
                End If
            Else
                Dim sNewName As String
                If MsgBox("This will convert the file to an mp2. Do you wish to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' song.wav becomes song.mp2 in the same folder, and the original file is kept.
                    sNewName = IO.Path.ChangeExtension(FilenameBox.Text, ".mp2")

                    Shell("""" + toolsPath + "ffmpeg.exe"" -i """ & FilenameBox.Text & """ -ab 128k -ar 48000 -ac 2 """ & sNewName & """", AppWinStyle.MinimizedFocus, True, -1)

                    ' The box now names the new file, so the timer tick analyses the converted
                    ' output rather than the source.
                    FilenameBox.Text = sNewName
                    FilenameBox.SelectionStart = FilenameBox.Text.Length
                    Timer1.Interval = 1000
                    Timer1.Enabled = True
                End If
            End If

        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the player from playing as soon as the Open item sets its URL.
        WindowsMediaPlayer1.settings.autoStart = False
    End Sub

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Below 277 pixels the controls keep their widths. Above it, each control keeps a fixed
        ' right margin from the form edge.
        If Me.Width > 277 Then
            FilenameBox.Width = Me.Width - 39
            WindowsMediaPlayer1.Width = Me.Width - 39
            Multipes.Width = Me.Width - 147
            IDText.Width = Me.Width - 132
            LayerText.Width = Me.Width - 132
            ProtectionText.Width = Me.Width - 132
            BitRateText.Width = Me.Width - 132
            SampleText.Width = Me.Width - 132
            ModeText.Width = Me.Width - 132
            ' Resetting to 0 and then to the end scrolls the box so the end of the path is shown
            ' after resizing.
            FilenameBox.SelectionStart = 0
            FilenameBox.SelectionStart = FilenameBox.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Strips the PES headers by reading the whole file into memory and writing the packets'
    ''' payloads back over the same path.
    ''' </summary>
    Private Sub RemovePESHeaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles RemovePESHeaderToolStripMenuItem.Click
        ' iStart is the offset of the current packet in the input and iCount is the number of
        ' bytes written so far. Both start at 0.
        Dim iHeaderLength, iSize, iStart, iCount As Integer
        Dim bAllBytes(), bNewAllBytes() As Byte
        If Not My.Computer.FileSystem.FileExists(FilenameBox.Text) Then
            MsgBox("No valid file loaded")
        Else
            ' Which question is asked depends on the extension and on Check1 from the last
            ' analysis, but any Yes proceeds.
            Dim bGoAhead As Boolean = False
            If FilenameBox.Text.EndsWith(".mp2") Then
                If Check1.Checked Then
                    If (MsgBox("This will alter the existing file. Are you sure you wish to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        bGoAhead = True
                    End If
                Else
                    If (MsgBox("This file does not appear to have a PES header. Are you sure you wish to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        bGoAhead = True
                    End If
                End If
            Else
                If (MsgBox("This does not appear to be an mp2 file. Are you sure you wish to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    bGoAhead = True
                End If
            End If

            If bGoAhead Then
                ' The whole file is read into memory, and the result is written back over the same
                ' path.
                bAllBytes = My.Computer.FileSystem.ReadAllBytes(FilenameBox.Text)
                If bAllBytes(0) = 0 And bAllBytes(1) = 0 And bAllBytes(2) = 1 Then
                    'pes header found at start of file
                    ' Each packet's payload is appended in turn, from the packet at iStart, while
                    ' the bytes after it start with another PES header.
                    Do While iStart + 8 < bAllBytes.Length AndAlso bAllBytes(iStart) = 0 AndAlso bAllBytes(iStart + 1) = 0 AndAlso bAllBytes(iStart + 2) = 1
                        ' Bytes 4 and 5 form a big-endian packet length. 7 and 232 give 7 * 256 +
                        ' 232 = 2024.
                        iSize = bAllBytes(iStart + 4)
                        iSize <<= 8
                        iSize = iSize + bAllBytes(iStart + 5)
                        iHeaderLength = bAllBytes(iStart + 8)
                        ' The packet length counts bytes after byte 5, and 3 + N of those are
                        ' header, so the payload is iSize - 3 - N bytes. With iSize 2024 and N 5,
                        ' 2016 bytes are copied from offset 14. A packet cut short by the end of the
                        ' file gives the bytes that are there.
                        iSize = Math.Min(iSize, bAllBytes.Length - iStart - 6)
                        ' Preserve keeps the payloads already copied. The upper bound iCount +
                        ' iSize - N - 4 grows the length by exactly the iSize - N - 3 payload
                        ' bytes.
                        ReDim Preserve bNewAllBytes(iCount + iSize - (iHeaderLength + 4))
                        For i = iCount To bNewAllBytes.GetUpperBound(0)
                            ' i - iCount is the position within this payload, and the source
                            ' payload begins 9 + N bytes after the packet start.
                            bNewAllBytes(i) = bAllBytes(i - iCount + iStart + (9 + iHeaderLength))
                        Next
                        ' The next payload is appended where this one ended.
                        iCount = bNewAllBytes.Length
                        ' The next packet starts 6 + iSize bytes on, where 6 covers the start
                        ' code, stream id and the two length bytes.
                        iStart = iStart + 6 + iSize
                    Loop
                    ' Only the collected payloads are written. Trailing bytes that do not begin
                    ' with another PES header are not carried over.
                    My.Computer.FileSystem.WriteAllBytes(FilenameBox.Text, bNewAllBytes, False)
                    ' Re-analyses the rewritten file on the next timer tick.
                    Timer1.Enabled = True
                Else
                    MsgBox("No PES header found")
                End If
            End If
        End If

    End Sub

End Class
