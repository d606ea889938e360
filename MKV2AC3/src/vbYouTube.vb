' Downloads a video through its hosted player page: the button handler extracts the video ID from
' the typed URL and points the embedded browser at the player address for it. When that page
' loads, its final URL is rewritten into a download address, and the shared web client saves the
' file to the desktop asynchronously. The client's progress and completion events then update the
' progress bar and labels and re-enable the button.
Imports System.Net

Public Class vbYouTube
    Private language As String = "english"
    Private WithEvents cliente As New WebClient()
    Private totalBytes As Long
    Private fullVideoLink As String = ""
    Private exemplo As String = "http://www.youtube.com/watch?v=2shskL0AYuE"

    Private Sub vbYouTube_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.Visible = False
        VideoName.Text = "http://www.youtube.com/watch?v=2shskL0AYuE"
    End Sub

    ''' <summary>
    ''' Matches "?V=" without regard to case but cuts from the original string, so the ID keeps its
    ''' case and runs to the next "&amp;" or to the end. For "a?v=XY&amp;z", vez is 2, fim is 7 and
    ''' Mid(nome, 5, 2) gives "XY"; without "&amp;", Mid stops at the end of the string. Any runtime
    ''' error returns "".
    ''' </summary>
    Private Function getVideoID(ByVal nome As String) As String
        On Error GoTo exitFunction

        Dim vez As Integer = 0
        Dim fim As Integer = 0

        Dim retorno As String = ""

        vez = InStr(UCase(nome), "?V=")

        fim = InStr(vez + 3, nome, "&")

        If vez <> 0 Then
            If fim = 0 Then
                retorno = Mid(nome, vez + 3, Len(nome))
            Else
                retorno = Mid(nome, vez + 3, fim - vez - 3)
            End If
        End If

        Return retorno

exitFunction:
        Return ""
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim id As String = ""

        id = getVideoID(VideoName.Text)


        ' An empty ID covers both a URL without "?v=" and an error inside getVideoID.
        If id = "" Then
            Dim exemplos As String = exemplo & vbNewLine & "http://www.youtube.com/watch?v=nsYaIazRI40&mode=related&search="
            MessageBox.Show("Enter a valid Youtube video URL" & vbNewLine & vbNewLine & _
                            "Example :" & vbNewLine & vbNewLine & exemplos, "Warning", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, _
                            MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            VideoName.Text = "http://www.youtube.com/watch?v=1j5_7V0DMkA"
        Else
            Label3.Text = "Querying youtube for video info..."
            Label3.Visible = True
            ' The download itself starts in WebBrowser1_DocumentCompleted once this page has
            ' loaded.
            WebBrowser1.Navigate("http://www.youtube.com/v/" & id)
        End If

    End Sub

    Private Function DesktopFolder() As String
        On Error Resume Next
        Dim Retorno As String = ""
        Retorno = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\"
        Return Retorno
    End Function

    Public Function Ping(ByVal hostNameOrAddress As String, Optional ByVal timeout As Integer = -1) As Boolean
        Try
            ' A negative timeout, the default, uses the overload that takes none; any exception
            ' counts as no reply.
            If timeout >= 0 Then
                Return My.Computer.Network.Ping(hostNameOrAddress, timeout)
            Else
                Return My.Computer.Network.Ping(hostNameOrAddress)
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub cliente_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles cliente.DownloadFileCompleted
        Label3.Visible = True
        ' A failed download gives the button back and says why.
        Button1.Enabled = True
        If e.Error IsNot Nothing Then Label3.Text = e.Error.Message
    End Sub

    Private Sub cliente_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles cliente.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
        Label4.Text = e.ProgressPercentage.ToString() + " %"
        If e.ProgressPercentage = 100 Then
            ' The button stays disabled from download start until progress reports 100 or the
            ' download ends.
            Button1.Enabled = True
            Label3.Text = "COMPLETE !!!"
        End If
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' Url holds the address the browser ended on after loading, and the rewrite below works
        ' from that address.
        fullVideoLink = WebBrowser1.Url.AbsoluteUri
        ' Only the "swf/l.swf" part of the address is swapped for "get_video"; when that part is
        ' absent, the address is used unchanged.
        fullVideoLink = Replace(fullVideoLink, "swf/l.swf", "get_video")

        ProgressBar1.Value = 0

        Label3.Text = "Downloading, Please Wait !!!"
        Label3.Visible = True

        Button1.Enabled = False

        Try
            ' A failure to start, such as a malformed URI, is shown and re-enables the button;
            ' errors during the transfer arrive in DownloadFileCompleted instead.
            cliente.DownloadFileAsync(New Uri(fullVideoLink), DesktopFolder() & "\video_youtube.flv")
        Catch ex As Exception
            MsgBox(ex.Message & " - " & ex.Source)
            Button1.Enabled = True
        End Try

        cliente.Dispose()
    End Sub

End Class
