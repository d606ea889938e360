' Opens one of the dialogs carried from the DVD program from a real Form1, its main window there,
' and prints what the dialog wrote back to Form1 when it closes.
'   Dialogs.exe <Wizard|JTemplates|progressForm|Preview|MovieFrames|vbYouTube> [file]
' The media a dialog needs (WAV for progressForm, video for Preview and MovieFrames, GIFs for
' JTemplates) is made with ffmpeg in a temp folder unless a file is given.

Module Dialogs
    Dim pasta As String = Path.Combine(Path.GetTempPath(), "Dialogs")

    Function Media(ByVal nome As String, ByVal ffmpegArgs As String, ByVal dado As String) As String
        If dado IsNot Nothing Then Return dado
        Dim f As String = Path.Combine(pasta, nome)
        Process.Start("ffmpeg", "-nostdin -y -v error " & ffmpegArgs & " """ & f & """").WaitForExit()
        Return f
    End Function

    Sub Main(ByVal args() As String)
        Dim nome As String = If(args.Length > 0, args(0), "")
        Dim ficheiro As String = If(args.Length > 1, Path.GetFullPath(args(1)), Nothing)
        Directory.CreateDirectory(pasta)
        Dim form1 As New Form1
        form1.Show()
        Dim dlg As Form = Nothing
        Dim video As String = Nothing
        Dim mp3 As String = Path.Combine(pasta, "tone.mp3")
        Select Case nome
            Case "Wizard"
                dlg = New Wizard(form1, form1.opcoesDVD, form1.assistente, "english")
            Case "JTemplates"
                ' A title left Nothing disables its box: these five are open for typing.
                form1.jobsMenuDefs.title1 = "" : form1.jobsMenuDefs.title2 = "" : form1.jobsMenuDefs.title3 = ""
                form1.jobsMenuDefs.title4 = "" : form1.jobsMenuDefs.title5 = ""
                Console.WriteLine("Images to open: " & Media("pal.gif", "-f lavfi -i testsrc=size=720x576 -frames:v 1", Nothing) &
                                  " and " & Media("small.gif", "-f lavfi -i testsrc=size=320x240 -frames:v 1", Nothing))
                dlg = New JTemplates("english", form1, form1.jobsMenuDefs)
            Case "progressForm"
                Dim wav As String = Media("tone.wav", "-f lavfi -i sine=frequency=440:duration=600 -ac 2", ficheiro)
                File.Delete(mp3)
                dlg = New progressForm("lame", """" & wav & """ """ & mp3 & """", ProcessPriorityClass.Normal, form1)
                Console.Write("Progress:")
                AddHandler dlg.Controls("Label1").TextChanged, Sub(s, e) Console.Write(" " & CType(s, Control).Text)
            Case "Preview", "MovieFrames"
                video = Media("clip.avi", "-f lavfi -i testsrc=duration=30.5:size=320x240:rate=25 -c:v mpeg4", ficheiro)
                If nome = "Preview" Then
                    dlg = New Preview(New Options, video, 640, 400)
                    AddHandler dlg.Shown, Sub() Console.WriteLine("Preview of {0}: {1}x{2}, scroll bar 0..{3}", video, dlg.Width, dlg.Height, CType(dlg.Controls("HScrollBar1"), ScrollBar).Maximum)
                Else
                    dlg = New MovieFrames(form1, 360, 288, video, "english")
                End If
            Case "vbYouTube"
                dlg = New vbYouTube
            Case Else
                Console.WriteLine("Dialogs.exe <Wizard|JTemplates|progressForm|Preview|MovieFrames|vbYouTube> [file]")
                Return
        End Select
        ' An error inside the dialog is printed and the dialog stays open, as Windows' "Continue" does.
        AddHandler Application.ThreadException, Sub(s, e) Console.WriteLine(nome & " stopped: " & e.Exception.GetType().Name & ": " & e.Exception.Message)
        dlg.ShowDialog(form1)
        dlg.Dispose()
        Select Case nome
            Case "Wizard"
                With form1.assistente
                    Console.WriteLine("assistente: opcao={0} resolucaoTipo={1} qualidade={2} iso={3} multiCore={4} mostrarWizard={5}",
                                      .opcao, .resolucaoTipo, .qualidade, .iso, .multiCore, .mostrarWizard)
                End With
                Console.WriteLine("opcoesDVD: opcao={0}", form1.opcoesDVD.opcao)
            Case "JTemplates"
                With form1.jobsMenuDefs
                    Console.WriteLine("jobsMenuDefs: titles [{0}] [{1}] [{2}] [{3}] [{4}], pathImagem={5}", .title1, .title2, .title3, .title4, .title5, .pathImagem)
                End With
            Case "progressForm"
                Console.WriteLine()
                Console.WriteLine("besPronto={0}, {1}: {2} bytes", form1.besPronto, mp3, If(File.Exists(mp3), New FileInfo(mp3).Length, 0))
            Case Else
                Console.WriteLine(nome & " closed; it writes nothing back to Form1.")
        End Select
        form1.Close()
    End Sub
End Module
