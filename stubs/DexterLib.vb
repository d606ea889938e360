' Stand-in for DirectShow's media detector (DexterLib.MediaDet / IMediaDet), which needs Windows: StreamLength is the file's length in seconds, read through MediaInfo.
Namespace Global.DexterLib
    Public Interface IMediaDet
        Property Filename As String
        Property CurrentStream As Integer
        ReadOnly Property StreamLength As Double
    End Interface

    Public Class MediaDet
        Implements IMediaDet

        Public Property Filename As String Implements IMediaDet.Filename
        Public Property CurrentStream As Integer Implements IMediaDet.CurrentStream

        Public ReadOnly Property StreamLength As Double Implements IMediaDet.StreamLength
            Get
                Dim MI As New Global.MKV2AC3.MediaInfo
                MI.Open(Filename)
                StreamLength = Val(MI.Get_(Global.MKV2AC3.StreamKind.General, 0, "Duration", Global.MKV2AC3.InfoKind.Text, Global.MKV2AC3.InfoKind.Name)) / 1000
                MI.Close()
            End Get
        End Property
    End Class
End Namespace
