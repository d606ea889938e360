' The rules the dialogs carried from the DVD program rest on: the Wizard's steps, LameShell's
' progress as progressForm shows it, and the menu choices JTemplates hands back.
Public Class DialogTests

    ''' <summary>The Wizard shown from a real Form1, with its step and its three buttons as "step prev next finish".</summary>
    Private Shared Function Estado(ByVal w As Wizard) As String
        ' The step is the first visible UIPanel counted from 1; FindIndex returns -1 when none is
        ' visible, which prints as step 0.
        Dim passo As Integer = Array.FindIndex(w.WizardPanel1.UIPanels, Function(p) p.Visible)
        ' For example, the first step prints "1 False True False": Previous off, Next on, Finish
        ' off.
        Return String.Format("{0} {1} {2} {3}", passo + 1, w.anterior.Enabled, w.seguinte.Enabled, w.terminar.Enabled)
    End Function

    Private Shared Function Clicar(ByVal w As Wizard, ByVal b As Button) As String
        b.PerformClick()
        ' Pump runs after the click so the work the click queued is handled before the state is
        ' read.
        Pump()
        Return Estado(w)
    End Function

    <Fact>
    Public Sub WizardNextAndPreviousWalkFiveStepsWithFinishOnlyOnTheLast()
        Dim f = NewMain()
        ' The wizard is handed Form1's own opcoesDVD and assistente objects, so its choices land
        ' in them.
        Dim w As New Wizard(f, f.opcoesDVD, f.assistente, "english")
        w.Show()
        Pump()
        Assert.Equal("1 False True False", Estado(w))
        ' Next moves one step at a time up to step 5, where Next turns off and Finish turns on;
        ' Previous then walks back the same way to step 1.
        Assert.Equal({"2 True True False", "3 True True False", "4 True True False", "5 True False True"},
                     Enumerable.Range(1, 4).Select(Function(i) Clicar(w, w.seguinte)).ToArray())
        Assert.Equal({"4 True True False", "3 True True False", "2 True True False", "1 False True False"},
                     Enumerable.Range(1, 4).Select(Function(i) Clicar(w, w.anterior)).ToArray())
        w.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub WizardFinishWritesItsChoicesBackToForm1()
        Dim f = NewMain()
        Dim w As New Wizard(f, f.opcoesDVD, f.assistente, "english")
        w.Show()
        Pump()
        ' Choices are made before walking to the end, so Finish has to collect them from panels no
        ' longer shown.
        w.lcd.Checked = True : w.hd.Checked = True : w.slow.Checked = True
        w.multiCore.Checked = True : w.yesIso.Checked = True : w.ShowWizard.Checked = True
        For i As Integer = 1 To 4
            Clicar(w, w.seguinte)
        Next
        ' Before Finish, assistente still has no resolution type, so Next alone writes nothing
        ' back.
        Assert.Null(f.assistente.resolucaoTipo)
        Clicar(w, w.terminar)
        Assert.False(w.Visible)
        With f.assistente
            ' The checked boxes come back as opcao 1, resolucaoTipo "HD", qualidade 1, iso 1 and
            ' multiCore True, while mostrarWizard comes back False with ShowWizard checked.
            Assert.Equal({"1", "HD", "1", "1", "True", "False"}, {CStr(.opcao), .resolucaoTipo, CStr(.qualidade), CStr(.iso), CStr(.multiCore), CStr(.mostrarWizard)})
        End With
        Assert.Equal(1, f.opcoesDVD.opcao)
        f.Close()
    End Sub

    <Fact>
    Public Sub LameShellReportsRisingPercentagesThenDone()
        Directory.CreateDirectory(Folder)
        Dim wav As String = Path.Combine(Folder, "lame.wav"), mp3 As String = Path.Combine(Folder, "lame.mp3")
        ' A 60-second stereo sine from ffmpeg gives lame enough work to print many progress lines.
        Run("ffmpeg", "-nostdin -v error -y -f lavfi -i sine=duration=60 -ac 2 """ & wav & """")
        ' The old mp3 is deleted so the size check at the end only passes for this run's output.
        File.Delete(mp3)
        Dim shell As New LameShell With {.executarPrograma = "lame", .argumentos = """" & wav & """ """ & mp3 & """", .prior = ProcessPriorityClass.Normal}
        Dim vistos As New Concurrent.ConcurrentQueue(Of String)
        Dim pronto As New Threading.ManualResetEventSlim
        ' The handlers run on LameShell's reader threads, so the percentages go into a concurrent
        ' queue and Done sets an event that the test thread waits on.
        AddHandler shell.Progress, Sub(ByRef p As LameProgress) vistos.Enqueue(p.PercentDone)
        AddHandler shell.Done, Sub() pronto.Set()
        shell.Start()
        Assert.True(pronto.Wait(60000))
        ' Each string loses its percent sign and is parsed, so "42%" gives 42.
        Dim n As Integer() = vistos.Select(Function(s) CInt(s.TrimEnd("%"c))).ToArray()
        Assert.True(n.Length > 5, String.Join(" ", vistos))
        Assert.Equal(0, n.First())
        Assert.Equal(100, n.Last())
        ' Zip pairs each value with the next, and every pair must rise strictly; LameShell skips a
        ' percentage equal to the last one it reported.
        Assert.True(n.Zip(n.Skip(1), Function(a, b) a < b).All(Function(x) x), String.Join(" ", vistos))
        Assert.True(New FileInfo(mp3).Length > 0)
    End Sub

    <Fact>
    Public Sub ProgressFormShowsLamesPercentagesAndClosesWhenItEnds()
        Dim f = NewMain()
        Directory.CreateDirectory(Folder)
        Dim wav As String = Path.Combine(Folder, "progress.wav"), mp3 As String = Path.Combine(Folder, "progress.mp3")
        Run("ffmpeg", "-nostdin -v error -y -f lavfi -i sine=duration=30 -ac 2 """ & wav & """")
        ' The Form1 passed in is the one whose besPronto must be set once lame has finished.
        Dim p As New progressForm("lame", """" & wav & """ """ & mp3 & """", ProcessPriorityClass.Normal, f)
        ' The form's controls belong to this thread; LameShell's events come from its own.
        Dim ui As Integer = Threading.Thread.CurrentThread.ManagedThreadId
        Dim threads As New Concurrent.ConcurrentQueue(Of Integer)
        ' The label changes and the close each record the thread they ran on; all must be the UI
        ' thread, so progressForm has to hand LameShell's worker-thread events over to it.
        AddHandler p.Label1.TextChanged, Sub() threads.Enqueue(Threading.Thread.CurrentThread.ManagedThreadId)
        AddHandler p.FormClosed, Sub() threads.Enqueue(Threading.Thread.CurrentThread.ManagedThreadId)
        p.Show()
        Dim limit As Date = Date.Now.AddSeconds(60)
        ' The loop ends once the form has disposed itself after lame exits, or after 60 s.
        Do While Not p.IsDisposed And Date.Now < limit
            Pump()
        Loop
        Assert.True(p.IsDisposed And f.besPronto)
        Assert.Equal("100%", p.Label1.Text)
        ' More than two entries means the label changed at least twice before the close.
        Assert.True(threads.Count > 2)
        Assert.All(threads, Sub(t) Assert.Equal(ui, t))
        f.Close()
    End Sub

    <Fact>
    Public Sub JTemplatesKeepsTheAcceptedImageAndTheLastAudioPicked()
        Dim f = NewMain()
        Directory.CreateDirectory(Folder)
        Dim pal As String = Path.Combine(Folder, "pal.gif"), mp3 As String = Path.Combine(Folder, "menu.mp3"), ac3 As String = Path.Combine(Folder, "menu.ac3")
        ' ffmpeg writes a single 720x576 frame, the PAL size, as the menu image.
        Run("ffmpeg", "-nostdin -v error -y -f lavfi -i testsrc=size=720x576 -frames:v 1 """ & pal & """")
        ' Empty audio files are enough because only the chosen paths are checked, never the
        ' contents.
        File.WriteAllText(mp3, "")
        File.WriteAllText(ac3, "")
        Dim t As New JTemplates("english", f, f.jobsMenuDefs)
        t.Show()
        Pump()
        ' Picking answers the file dialog the button opens with the given path.
        Picking(Sub() t.Button2.PerformClick(), pal)
        Picking(Sub() t.Button4.PerformClick(), mp3)
        ' A second audio pick replaces the first, so the job must keep menu.ac3, with
        ' converterAudio False.
        Picking(Sub() t.Button4.PerformClick(), ac3)
        ' Button6 accepts the dialog and writes its choices into f.jobsMenuDefs.
        t.Button6.PerformClick()
        With f.jobsMenuDefs
            Assert.Equal(ac3, .pathAudio)
            Assert.False(.converterAudio)
            ' pathImagem has to name a file that exists, not necessarily pal.gif itself.
            Assert.True(File.Exists(.pathImagem), .pathImagem)
        End With
        ' Opened again, the dialog shows the image the job now holds.
        Dim again As New JTemplates("english", f, f.jobsMenuDefs)
        again.Show()
        Pump()
        ' The reopened dialog must show that image at its full 720x576 size.
        Assert.Equal(New Drawing.Size(720, 576), again.CapsImagem.Image.Size)
        again.Close()
        f.Close()
    End Sub

End Class
