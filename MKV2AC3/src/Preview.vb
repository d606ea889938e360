' Plays a video file inside this form through a DirectShow filter graph, and a horizontal scroll
' bar seeks within it. The constructor only stores the file and the window size. Load sizes the
' form, then playvideo builds the graph and Run starts it. playvideo renders the file, sets the
' scroll range from the duration, and embeds the graph's video window. Closing stops the graph,
' detaches its window and notifications, then drops the interfaces before disposing.
Option Strict On
Imports System.Windows.Forms
Imports System

Public Class Preview
    Private pMC As QuartzTypeLib.FilgraphManager
    Private pVW As QuartzTypeLib.IVideoWindow
    Private info As QuartzTypeLib.IBasicVideo
    Private vScrool As QuartzTypeLib.IMediaPosition
    Private m_IMediaEvent As QuartzTypeLib.IMediaEvent
    Private m_IMediaEventEx As QuartzTypeLib.IMediaEventEx
    Private filme As String
    Private jWidth As Integer
    Private jHeight As Integer
    Private caminho As String
    Private paiJan As Options
    Private lW As Integer
    Private lH As Integer

    Private Const WM_APP As Integer = &H8000
    Private Const WS_CHILD As Integer = &H40000000
    Private Const WS_CLIPCHILDREN As Integer = &H2000000
    Private Const WS_CLIPSIBLINGS As Integer = &H4000000
    ''' <summary>
    ''' Private message ID, &amp;H8001, that the graph posts to this form's handle for its events.
    ''' </summary>
    Private Const WM_GRAPHNOTIFY As Integer = WM_APP + 1



    Private Sub Preview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        pMC.Stop()
        ' A zero window handle stops the graph from posting notifications to a form about to be
        ' destroyed.
        m_IMediaEventEx.SetNotifyWindow(IntPtr.Zero.ToInt32, WM_GRAPHNOTIFY, IntPtr.Zero.ToInt32)
        pVW.Visible = 0
        ' Detaches the video window from the form's handle before that handle goes away.
        pVW.Owner = 0
        pMC = Nothing
        pVW = Nothing
        info = Nothing
        vScrool = Nothing
        System.Windows.Forms.Application.DoEvents()


        MyBase.Dispose(True)
    End Sub

    Private Sub Preview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        Me.Width = jWidth
        Me.Height = jHeight
        With Me.HScrollBar1
            ' With the default height of 480, the bar's top lands at 417, above the bottom border;
            ' the width keeps 24 pixels of margin.
            .Location = New System.Drawing.Point(9, Me.Height - 63)
            .Width = Me.Width - 24
        End With
        Call playvideo()
        pMC.Run()
    End Sub
    Public Sub New(ByRef pai As Options, ByVal ficheiro As String, ByVal width As Integer, ByVal height As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        paiJan = pai
        filme = ficheiro
        jWidth = width
        jHeight = height
    End Sub

    Private Sub playvideo()
        On Error Resume Next

        pVW = Nothing
        pMC = Nothing

        pMC = New QuartzTypeLib.FilgraphManagerClass
        pMC.RenderFile(filme)
        ' A file the graph cannot render is said, and the rest of the graph is not set up.
        If Err.Number <> 0 Then MessageBox.Show(Err.Description) : Exit Sub
        ' Each cast queries another interface of the same graph object, so every field controls
        ' one graph.
        info = DirectCast(pMC, QuartzTypeLib.IBasicVideo)
        pVW = DirectCast(pMC, QuartzTypeLib.IVideoWindow)

        vScrool = DirectCast(pMC, QuartzTypeLib.IMediaPosition)
        m_IMediaEventEx = CType(pMC, QuartzTypeLib.IMediaEventEx)
        m_IMediaEventEx.SetNotifyWindow(Me.Handle.ToInt32, WM_GRAPHNOTIFY, 0)
        ' Duration is in seconds, so each scroll step is one second, and 90.6 s lets the bar reach
        ' 91: a scroll bar stops at Maximum - LargeChange + 1, so LargeChange - 1 is added.
        Me.HScrollBar1.Maximum = CInt(vScrool.Duration) + Me.HScrollBar1.LargeChange - 1
        pVW.AutoShow = -1
        pVW.AutoShow = -1 'essential
        pVW.WindowStyle = WS_CLIPCHILDREN Or WS_CLIPSIBLINGS
        pVW.Left = 0
        pVW.Width = Me.Width
        pVW.Top = 0
        ' Leaves the bottom strip free for the scroll bar, e.g. 480 - 17 - 50 = 413 pixels of
        ' video.
        pVW.Height = Me.Height - HScrollBar1.Height - 50
        pVW.Owner = Me.Handle.ToInt32
        pVW.Visible = -1

    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        On Error Resume Next

        ' Value counts seconds, the same unit as CurrentPosition, so it seeks directly.
        vScrool.CurrentPosition = HScrollBar1.Value
    End Sub
End Class
