''' <summary>
''' Credits window: the program's name, version and copyright, closed by its button.
''' </summary>
Public Class frmCreditos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets fechar_Click attach through its Handles clause; texto raises nothing the
    ''' window uses, so it is declared plainly.
    ''' </summary>
    Private WithEvents fechar As New Button
    Private texto As New Label

    ''' <summary>
    ''' langArr is read at index 6 for the caption, so it must hold at least seven entries or the
    ''' constructor throws.
    ''' </summary>
    Public Sub New(ByVal langArr As String())
        Me.Text = langArr(6)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(320, 130)
        texto.Text = appName & vbCrLf & verNum & vbCrLf & "© " & CopyrightInfo
        texto.TextAlign = ContentAlignment.MiddleCenter
        texto.SetBounds(10, 10, 300, 75)
        fechar.Text = "OK"
        fechar.SetBounds(122, 95, 75, 25)
        ' With the same button as both AcceptButton and CancelButton, Enter and Esc close the
        ' window just as a click does.
        Me.AcceptButton = fechar
        Me.CancelButton = fechar
        Me.Controls.Add(texto)
        Me.Controls.Add(fechar)
    End Sub

    Private Sub fechar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fechar.Click
        Me.Close()
    End Sub
End Class
