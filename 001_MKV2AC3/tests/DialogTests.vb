' The rules the dialogs carried from the DVD program rest on: the Wizard's steps and LameShell's
' progress, which progressForm shows.
Public Class DialogTests

    ''' <summary>The Wizard shown from a real Form1, with its step and its three buttons as "step prev next finish".</summary>
    Private Shared Function Estado(ByVal w As Wizard) As String
        Dim passo As Integer = Array.FindIndex(w.WizardPanel1.UIPanels, Function(p) p.Visible)
        Return String.Format("{0} {1} {2} {3}", passo + 1, w.anterior.Enabled, w.seguinte.Enabled, w.terminar.Enabled)
    End Function

    Private Shared Function Clicar(ByVal w As Wizard, ByVal b As Button) As String
        b.PerformClick()
        Pump()
        Return Estado(w)
    End Function

    <Fact>
    Public Sub WizardNextAndPreviousWalkFiveStepsWithFinishOnlyOnTheLast()
        Dim f = NewMain()
        Dim w As New Wizard(f, f.opcoesDVD, f.assistente, "english")
        w.Show()
        Pump()
        Assert.Equal("1 False True False", Estado(w))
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
        w.lcd.Checked = True : w.hd.Checked = True : w.slow.Checked = True
        w.multiCore.Checked = True : w.yesIso.Checked = True : w.ShowWizard.Checked = True
        For i As Integer = 1 To 4
            Clicar(w, w.seguinte)
        Next
        Assert.Null(f.assistente.resolucaoTipo)
        Clicar(w, w.terminar)
        Assert.False(w.Visible)
        With f.assistente
            Assert.Equal({"1", "HD", "1", "1", "True", "False"}, {CStr(.opcao), .resolucaoTipo, CStr(.qualidade), CStr(.iso), CStr(.multiCore), CStr(.mostrarWizard)})
        End With
        Assert.Equal(1, f.opcoesDVD.opcao)
        f.Close()
    End Sub

    <Fact>
    Public Sub LameShellReportsRisingPercentagesThenDone()
        Directory.CreateDirectory(Folder)
        Dim wav As String = Path.Combine(Folder, "lame.wav"), mp3 As String = Path.Combine(Folder, "lame.mp3")
        Run("ffmpeg", "-nostdin -v error -y -f lavfi -i sine=duration=60 -ac 2 """ & wav & """")
        File.Delete(mp3)
        Dim shell As New LameShell With {.executarPrograma = "lame", .argumentos = """" & wav & """ """ & mp3 & """", .prior = ProcessPriorityClass.Normal}
        Dim vistos As New Concurrent.ConcurrentQueue(Of String)
        Dim pronto As New Threading.ManualResetEventSlim
        AddHandler shell.Progress, Sub(ByRef p As LameProgress) vistos.Enqueue(p.PercentDone)
        AddHandler shell.Done, Sub() pronto.Set()
        shell.Start()
        Assert.True(pronto.Wait(60000))
        Dim n As Integer() = vistos.Select(Function(s) CInt(s.TrimEnd("%"c))).ToArray()
        Assert.True(n.Length > 5, String.Join(" ", vistos))
        Assert.Equal(0, n.First())
        Assert.Equal(100, n.Last())
        Assert.True(n.Zip(n.Skip(1), Function(a, b) a < b).All(Function(x) x), String.Join(" ", vistos))
        Assert.True(New FileInfo(mp3).Length > 0)
    End Sub

End Class
