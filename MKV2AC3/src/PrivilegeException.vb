''' <summary>
''' An exception type carrying an optional message and adding no members.
''' </summary>
Public Class PrivilegeException
    Inherits Exception
    Public Sub New()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
