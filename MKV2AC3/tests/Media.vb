' MKV files made with ffmpeg when the tests first ask for them: 3 s of 320x240 video with sine audio.
Module Media

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "mkv2ac3-media")

    ''' <summary>name.mkv with one audio track per codec (ac3, dca, aac) and, with subs, an SRT track.</summary>
    Public Function Mkv(ByVal name As String, ByVal codecs As String(), Optional ByVal subs As Boolean = False, Optional ByVal seconds As Integer = 3) As String
        Dim file As String = Path.Combine(Folder, name & ".mkv")
        If IO.File.Exists(file) Then Return file
        Directory.CreateDirectory(Folder)
        Dim inputs As String = "-f lavfi -i testsrc=size=320x240:rate=25"
        Dim maps As String = "-map 0:v"
        For i As Integer = 0 To codecs.Length - 1
            inputs &= " -f lavfi -i sine=f=" & (440 + 110 * i) & ":sample_rate=48000"
            maps &= " -map " & (i + 1) & ":a -c:a:" & i & " " & codecs(i) & " -ac:a:" & i & " " & If(codecs(i) = "aac", 2, 6)
        Next
        If subs Then
            Dim srt As String = Path.Combine(Folder, name & ".srt")
            IO.File.WriteAllText(srt, "1" & vbLf & "00:00:00,500 --> 00:00:02,000" & vbLf & "Olá" & vbLf)
            inputs &= " -i """ & srt & """"
            maps &= " -map " & (codecs.Length + 1) & " -c:s srt -metadata:s:s:0 language=por"
        End If
        Run("ffmpeg", "-nostdin -v error -y " & inputs & " " & maps & " -t " & seconds & " -c:v libx264 -preset ultrafast -strict -2 """ & file & """")
        Return file
    End Function

    Public Function Run(ByVal program As String, ByVal args As String) As String
        Dim p As New Process With {.StartInfo = New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        p.Start()
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function

    ''' <summary>What mkvmerge -i lists of a file's tracks, e.g. "video (AVC/H.264/MPEG-4p10)", "audio (AC-3)".</summary>
    Public Function Tracks(ByVal file As String) As String()
        Return Run("mkvmerge", "-i """ & file & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Where(Function(l) l.StartsWith("Track ID")).Select(Function(l) l.Substring(l.IndexOf(": ") + 2)).ToArray()
    End Function

    ''' <summary>Files dropped on the tree, through its DragDrop event as a user's drop raises it.</summary>
    Public Sub Drop(ByVal f As Form1, ByVal ParamArray files As String())
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TreeView1, {e})
    End Sub

End Module
