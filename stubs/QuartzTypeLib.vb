' Stand-in for DirectShow's filter graph (QuartzTypeLib), which needs Windows: a plain stand-in with no video output; Duration is the file's length in seconds, read through MediaInfo.
Namespace Global.QuartzTypeLib
    Public Interface FilgraphManager
        Sub RenderFile(ByVal strFilename As String)
        Sub Run()
        Sub [Stop]()
    End Interface

    Public Interface IBasicVideo
    End Interface

    Public Interface IVideoWindow
        Property AutoShow As Integer
        Property WindowStyle As Integer
        Property Left As Integer
        Property Width As Integer
        Property Top As Integer
        Property Height As Integer
        Property Owner As Integer
        Property Visible As Integer
    End Interface

    Public Interface IMediaPosition
        ReadOnly Property Duration As Double
        Property CurrentPosition As Double
    End Interface

    Public Interface IMediaEvent
    End Interface

    Public Interface IMediaEventEx
        Inherits IMediaEvent
        Sub SetNotifyWindow(ByVal hwnd As Integer, ByVal lMsg As Integer, ByVal lInstanceData As Integer)
    End Interface

    Public Class FilgraphManagerClass
        Implements FilgraphManager, IBasicVideo, IVideoWindow, IMediaPosition, IMediaEvent, IMediaEventEx

        Private Filename As String

        ''' <summary>
        ''' Only stores the name; DirectShow would build the playback graph here.
        ''' </summary>
        Public Sub RenderFile(ByVal strFilename As String) Implements FilgraphManager.RenderFile
            Filename = strFilename
        End Sub

        ''' <summary>
        ''' Empty, as is Stop: nothing plays, so CurrentPosition never advances as DirectShow's
        ''' does.
        ''' </summary>
        Public Sub Run() Implements FilgraphManager.Run
        End Sub

        Public Sub [Stop]() Implements FilgraphManager.Stop
        End Sub

        ''' <summary>
        ''' Never posts lMsg, which DirectShow posts to hwnd on graph events.
        ''' </summary>
        Public Sub SetNotifyWindow(ByVal hwnd As Integer, ByVal lMsg As Integer, ByVal lInstanceData As Integer) Implements IMediaEventEx.SetNotifyWindow
        End Sub

        Public ReadOnly Property Duration As Double Implements IMediaPosition.Duration
            Get
                Return New Global.DexterLib.MediaDet With {.Filename = Filename}.StreamLength
            End Get
        End Property

        Public Property CurrentPosition As Double Implements IMediaPosition.CurrentPosition
        Public Property AutoShow As Integer Implements IVideoWindow.AutoShow
        Public Property WindowStyle As Integer Implements IVideoWindow.WindowStyle
        Public Property Left As Integer Implements IVideoWindow.Left
        Public Property Width As Integer Implements IVideoWindow.Width
        Public Property Top As Integer Implements IVideoWindow.Top
        Public Property Height As Integer Implements IVideoWindow.Height
        Public Property Owner As Integer Implements IVideoWindow.Owner
        Public Property Visible As Integer Implements IVideoWindow.Visible
    End Class
End Namespace
