''' <summary>
''' Checks what dropping movies on Form1's tree builds: one list entry and one info tree per file,
''' per-track nodes with checkboxes when a file has several audio tracks, and the audioTipo records
''' the conversion later reads. Removing a file and unticking tracks must change those same records,
''' and a file MediaInfo cannot read is refused with a message.
''' </summary>
Public Class InputTests

    ''' <summary>
    ''' Returns the captions of one node's children, in tree order.
    ''' </summary>
    Private Shared Function Texts(ByVal n As TreeNode) As String()
        Return n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub DroppedFilesGetTheirInfoTrees()
        Dim f = NewMain()
        Dim one = Mkv("one", {"ac3"}), multi = Mkv("multi", {"ac3", "dca", "aac"}, True)
        Drop(f, one, multi)
        Assert.Equal({one, multi}, f.ListBox1.Items.Cast(Of String).ToArray())
        Dim first = f.TreeView1.Nodes(0), second = f.TreeView1.Nodes(1)
        ' The video lines follow from Media's 3 s, 25 fps, 320x240 clip: 75 frames and a 1.333:1
        ' ratio.
        Assert.Equal({"Codec : V_MPEG4/ISO/AVC", "Framerate : 25.000 FPS - PAL", "FrameCount : 75", "Duration : 0H 0M 3S (3)", "Resolution : 320x240   ratio = 1.333:1"}, Texts(first.Nodes("Video")))
        ' A file with a single audio track lists its fields directly under Audio, with no
        ' per-track node.
        Assert.Equal({"Format : AC3", "Rate : 48000 Hz", "Channels : 6ch", "Bitrate : 448 kb/s", "Delay : 0 ms"}, Texts(first.Nodes("Audio")))
        Assert.Null(first.Nodes("Subtitles"))
        Dim tracks = second.Nodes("Audio").Nodes.Cast(Of TreeNode).ToArray()
        Assert.Equal({"Audio Track Nº 1", "Audio Track Nº 2", "Audio Track Nº 3"}, tracks.Select(Function(t) t.Text).ToArray())
        Assert.All(tracks, Sub(t) Assert.True(t.Checked))
        Assert.Equal({"Format : AC-3", "Format : DTS", "Format : AAC"}, tracks.Select(Function(t) t.Nodes(0).Text).ToArray())
        Assert.Equal({"Channels : 6ch", "Channels : 6ch", "Channels : 2ch"}, tracks.Select(Function(t) t.Nodes(3).Text).ToArray())
        Assert.Equal({"Language : Portuguese"}, Texts(second.Nodes("Subtitles")))
        Assert.True(f.audioTipo(0).sourceAC3)
        ' The single audio track is number "2" because the video is track 1.
        Assert.Equal("2", f.audioTipo(0).track)
        Dim a = f.audioTipo(1).faixasA
        Assert.Equal({2, 3, 4}, a.Select(Function(t) t.number).ToArray())
        Assert.True(a(0).sourceAC3 And a(1).sourceDTS And a(2).sourceAAC)
        f.Close()
    End Sub

    <Fact>
    Public Sub RemoveTakesTheSelectedFileOutAndTheRestStays()
        Dim f = NewMain()
        Drop(f, Mkv("one", {"ac3"}), Mkv("multi", {"ac3", "dca", "aac"}, True))
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        f.Button21.PerformClick()
        ' Mkv returns an existing file without rebuilding it, so Mkv("multi", {}) names the same
        ' file that was dropped.
        Assert.Equal({Mkv("multi", {})}, f.ListBox1.Items.Cast(Of String).ToArray())
        Assert.Equal(Mkv("multi", {}), f.TreeView1.Nodes.Cast(Of TreeNode).Single().Text)
        Assert.Equal(3, f.audioTipo.Single().totalStreams)
        f.Close()
    End Sub

    <Fact>
    Public Sub TrackCheckBoxesChooseWhatIsConverted()
        Dim f = NewMain()
        Drop(f, Mkv("one", {"ac3"}), Mkv("multi", {"ac3", "dca", "aac"}, True))
        Dim file = f.TreeView1.Nodes(1)
        ' The track node is found by its key "#1"; unchecking it must clear enabled on the first
        ' entry of faixasA only.
        file.Nodes("Audio").Nodes("#1").Checked = False
        file.Nodes("Subtitles").Nodes(0).Checked = True
        Assert.Equal({True, False, True}, f.audioTipo(1).faixasA.Select(Function(t) t.enabled).ToArray())
        Assert.True(f.audioTipo(1).faixasLegendas(0).enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub AFileMediaInfoCannotReadIsAnInvalidMovie()
        Dim f = NewMain()
        Dim bad = Path.Combine(Media.Folder, "bad.mkv")
        Directory.CreateDirectory(Media.Folder)
        IO.File.WriteAllText(bad, "not a movie")
        Dim shown = Answering(Sub() Drop(f, bad))
        ' The message begins with the label followed directly by the file's path.
        Assert.StartsWith("Invalid Movie :" & bad, shown.Single())
        f.Close()
    End Sub

End Class
