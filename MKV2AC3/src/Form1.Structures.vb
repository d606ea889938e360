' Declares the value types Form1 uses to pass job settings, audio and subtitle track details,
' video properties and status data between its methods. It also declares delegate signatures for
' callbacks that take a film path, a job index, a script, an SMS record or a status line. The rest
' of this part of the class handles menu clicks. One handler shows a donation message box. Each
' language handler stores a code in the form's language field and then calls loadLangFile. The
' structures hold no logic, and array fields inside them start as Nothing until sized.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "declaracoes e estruturas publicas"

    ''' <summary>
    ''' Follows the field order of the native Win32 tree-view item record. A VB Structure lays out
    ''' its fields sequentially when marshaled, so reordering, adding or removing fields breaks any
    ''' call that passes this to the tree view.
    ''' </summary>
    Public Structure TVITEM
        Dim mask As Integer
        Dim hItem As IntPtr
        Dim state As Integer
        Dim stateMask As Integer
        ''' <summary>
        ''' Marshals the string as a pointer in the platform's native character width, as the native
        ''' tree-view record expects.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)>
        Dim lpszText As String
        Dim cchTextMax As Integer
        Dim iImage As Integer
        Dim iSelectedImage As Integer
        Dim cChildren As Integer
        Dim lParam As IntPtr
    End Structure

    ''' <summary>
    ''' Frame rate, size, count and dimensions are kept as text, so code doing arithmetic on them
    ''' must convert first. The integer maxima and PlayTime are the only numeric fields.
    ''' </summary>
    Public Structure VideoGenerico
        Dim tipo As String
        Dim FrameRate As String
        Dim VideoSize As String
        Dim FrameCount As String
        Dim Width As String
        Dim Height As String
        Dim maxWidth As Integer
        Dim maxHeight As Integer
        Dim VCodec As String
        Dim ACodec As String
        Dim PlayTime As Double
    End Structure

    ''' <summary>
    ''' Holds one menu job's paths and title texts. erro is a flag the caller sets, not an
    ''' exception.
    ''' </summary>
    Structure jobsMenuStruct
        Dim pathImagem As String
        Dim pathAudio As String
        Dim converterAudio As Boolean
        Dim workAudio As String
        Dim mainMenu As String
        Dim titlesMenu As String
        Dim erro As Boolean
        Dim title1, title2, title3, title4, title5 As String
    End Structure

    Structure opDVD
        ''' <summary>
        ''' Mixes numeric settings such as opcao, widescreen, width and height with Boolean filter
        ''' switches. Hue, saturation, contrast and brightness are strings below.
        ''' </summary>
        Public opcao, source_widescreen, widescreen, width, height As Integer
        Public cores, smartsharp, deen, asharp, blockbuster, grain0, grain2, grain3 As Boolean
        Public tipoSharpen As String
        Public undot, denoiser As Boolean
        Public TemplateDenoiser As Integer
        Public removeDirt As Boolean
        Public i_hue, i_sat, i_cont, i_brilho As String
    End Structure
    ''' <summary>
    ''' faixasA and faixasLegendas are Nothing in a fresh instance. They must be ReDim'd before
    ''' indexing, or a NullReferenceException follows.
    ''' </summary>
    Structure tipoAudioRec
        Dim streamsOffset, totalStreams, totalLegendas As Integer
        Dim faixasA() As rsAudioTracks
        Dim faixasLegendas() As rsTextTracks
        Dim sourceAC3, sourceDTS, sourceAAC As Boolean
        Dim track, canais As String
        Dim audioTotalCanais As Integer
        Dim audios, legendas, language, videoID, order, trackorder As String
    End Structure
    ''' <summary>
    ''' Carries the choices made in the wizard. Only opcao, qualidade and iso are integers here.
    ''' </summary>
    Structure wizardType

        Dim opcao As Integer
        Dim resolucaoTipo As String
        Dim qualidade As Integer
        Dim iso As Integer
        Dim mostrarWizard As Boolean
        Dim multiCore As Boolean
    End Structure
    Structure frameCon
        Dim existeConversao As Boolean
        Dim framerateDest As String
    End Structure
    ''' <summary>
    ''' The per-job record. It is a value type, so assigning it copies every field. However, its
    ''' arrays (aTracks, delays, frmOthers, filmes, legendas, duracoes) are references, so two
    ''' copies share the same array contents. The nested frameCon, VideoGenerico and opDVD values
    ''' are copied independently.
    ''' </summary>
    Structure rsJOBS
        Dim pastaTrabalho As String
        Dim audioTotalCanais As Integer
        Dim tStreams As Integer
        Dim aTracks() As rsAudioTracks
        Dim framesCon As frameCon
        Dim hcSilent As Boolean
        Dim lCharset, quantchar As Integer
        Dim arWide As Boolean
        Dim trackMKV As String
        Dim bugPlaytime As String
        Dim HCEncQuad, mono, mp3DelayGrave, ajustarMat As Boolean
        Dim ValorAudioB As Integer
        Dim FrmRate As Double
        Dim kMatroska As Boolean
        Dim vgen As VideoGenerico
        Dim jo_sourceAC3 As Boolean
        Dim jo_sourceDTS As Boolean
        Dim jo_sourceAAC As Boolean
        Dim jo_originalDTS As Boolean
        Dim jo_otherRateINI, jo_rateINI, jo_resINI, jo_AudioCodec As String
        Dim jo_otherThanAVI As Boolean
        Dim tamanhoDVD As Integer
        Dim difResolution As Boolean
        Dim AC3Canais As String
        Dim usarDicionario, usarEclCCE As Boolean
        ''' <summary>
        ''' Both arrays start as Nothing. Size them before storing per-track delays or other frame
        ''' rates.
        ''' </summary>
        Dim delays(), frmOthers() As String
        Dim audioSk, encoder, passagens, metodo, regiao As Integer
        Dim dropBit, dropAB, iMatrix, hcMatrix As Integer
        Dim realAudio As String
        Dim faixaAudio As Integer
        Dim boostAC3 As Boolean
        Dim volumeAC3 As Integer
        Dim audioExterno, qfactor, avgBitr As String
        Dim maxBitr, dropHC As Integer
        Dim bestquality, extreme, trellis, colarLegendas As Boolean
        Dim fonteLeg, margemLeg, tamanhoLeg, horizontalLeg, verticalLeg As Integer
        Dim Multiplex, pastaDVD, ImagemISO, burn, gravacao As Boolean
        Dim crMultiplex, crpastaDVD, crImagemISO, crburn, crgravacao As Boolean
        Dim filmes() As String
        Dim legendas() As String
        ''' <summary>
        ''' An opDVD embedded by value. Changing opcoes on a copy of rsJOBS does not affect the
        ''' original.
        ''' </summary>
        Dim opcoes As opDVD
        Dim usarVDUB, VDUBChecked As Boolean
        Dim audioBitrate, oldAudioBitrate As Integer
        Dim upmix As Boolean
        Dim funcaoUpmix As Integer
        Dim jFrameCount As Integer
        Dim pathMenuCaps, pathMenuMain As String
        Dim rSeries As Boolean
        Dim duracaoFilme As Double
        Dim isRealMedia As Boolean
        Dim burnWithEllemex, burnWithImgburn, sourceAC3 As Boolean
        Dim tamanhoCD1 As String
        Dim NTSCsource As Boolean
        Dim jTotalFrames As Integer
        Dim duracoes() As Double
        Dim sRoba As Boolean
        Dim DVDMenus As Boolean
        Dim incluirUserCaps, enableUserCaps As Boolean
        Dim userTempo As Integer
        Dim DVDCaps As String
        Dim series As Boolean
        Dim enableSeries As Boolean
        Dim dvdrw As Integer
        ''' <summary>
        ''' Declared Long rather than Integer, so sizes beyond the Integer range fit.
        ''' </summary>
        Dim space As Long
        Dim dualCore As Boolean
        Dim thVideo, thAudio, thOutros As Integer
        Dim vCodec As String
        Dim interlac As Boolean
        Dim audioRate As String
    End Structure
    ''' <summary>
    ''' Describes one audio track. The source flags mark the container or codec it came from. delay,
    ''' bitrate and sampleRate are stored as text.
    ''' </summary>
    Structure rsAudioTracks
        Dim number As Integer
        Dim trackOriginal, trackConvertido As String
        Dim sourceAC3, sourceDTS, sourceAAC, sourceMP4, sourceMKV, sourceAVI As Boolean
        Dim codec, sampleRate, channels As String
        Dim audioTotalCanais As Integer
        Dim bitrate, format As String
        Dim title As String
        Dim language, languageCode As String
        Dim delay As String
        Dim enabled As Boolean
    End Structure
    ''' <summary>
    ''' Describes one subtitle track. enabled marks whether it is selected for use.
    ''' </summary>
    Structure rsTextTracks
        Dim id As Integer
        Dim codec As String
        Dim language As String
        Dim languageCode As String
        Dim enabled As Boolean

    End Structure
    Structure rsDefs
        Dim CCE1_exec, CCE2_exec, VSO_exec, ProjectX_exec, DVDDecrypter_exec, headerCCE1, headerCCE2 As String
    End Structure
    ''' <summary>
    ''' One status line for the report. novoItem tells the consumer whether it starts a new entry.
    ''' </summary>
    Structure rsStatus
        Dim status As String
        Dim novoItem As Boolean
        Dim timeINI, timeFIM, job As String

    End Structure


    ''' <summary>
    ''' Text parts of an SMS message: number, message body and country prefix.
    ''' </summary>
    Structure rsSMS
        Dim phoneNUMBER, mensagemSMS, indicativoPais As String


    End Structure
    Structure langRec
        Dim lang As String
        Dim langArr() As String

    End Structure

    ''' <summary>
    ''' A program to launch with its argument string. hide selects whether its window is hidden.
    ''' </summary>
    Structure rsProc
        Dim programa, args As String
        Dim hide As Boolean
    End Structure
#End Region
#Region "delegates"
    ''' <summary>
    ''' The delegate declarations that follow give the exact signatures callers must match. A method
    ''' bound to Relatorio_delegate, for example, must take a String and a Boolean in that order.
    ''' </summary>
    Delegate Sub subs_arvore_delegate(ByVal filme As String)
    Delegate Sub arvore_delegate(ByVal filme As String, ByVal inx As Integer)
    Delegate Sub arvoreSubs_delegate(ByVal legenda As String)
    Delegate Sub delegate_CarregarJob(ByVal jobInx As Integer)
    Delegate Sub delegate_protegerEncoder()
    Delegate Sub delegate_showAVSScript(ByVal avs As String)
    Delegate Sub SMS_delegate(ByVal infoSMS As rsSMS)
    Delegate Sub Contador(ByVal activar As Boolean)
    Delegate Sub Relatorio_delegate(ByVal status As String, ByVal novo As Boolean)
#End Region

    ''' <summary>
    ''' Shows an informational message box with OK only. The click returns once the user dismisses
    ''' it.
    ''' </summary>
    Private Sub donate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles donate.Click
        Dim mStr As String
        ' Each paragraph ends with two vbCrLf pairs, so a blank line separates it from the next.
        ' The last line gets no trailing break.
        mStr = "This is a portuguese software, simple but very intuitive" + vbCrLf + vbCrLf
        mStr = mStr + "You all know the Budget Problem and Debt Problem of Portugal" + vbCrLf + vbCrLf
        mStr = mStr + "So why not to contribute ? Support MKV2AC3 to extend its features and keep it going" + vbCrLf + vbCrLf
        mStr = mStr + "PAYPAL : donations@mail.example" + vbCrLf + vbCrLf
        mStr = mStr + "BANK ACCOUNT : (IBAN) <IBAN_PLACEHOLDER>  (BIC SWIFT) <BIC_PLACEHOLDER> "

        MessageBox.Show(mStr, "DONATION !!", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Each language item follows the same two steps. Assigning language comes first, so
    ''' loadLangFile reads the new code when it runs.
    ''' </summary>
    Private Sub english_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles english.Click
        ' Codes vary in length, for example "ENG", "POR" and "NLD" but "PL", "IT", "FR" and "SP".
        language = "ENG"
        loadLangFile()
    End Sub

    Private Sub german_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles german.Click
        language = "GER"
        loadLangFile()
    End Sub

    Private Sub portuguese_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles portuguese.Click
        language = "POR"
        loadLangFile()
    End Sub


    Private Sub dutch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dutch.Click
        language = "NLD"
        loadLangFile()
    End Sub


    Private Sub polish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles polish.Click
        ' A two-letter code, unlike the three-letter codes used by the English, German,
        ' Portuguese, Dutch and Slovak items.
        language = "PL"
        loadLangFile()
    End Sub


    Private Sub slovak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slovak.Click
        language = "SLO"
        loadLangFile()
    End Sub


    Private Sub italian_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles italian.Click
        language = "IT"
        loadLangFile()
    End Sub


    Private Sub french_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles french.Click
        language = "FR"
        loadLangFile()
    End Sub


    ''' <summary>
    ''' Uses "SP" rather than a three-letter code. Any lookup keyed on language must use this exact
    ''' text.
    ''' </summary>
    Private Sub spanish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles spanish.Click
        language = "SP"
        loadLangFile()
    End Sub
End Class
