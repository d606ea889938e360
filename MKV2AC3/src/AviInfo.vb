' Reads a video file's frame count, picture size and frame rate, returning the count as text and
' leaving size and rate in the module's public fields for callers to read afterwards. getFrames
' asks the Windows AVIFile library first, and if the file cannot be opened, its header cannot be
' read or the rate comes out zero, it releases what it opened and falls back to ByPass. ByPass
' asks MediaInfo for the same values and returns "#Error#" when a step throws.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

Module AviInfo
    Public movieHeight As Integer
    Public movieWidth As Integer
    Public frameRate As Double

    ''' <summary>
    ''' The field order and sizes must match the native stream-info layout, because the structure is
    ''' passed by reference to the library and filled in place.
    ''' </summary>
    Private Structure STREAMInfo
        Public fccType As Integer
        Public fccHandler As Integer
        Public dwFlags As Integer
        Public dwCaps As Integer
        Public wPriority As Short
        Public wLanguage As Short
        Public dwScale As Integer
        Public dwRate As Integer
        Public dwStart As Integer
        Public dwLength As Integer
        Public dwInitialFrames As Integer
        Public dwSuggestedBufferSize As Integer
        Public dwQuality As Integer
        Public dwSampleSize As Integer
        Public rcFrame As RECT
        Public dwEditCount As Integer
        Public dwFormatChangeCount As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=64)> Public szName As String
    End Structure

    ''' <summary>
    ''' The fields are in the native file-info order, with szFileType marshaled as 64 inline
    ''' characters, so reordering them would shift every value the library writes.
    ''' </summary>
    Private Structure AviFileHeader
        Public dwMaxBytesPerSec As Integer
        Public dwFlags As Integer
        Public dwCaps As Integer
        Public dwStreams As Integer
        Public dwSuggestedBufferSize As Integer
        Public dwWidth As Integer
        Public dwHeight As Integer
        Public dwScale As Integer
        Public dwRate As Integer
        Public dwLength As Integer
        Public dwEditCount As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=64)> Public szFileType As String
    End Structure

    Private Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    ''' <summary>
    ''' Handles are held as Integer. Passing 0 as the handler class lets the library pick a handler
    ''' for the file itself.
    ''' </summary>
    Private Declare Function AVIFileOpen Lib "avifil32" Alias "AVIFileOpenA" (ByRef ppfile As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef szFile As String, ByVal mode As Integer, ByVal pclsidHandler As Integer) As Integer
    Private Declare Function AVIStreamInfo Lib "avifil32" Alias "AVIStreamInfo" (ByVal pAVIStream As Integer, ByRef pfi As STREAMInfo, ByVal lSize As Integer) As Integer
    Private Declare Function AVIFileRelease Lib "avifil32" Alias "AVIFileRelease" (ByVal pfile As Integer) As Integer
    Private Declare Function AVIFileGetStream Lib "avifil32" Alias "AVIFileGetStream" (ByVal pfile As Integer, ByRef pStream As Integer, ByVal fccType As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function AVIFileInfo Lib "avifil32" Alias "AVIFileInfoA" (ByVal pfile As Integer, ByRef pfi As AviFileHeader, ByRef lSize As Integer) As Integer
    Private Declare Sub AVIFileInit Lib "avifil32" Alias "AVIFileInit" ()
    Private Declare Sub AVIFileExit Lib "avifil32" Alias "AVIFileExit" ()

    Private Const OF_SHARE_DENY_WRITE As Integer = &H20
    Private Const streamtypeVIDEO As Integer = &H73646976 ' = "vids"
    Private Const streamtypeAUDIO As Integer = &H73647561 ' = "auds"
    Private Const streamtypeMIDI As Integer = &H7364696D ' = "mids"
    Private Const streamtypeTEXT As Integer = &H74787473 ' = "txts"

    Private STREAM As Integer

    ''' <summary>
    ''' The fields set before a failure keep their new values, so after "#Error#" the size may be
    ''' partly updated.
    ''' </summary>
    Private Function ByPass(ByVal aviSource As String) As String
        On Error GoTo Fallo
        Dim frameRateS As String
        Dim framesS As String
        Dim MediaInfoDll As New MediaInfo()
        MediaInfoDll.Open(aviSource)
        framesS = MediaInfoDll.Get_(StreamKind.Video, 0, "framecount", InfoKind.Text, InfoKind.Name)
        ' An empty or non-numeric height or width makes CInt throw, which jumps to Fallo.
        movieHeight = CInt(MediaInfoDll.Get_(StreamKind.Video, 0, "Height", InfoKind.Text, InfoKind.Name))
        movieWidth = CInt(MediaInfoDll.Get_(StreamKind.Video, 0, "Width", InfoKind.Text, InfoKind.Name))
        ' MediaInfo writes the rate with a "." decimal point, such as "59.940", so it is parsed
        ' in the invariant culture whatever the machine's culture is. Stripping ".000" leaves
        ' "25.000" as "25".
        frameRateS = Replace(MediaInfoDll.Get_(StreamKind.Video, 0, "FrameRate", InfoKind.Text, InfoKind.Name), ".000", "")
        ' When parsing fails, TryParse sets frameRate to 0 without raising an error, and the frame
        ' count is still returned.
        Double.TryParse(frameRateS, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, frameRate)
        ' These two lines would restore "23.976" and "29.970" had they been read as thousands.
        If frameRate = 23976 Then frameRate = 23.976
        If frameRate = 29970 Then frameRate = 29.97
        Return framesS
Fallo:
        Return "#Error#"
    End Function

    Public Function getFrames(ByVal aviFile As String) As String
        Dim pfile As Integer
        Dim myErr As Integer
        Dim lSize As Integer
        Dim myInfo As AviFileHeader
        Dim Frames As String
        ' myErr is passed as the handler class, so it must stay 0.
        myErr = 0
        ' Each branch below calls AVIFileExit exactly once to balance this call.
        AVIFileInit()

        If AVIFileOpen(pfile, aviFile, OF_SHARE_DENY_WRITE, myErr) = 0 Then
            ' lSize tells the library how many bytes of myInfo it may fill.
            lSize = Len(myInfo)
            If AVIFileInfo(pfile, myInfo, lSize) = 0 Then
                movieHeight = myInfo.dwHeight
                movieWidth = myInfo.dwWidth
                ' For example, dwRate 30000 and dwScale 1001 give 29.97002997…, which rounds to
                ' 29.97.
                frameRate = Math.Round(myInfo.dwRate / myInfo.dwScale, 3)
                Frames = CStr(myInfo.dwLength)
                ' The handle and the library are released before any fallback.
                AVIFileRelease(pfile)
                AVIFileExit()
                ' A zero rate means the header gave no usable timing, so MediaInfo is asked for
                ' every value again.
                If frameRate = 0 Then
                    Return ByPass(aviFile)
                Else
                    Return Frames
                End If
            Else
                AVIFileRelease(pfile)
                AVIFileExit()
                Return ByPass(aviFile)
            End If
        Else
            ' No handle was opened on this path, so only the library itself is released.
            AVIFileExit()
            Return ByPass(aviFile)
        End If
    End Function

End Module
