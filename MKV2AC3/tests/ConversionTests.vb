''' <summary>
''' Drives whole conversions through Form1 as a user would: files are dropped, a fresh working
''' folder and method are set, Iniciar is clicked, and Finish pumps messages until the worker
''' Thread1 ends or two minutes pass. The results are then read back with mkvmerge track lists,
''' ffprobe bit rates, the files left in the working folder and the last lines of the status list.
''' Other cases check what Start refuses, how a run stops early, and how unusual choices or a broken
''' tool set still let the run end.
''' </summary>
Public Class ConversionTests

    ''' <summary>A Form1 with the files dropped and a fresh working folder, as a user sets it up.</summary>
    Private Shared Function Prepared(ByVal eac3to As Boolean, ByVal ParamArray files As String()) As Form1
        Dim f = NewMain()
        ' A GUID in the name gives each test its own empty folder, so output or temporaries left
        ' by one test can never satisfy another test's file checks.
        Dim work = Path.Combine(Media.Folder, "work-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Drop(f, files)
        f.TextBox1.Text = work
        If eac3to Then
            f.RadioButton2.Checked = True
            ' What its Browse button (Button3) sets.
            f.eac3toPath.Text = Path.Combine(Application.StartupPath, "eac3to", "eac3to.exe")
            f.caminhoEac3to = f.eac3toPath.Text
        End If
        Return f
    End Function

    Private Shared Sub Finish(ByVal f As Form1)
        ' The deadline keeps a hung conversion from blocking the test run; if it passes, the
        ' checks that follow see whatever exists by then.
        Dim limit As Date = Date.Now.AddMinutes(2)
        Do While f.Thread1.IsAlive And Date.Now < limit
            Pump()
        Loop
        ' Pump runs once more after Thread1 has ended, so work queued as the worker finished is
        ' handled before the checks read the form.
        Pump()
    End Sub

    Private Shared Function Bitrates(ByVal file As String) As String()
        ' ffprobe prints one bit_rate per audio stream, one per line in stream order; splitting on
        ' LF and dropping empty entries gives an array such as {"384000","384000","384000"} for
        ' three tracks.
        Return Run("ffprobe", "-v error -select_streams a -show_entries stream=bit_rate -of csv=p=0 """ & file & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub AftenConvertsEachSourceTypeOfEveryFileInTurn()
        ' A name with a space, which reaches the tools only as a quoted argument.
        Dim multi = Mkv("multi track", {"ac3", "dca", "aac"}, True)
        Dim f = Prepared(False, Mkv("one", {"ac3"}), multi)
        ' Nodes(1) is the second dropped file, multi track, the only one with a Subtitles node;
        ' checking its first child sends the SRT track into the output, which is why the expected
        ' track list ends with it.
        f.TreeView1.Nodes(1).Nodes("Subtitles").Nodes(0).Checked = True
        ' The choice is in kb/s while ffprobe reports bit/s, so each converted track is expected
        ' as 384000.
        f.dropABit.SelectedItem = "384"
        f.temporarios.Checked = True
        ' MultiCore raises each tool's priority where the system allows it; test.sh runs without that right.
        f.multicore.Checked = True
        ' Slider position 3 is the High setting, which shows up as normalize(0.85) in the script
        ' checked below.
        Scrolled(f.normTracker, 3)
        f.Iniciar.PerformClick()
        Finish(f)
        ' The trailing separator lets the file names below be appended directly.
        Dim work = f.TextBox1.Text & "/"
        Assert.Equal({"video (AVC/H.264/MPEG-4p10)", "audio (AC-3)"}, Tracks(work & "one_ac3.mkv"))
        Assert.Equal({"video (AVC/H.264/MPEG-4p10)", "audio (AC-3)", "audio (AC-3)", "audio (AC-3)", "subtitles (SubRip/SRT)"}, Tracks(work & "multi track_ac3.mkv"))
        Assert.Equal({"384000", "384000", "384000"}, Bitrates(work & "multi track_ac3.mkv"))
        ' With temporarios checked these intermediates stay in the folder; the numbers in their
        ' names are the track numbers of multi track, audio 2 to 4 and subtitle 5, since video is
        ' track 1.
        For Each kept In {"audio_norm_2.ac3", "dts_conv_3.ac3", "audio_map_4.ac3", "audio_4.wav", "subtitle_5.txt"}
            Assert.True(IO.File.Exists(work & kept), kept)
        Next
        Assert.Contains("normalize(0.85)", IO.File.ReadAllText(work & "scripta.avs"))
        Dim log = f.statusLista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
        ' The finish message sits fourth from the end and the full working path is the last line,
        ' so exactly three lines follow the finish message.
        Assert.StartsWith("Conversion finished : ", log(log.Length - 4))
        Assert.Equal(IO.Path.GetFullPath(f.WorkingPath), log.Last())
        ' Iniciar and GroupBox3 must both be enabled again once the run ends, ready for another
        ' run.
        Assert.True(f.Iniciar.Enabled And f.GroupBox3.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub Eac3toKeepsTheOriginalTracksAndDeletesTemporaries()
        Dim multi = Mkv("multi track", {"ac3", "dca", "aac"}, True)
        Dim f = Prepared(True, multi)
        f.dropABit.SelectedItem = "640"
        ' keepOriginal makes the output carry the source tracks as well as the converted ones.
        f.keepOriginal.Checked = True
        f.temporarios.Checked = False
        f.Iniciar.PerformClick()
        Finish(f)
        Dim output = Path.Combine(f.TextBox1.Text, "multi track_ac3.mkv")
        ' The track order puts the converted tracks right after the video, the originals after them.
        Assert.Equal({"video (AVC/H.264/MPEG-4p10)", "audio (AC-3)", "audio (AC-3)", "audio (AC-3)", "audio (AC-3)", "audio (DTS)", "audio (AAC)", "subtitles (SubRip/SRT)"}, Tracks(output))
        ' Only the first three audio tracks are the 640 kb/s encodes; the originals keep their own
        ' rates, so Take(3) checks just those.
        Assert.Equal({"640000", "640000", "640000"}, Bitrates(output).Take(3).ToArray())
        ' With temporarios off, the output must be the only file in the working folder: every
        ' intermediate file has been deleted.
        Assert.Equal({output}, Directory.GetFiles(f.TextBox1.Text))
        f.Close()
    End Sub

    <Fact>
    Public Sub StartChecksFilesThenEac3toThenWorkingFolder()
        Dim f = NewMain()
        ' Each click is refused with one message, and removing one fault at a time shows the order
        ' of the checks: files, then the eac3to path when RadioButton2 selects eac3to, then the
        ' working folder.
        Assert.Equal({"No files have been added."}, Answering(Sub() f.Iniciar.PerformClick()))
        Drop(f, Mkv("one", {"ac3"}))
        f.RadioButton2.Checked = True
        Assert.Equal({"Please choose the path to eac3to."}, Answering(Sub() f.Iniciar.PerformClick()))
        ' Switching back to RadioButton1 drops the eac3to requirement, so the working folder check
        ' is reached.
        f.RadioButton1.Checked = True
        Assert.Equal({"Please choose a working folder."}, Answering(Sub() f.Iniciar.PerformClick()))
        ' When a check fails no worker thread is created at all, and Iniciar stays enabled.
        Assert.Null(f.Thread1)
        Assert.True(f.Iniciar.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelAsksThenStopsTheRun()
        ' A 120-second DTS track keeps the run busy long enough for the cancel to arrive
        ' mid-conversion.
        Dim f = Prepared(False, Mkv("long", {"dca"}, seconds:=120))
        f.Iniciar.PerformClick()
        Pump(1000)
        ' Answering Yes confirms the prompt; the run must then stop without writing its output
        ' file.
        Assert.Equal({"Cancel the conversion?"}, Answering(Sub() f.Cancelar.PerformClick(), DialogResult.Yes))
        Finish(f)
        Assert.False(IO.File.Exists(Path.Combine(f.TextBox1.Text, "long_ac3.mkv")))
        ' GroupBox2 as well as Iniciar must be enabled again after a cancel.
        Assert.True(f.Iniciar.Enabled And f.GroupBox2.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub ClosingTheWindowEndsTheRun()
        ' The window runs as ModMain runs it, on a thread of its own, and is closed while the DTS
        ' track converts; the program ends when Application.Run returns and the worker is gone.
        Dim movie = Mkv("long", {"dca"}, seconds:=120)
        Dim f As Form1 = Nothing
        ' The form is made and run inside this thread because WinForms controls need a
        ' single-threaded apartment and stay tied to the thread that created them.
        Dim ui As New Threading.Thread(
            Sub()
                f = Prepared(False, movie)
                Dim closer As New Timer With {.Interval = 50}
                AddHandler closer.Tick, Sub()
                                            ' The timer waits until the last status line reports
                                            ' the DTS conversion, so the window is closed while
                                            ' that step is running.
                                            If f.statusLista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).LastOrDefault() <> "Converting DTS to AC3..." Then Return
                                            closer.Stop()
                                            f.Close()
                                        End Sub
                f.Iniciar.PerformClick()
                closer.Start()
                Application.Run(f)
            End Sub) With {.IsBackground = True}
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ' Join with a timeout returns False if the thread is still running after 60 s, failing the
        ' assert instead of hanging the test.
        Assert.True(ui.Join(60000), "Application.Run did not return after the window closed")
        ' The conversion worker must also end within 10 s of the window closing, and must leave no
        ' output behind.
        Assert.True(f.Thread1.Join(10000))
        Assert.False(IO.File.Exists(Path.Combine(f.TextBox1.Text, "long_ac3.mkv")))
    End Sub

    <Fact>
    Public Sub AnEmptyBitrateEncodesAC3AndAACAt448()
        Dim f = Prepared(False, Mkv("ac3aac", {"ac3", "aac"}))
        ' SelectedIndex -1 leaves no bitrate chosen; both the AC3 and the AAC track must then be
        ' encoded at 448 kb/s, read back as 448000.
        f.dropABit.SelectedIndex = -1
        f.Iniciar.PerformClick()
        Finish(f)
        Assert.Equal({"448000", "448000"}, Bitrates(Path.Combine(f.TextBox1.Text, "ac3aac_ac3.mkv")))
        f.Close()
    End Sub

    <Fact>
    Public Sub AFileWithEveryAudioTrackUncheckedKeepsItsVideoAndTheNextFileFollows()
        Dim f = Prepared(False, Mkv("multi", {"ac3", "dca", "aac"}, True), Mkv("one", {"ac3"}))
        ' Every audio track of the first file is unchecked, so only its video remains to be
        ' written.
        For Each t As TreeNode In f.TreeView1.Nodes(0).Nodes("Audio").Nodes
            t.Checked = False
        Next
        ' With keepOriginal off, the unchecked source tracks are not carried over either, so
        ' multi_ac3.mkv must hold only the video track.
        f.keepOriginal.Checked = False
        f.Iniciar.PerformClick()
        Finish(f)
        Dim work = f.TextBox1.Text & "/"
        Assert.Equal({"video (AVC/H.264/MPEG-4p10)"}, Tracks(work & "multi_ac3.mkv"))
        ' The second file still converts normally, so a file with nothing to convert does not end
        ' the run early.
        Assert.Equal({"video (AVC/H.264/MPEG-4p10)", "audio (AC-3)"}, Tracks(work & "one_ac3.mkv"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ADtsEncodeThatWritesNothingIsReportedOnceRetriedAndTheRunEnds()
        Dim f = Prepared(False, Mkv("dts", {"dca"}))
        ' The program's tools without avi2wav\aften.exe, as a broken install leaves them.
        Dim tools = Path.Combine(Media.Folder, "no-aften")
        Directory.CreateDirectory(Path.Combine(tools, "avi2wav"))
        Run("cp", "-r """ & Path.Combine(Application.StartupPath, "mkvtoolnix") & """ """ & tools & """")
        Run("cp", """" & Path.Combine(Application.StartupPath, "avi2wav", "wavi.exe") & """ """ & Path.Combine(tools, "avi2wav") & """")
        ' startupfolder makes Form1 look for its tools in this copy rather than under
        ' Application.StartupPath.
        f.startupfolder = tools
        f.Iniciar.PerformClick()
        Finish(f)
        Assert.False(f.Thread1.IsAlive)
        Dim log = f.statusLista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
        ' Two error lines, one per attempt, show the encode was tried once more before the run
        ' moved on and reached its finish line in the usual place.
        Assert.Equal(2, log.Count(Function(l) l.EndsWith("ERROR ! file not created")))
        Assert.StartsWith("Conversion finished : ", log(log.Length - 4))
        f.Close()
    End Sub

End Class
