
''' <summary>
''' The percentage a console encoder last printed, such as "42%".
''' </summary>
Public Class LameProgress
    Public PercentDone As String
End Class

''' <summary>
''' Runs a console encoder without a window, reads what it prints on stdout and stderr character
''' by character (progress lines end in \r) and raises Progress for each new percentage and Done
''' when it exits. Events come from worker threads.
''' </summary>
Public Class LameShell
    Public executarPrograma As String
    Public argumentos As String
    Public prior As Integer
    Public Event Progress(ByRef Progress As LameProgress)
    Public Event Done()
    Private ultimo As String = ""

    ''' <summary>
    ''' Returns at once; the program runs on a background thread.
    ''' </summary>
    Public Sub Start()
        Dim t As New Threading.Thread(AddressOf executar)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub executar()
        Dim p As New Process
        p.StartInfo.FileName = executarPrograma
        p.StartInfo.Arguments = argumentos
        p.StartInfo.UseShellExecute = False
        p.StartInfo.CreateNoWindow = True
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True
        p.Start()
        ' prior is a ProcessPriorityClass value; a priority the system refuses leaves the default.
        Try
            p.PriorityClass = CType(prior, ProcessPriorityClass)
        Catch
        End Try
        Dim erros As New Threading.Thread(Sub() lerConsola(p.StandardError))
        erros.Start()
        lerConsola(p.StandardOutput)
        erros.Join()
        p.WaitForExit()
        p.Close()
        RaiseEvent Done()
    End Sub

    ''' <summary>
    ''' A percentage is the run of digits right before a '%' in the current line.
    ''' </summary>
    Private Sub lerConsola(ByVal leitor As IO.StreamReader)
        Dim linha As New System.Text.StringBuilder
        Dim c As Integer = leitor.Read()
        While c <> -1
            If c = 13 Or c = 10 Then
                linha.Length = 0
            ElseIf c = AscW("%"c) Then
                Dim i As Integer = linha.Length
                While i > 0 AndAlso Char.IsDigit(linha(i - 1))
                    i -= 1
                End While
                If i < linha.Length Then avisar(linha.ToString(i, linha.Length - i) & "%")
                linha.Append("%"c)
            Else
                linha.Append(ChrW(c))
            End If
            c = leitor.Read()
        End While
    End Sub

    Private Sub avisar(ByVal percentagem As String)
        SyncLock Me
            If percentagem = ultimo Then Exit Sub
            ultimo = percentagem
            Dim lp As New LameProgress
            lp.PercentDone = percentagem
            RaiseEvent Progress(lp)
        End SyncLock
    End Sub
End Class
