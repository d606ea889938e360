' Shared steps of the tests: the real Form1 shown as ModMain shows it, with the message boxes it
' raises answered and recorded.
Module UI

    Public Function NewMain() As Form1
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Freeware\MKV2AC3", False)
        Return Shown()
    End Function

    ''' <summary>A Form1 on the settings already stored, as the next start of the program sees them.</summary>
    Public Function Shown() As Form1
        Dim f As New Form1
        f.Show()
        Pump()
        Return f
    End Function

    Public Sub Pump(Optional ByVal ms As Integer = 50)
        Dim t As Date = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < t
    End Sub

    ''' <summary>Moves a slider as the user's scroll does, raising its Scroll event.</summary>
    Public Sub Scrolled(ByVal slider As TrackBar, ByVal value As Integer)
        slider.Value = value
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(slider, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs action while every open form is handed to answer each 100 ms, as a user answers the dialogs it opens.</summary>
    Private Sub Watching(ByVal action As Action, ByVal answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       answer(f)
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
    End Sub

    ''' <summary>Runs action; each message box it opens is answered and its text kept.</summary>
    Public Function Answering(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Watching(action, Sub(f)
                             If f.GetType().Name = "MessageBoxForm" Then
                                 texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                 f.DialogResult = answer
                             End If
                         End Sub)
        Return texts
    End Function

    ''' <summary>Runs action; each file dialog it opens gets the next of files typed as its file name, then Open.</summary>
    Public Sub Picking(ByVal action As Action, ByVal ParamArray files As String())
        Dim queue As New Queue(Of String)(files)
        Dim answered As New HashSet(Of Form)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Watching(action, Sub(f)
                             If f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso answered.Add(f) Then
                                 Dim dialog = f.GetType().GetField("owner", flags).GetValue(f)
                                 CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = queue.Dequeue()
                                 CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                             End If
                         End Sub)
    End Sub

End Module
