' Builds the form's information tree for a loaded movie and provides helper routines for file
' sizes, durations, temporary-file cleanup, registry setup, segment discovery and subtitle
' extraction. Most members share form-level state rather than taking parameters: ListBox1 holds
' the input files, WorkingPath is the folder for intermediate outputs, AviInfo and VideoGen supply
' video properties, and faixasAudio and audioTipo describe audio and subtitle tracks. Several
' flags, such as manterTemporarios and the temporarios checkbox, decide whether cleanup actually
' deletes anything. Errors are mostly swallowed, so callers get partial results, empty strings or
' zero rather than exceptions.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations"


#End Region

#Region "windowsForms Update"

#End Region

    ''' <summary>
    ''' Appends one root node named after filme, with Video, Audio and optional Subtitles branches,
    ''' and sets calcularBitrate, tipoAudio1 or tipoAudio2, NTSCsource, otherRateINI and realAudioB
    ''' as side effects. Every later lookup uses GetNodeCount(False) - 1, the last top-level node,
    ''' so nothing else may add root nodes while this runs. inx selects the audioTipo entry whose
    ''' subtitles are listed.
    ''' </summary>
    Private Sub construirArvore(ByVal filme As String, Optional ByVal inx As Integer = 0)
        ' Any failing step, such as an out-of-range inx, is skipped, so the tree can be left only
        ' partly built.
        On Error Resume Next

        Dim x As Int32
        Dim codecAudio As String
        Dim FPS As String = ""
        Dim frame As String = ""
        Dim Resolution As String
        Dim Duration As String

        calcularBitrate = False
        codecAudio = AudioCodec


        ' The first call fills tipoAudio1; every later call overwrites tipoAudio2.
        If tipoAudio1 = "" Then tipoAudio1 = codecAudio Else tipoAudio2 = codecAudio

        Resolution = AviInfo.movieWidth.ToString + "x" + AviInfo.movieHeight.ToString
        FPS = AviInfo.frameRate.ToString + " FPS"
        ' NTSCsource is True unless the frame-rate text contains "25". For example, 25 gives False
        ' and 23.976 gives True.
        NTSCsource = InStr(CStr(AviInfo.frameRate), "25") = 0

        If AviInfo.frameRate = 24 Then NTSCsource = True
        If AviInfo.frameRate = 30 Then NTSCsource = True

        ' The duration is rounded to whole seconds by CInt. The label below shows only the Hours,
        ' Minutes and Seconds components, and TotalSeconds is appended in parentheses.
        Dim tempo As TimeSpan = New TimeSpan(0, 0, CInt(DuracaoSegmento(filme)))

        Duration = tempo.Hours.ToString + "H " + tempo.Minutes.ToString + "M " + tempo.Seconds.ToString + "S"


        ' For non-AVI input, VideoGen's size and rate replace the AviInfo values. otherRateINI
        ' keeps the first rate it receives.
        If otherThanAVI = True Then
            Resolution = VideoGen.VideoSize
            FPS = VideoGen.FrameRate + " FPS"
            If otherRateINI = "" Then otherRateINI = VideoGen.FrameRate
        End If


        ' Classification is by substring, and the NTSC tests run first. "29.97 FPS" gives NTSC,
        ' "24 FPS" gives FILM and "25 FPS" gives PAL; any text that matches none of these also
        ' ends up as PAL.
        If InStr(FPS, "23") <> 0 Or InStr(FPS, "29") <> 0 Or InStr(FPS, "30") <> 0 Then
            FPS = FPS & " - NTSC"
        Else
            If InStr(FPS, "24") <> 0 Then
                FPS = FPS & " - FILM"
            Else
                FPS = FPS & " - PAL"
            End If
        End If

        ' Falls back to a fixed bitrate label when no measured value was stored.
        If realAudioB = "" Then realAudioB = "448 Kbps"
        TreeView1.Nodes.Add("", filme, 0)
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).SelectedImageIndex = 0

        ' The keys "Video", "Audio" and "Subtitles" are what every later Nodes(...) lookup depends
        ' on.
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes.Add("Video", "Video info", 1)
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes.Add("Audio", "Audio info", 2)

        ' The same totalLegendas test is repeated further down, so the code never looks up a
        ' "Subtitles" key that was not created.
        If audioTipo(inx).totalLegendas >= 1 Then
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes.Add("Subtitles", "Subtitles info", 4)
        End If

        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").SelectedImageIndex = 1
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").SelectedImageIndex = 2
        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video"), 0)
        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio"), 0)

        If audioTipo(inx).totalLegendas >= 1 Then
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Subtitles").SelectedImageIndex = 4
            TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Subtitles"), 0)

        End If


        ' Leaf keys are the strings "0" to "4" and are looked up by those strings just below.
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes.Add("0", "Codec : " + videoCodec, 1)
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes.Add("1", "Framerate : " + FPS, 1)
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes.Add("2", "FrameCount : " + totalFrames, 1)
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes.Add("3", lang.langArr(65) + " : " + Duration + " (" & tempo.TotalSeconds & ")", 1)
        TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes.Add("4", lang.langArr(66) + " : " + Resolution + "   ratio = " + getDAR().ToString + ":1", 1)

        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes("0"), 0)
        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes("1"), 0)
        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes("2"), 0)
        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes("3"), 0)
        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes("4"), 0)

        ' With more than one stream, each track gets a "#x" node labelled x + 1, whose check state
        ' mirrors faixasAudio(x).enabled, followed by seven detail leaves. With one stream or
        ' none, the else branch lists the global codec, rate, channel and bitrate values directly
        ' under Audio.
        If totalStreamsAudio > 1 Then
            For x = 0 To totalStreamsAudio - 1
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes.Add("#" & x, "Audio Track Nº " & x + 1, 2)
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).SelectedImageIndex = 2
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Checked = faixasAudio(x).enabled
            Next
            For x = 0 To totalStreamsAudio - 1
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes.Add("1", lang.langArr(68) + " : " + faixasAudio(x).format, 2)
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes.Add("2", "Rate : " + faixasAudio(x).sampleRate + " Hz", 2)
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes.Add("3", "Bitrate : " + faixasAudio(x).bitrate, 2)
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes.Add("4", lang.langArr(69) + " : " + faixasAudio(x).channels, 2)
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes.Add("5", lang.langArr(70) + " : " + faixasAudio(x).title, 2)
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes.Add("6", lang.langArr(71) + " : " + faixasAudio(x).language, 2)
                ' This Add passes no image index, so only the SelectedImageIndex set below applies
                ' to the delay leaf.
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes.Add("7", "Delay : 0 ms")
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes("1").SelectedImageIndex = 2
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes("2").SelectedImageIndex = 2
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes("3").SelectedImageIndex = 2
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes("4").SelectedImageIndex = 2
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes("5").SelectedImageIndex = 2
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes("6").SelectedImageIndex = 2
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes("7").SelectedImageIndex = 2
                ' Positional indexes 0 to 6 address the same leaves as keys "1" to "7", because
                ' the leaves were added in that order.
                TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes(0), 0)
                TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes(1), 0)
                TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes(2), 0)
                TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes(3), 0)
                TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes(4), 0)
                TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes(5), 0)
                TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("#" & x).Nodes(6), 0)

            Next
        Else
            ' A totalStreamsAudio of 0 also reaches this branch and shows the single-track
            ' globals.
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes.Add("1", lang.langArr(68) + " : " + codecAudio, 2)
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes.Add("2", "Rate : " + AudioRat + " Hz", 2)
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes.Add("3", lang.langArr(69) + " : " + audioTotalCanais.ToString + "ch", 2)
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes.Add("4", "Bitrate : " + realAudioB, 2)
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes.Add("5", "Delay : 0 ms")
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("1").SelectedImageIndex = 2
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("2").SelectedImageIndex = 2
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("3").SelectedImageIndex = 2
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("4").SelectedImageIndex = 2
            TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes("5").SelectedImageIndex = 2
            TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes(0), 0)
            TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes(1), 0)
            TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes(2), 0)
            TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes(3), 0)
            TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Audio").Nodes(4), 0)
        End If

        If audioTipo(inx).totalLegendas >= 1 Then
            For x = 0 To audioTipo(inx).totalLegendas - 1
                ' Subtitle leaves are keyed by their index as a string and show only the language.
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Subtitles").Nodes.Add(CStr(x), "Language : " + audioTipo(inx).faixasLegendas(x).language, 4)
                TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Subtitles").Nodes(CStr(x)).SelectedImageIndex = 4
            Next
        End If

        ' Loops over every root node, including those added by earlier calls, not just the new
        ' one.
        For Each tnNode As TreeNode In TreeView1.Nodes
            TreeNode_SetStateImageIndex(tnNode, 0)
        Next

        TreeNode_SetStateImageIndex(TreeView1.Nodes(TreeView1.GetNodeCount(False) - 1).Nodes("Video").Nodes("1"), 0)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Normalizes "C" and "C:" to "C:\" and passes longer input unchanged, then reads the
    ''' file-system name through 255-character buffers and cuts it at the first null. Reply is not
    ''' checked: if the call fills nothing, no null is found and the 255 spaces are returned.
    ''' </summary>
    Public Function FileSystemName(ByVal Drive As String) As String
        Dim Reply As Int64, SerialNum As Int64, pos As Int32
        Dim Name As String = Drive ' Letter only or with \

        Select Case Len(Name) ' Convert to required form

            Case 1 : Name = Name & ":\" ' Add :\ to letter
            Case 2
                If Strings.Right(Name, 1) = ":" Then Name = Name & "\" ' Add \ to letter and :

        End Select

        Dim VolumeName As String = Space(255), FileSystem As String

        FileSystem = Space(255)

        Reply = GetVolumeInformation(Name, VolumeName, 255, SerialNum, 0, 0, FileSystem, 255)

        pos = InStr(FileSystem, Chr(0))

        If pos > 0 Then FileSystem = Strings.Left(FileSystem, pos - 1) ' Extract name

        Return FileSystem

    End Function

    ''' <summary>
    ''' Writes DWORD flags under HKCU\Software: 1 for each value under the two Freeware subkeys and
    ''' 0 for the one value under the third key. CreateSubKey opens a key if it exists and creates
    ''' it otherwise. Any exception is swallowed, so values written before the failure remain.
    ''' </summary>
    Private Sub vdubConfig()
        Dim myRegistry As Microsoft.Win32.RegistryKey
        Dim regValue As Int32 = 1
        Dim regValue1 As Int32 = 0

        Try
            myRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("Freeware").CreateSubKey("VirtualDub")
            myRegistry.SetValue("SeenDivXWarning", regValue)
            myRegistry.SetValue("SeenExperimental 1.6.12", regValue)
            myRegistry.SetValue("SeenWelcome", regValue)
            myRegistry.SetValue("VirtualDub", regValue)
            myRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("Freeware").CreateSubKey("VirtualDubMod")
            myRegistry.SetValue("SeenDivXWarning", regValue)
            myRegistry.SetValue("SeenMatroskaDeprecated 1.5.10.2", regValue)
            myRegistry.SetValue("SeenWelcome", regValue)
            myRegistry.SetValue("VirtualDub", regValue)
            myRegistry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("ImgBurn")
            myRegistry.SetValue("EVENTS_CheckForProgramUpdate", regValue1)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Fills one AviFiles row per list item: column 0 holds the short DOS path, or the original
    ''' path if none comes back; column 1 holds the frame count; column 3 holds the frame rate. It
    ''' returns False if any frame count is not numeric or if any step raises an error.
    ''' </summary>
    Private Function getAviInfo() As Boolean
        Dim x As Int32
        Dim str As String

        On Error GoTo erro

        getAviInfo = True

        For x = 0 To ListBox1.Items.Count - 1
            str = GetDosPath(ListBox1.Items(x))
            If str = "" Then str = CType(ListBox1.Items(x), String)
            AviFiles(x, 0) = str
            AviFiles(x, 1) = AviInfo.getFrames(str)
            ' frameRate is read immediately after getFrames for the same file, so the rate stored
            ' belongs to that file's query.
            AviFiles(x, 3) = CStr(AviInfo.frameRate)
        Next

        For x = 0 To ListBox1.Items.Count - 1
            If Not IsNumeric(AviFiles(x, 1)) Then
                getAviInfo = False
                Exit For
            End If
        Next
        Exit Function

erro:
        Return False
    End Function

    ''' <summary>
    ''' f is relative to WorkingPath. Nothing is deleted when WorkingPath is empty, when the
    ''' temporarios checkbox is checked or when manterTemporarios is set, and a failing Kill is
    ''' ignored.
    ''' </summary>
    Private Sub deleteTmp(ByVal f As String)
        On Error Resume Next

        If WorkingPath = "" Then Exit Sub
        If temporarios.Checked Then Exit Sub
        If manterTemporarios = True Then Exit Sub
        Kill(WorkingPath & f)

    End Sub

    ''' <summary>
    ''' Deletes files matching *.*cache next to the first listed input. ListBox1.Items(0) is read
    ''' outside the Try, so an empty list throws to the caller.
    ''' </summary>
    Private Sub deleteTmpMKV()
        Dim folder As String = Path.GetDirectoryName(ListBox1.Items(0)) & "\"
        Try
            Kill(folder & "*.*cache")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Takes a full path and honors only manterTemporarios, not the temporarios checkbox.
    ''' </summary>
    Private Sub deleteTmpAvi(ByVal f As String)
        On Error Resume Next

        If manterTemporarios = True Then Exit Sub
        Kill(f)
    End Sub

    ''' <summary>
    ''' Follows the same rules as deleteTmpAvi: a full path, only manterTemporarios checked, errors
    ''' ignored.
    ''' </summary>
    Private Sub deleteTmpAC3(ByVal f As String)
        On Error Resume Next

        If manterTemporarios = True Then Exit Sub
        Kill(f)

    End Sub

    ''' <summary>
    ''' Resume Next makes each Kill independent, so a pattern with no matching files does not stop
    ''' the others.
    ''' </summary>
    Private Sub limparPreviews()

        On Error Resume Next

        If WorkingPath = "" Then Exit Sub
        Kill(WorkingPath & "*.srt")
        Kill(WorkingPath & "*.style")
        Kill(WorkingPath & "*.avs")
        Kill(WorkingPath & "*.txt")

    End Sub

    ''' <summary>
    ''' Sums getDuracao over every list item; a call that fails is skipped, so its file contributes
    ''' nothing to the total.
    ''' </summary>
    Private Function tempoCapitulos() As Double

        On Error Resume Next

        Dim x As Int32
        Dim tempo As Double = 0
        For x = 0 To ListBox1.Items.Count - 1
            tempo += getDuracao(x)
        Next
        Return tempo

    End Function

    Private Function formataTempo(ByVal t As String) As String
        ' Pads a single character to two: "5" becomes "05", while "12" and "" come back unchanged.
        If Len(t) = 1 Then Return "0" & t Else Return t
    End Function

    ''' <summary>
    ''' Returns the size in KB rounded by CLng, so 1536 bytes (1.5) gives 2. A missing or unreadable
    ''' file returns 0.
    ''' </summary>
    Private Function GetSize(ByVal file As String) As Long
        On Error GoTo Err
        Dim filepsi As FileInfo
        filepsi = New FileInfo(file)
        Return CLng(filepsi.Length / 1024)
Err:
        Return 0
    End Function

    ''' <summary>
    ''' Returns the size in bytes. A failure returns 0, which cannot be told apart from an empty
    ''' file.
    ''' </summary>
    Private Function streamSize(ByVal file As String) As Int64

        On Error GoTo Err
        Dim filepsi As FileInfo
        filepsi = New FileInfo(file)
        Return filepsi.Length

Err:
        Return 0

    End Function

    ''' <summary>
    ''' Reads the size of the fixed name Muxed_File_subbed.mpg in WorkingPath, or returns 0 when it
    ''' cannot.
    ''' </summary>
    Private Function subsFileSize() As Int64

        On Error GoTo Err

        Dim filepsi As FileInfo
        filepsi = New FileInfo(WorkingPath & "Muxed_File_subbed.mpg")
        Return filepsi.Length

Err:
        Return 0

    End Function

    Private Function subsJobsFileSize(ByVal inx As Integer) As Int64

        On Error GoTo Err

        Dim filepsi As FileInfo
        ' For inx = 3 the file read is Muxed_File_subbed_3.mpg in WorkingPath.
        filepsi = New FileInfo(WorkingPath & "Muxed_File_subbed_" & Trim(inx.ToString) & ".mpg")
        Return filepsi.Length

Err:
        Return 0

    End Function

    ''' <summary>
    ''' Appends every file in WorkingPath whose name ends in .00.AVI through .15.AVI, matched
    ''' without regard to case. Files are added in the order the directory listing returns them,
    ''' directories are skipped and the list is not cleared first.
    ''' </summary>
    Private Sub adicionarSegmentos()
        Dim di As New System.IO.DirectoryInfo(WorkingPath)
        Dim fi As System.IO.FileSystemInfo
        Dim fileInfoArray As System.IO.FileSystemInfo()
        Dim fName As String
        If di.Exists Then
            Try
                fileInfoArray = di.GetFileSystemInfos()
            Catch
                MsgBox("You do not have permission to list this directory")
                Exit Sub
            End Try
            For Each fi In fileInfoArray

                If ((fi.Attributes And IO.FileAttributes.Directory) <> 0) Then

                Else
                    fName = fi.Name
                    If UCase(Strings.Right(fName, 7)) = ".00.AVI" Or UCase(Strings.Right(fName, 7)) = ".01.AVI" Or UCase(Strings.Right(fName, 7)) = ".02.AVI" Or UCase(Strings.Right(fName, 7)) = ".03.AVI" Or UCase(Strings.Right(fName, 7)) = ".04.AVI" Or UCase(Strings.Right(fName, 7)) = ".05.AVI" Or UCase(Strings.Right(fName, 7)) = ".06.AVI" Or UCase(Strings.Right(fName, 7)) = ".07.AVI" Or UCase(Strings.Right(fName, 7)) = ".08.AVI" Or UCase(Strings.Right(fName, 7)) = ".09.AVI" Or UCase(Strings.Right(fName, 7)) = ".10.AVI" Or UCase(Strings.Right(fName, 7)) = ".11.AVI" Or UCase(Strings.Right(fName, 7)) = ".12.AVI" Or UCase(Strings.Right(fName, 7)) = ".13.AVI" Or UCase(Strings.Right(fName, 7)) = ".14.AVI" Or UCase(Strings.Right(fName, 7)) = ".15.AVI" Then
                        ListBox1.Items.Add(WorkingPath & fName)
                    End If
                End If
            Next fi
        End If
    End Sub

    ''' <summary>
    ''' Runs the extractor from the startup folder with "tracks &lt;input&gt;
    ''' &lt;track&gt;:&lt;output&gt;", writing subtitle_&lt;track&gt;.txt into WorkingPath, and
    ''' returns that output path wrapped in quotes.
    ''' </summary>
    Private Function DemuxText(ByVal indice As Integer, ByVal trackTXT As String) As String
        Dim audioOutput As String = ""
        Dim dosInput As String = ""
        Dim temp As String = ""
        dosInput = GetDosPath(ListBox1.Items(indice))
        ' If GetDosPath returns the path unchanged, the path is quoted so spaces survive on the
        ' command line; a short path is passed as is.
        If dosInput = ListBox1.Items(indice) Then dosInput = """" & ListBox1.Items(indice) & """"
        audioOutput = WorkingPath & "subtitle_" & trackTXT & ".txt"

        processo.programa = """" & startupfolder & "mkvtoolnix\mkvextract.exe"""
        processo.args = "tracks " & dosInput & " " & trackTXT & ":""" & audioOutput & """"
        processo.hide = True
        startProcess(processo, False)
        Return """" & audioOutput & """"
    End Function

End Class
