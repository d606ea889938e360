Public Class MainWindowTests

    <Fact>
    Public Sub StartsWithItsThreeTabsInTheStoredLanguage()
        Dim f = NewMain()
        Assert.Equal({"Inputs", "Audio encoding", "Report"}, f.TabProgramMain.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray())
        Assert.Equal("START", f.Iniciar.Text)
        f.Close()
    End Sub

End Class
