Module ModMain

    'Declarations
    Public CopyrightInfo As String = "2006, John Doe (DEV)"
    Public appName As String = "WWW.VIDEOTOOLS.EXAMPLE"
    Public verNum As String = "2.02"
    Public userName As String
    Public RegNum As String
    Private objMutex As System.Threading.Mutex
    ''' <summary>
    ''' Application.Run blocks until the Form1 window closes; then Main returns and the process
    ''' ends.
    ''' </summary>
    Sub Main(ByVal sArgs() As String)
        System.Windows.Forms.Application.Run(New Form1)

    End Sub
    ''' <summary>
    ''' The current process is included in the count, so True means at least one other copy is
    ''' running. For example, two copies give Length 2.
    ''' </summary>
    Private Function OtherInstanceOfApp() As Boolean


        Dim strProcName As String
        Dim strAppName As String
        Dim procArray() As System.Diagnostics.Process

        Dim ReturnValue As Boolean = False

        ' Get the name of the process.
        strProcName = System.Diagnostics.Process.GetCurrentProcess.MainModule.ModuleName()
        ' GetProcessesByName expects the name without an extension, so "app.exe" becomes "app".
        strAppName = System.IO.Path.GetFileNameWithoutExtension(strProcName)
        MsgBox(strProcName)

        MsgBox(strAppName)
        'Retrieve an array of processes with that name.
        procArray = System.Diagnostics.Process.GetProcessesByName(strAppName)

        If procArray.Length > 1 Then
            ' This means that we have at least one
            ' instance of this application.
            ReturnValue = True

        Else
            ReturnValue = False
        End If

        Return ReturnValue

    End Function


End Module
