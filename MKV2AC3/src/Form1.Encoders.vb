' Converts an MKV's audio to AC3 by driving external tools, and handles the form controls around
' that work. eac3to hands the track straight to eac3to.exe, while trataDTS and normalizarAC3 write
' an AviSynth script (scripta.avs) and a batch file that pipes the script's audio through wavi.exe
' into aften.exe. All three set up the shared processo object and return the path of an AC3 file
' named after trackMKV under WorkingPath. Those paths assume WorkingPath ends in a backslash,
' which Button2_Click ensures, and that lang.langArr has been filled by loadLangFile. ListBox1,
' TreeView1's top-level nodes and audioTipo share one index per file, which the drop and remove
' handlers keep aligned.
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds an eac3to command that writes WorkingPath\dolby_ac3_&lt;trackMKV&gt;.ac3 with -down6
    ''' and, when AC3Gain is checked, -normalize, then runs it. The output path is returned whether
    ''' or not the file was created; only the report line tells success from failure.
    ''' </summary>
    Private Function eac3to(ByVal inx As Integer, ByVal audioin As String, ByVal tipo As String) As String
        Dim _erro As Boolean = False
        Dim ac3Output As String = audioin

        Call DelegateRelatorio(lang.langArr(59) & " " & tipo & " " & lang.langArr(60), True)
        ' The eac3to path comes from caminhoEac3to, which Button3_Click sets, and is shortened the
        ' same way as the movie path.
        processo.programa = GetDosPath(caminhoEac3to)
        ' When GetDosPath finds no short path it returns the full one, which is quoted so spaces in
        ' it survive the command line. The output paths below are quoted as they are built.
        Dim filme As String = GetDosPath(ListBox1.Items(inx))
        If (filme = ListBox1.Items(inx)) Then
            filme = """"c & ListBox1.Items(inx) & """"c
        End If
        ' The bitrate resolves to 448 when the box is empty, non-numeric or outside 320..640. For
        ' example, "256" gives 448 and "640" gives 640. "448.7" passes IsNumeric, and CInt rounds
        ' it to 449, which is kept because it is in range.
        Dim bitrate As Integer = 448
        If Not (dropABit.Text = "") Then
            If IsNumeric(dropABit.Text) Then
                bitrate = CInt(Val(dropABit.Text))
                If bitrate >= 320 And bitrate <= 640 Then
                    bitrate = CInt(Val(dropABit.Text))
                Else
                    bitrate = 448
                End If
            Else
                bitrate = 448
            End If
        End If
        ' For DTS or AC3 sources, eac3to reads the track from the MKV itself through the "track:"
        ' selector. An example is movie.mkv 2:"<WorkingPath>dolby_ac3_2.ac3" -448 -down6. Other
        ' sources read the already extracted audioin file instead.
        If sourceDTS Or sourceAC3 Then

            If AC3Gain.Checked = True Then
                processo.args = filme & " " & trackMKV & ":" & """" & WorkingPath & "dolby_ac3_" & trackMKV & ".ac3" & """ " & "-" & bitrate.ToString & " " & "-down6" & " -normalize"
            Else
                processo.args = filme & " " & trackMKV & ":" & """" & WorkingPath & "dolby_ac3_" & trackMKV & ".ac3" & """ " & "-" & bitrate.ToString & " " & "-down6"
            End If

        Else

            If AC3Gain.Checked = True Then
                ' Here audioin is only quoted, not shortened, so any spaces in it rely on the
                ' quotes.
                processo.args = """" & audioin & """" & " " & """" & WorkingPath & "dolby_ac3_" & trackMKV & ".ac3" & """" & " " & "-" & bitrate.ToString & " " & "-down6" & " -normalize"
            Else
                processo.args = """" & audioin & """" & " " & """" & WorkingPath & "dolby_ac3_" & trackMKV & ".ac3" & """" & " " & "-" & bitrate.ToString & " " & "-down6"
            End If

        End If

        processo.hide = True
        ' The output check below runs as soon as this call returns.
        startProcess(processo, False)
        ' An empty result from GetDosPath falls back to the long path, so File.Exists still tests
        ' the expected file name.
        ac3Output = GetDosPath(WorkingPath & "dolby_ac3_" & trackMKV & ".ac3")
        If ac3Output = "" Then ac3Output = WorkingPath & "dolby_ac3_" & trackMKV & ".ac3"
        ' Clears leftover text and cache files by pattern, using the same three patterns that
        ' trataDTS removes.
        deleteTmp("*.txt")
        deleteTmp("*.ffasd0cache")
        deleteTmp("*.ffas0cache")


        ' The existence of the output file is the only success test; the exit status of eac3to is
        ' not consulted.
        If File.Exists(ac3Output) Then
            _erro = False
            Call DelegateRelatorio(lang.langArr(52), False)
        Else
            Call DelegateRelatorio("ERROR ! " & lang.langArr(83), False)
            _erro = True
        End If
        Return ac3Output
    End Function



    ''' <summary>
    ''' Converts DTS to 3/2-channel AC3 by writing scripta.avs, which decodes the audio with
    ''' FFAudioSource, and dolby.bat, which pipes that audio through wavi into aften, producing
    ''' dts_conv_&lt;trackMKV&gt;.ac3. The loop makes at most two passes, and the returned path may
    ''' name a file that was never created.
    ''' </summary>
    Private Function trataDTS(ByVal adts As String) As String
        Dim dtsOutput As String
        Dim _erro As Boolean = False
        Dim comando3 As String
        Dim comando As String
        Dim comando2 As String
        Dim bitrate As Integer

        ' A pass that leaves no output file sets _erro, so the next pass writes the script without
        ' the normalization block and runs again; when that pass fails too, the loop ends.
        Do
            comando = ""
            dtsOutput = adts
            ' The script's first line is an AviSynth comment holding the program title from
            ' langArr(1).
            comando = comando & "#" & lang.langArr(1) & vbCrLf & vbCrLf
            comando = comando & "LoadPlugin(""" & startupfolder & "plugins\NicAudio.dll"")" & vbCrLf
            comando = comando & "LoadPlugin(""" & startupfolder & "plugins\ffmpegsource.dll"")" & vbCrLf
            comando = comando & "LoadPlugin(""" & startupfolder & "plugins\AudioLimiter.dll"")" & vbCrLf
            ' The NicDTSSource line is written commented out with '#', so FFAudioSource is the
            ' decoder that actually runs.
            comando = comando & "#NicDTSSource(""" & GetDosPath(adts) & """)" & vbCrLf
            comando = comando & "FFAudioSource(""" & GetDosPath(adts) & """)" & vbCrLf

            ' Normalization goes in only on the first pass and only when AC3Gain is checked. It is
            ' wrapped in an AviSynth Try/Catch so that a failing filter leaves the audio
            ' unprocessed instead of stopping the script. Slider values 1, 2 and 3 give normalize
            ' peaks of 0.98, 0.95 and 0.85 and limiter gains of 1.5, 1.8 and 2.5; any other value
            ' emits only ConvertAudioToFloat.
            If AC3Gain.Checked = True And Not _erro Then
                comando = comando + "Try { " + vbCrLf
                comando = comando + "ConvertAudioToFloat()" & vbCrLf & vbCrLf
                Select Case normTracker.Value
                    Case 1
                        comando = comando & "normalize(0.98)" & vbCrLf
                        comando = comando + "WavGainLimiter(1.5)" + vbCrLf
                    Case 2
                        comando = comando & "normalize(0.95)" & vbCrLf
                        comando = comando + "WavGainLimiter(1.8)" + vbCrLf
                    Case 3
                        comando = comando & "normalize(0.85)" & vbCrLf
                        comando = comando + "WavGainLimiter(2.5)" + vbCrLf
                End Select
                comando = comando + "} " + vbCrLf
                comando = comando + "Catch(Err_Msg) {" + vbCrLf
                comando = comando + "} " + vbCrLf
            End If

            ' A write failure is only shown in a message box, and the batch is still written and
            ' run afterwards.
            Try
                ' Create an instance of StreamWriter to write text to a file.
                Dim sw As StreamWriter = New StreamWriter(WorkingPath & "scripta.avs", False, System.Text.Encoding.GetEncoding("iso-8859-1"))
                ' Add some text to the file.
                sw.Write(comando)

                ' Close the stream.
                sw.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


            ' Unlike eac3to, an empty box here yields 640. Non-numeric text or values outside
            ' 320..640 still fall back to 448, so "700" becomes 448.
            bitrate = 640
            If Not (dropABit.Text = "") Then
                If IsNumeric(dropABit.Text) Then

                    bitrate = CInt(Val(dropABit.Text))
                    If bitrate >= 320 And bitrate <= 640 Then
                        bitrate = CInt(Val(dropABit.Text))
                    Else
                        bitrate = 448
                    End If
                Else
                    bitrate = 448
                End If
            End If

            ' wavi writes the script's audio to stdout ("-"), and aften reads stdin ("-") with
            ' -acmod 7 (3/2 layout) at the chosen bitrate. Only the directory of the output is
            ' shortened and the file name is appended, since the output file does not exist yet.
            comando3 = " " & """" & GetDosPath(WorkingPath & "scripta.avs") & """ - | """ & GetDosPath(startupfolder & "avi2wav\aften.exe") & """ -acmod 7 -pad 0  -readtoeof 1 -v 0 -b " & bitrate.ToString & " - " & """" & GetDosPath(WorkingPath) & "dts_conv_" & trackMKV & ".ac3" & """"
            comando2 = """" & startupfolder & "avi2wav\wavi.exe" & """" & comando3

            Try
                ' Create an instance of StreamWriter to write text to a file.
                Dim sw2 As StreamWriter = New StreamWriter(WorkingPath & "dolby.bat", False, System.Text.Encoding.GetEncoding("iso-8859-1"))
                ' Add some text to the file.
                sw2.Write(comando2)

                ' Close the stream.
                sw2.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The batch file itself is the program, so processo gets no arguments.
            processo.programa = WorkingPath & "dolby.bat"
            processo.args = ""
            processo.hide = True
            Call DelegateRelatorio(lang.langArr(61), True)
            AudioProcess(processo)
            dtsOutput = GetDosPath(WorkingPath & "dts_conv_" & trackMKV & ".ac3")
            If dtsOutput = "" Then dtsOutput = WorkingPath & "dts_conv_" & trackMKV & ".ac3"


            ' Success leaves the loop at once. On a first failure _erro becomes True and the
            ' script is rebuilt without the gain block. If AC3Gain was unchecked, the second pass
            ' repeats the same script.
            If File.Exists(dtsOutput) Then
                _erro = False
                Call DelegateRelatorio(lang.langArr(52), False)
                Exit Do
            End If
            Call DelegateRelatorio("ERROR ! " & lang.langArr(83), False)
            ' A second consecutive failure ends the loop, leaving dtsOutput pointing at the
            ' missing file.
            If _erro Then Exit Do
            _erro = True
        Loop
        deleteTmp("*.txt")
        deleteTmp("*.ffasd0cache")
        deleteTmp("*.ffas0cache")

        Return dtsOutput
    End Function


    ''' <summary>
    ''' Re-encodes an AC3 track through scripta.avs and norm.bat into
    ''' audio_norm_&lt;trackMKV&gt;.ac3, applying the gain block when AC3Gain is checked. aac3 and
    ''' filme are written into the script exactly as passed. There is no retry and no existence
    ''' check, so the returned path may not exist.
    ''' </summary>
    Private Function normalizarAC3(ByVal aac3 As String, ByVal filme As String) As String
        Dim cmd3 As String
        Dim cmd As String
        Dim cmd2 As String
        Dim ac3Output As String
        Dim strb As String = ""
        Dim bitrate As String
        ac3Output = aac3
        strb = strb & "#" & lang.langArr(1) & vbCrLf & vbCrLf
        strb = strb & "LoadPlugin(""" & startupfolder & "plugins\NicAudio.dll"")" & vbCrLf
        strb = strb & "LoadPlugin(""" & startupfolder & "plugins\AudioLimiter.dll"")" & vbCrLf
        ' If NicAC3Source raises, the script's Catch branch decodes the movie's audio through
        ' DirectShowSource with video disabled.
        strb = strb + "Try { " + vbCrLf
        strb = strb & "NicAC3Source(""" & aac3 & """)" & vbCrLf
        strb = strb + "} " + vbCrLf
        strb = strb + "Catch(Err_Msg) {" + vbCrLf
        strb = strb & "DirectShowSource(""" & filme & """,video=false)" & vbCrLf
        strb = strb + "} " + vbCrLf

        ' This uses the same slider-to-level mapping as trataDTS, but it applies whenever AC3Gain
        ' is checked because there is only one pass.
        If (AC3Gain.Checked = True) Then
            strb = strb + "Try { " + vbCrLf
            strb = strb + "ConvertAudioToFloat()" & vbCrLf & vbCrLf
            Select Case normTracker.Value
                Case 1
                    strb = strb & "normalize(0.98)" & vbCrLf
                    strb = strb + "WavGainLimiter(1.5)" + vbCrLf
                Case 2
                    strb = strb & "normalize(0.95)" & vbCrLf
                    strb = strb + "WavGainLimiter(1.8)" + vbCrLf
                Case 3
                    strb = strb & "normalize(0.85)" & vbCrLf
                    strb = strb + "WavGainLimiter(2.5)" + vbCrLf
            End Select
            strb = strb + "} " + vbCrLf
            strb = strb + "Catch(Err_Msg) {" + vbCrLf
            strb = strb + "} " + vbCrLf
        End If


        Try
            ' Create an instance of StreamWriter to write text to a file.
            Dim sw As StreamWriter = New StreamWriter(WorkingPath & "scripta.avs", False, System.Text.Encoding.GetEncoding("iso-8859-1"))
            ' Add some text to the file.
            sw.Write(strb)
            ' Close the stream.
            sw.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' With no bitrate chosen, aften gets 448, as eac3to does.
        bitrate = dropABit.Text
        ' Any numeric text passes unchanged with no range check. For example, "256" reaches aften
        ' as -b 256, whereas eac3to and trataDTS would replace it with 448.
        If Not IsNumeric(bitrate) Then bitrate = "448"

        ' Only a "6ch" source forces -acmod 7. Otherwise no -acmod is given, and aften takes the
        ' layout from its input.
        If canaisAC3 = "6ch" Then
            ' Here aften's path is quoted but not shortened, unlike in trataDTS.
            cmd3 = " """ & GetDosPath(WorkingPath & "scripta.avs") & """ - | """ & startupfolder & "avi2wav\aften.exe"" -acmod 7 -pad 0  -readtoeof 1 -v 0 -b " & bitrate & " - " & """" & GetDosPath(WorkingPath) & "audio_norm_" & trackMKV & ".ac3"""
            cmd2 = """" & startupfolder & "avi2wav\wavi.exe" & """" & cmd3
        Else
            cmd3 = " """ & GetDosPath(WorkingPath & "scripta.avs") & """ - | """ & startupfolder & "avi2wav\aften.exe"" -pad 0  -readtoeof 1 -v 0 -b " & bitrate & " - " & """" & GetDosPath(WorkingPath) & "audio_norm_" & trackMKV & ".ac3"""
            cmd2 = """" & startupfolder & "avi2wav\wavi.exe" & """" & cmd3
        End If
        Try
            ' Create an instance of StreamWriter to write text to a file.
            Dim sw3 As StreamWriter = New StreamWriter(WorkingPath & "norm.bat", False, System.Text.Encoding.GetEncoding("iso-8859-1"))
            ' Add some text to the file.
            sw3.Write(cmd2)

            ' Close the stream.
            sw3.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' End of script generation
        Call DelegateRelatorio(lang.langArr(62), True)
        processo.programa = WorkingPath & "norm.bat"
        processo.args = ""
        processo.hide = True

        AudioProcess(processo)
        ' The completion message is reported unconditionally, whatever the encode produced.
        Call DelegateRelatorio(lang.langArr(63), False)
        ac3Output = GetDosPath(WorkingPath & "audio_norm_" & trackMKV & ".ac3")
        If ac3Output = "" Then ac3Output = WorkingPath & "audio_norm_" & trackMKV & ".ac3"
        Return ac3Output
    End Function

    ''' <summary>
    ''' This has no Handles clause and no body, so nothing in this file invokes it.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Applies captions from lang.langArr by fixed index; the highest index used is 33, so the
    ''' loaded list needs at least 34 lines. Label42 ends up with the caption that matches the
    ''' slider position, which overrides the plain assignment above.
    ''' </summary>
    Private Sub setAppLanguage()
        Me.Text = lang.langArr(1)
        Iniciar.Text = UCase(lang.langArr(4))
        Cancelar.Text = UCase(lang.langArr(5))
        Credi.Text = UCase(lang.langArr(6))
        TabInputs.Text = lang.langArr(9)
        TabCodificacao2.Text = lang.langArr(10)
        TabLog.Text = lang.langArr(11)
        GroupBox1.Text = lang.langArr(15)
        GroupBox2.Text = lang.langArr(16)
        grupoNormalize.Text = lang.langArr(17)
        optionsAudio.Text = "Bitrate"
        GroupBox4.Text = lang.langArr(18)
        GroupBox3.Text = lang.langArr(19)
        Button1.Text = lang.langArr(28)
        Button21.Text = lang.langArr(29)
        Button2.Text = lang.langArr(30)
        Button3.Text = lang.langArr(30)
        Label42.Text = lang.langArr(23)
        Label2.Text = lang.langArr(22)
        AC3Gain.Text = lang.langArr(33)
        keepOriginal.Text = lang.langArr(31)
        temporarios.Text = lang.langArr(32)
        Select Case normTracker.Value
            Case 1
                Label42.Text = lang.langArr(23)
            Case 2
                Label42.Text = lang.langArr(24)
            Case 3
                Label42.Text = lang.langArr(25)
        End Select

    End Sub

    ''' <summary>
    ''' Maps slider positions 1..3 to captions 23..25, the same mapping that setAppLanguage applies
    ''' and the same order as the normalize levels written into the scripts.
    ''' </summary>
    Private Sub normTracker_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles normTracker.Scroll
        Select Case normTracker.Value
            Case 1
                Label42.Text = lang.langArr(23)
            Case 2
                Label42.Text = lang.langArr(24)
            Case 3
                Label42.Text = lang.langArr(25)
        End Select
    End Sub

    Private Sub AC3Gain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AC3Gain.CheckedChanged
        ' While RadioButton2 is checked the slider is hidden, so its enabled state is left
        ' untouched.
        If Not RadioButton2.Checked Then
            normTracker.Enabled = AC3Gain.Checked
            Label42.Enabled = AC3Gain.Checked
        End If
    End Sub

    ''' <summary>
    ''' The state image index sits in bits 12-15 of a tree item's state, and TVIS_STATEIMAGEMASK
    ''' limits the write to those bits. For example, index 2 becomes 0x2000, and with check boxes
    ''' index 1 shows unchecked and 2 checked. The message goes straight to the native tree control.
    ''' </summary>
    Public Sub TreeNode_SetStateImageIndex(ByVal node As TreeNode, ByVal index As Integer)
        Dim tvi As New TVITEM()
        tvi.hItem = node.Handle
        tvi.mask = TVIF_STATE
        tvi.stateMask = TVIS_STATEIMAGEMASK
        tvi.state = (index << 12)
        SendMessage(node.TreeView.Handle, TVM_SETITEM, IntPtr.Zero, tvi)
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ret As Boolean
        ret = True
        FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Dim result As DialogResult
        FolderBrowserDialog1.Description = lang.langArr(38)
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        result = FolderBrowserDialog1.ShowDialog()

        If (result = DialogResult.OK) Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
            ' Every output path in this file is built by appending a file name, so a trailing
            ' backslash is added when missing. For example, "C:\temp" becomes "C:\temp\", while a
            ' drive root such as "C:\" is kept as is.
            If Not (Strings.Right(TextBox1.Text, 1) = "\") Then
                WorkingPath = TextBox1.Text & "\"
            Else
                WorkingPath = TextBox1.Text
            End If
        Else
            ret = False
        End If

    End Sub

    ''' <summary>
    ''' manterTemporarios mirrors the check box. The method has no Handles clause here.
    ''' </summary>
    Private Sub temporarios_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If temporarios.Checked = True Then
            manterTemporarios = True
        Else
            manterTemporarios = False
        End If
    End Sub

    ''' <summary>
    ''' Disables the option groups. desproteger re-enables them, enabling GroupBox4 only under
    ''' RadioButton2 as the radio handlers do.
    ''' </summary>
    Private Sub proteger()
        optionsAudio.Enabled = False
        GroupBox2.Enabled = False
        GroupBox5.Enabled = False
        GroupBox4.Enabled = False
        grupoNormalize.Enabled = False
        GroupBox3.Enabled = False
    End Sub


    Private Sub desproteger()
        optionsAudio.Enabled = True
        GroupBox2.Enabled = True
        GroupBox5.Enabled = True
        GroupBox4.Enabled = RadioButton2.Checked
        grupoNormalize.Enabled = True
        GroupBox3.Enabled = True
        Iniciar.Enabled = True
    End Sub


    ''' <summary>
    ''' Removes the file at the selected node's index from both the tree and ListBox1. audioTipo is
    ''' then cleared by ReDim without Preserve and rebuilt through mediaInfoAC3 for every remaining
    ''' file, so all three stay index-aligned. Removing the last file leaves audioTipo as an empty
    ''' array.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        On Error Resume Next
        ' With no node selected, reading its index fails and lastIndex stays -1.
        Dim lastIndex As Integer = -1
        Dim x As Integer
        lastIndex = TreeView1.SelectedNode.Index
        If TreeView1.GetNodeCount(False) = 0 Or lastIndex < 0 Then Exit Sub
        TreeView1.Nodes.RemoveAt(lastIndex)
        ListBox1.Items.RemoveAt(lastIndex)
        ReDim audioTipo(ListBox1.Items.Count - 1)

        If ListBox1.Items.Count > 0 Then
            For x = 0 To ListBox1.Items.Count - 1
                mediaInfoAC3(ListBox1.Items(x), x)
            Next
        End If

    End Sub

    ''' <summary>
    ''' caminhoEac3to is copied from the text box even when the dialog is cancelled, so it keeps
    ''' whatever path the box already held.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Dim openFileDialog2 As New OpenFileDialog()

        openFileDialog2.Title = lang.langArr(40)
        openFileDialog2.Filter = "eac3to (eac3to.exe)|eac3to.exe"
        openFileDialog2.FilterIndex = 0
        openFileDialog2.RestoreDirectory = False

        If openFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            eac3toPath.Text = openFileDialog2.FileName
        End If
        caminhoEac3to = eac3toPath.Text
        Me.Refresh()
        Me.Update()
    End Sub

    ''' <summary>
    ''' This has no Handles clause. When checked, it shows the slider, ties its enabled state to
    ''' AC3Gain and restores the group caption from langArr(17).
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton1.Checked Then
            GroupBox4.Enabled = False
            normTracker.Visible = True
            Label42.Visible = True
            normTracker.Enabled = AC3Gain.Checked
            Label42.Enabled = AC3Gain.Checked
            grupoNormalize.Text = lang.langArr(17)
        End If
    End Sub

    ''' <summary>
    ''' Unlike RadioButton1, this leaves the grupoNormalize caption as it is.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            GroupBox4.Enabled = True
            normTracker.Visible = False
            Label42.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Expects three tree levels: a file node, a category node and a track node. The grandparent
    ''' index selects the audioTipo entry, and the track's position among its siblings selects the
    ''' entry in faixasA or faixasLegendas. Checking a node at another level raises errors, which On
    ''' Error Resume Next passes over.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        On Error Resume Next
        Dim inx As Integer
        inx = e.Node.Parent.Parent.Index
        ' Any category not named "Audio" is treated as the subtitle list.
        If e.Node.Parent.Name = "Audio" Then
            If e.Node.Checked Then
                audioTipo(inx).faixasA(e.Node.Index).enabled = True
            Else
                audioTipo(inx).faixasA(e.Node.Index).enabled = False
            End If
        Else
            If e.Node.Checked Then
                audioTipo(inx).faixasLegendas(e.Node.Index).enabled = True
            Else
                audioTipo(inx).faixasLegendas(e.Node.Index).enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole language file and splits it on CRLF, so 0-based line n becomes langArr(n),
    ''' and a file with LF-only endings would arrive as a single entry. German and Dutch are read as
    ''' ISO-8859-2, Polish and Slovak as windows-1250, and the rest as Latin-1. An unknown code or a
    ''' failed read leaves langArr unchanged, yet setAppLanguage still runs.
    ''' </summary>
    Private Sub loadLangFile()
        Dim langhandle As StreamReader
        Cursor.Current = Cursors.WaitCursor

        Select Case language
            Case "ENG"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\English.ini", System.Text.Encoding.GetEncoding("iso-8859-1"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception
                End Try
            Case "GER"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\German.ini", System.Text.Encoding.GetEncoding("iso-8859-2"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try
            Case "POR"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\Portuguese.ini", System.Text.Encoding.GetEncoding("iso-8859-1"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try
            Case "NLD"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\Dutch.ini", System.Text.Encoding.GetEncoding("iso-8859-2"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try
            Case "PL"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\Polish.ini", System.Text.Encoding.GetEncoding("windows-1250"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try
            Case "SLO"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\Slovak.ini", System.Text.Encoding.GetEncoding("windows-1250"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try
            Case "IT"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\Italian.ini", System.Text.Encoding.GetEncoding("iso-8859-1"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try
            Case "FR"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\French.ini", System.Text.Encoding.GetEncoding("iso-8859-1"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try
            Case "SP"
                Try
                    langhandle = New StreamReader(startupfolder & "lang\Spanish.ini", System.Text.Encoding.GetEncoding("iso-8859-1"))
                    lang.langArr = Split(langhandle.ReadToEnd, vbCrLf)
                    langhandle.Close()
                    langhandle = Nothing
                Catch ex As Exception

                End Try

            Case Else


        End Select

        setAppLanguage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TreeView1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        Dim FileExtension As String = ""
        Dim i As Integer = 0
        ' Checks up to 1001 dropped items and stops at the first exception, which is how the loop
        ' ends once it reads past the array. Copy is allowed if any item is an .mkv. A drag
        ' without file data throws on the first item and leaves the effect unchanged.
        For i = 0 To 1000
            Try
                FileExtension = Path.GetExtension(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(i).ToString()).ToLower
                If e.Data.GetDataPresent(DataFormats.FileDrop) And FileExtension = ".mkv" Then
                    e.Effect = DragDropEffects.Copy
                End If
            Catch ex As Exception
                Exit For
            End Try
        Next
    End Sub

    Private Sub TreeView1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop

        Dim file As String = ""
        Dim FileExtension As String = ""
        Dim i As Integer = 0

        ' Each .mkv is appended to ListBox1, and audioTipo grows with Preserve so existing entries
        ' survive. The new index is then passed to mediaInfoAC3 and construirArvore, keeping the
        ' list, the array and the tree aligned. Non-mkv files are skipped, and the same file
        ' dropped twice gets two entries.
        For i = 0 To 1000
            Try
                file = Path.GetFullPath(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(i).ToString())
                FileExtension = Path.GetExtension(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(i).ToString()).ToLower
                If FileExtension = ".mkv" Then
                    ListBox1.Items.Add(file)
                    ReDim Preserve audioTipo(ListBox1.Items.Count - 1)
                    If ListBox1.Items.Count > 0 Then
                        mediaInfoAC3(ListBox1.Items(ListBox1.Items.Count - 1), ListBox1.Items.Count - 1)
                    End If
                    If ListBox1.Items.Count > 0 Then
                        construirArvore(ListBox1.Items(ListBox1.Items.Count - 1), ListBox1.Items.Count - 1)
                    End If
                End If
            Catch ex As Exception
                Exit For
            End Try
        Next


    End Sub

End Class
