''' <summary>
''' Runs an external program through LameShell and shows its progress until it finishes.
''' </summary>
Public Class progressForm
    Private frm As Form1
    Dim prg As String
    Dim arg As String
    Dim pri As Integer
    Private WithEvents audioConsola As New LameShell

    ''' <summary>
    ''' The arguments are only stored here, and the program starts when the form loads.
    ''' </summary>
    Public Sub New(ByVal programa As String, ByVal argumentos As String, ByVal prioridade As Integer, ByRef mainForm As Form1)

        frm = mainForm
        prg = programa
        arg = argumentos
        pri = prioridade
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' LameShell raises its events on its own threads, so the form is updated and closed through
    ''' Invoke, on the thread that owns it; once the form is gone there is nothing to update.
    ''' </summary>
    Private Sub audioConsola_Done() Handles audioConsola.Done
        ' The flag is set before closing so the main form sees the finish after this one is gone.
        frm.besPronto = True
        Try
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub audioConsola_Progress(ByRef Progress As LameProgress) Handles audioConsola.Progress
        Dim percentagem As String = Progress.PercentDone
        Try
            Me.Invoke(New MethodInvoker(Sub() Label1.Text = percentagem))
        Catch ex As Exception
        End Try
    End Sub

   
    Private Sub progressForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        With audioConsola
            .executarPrograma = prg
            .argumentos = arg
            .prior = pri
            .Start()
        End With
    End Sub
End Class
