' Stand-in for the TaskBarNotifier popup library (TaskBarNotifier), not available here: a plain Form with the events Form1 handles.
Public Class TaskBarNotifier
    Inherits System.Windows.Forms.Form

    Public Event CloseButtonClick As EventHandler
    Public Event TitleClick As EventHandler
    Public Event TextClick As EventHandler
End Class
