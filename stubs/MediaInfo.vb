' Stand-in for MediaInfo.DLL's VB wrapper (MediaInfo, StreamKind, InfoKind): hands on to Debian's libmediainfo (libmediainfo.so.0), passing its wchar_t strings as UTF-32.

Public Enum StreamKind
    General
    Video
    Audio
    Text
    Chapters
    Image
    Menu
End Enum

Public Enum InfoKind
    Name
    Text
End Enum

Public Class MediaInfo
    Private Declare Function MediaInfo_New Lib "libmediainfo.so.0" () As IntPtr
    Private Declare Sub MediaInfo_Delete Lib "libmediainfo.so.0" (ByVal Handle As IntPtr)
    Private Declare Function MediaInfo_Open Lib "libmediainfo.so.0" (ByVal Handle As IntPtr, ByVal FileName As Byte()) As IntPtr
    Private Declare Sub MediaInfo_Close Lib "libmediainfo.so.0" (ByVal Handle As IntPtr)
    Private Declare Function MediaInfo_Get Lib "libmediainfo.so.0" (ByVal Handle As IntPtr, ByVal StreamKind As StreamKind, ByVal StreamNumber As IntPtr, ByVal Parameter As Byte(), ByVal KindOfInfo As InfoKind, ByVal KindOfSearch As InfoKind) As IntPtr
    Private Declare Function MediaInfo_Option Lib "libmediainfo.so.0" (ByVal Handle As IntPtr, ByVal OptionName As Byte(), ByVal Value As Byte()) As IntPtr

    Private Handle As IntPtr

    Private Shared Function W(ByVal s As String) As Byte()
        Return Text.Encoding.UTF32.GetBytes(s & ChrW(0))
    End Function

    Public Sub New()
        Handle = MediaInfo_New()
        ' Keeps the old field names the callers read ("Codec", "Codec/Info").
        MediaInfo_Option(Handle, W("Legacy"), W("1"))
    End Sub

    Protected Overrides Sub Finalize()
        MediaInfo_Delete(Handle)
    End Sub

    Public Sub Open(ByVal FileName As String)
        ' Discards the library's result, which the Windows wrapper's Open returns as the number of
        ' files opened.
        MediaInfo_Open(Handle, W(FileName))
    End Sub

    Public Sub Close()
        MediaInfo_Close(Handle)
    End Sub

    Public Function Get_(ByVal StreamKind As StreamKind, ByVal StreamNumber As Integer, ByVal Parameter As String, ByVal KindOfInfo As InfoKind, ByVal KindOfSearch As InfoKind) As String
        Dim p As IntPtr = MediaInfo_Get(Handle, StreamKind, New IntPtr(StreamNumber), W(Parameter), KindOfInfo, KindOfSearch)
        Dim n As Integer = 0
        ' Counts 4-byte characters up to the zero terminator, where the Windows wrapper reads the
        ' returned text as a UTF-16 string.
        While Runtime.InteropServices.Marshal.ReadInt32(p, n * 4) <> 0
            n += 1
        End While
        Dim b(n * 4 - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(p, b, 0, b.Length)
        Return Text.Encoding.UTF32.GetString(b)
    End Function
End Class
