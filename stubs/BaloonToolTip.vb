' Stand-in for the BaloonToolTip control library (BaloonToolTip.BaloonToolTip), not available here: a plain control that Form1 adds, hidden.
Namespace Global.BaloonToolTip
    Public Class BaloonToolTip
        Inherits System.Windows.Forms.Control
    End Class
End Namespace
