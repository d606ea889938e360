''' <summary>
''' The window Preview keeps as its parent.
''' </summary>
Public Class Options
    Inherits System.Windows.Forms.Form
End Class
