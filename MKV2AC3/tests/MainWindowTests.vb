''' <summary>
''' Tests Form1's own controls without converting anything: captions switched by the flag buttons,
''' how the method and normalize controls enable and show one another, and that closing saves
''' settings which the next start restores.
''' </summary>
Public Class MainWindowTests

    Private Shared Function Captions(ByVal f As Form1) As String()
        ' One caption is taken from each area of the window, so a language switch that misses one
        ' of them fails.
        Return {f.Text, f.Iniciar.Text, f.TabProgramMain.TabPages(1).Text, f.GroupBox3.Text, f.Label42.Text}
    End Function

    <Fact>
    Public Sub StartsWithItsThreeTabsInTheStoredLanguage()
        Dim f = NewMain()
        Assert.Equal({"Inputs", "Audio encoding", "Report"}, f.TabProgramMain.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
        Assert.Equal("START", f.Iniciar.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FlagButtonsSwitchEveryCaption()
        Dim f = NewMain()
        f.german.PerformClick()
        Assert.Equal({"MKV2AC3 - MKV-Audio nach AC3", "START", "Audiokodierung", "Weitere Optionen", "Sanft"}, Captions(f))
        f.polish.PerformClick()
        ' Polish is checked on grupoNormalize alone, a caption with non-ASCII letters.
        Assert.Equal("Głośność", f.grupoNormalize.Text)
        f.english.PerformClick()
        Assert.Equal({"MKV2AC3 - MKV audio to AC3", "START", "Audio encoding", "Other options", "Soft"}, Captions(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub MethodAndNormalizeDriveTheirControls()
        Dim f = NewMain()
        f.TabProgramMain.SelectedTab = f.TabCodificacao2
        ' RadioButton2 selects eac3to: GroupBox4 turns on and the normalize slider is hidden;
        ' RadioButton1 reverses both.
        f.RadioButton2.Checked = True
        Assert.True(f.GroupBox4.Enabled)
        Assert.False(f.normTracker.Visible)
        f.RadioButton1.Checked = True
        Assert.False(f.GroupBox4.Enabled)
        Assert.True(f.normTracker.Visible)
        ' AC3Gain only enables or disables the slider, which stays visible.
        f.AC3Gain.Checked = False
        Assert.False(f.normTracker.Enabled)
        f.AC3Gain.Checked = True
        Assert.True(f.normTracker.Enabled)
        Scrolled(f.normTracker, 3)
        Assert.Equal("High", f.Label42.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SettingsAreSavedOnCloseAndRestoredAtTheNextStart()
        Dim f = NewMain()
        f.french.PerformClick()
        f.RadioButton2.Checked = True
        f.eac3toPath.Text = "/opt/eac3to.exe"
        f.TextBox1.Text = "/tmp/work"
        f.dropABit.SelectedItem = "640"
        Scrolled(f.normTracker, 2)
        f.multicore.Checked = True
        f.keepOriginal.Checked = False
        f.temporarios.Checked = False
        Dim french = Captions(f)
        f.Close()
        ' g is a new window made after f closed, so every value checked below must come from what
        ' f saved.
        Dim g = Shown()
        Assert.Equal("FR", g.language)
        Assert.Equal(french, Captions(g))
        Assert.True(g.RadioButton2.Checked)
        Assert.Equal("/opt/eac3to.exe", g.caminhoEac3to)
        ' The working folder comes back with a trailing backslash added.
        Assert.Equal("/tmp/work\", g.WorkingPath)
        Assert.Equal("640", g.dropABit.Text)
        Assert.Equal(2, g.normTracker.Value)
        Assert.True(g.multicore.Checked)
        Assert.False(g.keepOriginal.Checked Or g.temporarios.Checked)
        g.Close()
    End Sub

    <Fact>
    Public Sub CreditsAndDonateOpenTheirWindows()
        Dim f = NewMain()
        f.Credi.PerformClick()
        Dim credits = Application.OpenForms.OfType(Of frmCreditos).Single()
        Assert.Equal("Credits", credits.Text)
        credits.Close()
        ' Donate opens no window of its own but a message inviting a contribution.
        Assert.Contains("So why not to contribute ?", Answering(Sub() f.donate.PerformClick()).Single())
        f.Close()
    End Sub

End Class
