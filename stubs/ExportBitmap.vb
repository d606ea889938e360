' Stand-in for the ExportBitmap library (ExportBitmap.AviBase.GetBitmap, FormatBitmap), which reads AVI frames through Windows' avifil32: decodes the frame with Debian's ffmpeg.

Namespace Global.ExportBitmap
    Public Class AviBase
        Public Shared Function GetBitmap(ByVal file As String, ByVal frame As Integer) As Bitmap
            Dim p As New Process
            p.StartInfo.FileName = "ffmpeg"
            p.StartInfo.Arguments = "-nostdin -v error -i """ & file.Replace("\", "/") & """ -vf trim=start_frame=" & frame & " -frames:v 1 -f image2pipe -c:v bmp -"
            p.StartInfo.UseShellExecute = False
            p.StartInfo.CreateNoWindow = True
            p.StartInfo.RedirectStandardOutput = True
            p.Start()
            Dim ms As New IO.MemoryStream
            p.StandardOutput.BaseStream.CopyTo(ms)
            p.WaitForExit()
            p.Close()
            ms.Position = 0
            Using bmp As New Bitmap(ms)
                Return New Bitmap(bmp)
            End Using
        End Function
    End Class
End Namespace

Public Class FormatBitmap
    Public m_nCaptionFontHeight As Integer
    Public m_nCaptionFontLeftSpace As Integer

    Public Function GetMenuBitmap(ByVal bmp As Bitmap, ByVal w As Integer, ByVal h As Integer) As Bitmap
        Dim res As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(res)
            g.DrawImage(bmp, 0, 0, w, h)
        End Using
        Return res
    End Function
End Class
