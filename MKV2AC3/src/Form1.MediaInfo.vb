' Reads stream metadata of a chosen movie through the MediaInfo library into form-level state,
' then starts and cancels the conversion job. mediaInfoAC3 fills VideoGen, the subtitle array and
' either the per-track faixasAudio array or the single-track source flags. It copies these into
' audioTipo(inx), so each queued file keeps its own description. mediaOrdering later re-reads only
' the codec flags into the existing faixasAudio. Iniciar_Click checks the inputs, clears the job
' slots and runs ProcessAll on Thread1; Cancelar_Click and abortar abort the threads, kill the
' external processes and call desproteger. ColorHex turns picked colours into the strings kept in
' v_corlegendas and v_corcaixa.
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports CustomToolTip


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Opening and windows selection"



    ''' <summary>
    ''' Opens item with MediaInfo and describes it in slot inx of audioTipo. Video and subtitle data
    ''' are read for every file. Audio is read per track when there are several tracks in an MKV or
    ''' AVI (MP4 counts as MKV), or into the single-track flags when there is exactly one stream.
    ''' </summary>
    Private Sub mediaInfoAC3(item As String, inx As Integer)
        ' Any failure, such as CInt on a non-numeric track ID, jumps to ErroMediaInfo; fields
        ' assigned before the failure keep their new values.
        On Error GoTo ErroMediaInfo

        Dim audioBitrate, tipo, fileExtension As String
        Dim totalCanais As Integer
        Dim n As Integer
        Dim aInfo As MediaInfo
        Dim videoInfo As String = ""

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The global flags are reset so the single-track branch starts clean; the multi-track
        ' branch sets only the per-track flags in faixasAudio.
        sourceAAC = False
        sourceDTS = False
        sourceAC3 = False

        audioTipo(inx).sourceAAC = False
        audioTipo(inx).sourceDTS = False
        audioTipo(inx).sourceAC3 = False

        ' Default track number, kept only when the single-track branch does not overwrite it with
        ' the stream ID.
        audioTipo(inx).track = "2"

        ' Upper-cased so ".mkv" and ".MKV" match the same cases below.
        fileExtension = UCase(System.IO.Path.GetExtension(item))

        ' In this single-line If, everything after Else (both the tipo and keepMatroska
        ' statements) runs only for AVI; otherThanAVI is only ever set True here.
        If fileExtension <> ".AVI" Then otherThanAVI = True Else VideoGen.tipo = "AVI" : keepMatroska.Enabled = False

        aInfo = New MediaInfo
        aInfo.Open(item)
        audioTipo(inx).videoID = aInfo.Get_(StreamKind.Video, 0, "ID", InfoKind.Text, InfoKind.Name)

        totalFrames = aInfo.Get_(StreamKind.Video, 0, "FrameCount", InfoKind.Text, InfoKind.Name)
        ' An empty frame count falls back to the localized text at index 64, the same fallback
        ' used below for bitrate, title and language.
        If totalFrames = "" Then totalFrames = lang.langArr(64)

        videoCodec = aInfo.Get_(StreamKind.Video, 0, "Codec", InfoKind.Text, InfoKind.Name)

        If otherThanAVI Then
            Select Case fileExtension
                ' An MPG whose codec string contains "MPEG-1" is typed MPEG1, any other is MPEG2;
                ' extensions not listed leave VideoGen.tipo as it was.
                Case ".MPG", ".MPEG" : If InStr(videoCodec, "MPEG-1") <> 0 Then VideoGen.tipo = "MPEG1" Else VideoGen.tipo = "MPEG2"
                Case ".RM", ".RMVB", ".RMV" : VideoGen.tipo = "RMVB"
                Case ".WMV" : VideoGen.tipo = "WMV"
                Case ".MKV", ".MP4" : VideoGen.tipo = "MKV"
                Case ".FLV" : VideoGen.tipo = "FLV"
            End Select

            VideoGen.Width = aInfo.Get_(StreamKind.Video, 0, "Width", InfoKind.Text, InfoKind.Name)
            VideoGen.Height = aInfo.Get_(StreamKind.Video, 0, "Height", InfoKind.Text, InfoKind.Name)
            ' Built from two separate reads, e.g. "1920" & "x" & "1080" gives "1920x1080".
            VideoGen.VideoSize = aInfo.Get_(StreamKind.Video, 0, "Width", InfoKind.Text, InfoKind.Name) & "x" & aInfo.Get_(StreamKind.Video, 0, "Height", InfoKind.Text, InfoKind.Name)
            VideoGen.FrameRate = aInfo.Get_(StreamKind.Video, 0, "FrameRate", InfoKind.Text, InfoKind.Name)
            VideoGen.VCodec = videoCodec
            VideoGen.PlayTime = 0

        Else 'otherThanAVI
            ' AVI dimensions come from AviInfo; the frame rate is read from MediaInfo only if
            ' nothing has set it yet.
            VideoGen.Height = AviInfo.movieHeight
            VideoGen.Width = AviInfo.movieWidth
            If IsNothing(VideoGen.FrameRate) Then VideoGen.FrameRate = aInfo.Get_(StreamKind.Video, 0, "FrameRate", InfoKind.Text, InfoKind.Name)
        End If
        audioTipo(inx).totalLegendas = getStreamCount(aInfo, "text")
        ' With no text streams this is ReDim (-1), a zero-length array, so the loop below does not
        ' run.
        ReDim Me.faixasLegendas(audioTipo(inx).totalLegendas - 1)

        Dim codecLegenda As String

        For n = 0 To audioTipo(inx).totalLegendas - 1
            faixasLegendas(n).id = aInfo.Get_(StreamKind.Text, n, "ID", InfoKind.Text, InfoKind.Name)
            codecLegenda = aInfo.Get_(StreamKind.Text, n, "Codec", InfoKind.Text, InfoKind.Name)
            ' Matroska subtitle codec IDs are mapped to short names; any unrecognized ID becomes
            ' "TXT".
            Select Case codecLegenda
                Case "S_TEXT/ASS"
                    faixasLegendas(n).codec = "ASS"
                Case "S_TEXT/SRT", "S_TEXT/UTF8"
                    faixasLegendas(n).codec = "SRT"
                Case "S_TEXT_SUB"
                    faixasLegendas(n).codec = "SUB"
                Case Else
                    faixasLegendas(n).codec = "TXT"
            End Select

            ' A missing language code defaults to "eng", and a missing language name to "English"
            ' just below.
            If aInfo.Get_(StreamKind.Text, n, "Language", InfoKind.Text, InfoKind.Name) = "" Then
                faixasLegendas(n).languageCode = "eng"
            Else
                faixasLegendas(n).languageCode = aInfo.Get_(StreamKind.Text, n, "Language", InfoKind.Text, InfoKind.Name)
            End If

            faixasLegendas(n).language = aInfo.Get_(StreamKind.Text, n, "Language/String", InfoKind.Text, InfoKind.Name)
            If faixasLegendas(n).language = "" Then faixasLegendas(n).language = "English"
        Next

        ' Each call's ReDim creates a new array, so this slot keeps its own subtitle list after
        ' later calls.
        audioTipo(inx).faixasLegendas = faixasLegendas


        ' The count is taken from the first audio stream; several tracks in a container other than
        ' MKV or AVI match neither branch and leave the audio fields unchanged.
        totalStreamsAudio = aInfo.Get_(StreamKind.Audio, 0, "StreamCount", InfoKind.Text, InfoKind.Name)

        If totalStreamsAudio > 1 And (VideoGen.tipo = "MKV" Or VideoGen.tipo = "AVI") Then
            ReDim Me.faixasAudio(totalStreamsAudio - 1)

            For n = 0 To totalStreamsAudio - 1

                faixasAudio(n).sourceAC3 = False
                faixasAudio(n).sourceDTS = False
                faixasAudio(n).sourceAAC = False

                AudioCodec = aInfo.Get_(StreamKind.Audio, n, "Codec", InfoKind.Text, InfoKind.Name)
                ' Falls back to Codec/Info when the plain codec name is empty.
                If AudioCodec = "" Then AudioCodec = aInfo.Get_(StreamKind.Audio, n, "Codec/Info", InfoKind.Text, InfoKind.Name)
                ' Only "AAC " plus a suffix is shortened here (e.g. "AAC LC" to "AAC"); the
                ' single-track branch tests only the first three letters.
                If Strings.Left(AudioCodec, 4) = "AAC " Then AudioCodec = "AAC"

                AudioRat = aInfo.Get_(StreamKind.Audio, n, "SamplingRate", InfoKind.Text, InfoKind.Name)

                tipo = aInfo.Get_(StreamKind.Audio, n, "Format", InfoKind.Text, InfoKind.Name)
                ' Checked in order AC3, DTS, AAC. DTS also matches by substring, so a format such
                ' as "DTS-HD" counts as DTS. Any other codec is flagged AC3 inside MKV; elsewhere
                ' it is left not-AC3 with gain enabled.
                If tipo = "AC3" Or tipo = "AC-3" Or AudioCodec = "AC3" Then
                    faixasAudio(n).sourceAC3 = True
                    AC3Gain.Enabled = True
                ElseIf tipo = "DTS" Or AudioCodec = "DTS" Or InStr(tipo, "DTS") <> 0 Or InStr(AudioCodec, "DTS") <> 0 Then
                    faixasAudio(n).sourceDTS = True
                ElseIf tipo = "AAC" Or tipo = "A_AAC" Then
                    faixasAudio(n).sourceAAC = True
                    AC3Gain.Enabled = True
                Else
                    If VideoGen.tipo = "MKV" Then
                        faixasAudio(n).sourceAC3 = True
                    Else
                        faixasAudio(n).sourceAC3 = False
                        AC3Gain.Enabled = True
                    End If
                End If


                audioBitrate = aInfo.Get_(StreamKind.Audio, n, "BitRate/String", InfoKind.Text, InfoKind.Name)
                If audioBitrate = "" Then audioBitrate = lang.langArr(64)

                realAudioB = audioBitrate

                ' Channels map as 5 or more to "6ch", 1 to "1ch" (setting monoSource), and 2 to 4
                ' to "2ch"; monoSource is only ever set True here.
                totalCanais = aInfo.Get_(StreamKind.Audio, n, "Channel(s)", InfoKind.Text, InfoKind.Name)
                Select Case totalCanais
                    Case Is >= 5
                        canaisAC3 = "6ch"
                    Case 1
                        canaisAC3 = "1ch"
                        monoSource = True
                    Case Else
                        canaisAC3 = "2ch"
                End Select

                Dim linguagem As String = aInfo.Get_(StreamKind.Audio, n, "Language/String", InfoKind.Text, InfoKind.Name)
                If aInfo.Get_(StreamKind.Audio, n, "Language", InfoKind.Text, InfoKind.Name) = "" Then
                    faixasAudio(n).languageCode = "eng"
                Else
                    faixasAudio(n).languageCode = aInfo.Get_(StreamKind.Audio, n, "Language", InfoKind.Text, InfoKind.Name)
                End If

                Dim titulo As String = aInfo.Get_(StreamKind.Audio, n, "Title", InfoKind.Text, InfoKind.Name)
                If titulo = "" Then titulo = lang.langArr(64)
                If linguagem = "" Then linguagem = lang.langArr(64)

                ' The stream ID becomes the track number through CInt below, so a non-numeric ID
                ' ends in the error handler.
                trackMKV = aInfo.Get_(StreamKind.Audio, n, "ID", InfoKind.Text, InfoKind.Name)

                actualDelay = 0

                ' Every track found in this loop is recorded as an MKV source with zero delay and
                ' enabled.
                faixasAudio(n).sourceMP4 = False
                faixasAudio(n).sourceMKV = True
                faixasAudio(n).sourceAVI = False
                faixasAudio(n).number = CInt(trackMKV)
                faixasAudio(n).delay = CStr(actualDelay)
                faixasAudio(n).codec = AudioCodec
                faixasAudio(n).sampleRate = AudioRat
                faixasAudio(n).format = tipo
                faixasAudio(n).bitrate = audioBitrate
                faixasAudio(n).channels = canaisAC3
                faixasAudio(n).audioTotalCanais = totalCanais
                faixasAudio(n).title = titulo
                faixasAudio(n).language = linguagem
                faixasAudio(n).enabled = True
                ' Rewritten on each pass; after the loop audioTotalCanais holds the channel count
                ' of the last track.
                audioTipo(inx).totalStreams = totalStreamsAudio
                audioTipo(inx).faixasA = faixasAudio
                audioTotalCanais = totalCanais
            Next

        ElseIf totalStreamsAudio = 1 Then

            AudioCodec = aInfo.Get_(StreamKind.Audio, 0, "Codec", InfoKind.Text, InfoKind.Name)
            If AudioCodec = "" Then AudioCodec = aInfo.Get_(StreamKind.Audio, 0, "Codec/Info", InfoKind.Text, InfoKind.Name)
            ' Any codec starting with "AAC" (including "AAC LC") is normalised to "AAC".
            If Strings.Left(AudioCodec, 3) = "AAC" Then AudioCodec = "AAC"
            ' MPEG audio codes are replaced with readable names; other codecs pass through
            ' unchanged.
            Select Case AudioCodec
                Case "MPA1L1"
                    AudioCodec = "MPEG-1 Audio layer 1"
                Case "MPA1L2"
                    AudioCodec = "MPEG-1 Audio layer 2"
                Case "MPA1L3"
                    AudioCodec = "MPEG-1 Audio layer 3 (MP3)"
            End Select

            AudioRat = aInfo.Get_(StreamKind.Audio, 0, "SamplingRate", InfoKind.Text, InfoKind.Name)
            ' A missing sampling rate is assumed to be 48000.
            If AudioRat = "" Then AudioRat = "48000"

            trackMKV = aInfo.Get_(StreamKind.Audio, 0, "ID", InfoKind.Text, InfoKind.Name)
            audioTipo(inx).track = trackMKV

            tipo = aInfo.Get_(StreamKind.Audio, 0, "Format", InfoKind.Text, InfoKind.Name)
            If tipo = "AC3" Or tipo = "AC-3" Or AudioCodec = "AC3" Then
                sourceAC3 = True
                AC3Gain.Enabled = True
            ElseIf tipo = "DTS" Or AudioCodec = "DTS" Or InStr(tipo, "DTS") <> 0 Or InStr(AudioCodec, "DTS") <> 0 Then
                sourceDTS = True
            ElseIf tipo = "AAC" Or tipo = "A_AAC" Then
                sourceAAC = True
                AC3Gain.Enabled = True
            Else
                If VideoGen.tipo = "MKV" Then
                    sourceAC3 = True
                Else
                    sourceAC3 = False
                    AC3Gain.Enabled = True
                End If
            End If


            audioBitrate = aInfo.Get_(StreamKind.Audio, 0, "BitRate/String", InfoKind.Text, InfoKind.Name)
            If audioBitrate = "" Then audioBitrate = lang.langArr(64)

            realAudioB = audioBitrate

            totalCanais = aInfo.Get_(StreamKind.Audio, 0, "Channel(s)", InfoKind.Text, InfoKind.Name)

            Select Case totalCanais
                Case Is >= 5
                    canaisAC3 = "6ch"
                Case 1
                    canaisAC3 = "1ch"
                    monoSource = True
                Case Else
                    canaisAC3 = "2ch"
            End Select

            ' Regardless of the codec branch above, DTS passthrough is cleared and the gain box is
            ' enabled and checked.
            keepDTS = False
            AC3Gain.Enabled = True
            AC3Gain.Checked = True

            ' Stores the single-track result in this file's slot, including the real track ID in
            ' place of the default "2".
            audioTipo(inx).sourceAAC = sourceAAC
            audioTipo(inx).sourceDTS = sourceDTS
            audioTipo(inx).sourceAC3 = sourceAC3
            audioTipo(inx).track = trackMKV
            audioTipo(inx).totalStreams = totalStreamsAudio
            audioTipo(inx).canais = canaisAC3
            audioTipo(inx).audioTotalCanais = totalCanais
            audioTotalCanais = totalCanais
        End If

        ' Exit Sub keeps the normal path from falling into the error handler.
        aInfo.Close()
        Exit Sub

ErroMediaInfo:
        ' aInfo is Nothing only if creating the MediaInfo object failed.
        If aInfo IsNot Nothing Then aInfo.Close()
        MsgBox("Invalid Movie :" & item & vbCrLf & vbCrLf & vbCrLf & Err.Description, MsgBoxStyle.Critical)
    End Sub


    ''' <summary>
    ''' Re-opens item and sets the per-track codec flags in faixasAudio again. It expects
    ''' faixasAudio to already hold at least as many entries as the file has audio tracks. Flags are
    ''' only set True here, and DTS is matched only by exact name.
    ''' </summary>
    Private Sub mediaOrdering(item As String)
        On Error GoTo ErroMediaOrdering

        Dim tipo As String
        Dim n As Integer
        Dim aInfo As MediaInfo
        Dim videoInfo As String = ""

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        aInfo = New MediaInfo
        aInfo.Open(item)

        totalStreamsAudio = aInfo.Get_(StreamKind.Audio, 0, "StreamCount", InfoKind.Text, InfoKind.Name)
        If totalStreamsAudio > 1 Then
            For n = 0 To totalStreamsAudio - 1

                AudioCodec = aInfo.Get_(StreamKind.Audio, n, "Codec", InfoKind.Text, InfoKind.Name)
                If AudioCodec = "" Then AudioCodec = aInfo.Get_(StreamKind.Audio, n, "Codec/Info", InfoKind.Text, InfoKind.Name)
                If Strings.Left(AudioCodec, 4) = "AAC " Then AudioCodec = "AAC"

                tipo = aInfo.Get_(StreamKind.Audio, n, "Format", InfoKind.Text, InfoKind.Name)
                If tipo = "AC3" Or tipo = "AC-3" Or AudioCodec = "AC3" Then
                    faixasAudio(n).sourceAC3 = True
                    AC3Gain.Enabled = True
                ElseIf tipo = "DTS" Or AudioCodec = "DTS" Then
                    faixasAudio(n).sourceDTS = True
                ElseIf tipo = "AAC" Or tipo = "A_AAC" Then
                    faixasAudio(n).sourceAAC = True
                    AC3Gain.Enabled = True
                Else
                    If VideoGen.tipo = "MKV" Then
                        faixasAudio(n).sourceAC3 = True
                    Else
                        faixasAudio(n).sourceAC3 = False
                        AC3Gain.Enabled = True
                    End If
                End If

            Next
        End If

        aInfo.Close()
        Exit Sub

ErroMediaOrdering:
        ' Errors here close the reader without any message.
        If aInfo IsNot Nothing Then aInfo.Close()
    End Sub


    'http://msdn.microsoft.com/en-us/library/aa230564(v=VS.60).aspx
    Public Sub ArrayRemoveItem(ByRef ItemArray() As rsJOBS, ItemElement As Integer)
        ' Shifts every element after ItemElement one place left, then shrinks the array by one:
        ' removing index 1 from {A, B, C} gives {A, C}.
        Dim LastItem As Integer
        Dim FirstItem As Integer
        Dim X As Integer

        ' Error 13 and error 9 match the classic Visual Basic type-mismatch and subscript-range
        ' codes.
        If IsArray(ItemArray) = False Then
            Err.Raise(13, , "Type Mismatch")
            Exit Sub
        End If

        LastItem = UBound(ItemArray)
        FirstItem = LBound(ItemArray)

        If (ItemElement < FirstItem) Or (ItemElement > LastItem) Then
            Err.Raise(9, , "Subscript out of Range")
            Exit Sub
        End If

        For X = ItemElement To LastItem - 1
            ItemArray(X) = ItemArray(X + 1)
        Next

        ' The handler covers only the resize; the earlier checks raise their errors directly.
        On Error GoTo errtemp
        ' Removing the only element gives ReDim Preserve (-1), a zero-length array.
        ReDim Preserve ItemArray(LastItem - 1)


        Exit Sub

errtemp:
        ' Re-raises with the original error number but replaces the message.
        Err.Raise(Err.Number, , "You must pass a resizable array to this function")
    End Sub

    Private Sub temporarios_CheckedChanged(sender As Object, e As System.EventArgs) Handles temporarios.CheckedChanged
        On Error Resume Next
        ' Keeps manterTemporarios equal to the checkbox state.
        If temporarios.Checked = True Then
            manterTemporarios = True
        Else
            manterTemporarios = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a colour string in blue-green-red order after "&amp;H00", ignoring alpha.
    ''' </summary>
    Private Function ColorHex(i_color As Color) As String
        On Error Resume Next
        Dim s_r, s_g, s_b, s_full As String
        ' Hex gives one digit for values below 16, so each part is padded to two: R=255, G=128,
        ' B=0 gives "&H000080FF".
        s_r = Hex(i_color.R)
        s_g = Hex(i_color.G)
        s_b = Hex(i_color.B)

        If s_r.Length = 1 Then
            s_r = "0" & s_r
        End If

        If s_g.Length = 1 Then
            s_g = "0" & s_g
        End If

        If s_b.Length = 1 Then
            s_b = "0" & s_b
        End If

        s_full = "&H00" + s_b + s_g + s_r

        ColorHex = s_full
    End Function


    Private Sub Mkc_ColorCombobox1_SelectedColorChanged(SelectedColor As Drawing.Color)
        ' Stores the converted colour for later use in v_corlegendas; the next handler does the
        ' same for v_corcaixa.
        v_corlegendas = ColorHex(SelectedColor)
    End Sub
    Private Sub Mkc_ColorCombobox2_SelectedColorChanged(SelectedColor As Drawing.Color)
        v_corcaixa = ColorHex(SelectedColor)
    End Sub


    Private Sub Iniciar_Click(sender As Object, e As EventArgs) Handles Iniciar.Click
        On Error Resume Next

        Dim n As Integer
        Dim validar As String = ""

        ' Requires, in order, a queued file, an eac3to path when RadioButton2 is chosen, and an
        ' output folder; the first missing one shows its message and stops.
        If ListBox1.Items.Count <= 0 Then
            MessageBox.Show(lang.langArr(39), lang.langArr(41), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If RadioButton2.Checked = True And eac3toPath.Text = "" Then
            MessageBox.Show(lang.langArr(42), lang.langArr(41), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If TextBox1.Text = "" Then
            MessageBox.Show(lang.langArr(43), lang.langArr(41), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' WorkingPath is derived only when empty and always gets a trailing backslash: "C:\out"
        ' becomes "C:\out\".
        If WorkingPath = "" Then
            If Strings.Right(TextBox1.Text, 1) <> "\" Then
                WorkingPath = TextBox1.Text & "\"
            Else
                WorkingPath = TextBox1.Text
            End If
        End If

        ' Clears JobsMPG indices 0 to 1000, so the array must hold at least 1001 entries.
        For n = 0 To 1000
            Me.JobsMPG(n) = ""
        Next

        If Not Strings.Right(Me.startupfolder, 1) = "\" Then
            Me.startupfolder &= "\"
        End If

        ' proteger runs before the worker starts; desproteger in abortar and Cancelar_Click is its
        ' counterpart.
        proteger()

        statusLista.Items.Clear()
        ' Switches to the last tab so the status list is visible while the job runs.
        TabProgramMain.SelectedIndex = TabProgramMain.TabPages.Count - 1

        Timer1.Enabled = True
        Timer1.Start()
        Timer2.Enabled = True
        Timer2.Start()
        ' GetDosPath is applied only after both paths have their trailing backslash.
        WorkingPath = GetDosPath(WorkingPath)
        startupfolder = GetDosPath(startupfolder)
        ' A disabled Iniciar is the flag Cancelar_Click uses to tell that a job is running.
        Iniciar.Enabled = False

        System.Threading.Thread.CurrentThread.Priority = ThreadPriority.Highest

        ' ProcessAll does the work on Thread1 while Timer1 and Timer2, started above, run on the
        ' form.
        Thread1 = New Thread(AddressOf ProcessAll)
        Thread1.Priority = ThreadPriority.Highest
        Thread1.Start()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Same teardown as Cancelar_Click without the confirmation and without clearing the status
    ''' list. On Error Resume Next lets each step run even when an earlier one throws, e.g. Kill on
    ''' a process that has already exited.
    ''' </summary>
    Private Sub abortar()
        On Error Resume Next

        frameCount = 0
        TabProgramMain.SelectedTab = TabProgramMain.TabPages(0)
        If Not IsNothing(Thread1) Then
            If Thread1.IsAlive Then Thread1.Abort()
        End If

        If Not IsNothing(Thread2) Then
            If Thread2.IsAlive Then Thread2.Abort()
        End If

        If Not IsNothing(Thread3) Then
            If Thread3.IsAlive Then Thread3.Abort()
        End If

        ' Each external process is killed before its resources are released.
        If Not IsNothing(myProcess) Then
            myProcess.Kill()
            myProcess.Dispose()
            myProcess.Close()
        End If

        If Not IsNothing(myProcess2) Then
            myProcess2.Kill()
            myProcess2.Dispose()
            myProcess2.Close()
        End If

        desproteger()

        totalFrames = 0
        frameCount = 0
        Application.DoEvents()
    End Sub

    Private Sub Cancelar_Click(sender As Object, e As EventArgs) Handles Cancelar.Click
        On Error Resume Next
        Dim winResp As Integer

        ' Confirmation and teardown happen only while a job runs; otherwise just the counters
        ' below are reset.
        If Iniciar.Enabled = False Then
            ' Button2 makes "No" the default answer.
            winResp = MessageBox.Show(lang.langArr(44), lang.langArr(41), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly)
            If winResp = vbNo Then
                Exit Sub
            End If

            frameCount = 0

            TabProgramMain.SelectedTab = TabProgramMain.TabPages(0)
            If Not IsNothing(Thread1) Then
                If Thread1.IsAlive Then Thread1.Abort()
            End If

            If Not IsNothing(Thread2) Then
                If Thread2.IsAlive Then Thread2.Abort()
            End If

            If Not IsNothing(Thread3) Then
                If Thread3.IsAlive Then Thread3.Abort()
            End If

            If Not IsNothing(myProcess) Then
                myProcess.Kill()
                myProcess.Dispose()
                myProcess.Close()
            End If

            If Not IsNothing(myProcess2) Then
                myProcess2.Kill()
                myProcess2.Dispose()
                myProcess2.Close()
            End If

            ' Restores the input view that was hidden while the job ran.
            statusLista.Items.Clear()
            UserBox.Visible = False
            ListBox1.Visible = True
            TabProgramMain.TabPages(0).Enabled = True

            desproteger()
        End If

        ' The frame counters are reset whether or not a job was cancelled.
        totalFrames = 0
        frameCount = 0
        Application.DoEvents()
    End Sub


    Private Sub Credi_Click(sender As Object, e As EventArgs) Handles Credi.Click
        ' The credits form receives the same localized string array as the main form.
        Dim creditos As New frmCreditos(lang.langArr)
        creditos.Show()
    End Sub

#End Region

End Class
