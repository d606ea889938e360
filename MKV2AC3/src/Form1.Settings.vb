' Keeps the form's settings in the current user's registry under Software\Freeware\MKV2AC3, and
' keeps a conversion count as plain text in a file in the system folder. At load, English defaults
' are applied first and the registry values are then laid over them. If the key chain cannot be
' read, the defaults are applied again. Preferences are written on every deactivate, closing and
' closed event. Closing also aborts up to three worker threads and kills two child processes
' before exiting. Adding MKV files runs the per-file analysis, keyed by each file's position in
' ListBox1.
Imports System.Threading
Imports System.IO
Imports System.Security.Permissions
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Dim WithEvents taskbarNotifier1 As TaskBarNotifier

    ''' <summary>
    ''' Overwrites fm69.sta with the counter as text, because the False argument means no append;
    ''' any failure is shown in a message box.
    ''' </summary>
    Private Sub guardarRegisto()
        Try
            Dim SystemPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
            Dim FileWriter As New System.IO.StreamWriter(SystemPath & "\fm69.sta", False)
            FileWriter.Write(Me.totalConversoes)
            FileWriter.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the counter back as a Long; a missing file or text that is not numeric (including an
    ''' empty file) lands in the Catch and gives 0.
    ''' </summary>
    Private Function lerRegisto() As Long
        Try
            Dim SystemPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
            Dim FileReader As New System.IO.StreamReader(SystemPath & "\fm69.sta", System.Text.Encoding.GetEncoding("iso-8859-1"))
            Dim retorno As Long = CLng(FileReader.ReadToEnd())
            FileReader.Close()
            FileReader = Nothing
            Return retorno
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Saving each time the form loses focus means the registry is written many times during a
    ''' session, not only at shutdown.
    ''' </summary>
    Private Sub Form1_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        Me.guardarPreferencias()
    End Sub
    ''' <summary>
    ''' The Catch is empty so that Dispose and Application.Exit still run if stopping a thread or
    ''' process throws.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            Me.guardarPreferencias()
            If IsNothing(Thread1) = False Then
                If Thread1.IsAlive Then
                    Thread1.Abort()
                End If
            End If
            If IsNothing(Thread2) = False Then
                If Thread2.IsAlive Then
                    Thread2.Abort()
                End If
            End If
            If IsNothing(Thread3) = False Then
                If Thread3.IsAlive Then
                    Thread3.Abort()
                End If
            End If
            If IsNothing(Me.myProcess) = False Then
                If myProcess.HasExited = False Then
                    Me.myProcess.Kill()
                    ' Kill only starts the ending: waiting for it keeps HasExited from being read after Dispose.
                    myProcess.WaitForExit()
                End If
                If myProcess.HasExited = False Then
                    myProcess.Dispose()
                End If
                If myProcess.HasExited = False Then
                    myProcess.Close()
                End If
            End If
            If IsNothing(myProcess2) = False Then
                If myProcess2.HasExited = False Then
                    Me.myProcess2.Kill()
                    myProcess2.WaitForExit()
                End If
                If myProcess2.HasExited = False Then
                    myProcess2.Dispose()
                End If
                If myProcess2.HasExited = False Then
                    myProcess2.Close()
                End If
            End If
        Catch ex As Exception

        End Try
        MyBase.Dispose(True)
        Application.Exit()
    End Sub
    ''' <summary>
    ''' The key chain is opened read-only; if any level is missing, OpenSubKey returns Nothing and
    ''' the next call throws, so the Catch falls back to loadDefaults.
    ''' </summary>
    Private Sub lerRegistryDefs()
        Try
            Dim key As Microsoft.Win32.RegistryKey
            key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", False)
            key = key.OpenSubKey("Freeware")
            key = key.OpenSubKey(("MKV2AC3"))
            '  le os dados do registry
            language = key.GetValue("lang", "ENG")
            ' FindStringExact returns -1 when the stored bitrate is not in the list, which clears
            ' the selection rather than failing.
            dropABit.SelectedIndex = dropABit.FindStringExact(key.GetValue("bitrate", "448"))
            ' Mirrors guardarPreferencias: 1 selects RadioButton1, any other stored value selects
            ' RadioButton2.
            If key.GetValue("method", 1) = 1 Then
                RadioButton1.Checked = True
            Else
                RadioButton2.Checked = True
            End If
            If key.GetValue("norm", 1) = 1 Then
                AC3Gain.Checked = True
            Else
                AC3Gain.Checked = False
            End If
            ' The stored value equals the slider value, because the writer maps slider positions
            ' 1, 2 and 3 to 1, 2 and 3.
            normTracker.Value = key.GetValue("norm_value", 1)
            ' The stored code is 1 for singlecore and 2 for multicore, so a value of 1 under the
            ' name multicore means single core.
            If key.GetValue("multicore", 1) = 1 Then
                singlecore.Checked = True
            Else
                multicore.Checked = True
            End If
            keepOriginal.Checked = CBool(key.GetValue("keepOriginalStreams", 1))

            temporarios.Checked = CBool(key.GetValue("temporaries", 1))

            eac3toPath.Text = key.GetValue("eac3to")
            ' The path is copied to caminhoEac3to, so later code can read it without going through
            ' the text box.
            caminhoEac3to = eac3toPath.Text

            ' The working folder is stored without normalising, so a trailing backslash is added
            ' here, for example D:\work becomes D:\work\; an empty value leaves WorkingPath
            ' untouched.
            TextBox1.Text = key.GetValue("workingFolder")
            If TextBox1.Text <> "" Then
                If Strings.Right(TextBox1.Text, 1) <> "\" Then
                    WorkingPath = TextBox1.Text + "\"
                Else
                    WorkingPath = TextBox1.Text
                End If
            End If
            ' Method 2 enables GroupBox4 and hides the normalise slider and its label; method 1
            ' does the reverse.
            If RadioButton2.Checked Then
                GroupBox4.Enabled = True
                normTracker.Visible = False
                Label42.Visible = False
            Else
                GroupBox4.Enabled = False
                normTracker.Visible = True
                Label42.Visible = True
            End If
            ' Slider values 1 to 3 pick language entries 23 to 25; any other value leaves the
            ' label as it is. At this point langArr still holds the array loaded before this call,
            ' because loadLangFile runs afterwards.
            Select Case normTracker.Value - 1
                Case 0
                    Label42.Text = lang.langArr(23)
                Case 1
                    Label42.Text = lang.langArr(24)
                Case 2
                    Label42.Text = lang.langArr(25)
            End Select
            Me.loadLangFile()
        Catch ex As Exception
            loadDefaults()
        End Try
    End Sub
    ''' <summary>
    ''' Each CRLF-separated line of English.ini becomes one langArr entry, read by index elsewhere.
    ''' A read failure leaves both langArr and language unchanged, and the cursor is restored either
    ''' way.
    ''' </summary>
    Private Sub defaultLang()
        Cursor.Current = Cursors.WaitCursor
        Try
            If Strings.Right(startupfolder, 1) <> "\" Then
                startupfolder = startupfolder + "\"
            End If
            Dim FileReader As New System.IO.StreamReader(startupfolder + "lang\" + "English.ini", System.Text.Encoding.GetEncoding("iso-8859-1"))
            lang.langArr = Split(FileReader.ReadToEnd(), vbCrLf)
            FileReader.Close()
            FileReader = Nothing
            language = "ENG"
        Catch ex As Exception

        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Sets the baseline that lerRegistryDefs then overrides: English text, 448 bitrate and
    ''' GroupBox4 disabled.
    ''' </summary>
    Private Sub loadDefaults()
        language = "ENG"
        defaultLang()
        setAppLanguage()
        dropABit.SelectedIndex = dropABit.FindStringExact("448")
        GroupBox4.Enabled = False
        grupoNormalize.Enabled = True
    End Sub
    ''' <summary>
    ''' Turns the control states into the same codes that lerRegistryDefs decodes, so both methods
    ''' must change together.
    ''' </summary>
    Private Sub guardarPreferencias()
        Dim norm As Integer
        Dim normSel As Integer
        Dim method As Integer
        Dim multicore As Integer
        Dim keepOriginals As Integer
        Dim keepTemps As Integer
        Dim bitrate As String
        '  GENERAL
        If dropABit.Text = "" Then
            bitrate = "448"
        Else
            bitrate = dropABit.Text
        End If
        '  GENERAL
        If RadioButton1.Checked Then
            method = 1
        Else
            method = 2
        End If
        '  GENERAL
        If singlecore.Checked Then
            multicore = 1
        Else
            multicore = 2
        End If
        '  GENERAL
        If temporarios.Checked Then
            keepTemps = 1
        Else
            keepTemps = 0
        End If
        If AC3Gain.Checked Then
            norm = 1
        Else
            norm = 0
        End If
        ' A slider value outside 1 to 3 leaves normSel at 0, and 0 is written to norm_value.
        Select Case normTracker.Value - 1
            Case 0
                normSel = 1
            Case 1
                normSel = 2
            Case 2
                normSel = 3
        End Select
        If keepOriginal.Checked Then
            keepOriginals = 1
        Else
            keepOriginals = 0
        End If
        Try
            ' CreateSubKey opens an existing level or creates a missing one. If anything fails,
            ' the empty Catch drops the save silently, so closing is never blocked.
            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("Freeware").CreateSubKey("MKV2AC3")
            ' Add a value.
            key.SetValue("lang", Me.language, Microsoft.Win32.RegistryValueKind.String)
            key.SetValue("bitrate", bitrate, Microsoft.Win32.RegistryValueKind.String)
            key.SetValue("method", method, Microsoft.Win32.RegistryValueKind.DWord)
            key.SetValue("norm", norm, Microsoft.Win32.RegistryValueKind.DWord)
            key.SetValue("norm_value", normSel, Microsoft.Win32.RegistryValueKind.DWord)
            key.SetValue("multicore", multicore, Microsoft.Win32.RegistryValueKind.DWord)
            key.SetValue("temporaries", keepTemps, Microsoft.Win32.RegistryValueKind.DWord)
            key.SetValue("keepOriginalStreams", keepOriginals, Microsoft.Win32.RegistryValueKind.DWord)
            key.SetValue("eac3to", eac3toPath.Text, Microsoft.Win32.RegistryValueKind.String)
            key.SetValue("workingFolder", TextBox1.Text, Microsoft.Win32.RegistryValueKind.String)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Saves on FormClosing as well as FormClosed, so the registry is written twice during
    ''' shutdown.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        guardarPreferencias()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On Error Resume Next lets each later step run even if an earlier one fails. Its ordering
        ' matters: loadDefaults must run before lerRegistryDefs so that values missing from the
        ' registry keep a baseline.
        On Error Resume Next
        startupfolder = Application.StartupPath
        ' Not a Handles clause: the designer checks RadioButton1 before any language text is loaded.
        AddHandler RadioButton1.CheckedChanged, AddressOf RadioButton1_CheckedChanged
        '  carrega defs
        loadDefaults()
        '  le registry keys
        Me.lerRegistryDefs()
        ' defaultLang already adds the trailing backslash; this repeats it in case that step was
        ' skipped by an error.
        If Strings.Right(startupfolder, 1) <> "\" Then
            startupfolder = startupfolder + "\"
        End If
        opcoesDVD = Nothing
        VideoGen = Nothing
        Me.Timer1.Stop()
        Me.UserBox.Visible = False
    End Sub
    ''' <summary>
    ''' Width over height is rounded to three places, for example 1920/1080 gives 1.778.
    ''' otherThanAVI chooses between the VideoGen values and the AviInfo values.
    ''' </summary>
    Private Function getDAR() As Double
        On Error GoTo corrigeDAR
        If otherThanAVI Then
            Return Math.Round(CInt(VideoGen.Width) / CInt(VideoGen.Height), 3)
        Else
            Return Math.Round(AviInfo.movieWidth / AviInfo.movieHeight, 3)
        End If
corrigeDAR:
        ' Reached only through the error jump, for example when VideoGen is Nothing or its width
        ' text is not numeric.
        getDAR = 0

    End Function
    ''' <summary>
    ''' Each chosen file is appended to ListBox1 and analysed at once. Its list index is passed to
    ''' mediaInfoAC3 and construirArvore, so per-file arrays line up with list positions.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim extensoes As String = ("Video (MKV)|*.MKV;*.mkv")
        Dim firstFile As String = ""
        Dim oldTitle As String = ""
        Dim ok As Boolean = False
        Dim ofd As New OpenFileDialog()
        ofd.Title = lang.langArr(37)
        ofd.Filter = extensoes
        ofd.FilterIndex = 2
        ofd.RestoreDirectory = False
        ofd.Multiselect = True
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If ofd.FileNames.Length > 0 Then
                For Each sFile As String In ofd.FileNames
                    ListBox1.Items.Add(sFile)
                    ' The source flags, trackMKV and the 23.976 frame rate are reset before each
                    ' file, so one file's results do not carry over to the next.
                    Me.sourceAAC = False
                    Me.sourceDTS = False
                    Me.sourceAC3 = False
                    Me.trackMKV = "2"
                    AviInfo.frameRate = 23.976
                    ' ReDim Preserve grows audioTipo to one slot per listed file while keeping the
                    ' entries already filled.
                    ReDim Preserve Me.audioTipo(ListBox1.Items.Count - 1)
                    If ListBox1.Items.Count > 0 Then
                        Me.actualDelay = 0
                        mediaInfoAC3(CStr(ListBox1.Items(ListBox1.Items.Count - 1)), ListBox1.Items.Count - 1)
                    End If
                    If ListBox1.Items.Count > 0 Then
                        construirArvore(CStr(ListBox1.Items(ListBox1.Items.Count - 1)), ListBox1.Items.Count - 1)
                    End If
                Next
            Else
                ListBox1.Items.Add(ofd.FileName)
                Me.sourceAAC = False
                Me.sourceDTS = False
                Me.sourceAC3 = False
                Me.trackMKV = "2"
                AviInfo.frameRate = 23.976
                ReDim Preserve Me.audioTipo(ListBox1.Items.Count - 1)
                If ListBox1.Items.Count > 0 Then
                    Me.actualDelay = 0
                    mediaInfoAC3(CStr(ListBox1.Items(ListBox1.Items.Count - 1)), ListBox1.Items.Count - 1)
                End If
                If ListBox1.Items.Count > 0 Then
                    construirArvore(CStr(ListBox1.Items(ListBox1.Items.Count - 1)), ListBox1.Items.Count - 1)
                End If
            End If
            Application.DoEvents()
        End If
        ofd.RestoreDirectory = False
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Sums the frame count of every listed file, each taken as duration times frame rate and
    ''' rounded: for example, 60 s at 23.976 gives 1438.56, which rounds to 1439.
    ''' </summary>
    Private Sub lerInfoOthers()
        On Error Resume Next
        Dim idx As Integer
        Dim soma As Integer
        For idx = 0 To ListBox1.Items.Count - 1
            ' Under Resume Next a failing item is skipped and soma keeps its previous total; a
            ' non-numeric frame rate gives Val 0 and adds nothing.
            soma = CInt(soma + Math.Round(getDuracao(idx) * Val(VideoGen.FrameRate), 0))
        Next
        frameCount = soma
        ' totalFrames is only replaced when the sum is positive, so a zero result keeps the
        ' earlier text.
        If frameCount > 0 Then
            totalFrames = CStr(frameCount)
        End If
        AviInfo.frameRate = Val(VideoGen.FrameRate)
    End Sub

End Class
