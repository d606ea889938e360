' Stand-in for the CustomToolTip library (CustomToolTip.BalloonToolTip), not available here: Form1 only declares a field of this type.
Namespace Global.CustomToolTip
    Public Class BalloonToolTip
    End Class
End Namespace
