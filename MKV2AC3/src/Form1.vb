' Form1 is a partial Windows Forms form, and these declarations hold the state its members share:
' flags, paths, counters, Process and Thread references, and arrays of job, audio-track and
' subtitle-track records. Controls are declared WithEvents, so event handlers can bind to them
' with Handles clauses. The Win32 declarations cover volume and free-space queries, short path
' names, finding a window, ending its process or posting it WM_CLOSE, and sending TVM_SETITEM to a
' tree view with a TVITEM structure. Fields from QuartzTypeLib hold references to a DirectShow
' filter graph and its video window.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Diagnostics
Imports System.ComponentModel
Imports QuartzTypeLib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "VARIAVEIS GERAIS"

    Private Const strUrl As String = "http://forum.example/index.php?type=rss;action=.xml"
    ''' <summary>
    ''' TVIF_STATE is the TVITEM mask flag that marks the state and stateMask members as valid.
    ''' TVIS_STATEIMAGEMASK is &amp;HF000 (61440), bits 12 to 15, where a tree view keeps a
    ''' one-based state image index. So index 2 is written as 2 shifted left by 12, giving
    ''' &amp;H2000 (8192).
    ''' </summary>
    Public Const TVIF_STATE = 8
    Public Const TVIS_STATEIMAGEMASK = 61440
    Public Const TV_FIRST As Integer = &H1100
    ''' <summary>
    ''' This resolves to &amp;H1100 + 63 = &amp;H113F (4415), the Unicode form of the message. It
    ''' matches the CharSet.Auto SendMessage below, which picks SendMessageW on NT-based Windows.
    ''' </summary>
    Public Const TVM_SETITEM = TV_FIRST + 63

    ''' <summary>
    ''' WithEvents lets handlers bind to this tooltip's events with Handles clauses. CustomBalloon
    ''' below has no WithEvents, so any handlers for it would have to be attached with AddHandler.
    ''' </summary>
    Friend WithEvents BaloonToolTip1 As BaloonToolTip.BaloonToolTip
    Private CustomBalloon As CustomTooltip.BalloonToolTip
    Private aplicarTimecodes As Boolean
    Private calcularBitrate As Boolean

    Public language As String
    Public caminhoEac3to As String
    ''' <summary>
    ''' The three Thread fields are Public, so code outside Form1 can reach them. Work they run
    ''' happens off the UI thread, and from there controls must be reached through Invoke.
    ''' </summary>
    Public Thread1 As Threading.Thread
    Public Thread2 As Threading.Thread
    Public Thread3 As Threading.Thread

    Public tipoUser As Integer
    Public totalStreamsAudio As Integer
    Public computadorFAT As Boolean
    Public keepDTS As Boolean
    Private JobsMPG() As String
    Public AVSCodigo As String
    Private totalFrames As String
    Private frameCount As Integer
    Private actualFrames As String
    Private dic() As String
    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set. Timer1 and Timer2 are different: their Tick runs on the UI thread. Controls touched
    ''' from Elapsed therefore need Invoke.
    ''' </summary>
    Private tempo As System.Timers.Timer
    Private alarmCounter As Integer
    Private monitor As Boolean
    Private totalEpisodios As Integer
    Private qchar As String
    Private trackMKV As String
    Private bugPlaytime As String
    Private bugFrames As Integer
    Private saltaSimul As Boolean
    Private MPEG1SOURCE As Boolean
    Private audioBitrate As Integer
    Private oldAudioBitrate As Integer
    Private qFactor As Integer
    Private audioIndex As Integer

    'VARIAVEIS PARA CONTROLO DO PREVIEW
    Dim pMC As QuartzTypeLib.FilgraphManager
    ''' <summary>
    ''' IVideoWindow and IBasicVideo are interfaces implemented by the DirectShow filter graph
    ''' manager. Both can be obtained by casting the pMC object rather than being created on their
    ''' own.
    ''' </summary>
    Private pVW As QuartzTypeLib.IVideoWindow
    Private info As QuartzTypeLib.IBasicVideo

    'VARIAVEIS PARA CONTROLAR A ABERTURA DO PREVIEW NUM DESKTOP NAO VISIVEL
    Private Const WS_CHILD = &H40000000
    ''' <summary>
    ''' These style bits are meant to be ORed with WS_CHILD: &amp;H40000000 Or &amp;H2000000 Or
    ''' &amp;H4000000 gives &amp;H46000000. That describes a child window that does not paint over
    ''' its own children or over overlapping sibling windows.
    ''' </summary>
    Private Const WS_CLIPCHILDREN = &H2000000
    Private Const WS_CLIPSIBLINGS = &H4000000

    'GUARDA O INEXISTENCIA DE FICHEIROS AVI CRIADOS NO STEP 1
    Private ficheirosAVI As Boolean

    'PARA GUARDAR ISO
    Private ImagemISO As Boolean

    'PARA GUARDAR SE EXISTE PASTA DVD
    Private pastaDVD As Boolean

    'FECHO AUTOMATICO MESSAGEBOX DO VDUB SE OCORRER ERRO
    Dim erroVDUB As Boolean

    'ERRO INESPERADO
    Dim criticalError As Boolean

    'VARIAVEL USADA PARA AUDIO SEPARADO
    Dim audioPronto As Boolean
    Dim rateFilme As String

    Dim mp3AudioDelayGrave As Boolean

    'GUARDA SE SUPOSTO MANTER TEMPORARIOS
    Private manterTemporarios As Boolean

    'USADA PARA GUARDAR MULTIPLEX
    Private Multiplex As Boolean

    'EFEITO EXPAND FORM
    Private expand, expandCCE As Boolean

    'COLAR LEGENDAS
    Public colarLegendas As Boolean

    'COR DA FONTE DAS LEGENDAS
    Private v_corcaixa, v_corlegendas As String

    'PARA GUARDAR OS DELAYS AC3
    Private delaysAC3() As String

    Public pathMenuCaps As String
    Public pathMenuMain As String
    Private audioTotalCanais As Integer

    ''' <summary>
    ''' In a VB declaration list with one As clause, every name takes that type, so all four here
    ''' are String. The same holds for the Integer and String pairs declared with Dim further down.
    ''' </summary>
    Private tipoAudio1, tipoAudio2, videoCodec, realAudioB As String
    Dim stat As String

    ''' <summary>
    ''' AviFiles is two-dimensional and stays Nothing until a ReDim. ReDim Preserve can only change
    ''' its last dimension, so any growth that must keep existing data has to happen along the
    ''' second index.
    ''' </summary>
    Private AviFiles(,) As String
    Private SubFiles() As String
    Private VideoFile As String
    Private bitrate As String
    Private maxbitrate As String
    Private minbitrate As String
    Private AudioFile As String
    Private CCEAudioFile As String
    Private duracaoFilme As Double

    'TEMP FILES
    Public DVDCaps As String

    ''' <summary>
    ''' Dim at class level makes these fields Private, the same as the Private keyword used
    ''' elsewhere in the class.
    ''' </summary>
    Dim pExitCode As Integer
    Dim pExitCode2 As Integer

    Dim saltaVBRAudio As Boolean
    Private directAudio As Boolean

    Private myProcess As Process
    Private myProcess2 As Process
    Private monoSource As Boolean
    Private canaisAC3 As String
    Private erroLegendas As Boolean
    Private erroDVD As Boolean
    Private wavFile As String
    Private erroEllemex As Boolean
    Private isRealMedia As Boolean
    Private burnWithEllemex As Boolean
    Private burnWithImgburn As Boolean
    Private nomeAC3 As String
    Private tamanhoCD1 As String
    Private NTSCsource As Boolean

    Dim AudioSkew, actualDelay As Integer
    Dim AudioRat, tmpAudioRat As String
    Dim audioLayer3 As Boolean
    Dim duracoes() As Double
    Public audioOriginal As String

    'VARIAVEL PARA SABER SE PREVIEW OK
    Public besPronto As Boolean
    Public DVDPronto As Boolean
    Public startupfolder As String
    Public WorkingPath As String
    Public PreviewcomAudio As Boolean
    Private sourceAC3 As Boolean
    Private sourceDTS As Boolean
    Private sourceAAC As Boolean
    ' VARS PARA APROVEITAR RATE AC3 DO FICHEIRO INI
    Private otherRateINI, rateINI, resINI, AudioCodec As String

    ' VARS USADAS NO DSScanner
    Private otherThanAVI As Boolean
    Private framesOthers() As String
    Private badResolution As Boolean
    Private ARWidescreen As Boolean

#End Region

#Region "ESTRUTURAS DECLARADAS"
    'ESTRUTURAS PARA TIPOS DE UTILIZADOR
    Public lang As langRec
    Public audioTipo() As tipoAudioRec

    Public framerateConversion As frameCon
    'ESTRUTURA PARA GUARDAR VARIAS IMAGENS DOS JOBS
    Public jobsMenuDefs As jobsMenuStruct

    Public VideoGen As VideoGenerico
    Public opcoesDVD As opDVD

    Public processo As rsProc
    Public dadosEnvio As rsSMS

    Public pathDefs As rsDefs

    Public registoStatus As rsStatus

    'ESTRUTURA PARA GUARDAR AUDIO TRACKS DE CADA FILME
    Public assistente As wizardType
    Public totalJobs As Integer
    ''' <summary>
    ''' job, faixasAudio and faixasLegendas stay Nothing until a ReDim. VB arrays are zero-based, so
    ''' ReDim job(3) gives four elements, indexes 0 to 3, and loops over it run to UBound(job).
    ''' </summary>
    Public job() As rsJOBS
    ''' <summary>
    ''' Long is 64-bit, so this can hold values above Integer's limit of 2,147,483,647.
    ''' </summary>
    Public jobsSpace As Long
    Public faixasAudio() As rsAudioTracks
    Public faixasLegendas() As rsTextTracks

#End Region

    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents DVDFullMenus As System.Windows.Forms.TextBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents SubXML_Other As System.Windows.Forms.TextBox
    Friend WithEvents DVDMultiJobs As System.Windows.Forms.TextBox
    Friend WithEvents muxman As System.Windows.Forms.TextBox
    Friend WithEvents UpmixBat As System.Windows.Forms.TextBox
    Friend WithEvents VSO_TEMPLATE As System.Windows.Forms.TextBox
    Friend WithEvents mapAAC As System.Windows.Forms.TextBox
    Friend WithEvents mkvINFO As System.Windows.Forms.TextBox
    Friend WithEvents SubsXML As System.Windows.Forms.TextBox
    Friend WithEvents DVDJobsMenu As System.Windows.Forms.TextBox
    Friend WithEvents Iniciar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Cancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Credi As System.Windows.Forms.ToolStripButton
    Friend WithEvents MuxManMulti As System.Windows.Forms.TextBox
    Friend WithEvents TabLog As System.Windows.Forms.TabPage
    Friend WithEvents statusLista As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabCodificacao2 As System.Windows.Forms.TabPage
    Friend WithEvents grupoNormalize As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents normTracker As System.Windows.Forms.TrackBar
    Friend WithEvents AC3Gain As System.Windows.Forms.CheckBox
    Friend WithEvents optionsAudio As System.Windows.Forms.GroupBox
    Friend WithEvents keepMatroska As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dropABit As System.Windows.Forms.ComboBox
    Friend WithEvents usarVDUB As System.Windows.Forms.CheckBox
    Friend WithEvents TabInputs As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents UserBox As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents temporarios As System.Windows.Forms.CheckBox
    Friend WithEvents keepOriginal As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents eac3toPath As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents multicore As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents singlecore As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents german As System.Windows.Forms.Button
    Friend WithEvents portuguese As System.Windows.Forms.Button
    Friend WithEvents english As System.Windows.Forms.Button
    Friend WithEvents dutch As System.Windows.Forms.Button
    Friend WithEvents polish As System.Windows.Forms.Button
    Friend WithEvents french As System.Windows.Forms.Button
    Friend WithEvents italian As System.Windows.Forms.Button
    Friend WithEvents slovak As System.Windows.Forms.Button
    Friend WithEvents donate As System.Windows.Forms.Button
    Friend WithEvents spanish As System.Windows.Forms.Button
    Friend WithEvents TabProgramMain As System.Windows.Forms.TabControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CCL As System.Windows.Forms.TextBox
    Friend WithEvents SubXML As System.Windows.Forms.TextBox
    Friend WithEvents DVDAuthorXML As System.Windows.Forms.TextBox
    Friend WithEvents iso As System.Windows.Forms.TextBox
    Friend WithEvents MPEG As System.Windows.Forms.TextBox
    Friend WithEvents DVDChapters As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents legenda As System.Windows.Forms.TextBox
    Friend WithEvents GSPOT As System.Windows.Forms.TextBox
    Friend WithEvents subStyle As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents prioridade1 As System.Windows.Forms.ComboBox
    ' CONTROLO DA CONVERSAO
    Private PopHide As Boolean
    Private Notify As Boolean

    'INICIADA E CONTROLADA PELA GET FILE LIST MPEG
    Private errosJOBS As Integer
    Private totalConversoes As String

    ''' <summary>
    ''' SYNCHRONIZE and PROCESS_TERMINATE are access rights for OpenProcess. ORed together they give
    ''' &amp;H100001, enough both to wait on a process and to end it.
    ''' </summary>
    Private Const SYNCHRONIZE As Integer = &H100000
    Private Const PROCESS_TERMINATE As Integer = &H1
    Private Const WM_CLOSE As Integer = &H10
    ''' <summary>
    ''' The trailing &amp; makes this literal a Long rather than an Integer.
    ''' </summary>
    Private Const NV_CLOSEMSGBOX As Long = &H5000&

    ''' <summary>
    ''' GetVolumeInformationA is the ANSI entry point. The name buffers passed as String must
    ''' already hold at least the size given in the matching size argument, because the function
    ''' writes into them up to that length. It returns nonzero on success.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32.dll" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByVal lpVolumeSerialNumber As Integer, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
    ''' <summary>
    ''' The three ByRef Long arguments receive byte counts. The amount free to the caller can be
    ''' smaller than the total free bytes when disk quotas apply. A nonzero return means success.
    ''' </summary>
    Private Declare Function GetDiskFreeSpaceEx Lib "kernel32" Alias "GetDiskFreeSpaceExA" (ByVal lpDirectoryName As String, ByRef lpFreeBytesAvailableToCaller As Long, ByRef lpTotalNumberOfBytes As Long, ByRef lpTotalNumberOfFreeBytes As Long) As Long
    ''' <summary>
    ''' The caller pre-fills lpszShortPath, for example with Space(260), and passes its length. The
    ''' return is the count of characters written, so the result is Left(buffer, n). If the buffer
    ''' is too small, the return is the needed size including the terminating null; zero means
    ''' failure, such as a path that does not exist.
    ''' </summary>
    Public Declare Function GetShortPathName Lib "kernel32" Alias "GetShortPathNameA" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
    ''' <summary>
    ''' Sleep blocks the calling thread, so calling it on the UI thread freezes the form for the
    ''' whole interval.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Long)
    ''' <summary>
    ''' FindWindow returns 0 when no top-level window matches. Passing Nothing for either argument
    ''' drops that criterion from the search.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' The return value is the thread id, while the process id comes back through lpdwProcessId.
    ''' Together with FindWindow and OpenProcess, these give the steps from a window to a process
    ''' handle.
    ''' </summary>
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByRef lpdwProcessId As Integer) As Integer
    ''' <summary>
    ''' OpenProcess returns 0 when access is refused or the process id no longer exists. A nonzero
    ''' handle must be released with CloseHandle, even after TerminateProcess, or it stays open.
    ''' </summary>
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' TerminateProcess ends the process at once with uExitCode. Unlike posting WM_CLOSE, it gives
    ''' the process no chance to close its windows or flush its files.
    ''' </summary>
    Private Declare Function TerminateProcess Lib "kernel32" (ByVal hProcess As Integer, ByVal uExitCode As Integer) As Integer
    ''' <summary>
    ''' PostMessage queues the message and returns at once, without waiting for the window to handle
    ''' it. A WM_CLOSE sent this way is only a request, which the target window may refuse.
    ''' </summary>
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Long) As Long
    ''' <summary>
    ''' When lpTimerFunc is 0, SetTimer posts WM_TIMER to hWnd's message queue instead of calling a
    ''' function. It returns the timer id, or 0 on failure.
    ''' </summary>
    Private Declare Function SetTimer Lib "user32" (ByVal hWnd As Long, ByVal nIDEvent As Long, ByVal uElapse As Long, ByVal lpTimerFunc As Long) As Long

    ''' <summary>
    ''' CharSet.Auto selects SendMessageW on NT-based Windows, matching the Unicode TVM_SETITEM
    ''' value above. SendMessage blocks until the tree view's window procedure has handled the
    ''' message. lParam is ByRef, so the item structure is marshaled as a pointer. With TVIF_STATE
    ''' in the item's mask and TVIS_STATEIMAGEMASK as its state mask, only that item's state image
    ''' bits change.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByRef lParam As TVITEM) As Integer
    End Function
End Class
