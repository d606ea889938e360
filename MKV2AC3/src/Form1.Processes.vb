' Runs external tools and reads media facts for the form, and moves their status onto the UI
' thread. Button5_Click resets the job state and starts ProcessAll on Thread1. The process runners
' differ in how they launch a tool: through the command interpreter, directly, with a one-second
' limit, or with console output captured. They share myProcess or myProcess2 and report through
' pExitCode or pExitCode2, so each exit code must be read before the next run on the same field
' overwrites it. The track lookups combine GetDosPath, processConsole and the mkvtoolnix tools
' under startupfolder. GetOtherMedia fills bugPlaytime and otherThanAVI, which DuracaoSegmento
' later uses as a fallback duration.
Imports System.IO
Imports System.Threading
Imports System.runtime.interopservices
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Text
Imports System.XML
Imports MKV2AC3.Wizard
Imports ExportBitmap
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ' ** Created a new thread to run the code on.
#Region "Variáveis Tooltip"
#End Region

    ''' <summary>
    ''' Returns the StreamLength of stream 0 for the ListBox1 entry at inx. Under Resume Next, any
    ''' failure leaves the result at its default of 0.
    ''' </summary>
    Private Function getDuracao(ByVal inx As Integer) As Double
        On Error Resume Next
        Dim MI As New DexterLib.MediaDet
        Dim duracao As Double

        MI.Filename = ListBox1.Items(inx)
        MI.CurrentStream = 0
        duracao = MI.StreamLength
        MI = Nothing
        Return duracao

    End Function
    ''' <summary>
    ''' Stores the rounded length of stream 0 in duracaoFilme, so 123.6 becomes 124. If reading the
    ''' length fails, the assignment is skipped and duracaoFilme keeps its previous value.
    ''' </summary>
    Private Sub duracaoMPEG(ByVal filme As String)
        On Error Resume Next
        Dim MI As New DexterLib.MediaDet

        MI.Filename = filme
        MI.CurrentStream = 0
        duracaoFilme = CInt(Math.Round(MI.StreamLength, 0))
        MI = Nothing

    End Sub
    ''' <summary>
    ''' Does the same as duracaoMPEG, but always reads the first entry of ListBox1.
    ''' </summary>
    Private Sub lerDuracao()
        On Error Resume Next
        Dim MI As New DexterLib.MediaDet

        MI.Filename = ListBox1.Items(0)
        MI.CurrentStream = 0
        duracaoFilme = CInt(Math.Round(MI.StreamLength, 0))
        MI = Nothing

    End Sub
    ''' <summary>
    ''' Returns the MediaDet stream length of a segment. When that length is 0 for a non-AVI source
    ''' whose VideoGen.tipo is "MKV", the method falls back to bugPlaytime. That value must already
    ''' have been set by GetOtherMedia for the same file.
    ''' </summary>
    Private Function DuracaoSegmento(ByVal filme As String) As Double
        On Error Resume Next
        Dim d As Double = 0
        Dim MI As DexterLib.MediaDet
        Dim timeCode As Integer = 0
        MI = New DexterLib.MediaDet

        MI.Filename = filme

        MI.CurrentStream = 0
        d = MI.StreamLength
        ' The fallback divides bugPlaytime by 1000: "5400000" gives 5400. A non-numeric
        ' bugPlaytime leaves d at 0.
        If d = 0 And otherThanAVI And VideoGen.tipo = "MKV" Then
            If IsNumeric(bugPlaytime) Then
                d = CDbl(bugPlaytime) / 1000
            End If

        End If

        MI = Nothing
        Return d
    End Function
    ''' <summary>
    ''' Starts a full run. It clears all 1001 JobsMPG slots and makes sure startupfolder ends in a
    ''' backslash. It then empties the status log, switches to the last tab and starts both timers
    ''' before handing the work to ProcessAll on a new thread.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim strVideoOut As String
        Dim strAudioOut As String
        Dim command As String
        Dim a As Integer
        Dim resposta As Integer
        strAudioOut = ""
        limparPreviews()
        For a = 0 To 1000
            JobsMPG(a) = ""
        Next
        If Strings.Right(startupfolder, 1) <> "\" Then startupfolder = startupfolder & "\"
        statusLista.Items.Clear()
        TabProgramMain.SelectedIndex = TabProgramMain.TabPages.Count - 1
        Timer1.Enabled = True : Timer1.Start()
        Timer2.Enabled = True : Timer2.Start()

        ' Both the UI thread and the worker thread are raised to Highest priority.
        Thread.CurrentThread.Priority = ThreadPriority.Highest
        Thread1 = New Thread(AddressOf ProcessAll)

        Thread1.Priority = ThreadPriority.Highest
        Thread1.Start()

        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Runs proc.programa through the command interpreter with /c, quoting the program path, and
    ''' blocks until the interpreter exits. The exit code is stored in pExitCode2, not pExitCode, so
    ''' this runner does not overwrite the field used by the others.
    ''' </summary>
    Private Sub AudioProcess(ByVal proc As rsProc)

        myProcess2 = New Process()

        Try
            ' A batch file runs through the command interpreter, as Windows starts it.
            myProcess2.StartInfo.FileName = Environ("ComSpec")
            myProcess2.StartInfo.Arguments = "/c """ & proc.programa & """ " & proc.args
            Select Case proc.hide
                Case True
                    myProcess2.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                Case Else
                    myProcess2.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            End Select
            myProcess2.Start()
            ' PriorityClass can only be set on a running process, hence the HasExited check;
            ' RealTime is used only when multicore is checked. Where the system refuses it
            ' (Windows then gives High, Mono throws), the tool runs on at its own priority.
            If Not myProcess2.HasExited Then
                Try
                    If multicore.Checked Then myProcess2.PriorityClass = ProcessPriorityClass.RealTime '256
                Catch
                End Try
            End If
            myProcess2.WaitForExit()
            ' A start failure sets pExitCode2 to -1, so no earlier run's value stays behind.
            pExitCode2 = myProcess2.ExitCode
            myProcess2.Dispose()
            myProcess2.Close()
        Catch ex As Exception
            pExitCode2 = -1
        End Try

    End Sub
    ''' <summary>
    ''' Starts proc.programa directly and waits for it to finish. Any exception, including a failed
    ''' start, is caught here, and the caller sees it only as a pExitCode of -1. The altaPrioridade
    ''' argument is not read.
    ''' </summary>
    Private Sub startProcess(ByVal proc As rsProc, Optional ByVal altaPrioridade As Boolean = False)
        myProcess = New Process()

        Try

            ' Mono starts no file whose name is wrapped in quotes.
            myProcess.StartInfo.FileName = Replace(proc.programa, Chr(34), "")
            myProcess.StartInfo.Arguments = proc.args
            Select Case proc.hide
                Case True
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                Case Else
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            End Select
            myProcess.Start()
            If Not myProcess.HasExited Then
                ' As in AudioProcess, a refused RealTime leaves the tool at its own priority.
                Try
                    If multicore.Checked Then myProcess.PriorityClass = ProcessPriorityClass.RealTime '256
                Catch
                End Try
            End If
            myProcess.WaitForExit()
            ' A start failure sets pExitCode to -1, so no earlier run's value stays behind.
            pExitCode = myProcess.ExitCode
            myProcess.Dispose()
            myProcess.Close()
            myProcess = Nothing
        Catch ex As Exception
            pExitCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Like startProcess, but it never changes the priority. If the start fails, the exception is
    ''' swallowed and pExitCode keeps whatever value it had before.
    ''' </summary>
    Private Sub fastProcess(ByVal proc As rsProc)
        myProcess = New Process()

        Try

            myProcess.StartInfo.FileName = proc.programa
            myProcess.StartInfo.Arguments = proc.args
            Select Case proc.hide
                Case True
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                Case Else
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            End Select
            myProcess.Start()
            myProcess.WaitForExit()
            pExitCode = myProcess.ExitCode
            myProcess.Dispose()
            myProcess.Close()
            myProcess = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs the tool at Normal priority class and records its exit code in pExitCode. Any exception
    ''' is discarded.
    ''' </summary>
    Private Sub startSimula(ByVal proc As rsProc)
        myProcess = New Process()

        Try

            myProcess.StartInfo.FileName = proc.programa
            myProcess.StartInfo.Arguments = proc.args
            Select Case proc.hide
                Case True
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                Case Else
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            End Select
            myProcess.Start()
            If Not myProcess.HasExited Then myProcess.PriorityClass = ProcessPriorityClass.Normal
            myProcess.WaitForExit()
            pExitCode = myProcess.ExitCode
            myProcess.Dispose()
            myProcess.Close()
            myProcess = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Exceptions other than Win32Exception are not caught here and reach the caller.
    ''' </summary>
    Private Sub startProcessMux(ByVal proc As rsProc)
        myProcess = New Process()
        Try
            myProcess.StartInfo.FileName = proc.programa
            myProcess.StartInfo.Arguments = proc.args
            Select Case proc.hide
                Case True
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                Case Else
                    myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            End Select
            myProcess.Start()
            ' The process gets at most one second before it is killed, if it is still running;
            ' only a Win32Exception is reported to the user.
            myProcess.WaitForExit(1000)
            If Not myProcess.HasExited Then myProcess.Kill()
            myProcess.Dispose()
            myProcess.Close()
        Catch ex As Win32Exception
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Sets Enabled and also calls Start or Stop, so the timer's state matches activar either way.
    ''' </summary>
    Private Sub TimerControler(ByVal activar As Boolean)
        Timer1.Enabled = activar
        If activar Then Timer1.Start() Else Timer1.Stop()
    End Sub
    ''' <summary>
    ''' Lets code on any thread switch Timer1 on or off, by running TimerControler on the form's UI
    ''' thread through Invoke.
    ''' </summary>
    Public Sub EnableTimer(ByVal activar As Boolean)
        Dim x As Contador = New Contador(AddressOf TimerControler)
        Me.Invoke(x, activar)
    End Sub
    ''' <summary>
    ''' Marshals a log update to the thread that owns statusLista. Any exception from Invoke,
    ''' including one raised inside StatusRelatorio, is discarded.
    ''' </summary>
    Public Sub DelegateRelatorio(ByVal status As String, ByVal novoitem As Boolean)
        Dim x As Relatorio_delegate
        Try

            x = New Relatorio_delegate(AddressOf StatusRelatorio)
            Me.statusLista.Invoke(x, status, novoitem)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Marshals construirArvore to TreeView1's thread, passing the film and index. Exceptions are
    ''' discarded.
    ''' </summary>
    Public Sub DelegateArvore(ByVal filme As String, Optional ByVal inx As Integer = 0)
        Dim x As arvore_delegate
        Try

            x = New arvore_delegate(AddressOf construirArvore)
            Me.TreeView1.Invoke(x, filme, inx)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' When novoitem is True, a new log line is added, or a blank spacer if status contains "LINE".
    ''' Otherwise the last line is rewritten and given an icon: 1 for error or warning text, 2 for
    ''' "OK", and 0 for anything else.
    ''' </summary>
    Private Sub StatusRelatorio(ByVal status As String, ByVal novoitem As Boolean)
        Dim i As Integer
        Try

            i = statusLista.Items.Count()

            If novoitem Then
                ' A new line always starts with image index 0 until a later call with novoitem
                ' False rewrites it.
                If InStr(1, status, "LINE") <> 0 Then statusLista.Items.Add(" ") Else statusLista.Items.Add(status, 0)
            Else
                ' Each error or warning update adds one to errosJOBS. If the list is empty, i - 1
                ' is -1 and the resulting exception is swallowed below.
                If InStr(1, status, "ERRO") <> 0 Or InStr(1, status, "AVISO") <> 0 _
                 Or InStr(1, status, "ERROR") <> 0 Or InStr(1, status, "WARNING") <> 0 Then
                    statusLista.Items(i - 1).Text = "[ " & Date.Now.ToShortTimeString & " ]  " & status
                    statusLista.Items(i - 1).ImageIndex = 1
                    errosJOBS = errosJOBS + 1
                Else
                    If InStr(status, "OK") <> 0 Then
                        ' The "(OK)" marker is removed from the text but chooses the success icon.
                        ' Any other text containing "OK" also gets that icon.
                        statusLista.Items(i - 1).Text = "[ " & Date.Now.ToShortTimeString & " ]  " & Replace(status, "(OK)", "")
                        statusLista.Items(i - 1).ImageIndex = 2

                    Else
                        statusLista.Items(i - 1).Text = status
                        statusLista.Items(i - 1).ImageIndex = 0

                    End If

                End If
            End If
            Me.Refresh()
            TabLog.Refresh()
            TabProgramMain.Refresh()
            ' No DoEvents: this runs on the UI thread through Invoke, and a window closed inside
            ' such a nested pump left Mono's Application.Run waiting for a message that never came.

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Converts a path to its short form with GetShortPathName. When the call gives an empty result
    ''' or throws, the original path is returned. Callers check whether the result equals their
    ''' input and add quotes only in that case, since a long path may contain spaces.
    ''' </summary>
    Private Function GetDosPath(ByVal LongPath As String) As String

        ' Try rather than On Error: under Mono a caught On Error leaves a later Thread.Abort
        ' (Cancelar) undelivered, and kernel32 always fails there.
        Try
        'Declare a variable of type long to store length of long file name.
        Dim lngLen As Long
        'Declare a variable of type integer to store short filename.
        Dim intLen As Integer
        'Declare a variable to store the short file name created by API call.
        Dim ShortPath As String
        Dim stPath As String
        'Retrive the length of the long filename.
        lngLen = Len(LongPath) + 1
        'Allocate ShortPath the length of the long filename.
        ShortPath = Space(lngLen)
        'Get the short filename.
        intLen = GetShortPathName(LongPath, ShortPath, lngLen)
        intLen = GetShortPathName(LongPath, ShortPath, lngLen)
        'Trim any slack from ShortPath
        stPath = Trim(Strings.Left(ShortPath, intLen))
        If stPath <> "" Then Return stPath Else Return LongPath
        Catch
        End Try
        Return LongPath

    End Function
    ''' <summary>
    ''' Plays phone.wav from the programs folder if it exists, otherwise from bins under
    ''' startupfolder. Any error is ignored.
    ''' </summary>
    Private Sub notificar()
        On Error Resume Next
        Dim wv As New Sound

        If IO.File.Exists(programasFolder() & "MSN Messenger\phone.wav") Then
            Sound.PlayWaveFile(programasFolder() & "MSN Messenger\phone.wav")
        Else
            If IO.File.Exists(startupfolder & "bins\phone.wav") Then
                Sound.PlayWaveFile(startupfolder & "bins\phone.wav")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the popup and records in PopHide that the user closed it.
    ''' </summary>
    Private Sub Notifier_CloseButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.CloseButtonClick
        taskbarNotifier1.Hide()
        PopHide = True
    End Sub

    Private Sub Notifier_TitleClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.TitleClick
    End Sub
    Private Sub Notifier_TextClick(ByVal sender As Object, ByVal e As EventArgs) Handles taskbarNotifier1.TextClick
    End Sub
    ''' <summary>
    ''' Deletes depth-first: first the files, then each subfolder recursively, and only then the
    ''' folder itself. This order matters because Directory.Delete without the recursive flag needs
    ''' the folder to be empty. An empty path returns at once. A failed delete throws to the caller
    ''' and leaves the rest of the tree in place.
    ''' </summary>
    Public Sub EraseDirectory(ByVal strPath As String)
        Dim strFile As String
        Dim strFolder As String

        If strPath = "" Then Exit Sub
        If System.IO.Directory.Exists(strPath) Then
            ' Apagar os ficheiros desta pasta
            For Each strFile In System.IO.Directory.GetFiles(strPath)
                System.IO.File.Delete(strFile)

            Next
            ' recurie se existir sub-pastas(subfolders)
            For Each strFolder In System.IO.Directory.GetDirectories(strPath)
                EraseDirectory(strFolder)
            Next

            ' Apagar a pasta
            System.IO.Directory.Delete(strPath)
        End If
    End Sub
    ''' <summary>
    ''' Returns the Desktop path with a trailing backslash, so callers can append a file name
    ''' directly.
    ''' </summary>
    Private Function DesktopFolder() As String
        On Error Resume Next
        Dim tdirectory As String = ""
        tdirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\"

        DesktopFolder = tdirectory
    End Function
    ''' <summary>
    ''' Deletes every .ac3 file in WorkingPath except nomeAudio, unless manterTemporarios is set.
    ''' Both sides go through GetFullPath, so a relative nomeAudio still matches its file. The first
    ''' error ends the sweep silently.
    ''' </summary>
    Private Sub apagarAudioExtras(ByVal nomeAudio As String)

        On Error GoTo L0
        Dim i As Integer
        Dim stuff() As String

        stuff = Directory.GetFiles(WorkingPath, "*.ac3")
        If manterTemporarios = False Then
            For i = 0 To stuff.Length - 1

                If Path.GetFullPath(stuff(i)) <> Path.GetFullPath(nomeAudio) Then

                    Kill(Path.GetFullPath(stuff(i)))

                End If
            Next
        End If
L0:
    End Sub
    ''' <summary>
    ''' Returns a delay in whole units computed from the zero-based offset of the first 0xFF byte in
    ''' the file. If the file cannot be opened or holds no 0xFF byte, the error jumps to L0 and the
    ''' result is "0".
    ''' </summary>
    Private Function realAudioDelay(ByVal mp3 As String) As String
        On Error GoTo L0
        Dim Pos As Long
        Dim [Char] As Byte

        Dim size As Long

        Dim fs As FileStream
        Dim r As BinaryReader
        fs = New FileStream(mp3, FileMode.Open)
        r = New BinaryReader(fs)


        Pos = 0
        size = 0

        [Char] = 0

        Do
            [Char] = r.ReadByte
            Pos += 1
        Loop Until [Char] = 255
        ' Pos counted the 0xFF byte too, so one is taken off. The bytes 00 00 FF give Pos = 2.
        Pos -= 1

        r.Close()


        If AudioRat = "" Then AudioRat = "48000"
        ' With AudioRat "48000", MS_frame = 48/48000*24*1000 = 24, so an offset of 2304 gives
        ' 2304/1152*24 = 48. With "44100", MS_frame is about 26.12. An empty AudioRat is first set
        ' to "48000".
        Dim MS_frame As Double = (48 / CInt(AudioRat)) * 24 * 1000
        size = CLng(Pos / 1152 * MS_frame)

L0:
        If fs IsNot Nothing Then fs.Close()
        Return size.ToString

    End Function
    ''' <summary>
    ''' Returns the text between "?v=" and the next "&amp;", or to the end of the string. The "?v="
    ''' match ignores case. For "x?v=abc&amp;t=1", offset is 2 and fim is 8, so Mid takes 3
    ''' characters from position 5, giving "abc". Without "?v=" the result is "".
    ''' </summary>
    Private Function getVideoID(ByVal nome As String) As String
        On Error GoTo L0
        Dim offset As Integer = 0
        Dim fim As Integer = 0
        offset = 0
        fim = 0
        Dim videoId As String = ""
        offset = InStr(UCase(nome), "?V=")
        fim = InStr(offset + 3, nome, "&")
        If offset Then
            If fim = 0 Then
                videoId = Mid$(nome, offset + 3, Len(nome))
            Else
                videoId = Mid$(nome, offset + 3, fim - offset - 3)
            End If
        End If
        Return videoId
L0:
        Return ""
    End Function
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(jobsMenuDefs.pathImagem)
    End Sub
    ''' <summary>
    ''' Counts the files directly inside folder, not in its subfolders, and skips Thumbs.db and .txt
    ''' files regardless of case. If the folder cannot be listed, the count so far is returned,
    ''' which is 0 in that case.
    ''' </summary>
    Private Function totalFicheiros(ByVal folder As String) As Integer

        On Error GoTo L0
        Dim file As String
        Dim nItensSubdir As Integer = 0
        Dim nome As String
        For Each file In Directory.GetFiles(Path.GetFullPath(folder))
            Dim listItem As New ListViewItem

            nome = UCase(Path.GetFileName(file))
            If nome <> "THUMBS.DB" And Path.GetExtension(nome) <> ".TXT" Then nItensSubdir += 1
        Next

L0:
        Return nItensSubdir

    End Function
    ''' <summary>
    ''' Writes batch to file as ISO-8859-1, replacing any earlier content. It returns False only if
    ''' the write fails. A failure to open the file is thrown to the caller.
    ''' </summary>
    Private Function escreveBAT(ByVal batch As String, ByVal file As String) As Boolean
        Dim ok As Boolean = True
        Dim fichBat As StreamWriter
        fichBat = New StreamWriter(file, False, System.Text.Encoding.GetEncoding("iso-8859-1"))
        Try
            fichBat.Write(batch)
        Catch ERR As Exception
            ok = False
        Finally
            fichBat.Close()
        End Try

        Return ok
    End Function
    ''' <summary>
    ''' Runs the tool without a window and returns everything it wrote to standard output.
    ''' UseShellExecute must be False for the redirection to work. If the start fails, the
    ''' Win32Exception message is returned in place of output, so callers cannot tell it apart by
    ''' emptiness alone.
    ''' </summary>
    Private Function processConsole(ByVal proc As rsProc, Optional ByVal wait As Boolean = False) As String

        Dim consoleOut As String = ""
        myProcess = New Process()

        Try

            myProcess.StartInfo.FileName = proc.programa
            myProcess.StartInfo.Arguments = proc.args
            myProcess.StartInfo.CreateNoWindow = True
            myProcess.StartInfo.UseShellExecute = False
            myProcess.StartInfo.RedirectStandardOutput = True
            myProcess.Start()
            ' The output is read before waiting, so a full pipe cannot hold up the program.
            consoleOut = myProcess.StandardOutput.ReadToEnd()
            If wait Then myProcess.WaitForExit()
            myProcess.Dispose()
            myProcess.Close()
        Catch ex As ComponentModel.Win32Exception
            consoleOut = ex.Message
        End Try
        Return consoleOut
    End Function
    ''' <summary>
    ''' Deletes f and ignores any error, including a file that does not exist.
    ''' </summary>
    Private Sub deleteMedia(ByVal f As String)
        On Error Resume Next
        Kill(f)
    End Sub

    ''' <summary>
    ''' Records metadata from MediaInfo for non-AVI sources. Once set, otherThanAVI stays True for
    ''' later files. maxWidth and maxHeight keep the largest values seen across calls, and resINI
    ''' keeps the first size. Errors are shown in a message box.
    ''' </summary>
    Private Sub GetOtherMedia(ByVal item As String)

        Dim sFile As String
        On Error GoTo L0
        sFile = UCase(Path.GetExtension(item))
        If sFile <> ".AVI" Then otherThanAVI = True
        Dim MI As MediaInfo = New MediaInfo
        MI.Open(item)
        If otherThanAVI Then
            VideoGen.Width = MI.Get_(StreamKind.Video, 0, "Width", InfoKind.Text, InfoKind.Name)
            VideoGen.Height = MI.Get_(StreamKind.Video, 0, "Height", InfoKind.Text, InfoKind.Name)
            ' Val reads the leading number of MediaInfo's text, so "1920" raises maxWidth to 1920
            ' only if it was smaller.
            If VideoGen.maxWidth < Val(VideoGen.Width) Then VideoGen.maxWidth = CInt(Val(VideoGen.Width))
            If VideoGen.maxHeight < Val(VideoGen.Height) Then VideoGen.maxHeight = CInt(Val(VideoGen.Height))
            VideoGen.VideoSize = VideoGen.Width & "x" & VideoGen.Height
            If resINI = "" Then resINI = VideoGen.VideoSize
            bugPlaytime = MI.Get_(StreamKind.General, 0, "Duration", InfoKind.Text, InfoKind.Name)

        End If
        MI.Close()
        Exit Sub
L0:     MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Finds the first "Track type: audio" in the mkvinfo output. It takes the last character of
    ''' the 16 characters that start 51 characters before it, and returns that character if it is a
    ''' digit. Otherwise it returns "2". If the text is absent or lies too near the start, Mid gets
    ''' a start below 1 and throws, and the method returns "2".
    ''' </summary>
    Private Function getTrack(ByVal item As String) As String

        On Error GoTo L0
        Dim args As String
        Dim filme As String
        Dim resposta As String = "2"
        Dim p1 As Integer
        Dim Temp As String = ""
        Cursor.Current = Cursors.WaitCursor
        mkvINFO.Text = ""
        If Strings.Right(startupfolder, 1) <> "\" Then startupfolder = startupfolder & "\"

        filme = GetDosPath(item)
        If filme = item Then filme = Chr(34) & item & Chr(34)
        processo.programa = Chr(34) & startupfolder & "mkvtoolnix\mkvinfo.exe" & Chr(34)
        processo.args = filme
        processo.hide = True
        mkvINFO.Text = processConsole(processo, False)

        ' The first read runs without waiting. If it gives nothing, mkvinfo is run again and
        ' waited on.
        If mkvINFO.Text = "" Then mkvINFO.Text = processConsole(processo, True)
        p1 = InStr(mkvINFO.Text, "Track type: audio")

        Temp = Strings.Right(Mid(mkvINFO.Text, p1 - 51, 16), 1)
        If IsNumeric(Temp) Then resposta = Temp
        Return resposta
L0:
        Return "2"
    End Function
    ''' <summary>
    ''' Has mkvextract write the timecodes_v2 list of trackNum to timecode.txt in WorkingPath. It
    ''' returns the leading number of the first line without "#", and deletes the file after reading
    ''' it. Any failure, such as the file not being created, returns "0".
    ''' </summary>
    Private Function getDelayTrack(ByVal item As String, ByVal trackNum As String) As String
        On Error GoTo L0

        Dim reader As System.IO.StreamReader
        Dim tCode As String
        Dim timecode As String = "0"
        Dim args As String
        Dim file As String = ""
        Dim out As String = WorkingPath & "timecode.txt"
        tCode = "0"
        Dim arquivo As System.IO.StreamReader
        If Strings.Right(startupfolder, 1) <> "\" Then startupfolder = startupfolder & "\"

        file = GetDosPath(item)
        If file = item Then file = Chr(34) & item & Chr(34)
        processo.programa = Chr(34) & startupfolder & "mkvtoolnix\mkvextract.exe" & Chr(34)
        processo.args = "timecodes_v2 " & file & " " & trackNum & ":" & Chr(34) & out & Chr(34)

        processo.hide = True
        startProcess(processo, False)
        arquivo = New System.IO.StreamReader(out)

        While Not (arquivo.Peek < 0)
            tCode = arquivo.ReadLine
            ' Lines containing "#" are header comments and are skipped. If every line has one, Val
            ' of the last line gives 0.
            If InStr(tCode, "#") = 0 Then Exit While
        End While

        arquivo.Close()
        timecode = Val(tCode).ToString
        Kill(out)
        Return timecode
L0:
        Return "0"

    End Function
    ''' <summary>
    ''' Works like getTrack, but collects a digit for every audio track, joined by "#". Matches "#2"
    ''' and "#3" give "2#3". If no digit is found, Right gets length -1 and throws, and the method
    ''' returns "2".
    ''' </summary>
    Private Function getMultiTrack(ByVal item As String) As String
        On Error GoTo L0
        Dim p1 As Integer
        Dim filme As String
        Dim resposta As String = ""
        Dim Temp As String = ""
        Cursor.Current = Cursors.WaitCursor
        mkvINFO.Text = ""
        If Strings.Right(startupfolder, 1) <> "\" Then startupfolder = startupfolder & "\"

        filme = GetDosPath(item)
        If filme = item Then filme = Chr(34) & item & Chr(34)
        processo.programa = Chr(34) & startupfolder & "mkvtoolnix\mkvinfo.exe" & Chr(34)
        processo.args = filme
        processo.hide = True
        mkvINFO.Text = processConsole(processo, False)

        If mkvINFO.Text = "" Then mkvINFO.Text = processConsole(processo, True)
        p1 = InStr(mkvINFO.Text, "Track type: audio")
        Do While p1
            Temp = Strings.Right(Mid(mkvINFO.Text, p1 - 51, 16), 1)
            If IsNumeric(Temp) Then resposta = resposta & "#" & Temp
            p1 = InStr(p1 + 1, mkvINFO.Text, "Track type: audio")
        Loop

        Temp = Strings.Right(resposta, Len(resposta) - 1)
        Return Temp
L0:
        Return "2"
    End Function
    ''' <summary>
    ''' Reads MediaInfo's StreamCount from stream 0 of the kind named by tipo, which must be
    ''' lowercase. An unknown tipo, or an answer that does not convert to Integer such as an empty
    ''' string, gives 0.
    ''' </summary>
    Private Function getStreamCount(ByRef MI As MediaInfo, ByVal tipo As String) As Integer
        Dim result As Integer = 0
        Try
            Select Case tipo
                Case "audio"
                    result = MI.Get_(StreamKind.Audio, 0, "StreamCount", InfoKind.Text, InfoKind.Name)
                Case "text"
                    result = MI.Get_(StreamKind.Text, 0, "StreamCount", InfoKind.Text, InfoKind.Name)
                Case "video"
                    result = MI.Get_(StreamKind.Video, 0, "StreamCount", InfoKind.Text, InfoKind.Name)
                Case "menu"
                    result = MI.Get_(StreamKind.Menu, 0, "StreamCount", InfoKind.Text, InfoKind.Name)
                Case "chapters"
                    result = MI.Get_(StreamKind.Chapters, 0, "StreamCount", InfoKind.Text, InfoKind.Name)
            End Select

        Catch ex As Exception
            result = 0
        End Try
        Return result
    End Function
End Class
