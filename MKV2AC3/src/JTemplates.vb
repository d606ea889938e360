''' <summary>
''' Edits the menu settings of a job and hands them back to the main form. The constructor stores
''' the language, the main form and the job in jobsM, and the Load handler fills the controls from
''' jobsM, with English text only when the language is exactly "english" and Portuguese otherwise.
''' The image and audio pickers write straight into jobsM, while the title boxes are read only on
''' Accept. Accept assigns jobsM to the main form's jobsMenuDefs and disposes the dialog, and Cancel
''' closes it without touching the main form.
''' </summary>
Public Class JTemplates
    ''' <summary>
    ''' Main form whose jobsMenuDefs receives jobsM on Accept; nothing else here reads it.
    ''' </summary>
    Dim frm As Form1
    ''' <summary>
    ''' The job being edited; every picker writes here first, so the main form sees changes only
    ''' after Accept.
    ''' </summary>
    Dim jobsM As Form1.jobsMenuStruct
    ''' <summary>
    ''' Compared with "english" exactly, so any other value, including Nothing, selects the
    ''' Portuguese texts.
    ''' </summary>
    Dim language As String
    Private Sub JTemplates_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        If jobsM.pathImagem IsNot Nothing Then
            CapsImagem.Image = lerImagem(jobsM.pathImagem)
        End If

        If language = "english" Then
            TabPage1.Text = "Menu General"
            TabPage2.Text = "Menu Title Set"
            Button2.Text = "Open GIF image GIF (720x576)"

            Label1.Text = "Title 1"
            Label2.Text = "Title 2"
            Label3.Text = "Title 3"
            Label4.Text = "Title 4"
            Label5.Text = "Title 5"
        Else
            TabPage1.Text = "Menu Geral"
            TabPage2.Text = "Títulos do Menu"
            Button2.Text = "Abrir imagem GIF (720x576)"

            Label1.Text = "Título 1"
            Label2.Text = "Título 2"
            Label3.Text = "Título 3"
            Label4.Text = "Título 4"
            Label5.Text = "Título 5"
        End If

        ' The button shows only the file name of the job's audio, as cut from the path by
        ' nomeAudio.
        If jobsM.pathAudio IsNot Nothing Then
            If language = "english" Then
                Button4.Text = "(Open Audio) " & nomeAudio()
            Else
                Button4.Text = "(Abrir Audio) " & nomeAudio()
            End If
        Else
            If language = "english" Then
                Button4.Text = "(Open Audio)"
            Else
                Button4.Text = "(Abrir Audio)"
            End If
        End If

        If language = "english" Then
            Button6.Text = "Accept"
            Button1.Text = "Cancel"
        Else
            Button6.Text = "Aceitar"
            Button1.Text = "Cancelar"
        End If

        ' The boxes take the job's titles as they are; a Nothing title leaves its box empty.
        title1.Text = jobsM.title1
        title2.Text = jobsM.title2
        title3.Text = jobsM.title3
        title4.Text = jobsM.title4
        title5.Text = jobsM.title5

        ' In a one-line If, both statements after Then are conditional, so a Nothing title
        ' disables its label and its box, while an empty string keeps both usable.
        If jobsM.title1 Is Nothing Then Label1.Enabled = False : title1.Enabled = False
        If jobsM.title2 Is Nothing Then Label2.Enabled = False : title2.Enabled = False
        If jobsM.title3 Is Nothing Then Label3.Enabled = False : title3.Enabled = False
        If jobsM.title4 Is Nothing Then Label4.Enabled = False : title4.Enabled = False
        If jobsM.title5 Is Nothing Then Label5.Enabled = False : title5.Enabled = False
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Errors do not stop the handler; the check after the save relies on Err.Number being set
        ' by a failed Save.
        On Error Resume Next
        Dim open As New OpenFileDialog
        Dim texto As String = ""
        Dim filtro As String = ""
        If language = "english" Then
            texto = "Open a image for background"
            filtro = "Image (*.GIF) |*.GIF"
        Else
            texto = "Abrir a imagem para o menu"
            filtro = "Imagem (*.GIF) |*.GIF"
        End If
        open.Title = texto
        open.InitialDirectory = "C:\"
        open.Filter = filtro
        open.FilterIndex = 2
        open.RestoreDirectory = False
        If open.ShowDialog = Windows.Forms.DialogResult.OK Then
            CapsImagem.Image = lerImagem(open.FileName)
            ' Only exactly 720x576 is accepted. On a mismatch the preview goes back to the job's
            ' image, which jobsM.pathImagem keeps.
            If CapsImagem.Image.Width <> 720 Or CapsImagem.Image.Height <> 576 Then
                If language = "english" Then
                    MessageBox.Show("GIF Image out of valid resolution (720x576)", _
                "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, _
                MessageBoxOptions.DefaultDesktopOnly)
                Else
                    MessageBox.Show("Imagem GIF fora das dimensões padrão para um vídeo DVD-PAL (720x576)", _
                "Erro Crítico", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, _
                MessageBoxOptions.DefaultDesktopOnly)
                End If
                CapsImagem.Image = If(jobsM.pathImagem Is Nothing, Nothing, lerImagem(jobsM.pathImagem))
                Exit Sub
            Else
                ' The job points at a JPEG copy, not the chosen GIF, and every accepted image
                ' overwrites the same file, in the user's temporary folder. A failed save leaves
                ' the job's image as it was and is shown.
                Dim imagem As String = IO.Path.Combine(IO.Path.GetTempPath(), "imagem.jpg")
                CapsImagem.Image.Save(imagem, System.Drawing.Imaging.ImageFormat.Jpeg)
                If Err.Number = 0 Then jobsM.pathImagem = imagem Else MessageBox.Show(Err.Description)
            End If
        End If
        ' Repaints the dialog so the new or restored preview is shown at once.
        Refresh()
        Update()

    End Sub
    ''' <summary>
    ''' Reads the image through memory, so its file is not held open while the dialog shows it.
    ''' </summary>
    Private Function lerImagem(ByVal ficheiro As String) As Image
        Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ficheiro)))
    End Function
    ''' <summary>
    ''' The fields are set before InitializeComponent and before Load runs, so Load can read the
    ''' language and the job; the second assignment to jobsM replaces the empty structure made just
    ''' before it.
    ''' </summary>
    Public Sub New(ByVal lang As String, ByRef mainForm As Form1, ByVal op As Form1.jobsMenuStruct)
        jobsM = New Form1.jobsMenuStruct
        language = lang
        jobsM = op
        frm = mainForm
        InitializeComponent()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        Dim abre As New OpenFileDialog
        Dim sText As String = ""
        If language = "english" Then
            sText = "Open audio for menu"
        Else
            sText = "Abrir o audio para o menu"
        End If
        abre.Title = sText
        abre.InitialDirectory = "C:\"
        abre.Filter = "Audio (*.AC3;*.MP2;*.MP3) |*.AC3;*.MP2;*.MP3"
        abre.FilterIndex = 2
        abre.RestoreDirectory = False

        If abre.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen file becomes both the job's audio path and its work audio, and the button
            ' then shows the bare file name without the "(Open Audio)" prefix set in Load.
            jobsM.pathAudio = abre.FileName
            jobsM.workAudio = abre.FileName
            Button4.Text = nomeAudio()
            ' This tests the file name shown on the button, so a folder name containing ".MP3"
            ' also matches. Each pick sets the flag anew, so an AC3 picked after an MP3 clears it.
            If InStr(UCase(Button4.Text), ".WAV") <> 0 Or _
                InStr(UCase(Button4.Text), ".MP3") <> 0 Then
                jobsM.converterAudio = True
            Else
                jobsM.converterAudio = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Splits the path on backslashes and returns the last piece, so "C:\Menus\fundo.ac3" gives
    ''' "fundo.ac3", and a path without a backslash comes back whole.
    ''' </summary>
    Public Function nomeAudio() As String
        On Error Resume Next
        Dim pathAudio() As String
        pathAudio = Split(jobsM.pathAudio, "\")
        nomeAudio = pathAudio(UBound(pathAudio))
    End Function
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Any error while copying the titles jumps past the assignment to the main form, so it
        ' keeps its previous settings, and the dialog still closes.
        On Error GoTo L0
        jobsM.title1 = title1.Text
        jobsM.title2 = title2.Text
        jobsM.title3 = title3.Text
        jobsM.title4 = title4.Text
        jobsM.title5 = title5.Text

        ' Picks of image and audio made earlier in this dialog reach the main form only through
        ' this assignment.
        frm.jobsMenuDefs = jobsM

L0:     Me.Hide()
        ' The dialog is disposed after Accept, so each edit needs a new instance built through the
        ' constructor.
        Me.Dispose()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancel drops every change held in jobsM, including any image or audio picked in this
        ' session.
        Me.Hide()
        Me.Close()
    End Sub
End Class
