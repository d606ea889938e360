' Extracts the chosen audio tracks from each Matroska file listed in ListBox1, converts them to
' AC3 with external tools, and remuxes everything into a new "_ac3.mkv" in WorkingPath. ProcessAll
' drives the run: for each file it copies one track's details into shared form fields (sourceAAC,
' sourceDTS, sourceAC3, trackMKV, audioTotalCanais). It then calls DemuxMatroska, which reads
' those fields, extracts and converts the track, and leaves the final audio path in AudioFile.
' ProcessAll turns that path into mkvmerge options and deletes the temporary files before the next
' file. Helpers here also stop threads and processes, convert menu audio, and report free disk
' space and total duration.
#Region "Imports"
Imports System
Imports System.Text
Imports System.IO
Imports System.ComponentModel.Design
Imports System.Runtime.InteropServices
Imports DexterLib
Imports ShellContextMenuNamespace
Imports System.Threading
Imports System.Web
Imports System.Drawing.Text
#End Region
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Declarations"
#Region "Private Subs"
    ''' <summary>
    ''' Depends on the caller setting sourceAAC, sourceDTS, sourceAC3, trackMKV and audioTotalCanais
    ''' first; its only output is the AudioFile field, which ProcessAll reads right after the call.
    ''' </summary>
    Private Sub DemuxMatroska(ByVal indice As Integer)
        Dim comando As String = ""
        Dim continuo As Boolean
        Dim argso, dosPath As String
        Dim stringwrite As String = ""
        dosPath = ""
        continuo = False
        Dim argspremaster As String
        dosPath = GetDosPath(ListBox1.Items(indice))

        ' GetDosPath returning its input unchanged means no short path was produced, so the long
        ' path is quoted for the command line; a short path is used unquoted.
        If dosPath = ListBox1.Items(indice) Then
            dosPath = Chr(34) & ListBox1.Items(indice) & Chr(34)
        End If

        ' The extracted file's extension follows the source flags, with DTS checked before AAC and
        ' AC3 as the fallback. For example, sourceAAC True, sourceDTS False and trackMKV "2" give
        ' WorkingPath & "audio_2.aac".
        If sourceDTS = True Then
            comando = WorkingPath + "audio_" + _
            trackMKV + ".dts"
        Else
            If sourceAAC = True Then
                comando = WorkingPath + "audio_" + _
                trackMKV + ".aac"
            Else
                comando = WorkingPath + "audio_" + _
                trackMKV + ".ac3"
            End If
        End If

        ' With RadioButton2 checked, only a source that is neither DTS nor AC3 is extracted here;
        ' DTS and AC3 sources skip extraction and go to eac3to below under the path in comando.
        ' With RadioButton2 unchecked, the else branch always extracts.
        If sourceDTS = False And sourceAC3 = False And RadioButton2.Checked = True Then


            DelegateRelatorio(lang.langArr(47), True)

            processo.programa = Chr(34) + startupfolder + "mkvtoolnix\mkvextract.exe" + Chr(34)
            processo.args = "tracks " + dosPath + " " + trackMKV + _
                ":" + Chr(34) + comando + Chr(34)
            processo.hide = True
            startProcess(processo, False)

            ' A second mkvextract run writes the track's timecodes to timecode_<track>.txt in
            ' WorkingPath. The quotes wrap the whole "track:path" pair.
            argspremaster = "timecodes_v2  " + dosPath + " " + Chr(34) + trackMKV + ":" + WorkingPath + "timecode_" + _
                trackMKV + ".txt" + Chr(34)

            processo.programa = Chr(34) + startupfolder + "mkvtoolnix\mkvextract.exe" + Chr(34)
            processo.args = argspremaster
            processo.hide = True
            startProcess(processo, False)


            DelegateRelatorio(lang.langArr(48), False)


        Else
            If RadioButton2.Checked = False Then
                DelegateRelatorio(lang.langArr(47), True)

                processo.programa = Chr(34) + startupfolder + "mkvtoolnix\mkvextract.exe" + Chr(34)
                processo.args = "tracks " + dosPath + " " + trackMKV + _
                    ":" + Chr(34) + comando + Chr(34)
                processo.hide = True
                startProcess(processo, False)

                argspremaster = "timecodes_v2  " + dosPath + " " & Chr(34) & trackMKV & ":" + WorkingPath + "timecode_" + _
                trackMKV + ".txt" + Chr(34)

                processo.programa = Chr(34) + startupfolder + "mkvtoolnix\mkvextract.exe" + Chr(34)
                processo.args = argspremaster
                processo.hide = True
                startProcess(processo, False)


                DelegateRelatorio(lang.langArr(48), False)

            End If


        End If


        ' AudioFile and audioOriginal both hold the short path of the extracted file. stringwrite
        ' starts with it, so a source that no branch below converts is muxed as extracted.
        AudioFile = GetDosPath(comando)
        audioOriginal = AudioFile

        stringwrite = AudioFile

        ' A DTS source is converted by eac3to when RadioButton2 is checked, otherwise by trataDTS.
        If sourceDTS = True Then


            If RadioButton2.Checked Then

                AudioFile = eac3to(indice, AudioFile, "DTS")

            Else
                AudioFile = trataDTS(AudioFile)
            End If

            stringwrite = AudioFile


        End If


        ' For a plain AC3 source with RadioButton2 unchecked, the file is only changed when
        ' AC3Gain is checked; otherwise the extracted AC3 is kept.
        If sourceAC3 = True And sourceAAC = False And sourceDTS = False Then

            If RadioButton2.Checked Then
                stringwrite = eac3to(indice, AudioFile, "AC3")
            Else
                If Me.AC3Gain.Checked Then
                    stringwrite = normalizarAC3(AudioFile, dosPath)
                End If

            End If

        End If


        ' Runs after the DTS block, so if both sourceDTS and sourceAAC were set, the AAC result is
        ' the one kept.
        If sourceAAC = True Then

            stringwrite = trataAAC(indice, AudioFile)

        End If


        AudioFile = stringwrite

    End Sub

    ''' <summary>
    ''' Decodes the extracted AAC to WAV with faad. The next steps expect the result at
    ''' audio_&lt;track&gt;.wav in WorkingPath, the name built from the extracted file's name.
    ''' </summary>
    Private Function trataAAC(ByVal indice As Integer, ByVal audioAAC As String) As String
        Dim result As String = ""

        processo.programa = Chr(34) + startupfolder + "avi2wav\faad.exe" + Chr(34)
        processo.args = Chr(34) + audioAAC + Chr(34)
        processo.hide = True

        DelegateRelatorio(lang.langArr(49), True)

        startProcess(processo, False)

        DelegateRelatorio(lang.langArr(50), False)

        ' With RadioButton2 checked, eac3to takes the WAV; otherwise MultiAAC encodes it through
        ' an AviSynth script and aften.
        If RadioButton2.Checked Then
            Return eac3to(indice, WorkingPath + "audio_" + _
                    trackMKV + ".wav", "WAV")
        Else

            Return MultiAAC()

        End If
    End Function

    ''' <summary>
    ''' Fills the AviSynth template in mapAAC.Text, writes it as scripta.avs and writes dolby.bat.
    ''' That batch pipes wavi's output of the script into aften, which writes
    ''' audio_map_&lt;track&gt;.ac3. The batch is run through AudioProcess, and the AC3 path is
    ''' returned.
    ''' </summary>
    Private Function MultiAAC() As String
        Dim AftenArgs, AftenStr, WaviStr, dolbyStr, nomeAC3temp, nomeAC3temp2, wavi As String
        Dim gain As String = "0"
        Dim normalizar As String = "normalize()"
        Dim wav As String
        Dim scripta As String
        Dim plugins As String
        Dim modelo As String

        wav = GetDosPath(WorkingPath + "audio_" + trackMKV + ".wav")
        scripta = ""

        modelo = Me.mapAAC.Text
        plugins = "LoadPlugin(""" + startupfolder + "plugins\AudioLimiter.dll"")" + vbNewLine

        ' Start 1 and count -1 make Replace change every occurrence of the placeholder, not just
        ' the first.
        modelo = Replace(modelo, "#PLUGINS#", plugins, 1, -1)
        modelo = Replace(modelo, "#VIDEOFILE#", """" + wav + """", 1, -1)
        modelo = Replace(modelo, "#TEMPO#", "", 1, -1)

        AftenStr = ""


        If Me.AC3Gain.Checked Then
            scripta = scripta + "Try { " + vbNewLine + "ConvertAudioToFloat()" + _
                vbNewLine + vbNewLine
            ' normTracker.Value 1, 2 or 3 picks a preset. For example, Value 2 selects case 1,
            ' normalize(0.95) with WavGainLimiter(1.8). Any other value leaves only
            ' ConvertAudioToFloat inside the Try block.
            Select Case normTracker.Value - 1
                Case 0
                    'default
                    scripta = scripta + "normalize(0.98)" + vbNewLine

                    scripta = scripta + "WavGainLimiter(1.5)" + vbNewLine
                Case 1
                    'medio
                    scripta = scripta + "normalize(0.95)" + vbNewLine

                    scripta = scripta + "WavGainLimiter(1.8)" + vbNewLine
                Case 2
                    'alto
                    scripta = scripta + "normalize(0.85)" + vbNewLine

                    scripta = scripta + "WavGainLimiter(2.5)" + vbNewLine
            End Select

            ' The script's own Try/Catch with an empty Catch lets the script go on without these
            ' filters if they raise an error.
            scripta = scripta + "} " + vbNewLine

            scripta = scripta + "Catch(Err_Msg) {" + vbNewLine

            scripta = scripta + "} " + vbNewLine

        End If

        ' #NORM# always becomes "normalize()", whether or not AC3Gain is checked.
        modelo = Replace(modelo, "#NORM#", normalizar, 1, -1)
        ' The gain block follows the source, so it works on the decoded audio.
        modelo = Replace(modelo, "#FUNCAO#", scripta, 1, -1)
        scripta = ""


        ' The final script is a "#" comment line, two LoadPlugin lines and then the filled
        ' template. AudioLimiter.dll is therefore loaded a second time when the template uses
        ' #PLUGINS#.
        scripta = scripta + "#" + lang.langArr(1) + vbNewLine + vbNewLine

        scripta = scripta + "LoadPlugin(""" + startupfolder + "plugins\AudioLimiter.dll"")" + vbNewLine
        scripta = scripta + "LoadPlugin(""" + startupfolder + "plugins\soxfilter.dll"")" + vbNewLine


        scripta = scripta + modelo

        Try
            ' On a write error only a message box is shown; the batch below still runs against
            ' whatever scripta.avs is on disk.
            Dim writer As New StreamWriter(WorkingPath + "scripta.avs", False, System.Text.Encoding.GetEncoding("iso-8859-1"))
            writer.Write(scripta)
            writer.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        ' This text goes to aften's -b as chosen; with none chosen, 448.
        Dim r As String = dropABit.Text
        ' Any text IsNumeric accepts goes through unchanged. For example, "384" stays "384", while
        ' "" or "abc" becomes "448".
        If Not IsNumeric(r) Then r = "448"


        ' The channel count picks aften's -acmod: 2 gives acmod 2 (stereo), 6 or 7 give acmod 7
        ' (3/2 front and surround), and any other count falls back to acmod 2.
        Select Case audioTotalCanais
            Case 2

                ' Produces a command of the form wavi "script.avs" - | aften ... -b <r> -
                ' "<dir>audio_map_<track>.ac3". The "-" arguments connect wavi's standard output
                ' to aften's standard input.
                AftenStr = " """ + GetDosPath(WorkingPath + "scripta.avs") + """" + " - | """ + startupfolder + "avi2wav\aften.exe"" -acmod 2 -pad 0  -readtoeof 1 -v 0 -b " & _
                    r + " - """ & GetDosPath(WorkingPath) & "audio_map_" & trackMKV & ".ac3"""
                wavi = Chr(34) & startupfolder & "avi2wav\wavi.exe" & Chr(34)
                dolbyStr = wavi & AftenStr
            Case 6
                AftenStr = " """ + GetDosPath(WorkingPath + "scripta.avs") + """" + " - | """ + startupfolder + "avi2wav\aften.exe"" -acmod 7 -pad 0  -readtoeof 1 -v 0 -b " & _
                    r + " - """ & GetDosPath(WorkingPath) & "audio_map_" & trackMKV & ".ac3"""
                wavi = Chr(34) & startupfolder & "avi2wav\wavi.exe" & Chr(34)
                dolbyStr = wavi & AftenStr
            Case 7
                AftenStr = " """ + GetDosPath(WorkingPath + "scripta.avs") + """" + " - | """ + startupfolder + "avi2wav\aften.exe"" -acmod 7 -pad 0  -readtoeof 1 -v 0 -b " & _
                    r + " - """ & GetDosPath(WorkingPath) & "audio_map_" & trackMKV & ".ac3"""
                wavi = Chr(34) & startupfolder & "avi2wav\wavi.exe" & Chr(34)
                dolbyStr = wavi & AftenStr
            Case Else

                AftenStr = " """ + GetDosPath(WorkingPath + "scripta.avs") + """" + " - | """ + startupfolder + "avi2wav\aften.exe"" -acmod 2 -pad 0  -readtoeof 1 -v 0 -b " & _
                    r + " - """ & GetDosPath(WorkingPath) & "audio_map_" & trackMKV & ".ac3"""
                wavi = Chr(34) & startupfolder & "avi2wav\wavi.exe" & Chr(34)
                dolbyStr = wavi & AftenStr


        End Select

        'Criação do ficheiro dolby.bat
        Try
            Dim writer2 As New StreamWriter(WorkingPath + "dolby.bat", False, System.Text.Encoding.GetEncoding("iso-8859-1"))
            writer2.Write(dolbyStr)
            writer2.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        ' The batch file itself is the program to run, so the pipe inside it works.
        processo.programa = WorkingPath + "dolby.bat"
        processo.args = ""
        processo.hide = True

        DelegateRelatorio(lang.langArr(51), True)

        AudioProcess(processo)

        DelegateRelatorio(lang.langArr(52), False)

        ' Sets both AudioFile and nomeAC3 to the output. DemuxMatroska then overwrites AudioFile
        ' with the returned value anyway.
        AudioFile = WorkingPath + _
            "audio_map_" + trackMKV + ".ac3"
        nomeAC3 = WorkingPath + _
            "audio_map_" + trackMKV + ".ac3"

        Return nomeAC3

    End Function

    ''' <summary>
    ''' Returns False on any exception from Create, such as a bad path or missing rights.
    ''' DirectoryInfo.Create does nothing for a folder that already exists, so that case returns
    ''' True.
    ''' </summary>
    Function CreateFolder(ByVal strPath As String) As Boolean
        Dim nFolder As New DirectoryInfo(strPath)

        Try
            nFolder.Create()
            Return True
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs the whole batch. Each file's audios, legendas and order strings are built by appending,
    ''' so they are cleared at the end to keep a second run from repeating options.
    ''' </summary>
    Private Sub ProcessAll()


        Dim counter, counter2 As Integer
        Dim imap As Integer = 0
        Dim Util As String = ""
        Dim Util1 As String = ""
        Dim jobIndex As String
        Dim NumeroEpisodio As Integer = 0
        Dim lan, argsaud, temp, argslegenda, compString As String
        Dim kk, ii As Integer
        Dim nomeMKV As String = ""
        Dim i As Integer = 0
        compString = ""

        ' Lets the form's controls be changed from this code without the cross-thread check
        ' raising an exception.
        Control.CheckForIllegalCrossThreadCalls = False


        ' The option groups are locked for the run and unlocked after the loop. GroupBox4 is then
        ' restored to match RadioButton2 rather than simply enabled.
        optionsAudio.Enabled = False
        GroupBox2.Enabled = False
        GroupBox5.Enabled = False
        GroupBox4.Enabled = False
        grupoNormalize.Enabled = False
        GroupBox3.Enabled = False


        DelegateRelatorio(lang.langArr(53) + " : " & System.DateTime.Now.ToLongDateString _
                          & " - " & System.DateTime.Now.ToLongTimeString, True)


        For NumeroEpisodio = 0 To ListBox1.Items.Count - 1

            jobIndex = NumeroEpisodio + 1 & "/" & ListBox1.Items.Count

            DelegateRelatorio(lang.langArr(54) + " " & "(" & jobIndex & ") " & _
                System.IO.Path.GetFileName(ListBox1.Items(NumeroEpisodio)), True)


            audioTipo(NumeroEpisodio).order = ""
            Cursor.Current = Cursors.Default

            totalStreamsAudio = audioTipo(NumeroEpisodio).totalStreams

            temp = ""


            ' Each enabled subtitle track adds a --language option and DemuxText's result for that
            ' track. Only the first enabled one is marked forced. These options are used only when
            ' keepOriginal is unchecked.
            If audioTipo(NumeroEpisodio).totalLegendas > 0 Then


                counter = 0

                For ii = 0 To audioTipo(NumeroEpisodio).totalLegendas - 1

                    If audioTipo(NumeroEpisodio).faixasLegendas(ii).enabled = True Then

                        counter = counter + 1
                        If counter = 1 Then

                            audioTipo(NumeroEpisodio).legendas = _
                                " " & audioTipo(NumeroEpisodio).legendas & " --language " & _
                                Chr(34) & "0:" & audioTipo(NumeroEpisodio).faixasLegendas(ii).languageCode & _
                                Chr(34) + "  --compression " & Chr(34) & "0:none" & Chr(34) & " --forced-track " & Chr(34) & "0:yes" & Chr(34) & " " + DemuxText(NumeroEpisodio, _
                                    audioTipo(NumeroEpisodio).faixasLegendas(ii).id)


                        Else

                            audioTipo(NumeroEpisodio).legendas = _
                                " " & audioTipo(NumeroEpisodio).legendas & " --language " & _
                                Chr(34) & "0:" & audioTipo(NumeroEpisodio).faixasLegendas(ii).languageCode & _
                                Chr(34) + "  --compression " & Chr(34) & "0:none" & Chr(34) & " --forced-track " & Chr(34) & "0:no" & Chr(34) & " " + DemuxText(NumeroEpisodio, _
                                    audioTipo(NumeroEpisodio).faixasLegendas(ii).id)


                        End If
                    End If
                Next


            End If

            ' Several audio streams: each enabled one is converted and added as its own input;
            ' otherwise the file's single track data below is used.
            If totalStreamsAudio > 1 Then


                counter = 0

                For kk = 0 To totalStreamsAudio - 1

                    faixasAudio = audioTipo(NumeroEpisodio).faixasA

                    ' Added for every audio track, enabled or not. It clears the default and
                    ' forced flags and turns off compression on the source file's own tracks by
                    ' their real numbers. For tracks 1 and 2 this gives two sets of "1:..." and
                    ' "2:..." options.
                    temp = temp + " --default-track " & Chr(34) & faixasAudio(kk).number & ":no" & Chr(34) & " --forced-track " & Chr(34) & faixasAudio(kk).number & ":no" & Chr(34) _
                        & " --compression " & Chr(34) & faixasAudio(kk).number & ":none" & Chr(34)


                    If faixasAudio(kk).enabled = True Then
                        counter = counter + 1

                        ' These shared fields are what DemuxMatroska reads, so they must be set
                        ' before the call.
                        sourceAAC = faixasAudio(kk).sourceAAC
                        sourceDTS = faixasAudio(kk).sourceDTS
                        sourceAC3 = faixasAudio(kk).sourceAC3

                        trackMKV = faixasAudio(kk).number
                        canaisAC3 = faixasAudio(kk).channels
                        audioTotalCanais = faixasAudio(kk).audioTotalCanais


                        DemuxMatroska(NumeroEpisodio)

                        ' The first enabled track becomes the default and forced audio; later ones
                        ' only get a language.
                        If counter = 1 Then

                            audioTipo(NumeroEpisodio).audios = _
                                " " & audioTipo(NumeroEpisodio).audios & " --language " & _
                                Chr(34) & "0:" & audioTipo(NumeroEpisodio).faixasA(kk).languageCode & _
                                Chr(34) + " " + " --default-track " + Chr(34) + _
                                "0:yes" + _
                                Chr(34) + " --compression " + Chr(34) + "0:none" + Chr(34) + " --forced-track " + Chr(34) + "0:yes" + Chr(34) + " " _
                                & Chr(34) & GetDosPath(AudioFile) & Chr(34)

                        Else

                            audioTipo(NumeroEpisodio).audios = _
                                " " & audioTipo(NumeroEpisodio).audios & " --language " & _
                                Chr(34) & "0:" & audioTipo(NumeroEpisodio).faixasA(kk).languageCode & _
                                Chr(34) + " " _
                                & Chr(34) & GetDosPath(AudioFile) & Chr(34)



                        End If

                        ' The source file is input 0 and the counter-th converted audio is input
                        ' counter. For example, two enabled tracks with videoID 0 give
                        ' "0:0,1:0,0:0,2:0,".
                        audioTipo(NumeroEpisodio).order = audioTipo(NumeroEpisodio).order & "0:" & audioTipo(NumeroEpisodio).videoID & _
                            "," & counter & ":0,"

                    Else
                        ' A disabled track clears aplicarTimecodes; nothing in this branch sets it
                        ' back to True.
                        aplicarTimecodes = False
                    End If

                Next


            Else

                ' Single-track path: the episode-level fields (track, canais and so on) replace
                ' the per-track list.
                aplicarTimecodes = True

                sourceAAC = audioTipo(NumeroEpisodio).sourceAAC
                sourceDTS = audioTipo(NumeroEpisodio).sourceDTS
                sourceAC3 = audioTipo(NumeroEpisodio).sourceAC3

                trackMKV = audioTipo(NumeroEpisodio).track
                canaisAC3 = audioTipo(NumeroEpisodio).canais
                audioTotalCanais = audioTipo(NumeroEpisodio).audioTotalCanais

                DemuxMatroska(NumeroEpisodio)

                temp = temp + " --default-track " & Chr(34) & trackMKV & ":no" & Chr(34) & " --compression " & Chr(34) & trackMKV & ":none" & Chr(34) _
                         & " --forced-track " & Chr(34) & trackMKV & ":no" & Chr(34)

                ' -D stops mkvmerge from taking any video from the converted audio input.
                audioTipo(NumeroEpisodio).audios = audioTipo(NumeroEpisodio).audios & " --default-track " + Chr(34) + _
                    "0:yes" + _
                    Chr(34) + " --compression " + Chr(34) + "0:none" + Chr(34) + " --forced-track " + Chr(34) + "0:yes" + Chr(34) + " -D " + _
                    Chr(34) & GetDosPath(AudioFile) & Chr(34)
                ' The converted audio is input 1, placed after the source video, for example
                ' "0:0,1:0,".
                audioTipo(NumeroEpisodio).order = "0:" & audioTipo(NumeroEpisodio).videoID & _
                    "," & "1:0,"

            End If

            ' The trailing comma is cut off here. If no audio track was enabled, order is empty and
            ' the source's own track order is kept.
            audioTipo(NumeroEpisodio).trackorder = If(audioTipo(NumeroEpisodio).order = "", "", " --track-order " + Chr(34) + _
                Strings.Left(audioTipo(NumeroEpisodio).order, Len(audioTipo(NumeroEpisodio).order) - 1) + Chr(34))

            Thread1.Priority = ThreadPriority.Highest

            System.Windows.Forms.Application.DoEvents()


            ' nomeMKV first holds the quoted output name, WorkingPath\<name>_ac3.mkv. It then also
            ' carries the compression option for the video track, because it is placed right after
            ' -o.
            nomeMKV = Chr(34) & WorkingPath & Path.GetFileNameWithoutExtension(ListBox1.Items(NumeroEpisodio)) & "_ac3.mkv" & Chr(34)

            processo.programa = startupfolder + "mkvtoolnix\mkvmerge.exe"
            nomeMKV = nomeMKV + " --compression " & Chr(34) & audioTipo(NumeroEpisodio).videoID & ":none" & Chr(34) & " "

            ' keepOriginal keeps every source track and adds the new audio, with no extracted
            ' subtitles. Otherwise -A -S drop the source's audio and subtitles, and the converted
            ' audio and extracted subtitles take their place. multicore only adds "--priority
            ' highest".
            If keepOriginal.Checked Then

                If multicore.Checked Then
                    processo.args = " -o " & nomeMKV & temp & _
                        " --priority highest " + _
                        Chr(34) & GetDosPath(ListBox1.Items(NumeroEpisodio)) & Chr(34) & _
                        audioTipo(NumeroEpisodio).audios & _
                       audioTipo(NumeroEpisodio).trackorder
                Else
                    processo.args = " -o " & nomeMKV & temp & _
                        " " + _
                        Chr(34) & GetDosPath(ListBox1.Items(NumeroEpisodio)) & Chr(34) & _
                        audioTipo(NumeroEpisodio).audios & _
                        audioTipo(NumeroEpisodio).trackorder
                End If


            Else
                If multicore.Checked Then
                    processo.args = " -o " & nomeMKV & temp & _
                    " --priority highest" + " -A -S " + Chr(34) + GetDosPath(ListBox1.Items(NumeroEpisodio)) + Chr(34) & _
                    " " & _
                    audioTipo(NumeroEpisodio).audios & _
                    audioTipo(NumeroEpisodio).legendas & _
                    " " & _
                   audioTipo(NumeroEpisodio).trackorder
                Else
                    processo.args = " -o " & nomeMKV & temp & _
                   " -A -S " + Chr(34) + GetDosPath(ListBox1.Items(NumeroEpisodio)) + Chr(34) & _
                   " " & _
                   audioTipo(NumeroEpisodio).audios & _
                   audioTipo(NumeroEpisodio).legendas & _
                    " " & _
                   audioTipo(NumeroEpisodio).trackorder
                End If


            End If

            processo.hide = True
            DelegateRelatorio(lang.langArr(55), True)

            startProcess(processo, False)

            DelegateRelatorio(lang.langArr(56), False)

            ' The intermediate files from this file are removed before the next one, so the next
            ' file starts without audio_, timecode_, scripta.avs or batch files left over from
            ' this one.
            deleteTmp("*.aac")
            deleteTmp("*.wav")
            deleteTmp("*.avs")
            deleteTmp("*.bat")
            deleteTmp("*.ac3")
            deleteTmp("*.dts")
            deleteTmp("*.ini")
            deleteTmp("*.avs")
            deleteTmp("*.wav")
            deleteTmp("*.bat")
            deleteTmp("*.txt")
            deleteTmp("*.ffasd0cache")
            deleteTmp("*.ffas0cache")


        Next
        DelegateRelatorio(lang.langArr(57) + " : " & System.DateTime.Now.ToLongDateString _
                          & " - " & System.DateTime.Now.ToLongTimeString, True)


        DelegateRelatorio("LINE", True)

        DelegateRelatorio(lang.langArr(58) + "  - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -", True)

        DelegateRelatorio(System.IO.Path.GetFullPath(WorkingPath), True)


        optionsAudio.Enabled = True
        GroupBox2.Enabled = True
        GroupBox5.Enabled = True
        GroupBox4.Enabled = RadioButton2.Checked
        GroupBox3.Enabled = True
        grupoNormalize.Enabled = True

        Iniciar.Enabled = True

        ' The appended option strings are emptied for every file, ready for the next run.
        For NumeroEpisodio = 0 To ListBox1.Items.Count - 1

            audioTipo(NumeroEpisodio).order = ""
            audioTipo(NumeroEpisodio).audios = ""
            audioTipo(NumeroEpisodio).legendas = ""

        Next

    End Sub

    ''' <summary>
    ''' Returns 0 when the file is missing or cannot be read, because any error jumps to L0.
    ''' </summary>
    Private Function FileSize(ByVal f As String) As Long
        On Error GoTo L0

        Dim ficheiro As New System.IO.FileInfo(f)
        Return ficheiro.Length

L0:
        Return 0
    End Function

    ''' <summary>
    ''' Converts jobsMenuDefs.pathAudio to 48 kHz, 256 kbit/s AC3 with BeSweet, called through
    ''' BESA.BAT. It stores the short path of audio_menu.ac3 in jobsMenuDefs.workAudio.
    ''' </summary>
    Private Sub audio2AC3()


        Dim writer As StreamWriter
        Dim ac3 As String = ""
        ac3 = GetDosPath(WorkingPath)

        ' If no short path comes back, the long path is used; besWeetStr quotes it.
        If ac3 = "" Then
            ac3 = WorkingPath + "audio_menu.ac3"
        Else
            ac3 = ac3 & "audio_menu.ac3"
        End If


        Dim besWeetStr As String = " -core( -input """ & _
            GetDosPath(jobsMenuDefs.pathAudio) & _
            """ -output """ & ac3 & _
            """ ) -ssrc( --rate 48000 ) -ac3enc( -b 256 ) "
        Dim wavi As String = Chr(34) & startupfolder + "Besweet\besweet.exe" & Chr(34)
        Dim dolbyStr As String = wavi & besWeetStr
        ' The batch file goes to the working folder, as the other batch files do. Finally closes
        ' the writer even if Write fails.
        writer = New StreamWriter(WorkingPath + "BESA.BAT", _
                False, _
                System.Text.Encoding.GetEncoding("iso-8859-1"))
        Try
            writer.Write(dolbyStr)
        Finally
            writer.Close()
        End Try

        ' Waits or not as startProcess decides with False, the same way the other tool runs here
        ' do.
        processo.programa = WorkingPath + "BESA.BAT"
        processo.args = ""
        processo.hide = True

        startProcess(processo, False)

        jobsMenuDefs.workAudio = GetDosPath(WorkingPath + _
                                          "audio_menu.ac3")


    End Sub

    ''' <summary>
    ''' Any error from Kill is ignored, such as a missing or locked file.
    ''' </summary>
    Private Sub apagarFicheiro(ByVal f As String)
        'Se existir, apagar o ficheiro
        On Error Resume Next
        Kill(f)
    End Sub

    ''' <summary>
    ''' Stops the worker threads, external processes and timers. An exception at any step skips
    ''' every remaining step, including stopping the timers; a killed process is waited for, so
    ''' HasExited is never read after Dispose.
    ''' </summary>
    Private Sub limparMemoriaFinal()

        Try

            ' Unlike limparMemoriaJobs, this also aborts Thread1 and stops both timers.
            If Not IsNothing(Thread1) Then
                If Thread1.IsAlive Then
                    Thread1.Abort()
                End If
            End If

            If Not IsNothing(Thread2) Then
                If Thread2.IsAlive Then
                    Thread2.Abort()
                End If
            End If

            If Not IsNothing(Thread3) Then
                If Thread3.IsAlive Then
                    Thread3.Abort()
                End If
            End If

            If Not IsNothing(myProcess) Then

                If Not myProcess.HasExited Then
                    myProcess.Kill()
                    myProcess.WaitForExit()
                End If

                If Not myProcess.HasExited Then
                    myProcess.Dispose()
                End If

                If Not myProcess.HasExited Then
                    myProcess.Close()
                End If
            End If

            If Not IsNothing(myProcess2) Then

                If Not myProcess2.HasExited Then
                    myProcess2.Kill()
                    myProcess2.WaitForExit()
                End If

                If Not myProcess2.HasExited Then
                    myProcess2.Dispose()
                End If

                If Not myProcess2.HasExited Then
                    myProcess2.Close()
                End If
            End If

            Timer1.Stop()
            Timer2.Stop()

        Catch ex As Exception


        End Try


    End Sub

    ''' <summary>
    ''' Same cleanup as limparMemoriaFinal, minus Thread1 and the timers. Any exception ends the
    ''' cleanup silently.
    ''' </summary>
    Private Sub limparMemoriaJobs()
        Try

            If Not IsNothing(Thread2) Then
                If Thread2.IsAlive Then
                    Thread2.Abort()
                End If
            End If

            If Not IsNothing(Thread3) Then
                If Thread3.IsAlive Then
                    Thread3.Abort()
                End If
            End If

            If Not IsNothing(myProcess) Then

                If Not myProcess.HasExited Then
                    myProcess.Kill()
                    myProcess.WaitForExit()
                End If

                If Not myProcess.HasExited Then
                    myProcess.Dispose()
                End If

                If Not myProcess.HasExited Then
                    myProcess.Close()
                End If

            End If

            If Not IsNothing(myProcess2) Then

                If Not myProcess2.HasExited Then
                    myProcess2.Kill()
                    myProcess2.WaitForExit()
                End If

                If Not myProcess2.HasExited Then
                    myProcess2.Dispose()
                End If

                If Not myProcess2.HasExited Then
                    myProcess2.Close()
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Compares the first three characters of WorkingPath, such as "C:\", with each DriveInfo.Name.
    ''' The comparison is case-sensitive, so "c:\" finds no drive. With no match or any error,
    ''' execution reaches L0 and the function returns 0.
    ''' </summary>
    Private Function freeSpace_m2() As Long
        On Error GoTo L0

        Dim Drives() As System.IO.DriveInfo = _
            System.IO.DriveInfo.GetDrives()
        Dim Drive As System.IO.DriveInfo
        Dim DriveName As String

        DriveName = Strings.Left(WorkingPath, 3)

        For Each Drive In Drives
            If Drive.Name.Equals(DriveName) Then
                Return BytesToMegabytes(Drive.AvailableFreeSpace)
            End If
        Next

L0:
    End Function

    ''' <summary>
    ''' Gives the same result as freeSpace: asks Windows for the free space on the drive in the
    ''' first two characters of WorkingPath, such as "C:".
    ''' </summary>
    Private Function freeSpace_m1() As Long
        On Error GoTo L0

        Dim DriveName As String
        Dim Drive As Long
        Dim Result As Long
        Dim FreeBytesAvailable As Long
        Dim TotalNumberOfBytes As Long
        Dim TotalNumberOfFreeBytes As Long

        DriveName = Strings.Left(WorkingPath, 2)
        Result = GetDiskFreeSpaceEx(DriveName, _
                                    FreeBytesAvailable, _
                                    TotalNumberOfBytes, _
                                    TotalNumberOfFreeBytes)

        ' A nonzero result means the call succeeded. The Throw is caught by On Error GoTo L0, so
        ' failure returns 0 rather than raising.
        If Result > 0 Then
            Return BytesToMegabytes(FreeBytesAvailable)
        Else
            Throw New Exception("Invalid or unreadable drive")
        End If

L0:
    End Function

    ''' <summary>
    ''' FreeBytesAvailable is the space open to the current user, which can be less than
    ''' TotalNumberOfFreeBytes when quotas apply.
    ''' </summary>
    Private Function freeSpace() As Long
        On Error GoTo L0

        Dim DriveName As String
        Dim Drive As Long
        Dim Result As Long
        Dim FreeBytesAvailable As Long
        Dim TotalNumberOfBytes As Long
        Dim TotalNumberOfFreeBytes As Long

        DriveName = Strings.Left(WorkingPath, 2)
        Result = GetDiskFreeSpaceEx(DriveName, _
                                    FreeBytesAvailable, _
                                    TotalNumberOfBytes, _
                                    TotalNumberOfFreeBytes)

        If Result > 0 Then
            Return BytesToMegabytes(FreeBytesAvailable)
        Else
            Throw New Exception("Invalid or unreadable drive")
        End If

L0:
    End Function

    ''' <summary>
    ''' Divides by 1024 twice, formats with grouping and two decimals, and the string is turned back
    ''' into a Long on return. For example, 5,368,709,120 bytes gives 5120, then "5,120.00", then
    ''' 5120 where comma grouping and point decimals are in use.
    ''' </summary>
    Private Function BytesToMegabytes(ByVal Bytes As Long) As Long
        Dim MegaBytes As Double = Bytes / 1024 / 1024
        Return Format(MegaBytes, "###,###,##0.00")
    End Function

    Private Function programasFolder() As String
        On Error Resume Next
        Dim mainFolder As String = ""

        ' The trailing backslash lets callers append a subfolder name directly.
        mainFolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\"

        Return mainFolder
    End Function

    ''' <summary>
    ''' Adds up the length of stream 0 of every listed file with MediaDet. On Error Resume Next
    ''' means a file that fails leaves Duration at its previous value, which is then added again.
    ''' </summary>
    Private Function getDuracaoTotal() As Double

        On Error Resume Next
        Dim Duration As Double
        Dim MediaDet As New DexterLib.MediaDet
        Dim i As Integer
        Dim AudioDuration As Double

        For i = 0 To ListBox1.Items.Count - 1

            MediaDet.Filename = ListBox1.Items(i)

            MediaDet.CurrentStream = 0

            Duration = MediaDet.StreamLength

            AudioDuration = AudioDuration + Duration

        Next

        Return AudioDuration
    End Function


#End Region

#End Region

End Class
