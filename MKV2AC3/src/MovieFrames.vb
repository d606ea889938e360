' Shows the frames of a movie file in a window and lets the user save the shown frame as an image
' file. On load it opens the file through the Windows AVI library, finds the video stream and its
' length, sets the scroll bar range from that length, sets the captions to English or Portuguese,
' and shows the frame at the scroll bar's value. Each scroll change calls carregarFrame, which
' fetches the frame, formats it with the width and height given to the constructor, and swaps it
' into the picture box. The save button writes that picture box image in the format picked by the
' radio buttons. The constructor must run before Load, because Load reads the file name and
' language it stores.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Public Class MovieFrames
    ''' <summary>
    ''' Compared only with "english"; any other value, Nothing included, selects the Portuguese
    ''' texts.
    ''' </summary>
    Dim language As String
    ''' <summary>
    ''' Mwidth and Mheight are passed unchanged to GetMenuBitmap for every frame shown.
    ''' </summary>
    Dim Mwidth As Integer
    Dim Mheight As Integer

    ''' <summary>
    ''' Only the values of w and h are stored, so later changes to the caller's variables do not
    ''' reach this form. The fields are set before InitializeComponent, and Load runs later, so
    ''' szFile and language are ready when Load reads them.
    ''' </summary>
    Public Sub New(ByRef form As Form1, ByRef w As Integer, ByRef h As Integer, ByVal filme As String, ByVal lang As String)
        MyBase.New()

        formObj = form
        szFile = filme
        language = lang
        Mwidth = w
        Mheight = h
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Classes,Estruturas e Declarações de funções"
    Private Structure AVI_RECT
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

    ''' <summary>
    ''' Passed ByRef to avifil32, so the field order and sizes must match the native file info
    ''' layout; szFileType is marshaled as a fixed 64-character buffer.
    ''' </summary>
    Private Structure AVI_FILE_INFO
        Dim dwMaxBytesPerSec As Integer
        Dim dwFlags As Integer
        Dim dwCaps As Integer
        Dim dwStreams As Integer
        Dim dwSuggestedBufferSize As Integer
        Dim dwWidth As Integer
        Dim dwHeight As Integer
        Dim dwScale As Integer
        Dim dwRate As Integer
        Dim dwLength As Integer
        Dim dwEditCount As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public szFileType As String
    End Structure

    Private Structure RECT
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

    ''' <summary>
    ''' Passed ByRef to AVIStreamInfo; reordering or resizing a field would misplace every field
    ''' after it in the native block.
    ''' </summary>
    Private Structure AVI_STREAM_INFO
        Dim fccType As Integer
        Dim fccHandler As Integer
        Dim dwFlags As Integer
        Dim dwCaps As Integer
        Dim wPriority As Short
        Dim wLanguage As Short
        Dim dwScale As Integer
        Dim dwRate As Integer
        Dim dwStart As Integer
        Dim dwLength As Integer
        Dim dwInitialFrames As Integer
        Dim dwSuggestedBufferSize As Integer
        Dim dwQuality As Integer
        Dim dwSampleSize As Integer
        Dim rcFrame As RECT
        Dim dwEditCount As Integer
        Dim dwFormatChangeCount As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public szName As String
    End Structure

    ''' <summary>
    ''' Eleven fields adding up to 40 bytes (nine 4-byte Integers and two 2-byte Shorts), which is
    ''' the value Marshal.SizeOf returns in GetBitmap.
    ''' </summary>
    Public Structure BITMAPINFOHEADER
        Dim biSize As Integer
        Dim biWidth As Integer
        Dim biHeight As Integer
        Dim biPlanes As Short
        Dim biBitCount As Short
        Dim biCompression As Integer
        Dim biSizeImage As Integer
        Dim biXPelsPerMeter As Integer
        Dim biYPelsPerMeter As Integer
        Dim biClrUsed As Integer
        Dim biClrImportant As Integer
    End Structure

    Private Structure BITMAPINFOHEADER_MJPEG
        Dim biSize As Integer
        Dim biWidth As Integer
        Dim biHeight As Integer
        Dim biPlanes As Short
        Dim biBitCount As Short
        Dim biCompression As Integer
        Dim biSizeImage As Integer
        Dim biXPelsPerMeter As Integer
        Dim biYPelsPerMeter As Integer
        Dim biClrUsed As Integer
        Dim biClrImportant As Integer
        Dim biExtDataOffset As Integer
        Dim JPEGSize As Integer
        Dim JPEGProcess As Integer
        Dim JPEGColorSpaceID As Integer
        Dim JPEGBitsPerSample As Integer
        Dim JPEGHSubSampling As Integer
        Dim JPEGVSubSampling As Integer
    End Structure

    ''' <summary>
    ''' GetBitmap writes these fields one by one with a BinaryWriter, so the stream gets 2 + 4 + 2 +
    ''' 2 + 4 = 14 little-endian bytes with no padding between them.
    ''' </summary>
    Private Structure BITMAPFILEHEADER
        Dim bfType As Short
        Dim bfSize As Integer
        Dim bfReserved1 As Short
        Dim bfReserved2 As Short
        Dim bfOffBits As Integer
    End Structure

    Dim bih As BITMAPINFOHEADER
    Private bfh As BITMAPFILEHEADER
    Private STREAM As Integer
    Private pGetFrameObj As Integer
    ''' <summary>
    ''' The two-byte bitmap file signature, written as the first field of the file header.
    ''' </summary>
    Private Const BMP_MAGIC_COOKIE As Short = &H4D42
    Private Const OF_SHARE_DENY_WRITE As Integer = &H20
    ''' <summary>
    ''' Four-character stream type codes packed into an Integer; the video one is passed as fccType
    ''' to AVIFileGetStream.
    ''' </summary>
    Private Const streamtypeVIDEO As Integer = &H73646976
    Private Const streamtypeAUDIO As Integer = &H73647561
    Private Const streamtypeMIDI As Integer = &H7364696D
    Private Const streamtypeTEXT As Integer = &H73747874

    Private Const AVIERR_OK As Integer = 0
    Private Const BI_RGB As Integer = 0
    ''' <summary>
    ''' Colour table size for 256 entries of 4 bytes each, 256 × 4 = 1024, added only for bit counts
    ''' below 16.
    ''' </summary>
    Private Const PALETTE_SIZE As Integer = 1024

    Private formObj As Form1
    Private res, pAVIFile, pAVIStream As Integer
    Private numFrames As Integer
    Private firstFrame As Integer
    Private fileInfo As AVI_FILE_INFO
    Private streamInfo As AVI_STREAM_INFO
    Private szFile As String

    Private Declare Function AVIFileOpen Lib "avifil32" Alias "AVIFileOpenA" (ByRef ppfile As Integer, ByVal szFile As String, ByVal mode As Integer, ByVal pclsidHandler As Integer) As Integer
    Private Declare Function AVIStreamInfo Lib "avifil32" Alias "AVIStreamInfo" (ByVal pAVIStream As Integer, ByRef pfi As AVI_STREAM_INFO, ByVal lSize As Integer) As Integer
    Private Declare Function AVIFileRelease Lib "avifil32" Alias "AVIFileRelease" (ByVal pfile As Integer) As Integer
    Private Declare Function AVIFileGetStream Lib "avifil32" Alias "AVIFileGetStream" (ByVal pfile As Integer, ByRef pStream As Integer, ByVal fccType As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function AVIFileInfo Lib "avifil32" Alias "AVIFileInfoA" (ByVal pfile As Integer, ByRef pfi As AVI_FILE_INFO, ByRef lSize As Integer) As Integer
    Private Declare Function AVIStreamStart Lib "avifil32.dll" (ByVal pavi As Integer) As Integer
    Private Declare Function AVIStreamLength Lib "avifil32.dll" (ByVal pavi As Integer) As Integer
    Private Declare Function AVIStreamRelease Lib "avifil32.dll" (ByVal pavi As Integer) As Integer
    ''' <summary>
    ''' These two declarations are aliases of the release entry points, so calling them does the
    ''' same as AVIStreamRelease and AVIFileRelease.
    ''' </summary>
    Private Declare Function AVIStreamClose Lib "avifil32.dll" Alias "AVIStreamRelease" (ByVal pavi As Integer) As Integer
    Private Declare Function AVIFileClose Lib "avifil32.dll" Alias "AVIFileRelease" (ByVal pfile As Integer) As Integer
    Private Declare Function AVIStreamGetFrameOpen Lib "avifil32.dll" (ByVal pAVIStream As IntPtr, ByRef bih As BITMAPINFOHEADER) As Integer
    Private Declare Function AVIStreamGetFrameClose Lib "avifil32.dll" (ByVal pGetFrameObj As Integer) As Integer
    Private Declare Function AVIStreamGetFrame Lib "avifil32.dll" (ByVal pGetFrameObj As Integer, ByVal lPos As Integer) As Integer
    Private Declare Sub AVIFileInit Lib "avifil32" ()
    Private Declare Sub AVIFileExit Lib "avifil32" ()

#End Region
    ''' <summary>
    ''' Runs the open steps in order because each one needs the handle or value the previous step
    ''' returned.
    ''' </summary>
    Private Sub MovieFrames_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "0"
        ' Any failed step exits at once, leaving the designer captions in place and no frame in
        ' the picture box.
        res = AVIFileOpen(pAVIFile, szFile, OF_SHARE_DENY_WRITE, 0)
        If res <> AVIERR_OK Then Exit Sub
        res = AVIFileGetStream(pAVIFile, pAVIStream, streamtypeVIDEO, 0)
        If res <> AVIERR_OK Then Exit Sub
        firstFrame = AVIStreamStart(pAVIStream)
        If firstFrame = -1 Then Exit Sub
        numFrames = AVIStreamLength(pAVIStream)
        If numFrames = -1 Then Exit Sub
        ' The scroll bar value is passed unchanged as the frame position. In WinForms, dragging
        ' reaches at most Maximum - LargeChange + 1, not Maximum itself.
        HScrollBar1.Maximum = (numFrames)
        If language = "english" Then
            GroupBox1.Text = "Image format"
            Button1.Text = "Save"
            Button2.Text = "Close"
            Me.Text = "Movie Frames"
        Else
            GroupBox1.Text = "Formato imagem"
            Button1.Text = "Guardar"
            Button2.Text = "Fechar"
            Me.Text = "Frames do filme"
        End If
        carregarFrame()
    End Sub

    ''' <summary>
    ''' Builds the image for the current scroll bar value; both the scroll handler and Load depend
    ''' on this.
    ''' </summary>
    Private Sub carregarFrame()
        Dim imgBmp As Bitmap = ExportBitmap.AviBase.GetBitmap(szFile, HScrollBar1.Value)
        Dim formatImage As New FormatBitmap
        formatImage.m_nCaptionFontHeight = 12
        formatImage.m_nCaptionFontLeftSpace = 8
        Dim imgBmp2 As Bitmap = formatImage.GetMenuBitmap(imgBmp, Mwidth, Mheight)
        ' The old image is disposed before it is replaced so its GDI+ resources are freed each
        ' time the frame changes.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = imgBmp2
        ' Only the formatted copy is kept, so the raw frame can be released here.
        imgBmp.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds a complete bitmap file in memory from the packed frame returned by
    ''' AVIStreamGetFrame: header fields, the 40-byte info header, then the colour table and pixels,
    ''' and decodes it with Image.FromStream.
    ''' </summary>
    Private Function GetBitmap(ByVal numFrame As Integer) As Bitmap
        Dim lpbi As Integer
        On Error GoTo getBmp_Error
        ' lpbi points at the frame's info header, followed directly by any colour table and the
        ' pixel bytes.
        lpbi = AVIStreamGetFrame(pGetFrameObj, numFrame)
        bih = CType(Marshal.PtrToStructure(New IntPtr(lpbi), bih.GetType()), BITMAPINFOHEADER)
        Dim lpBits() As Byte
        ' ReDim takes an upper bound, so the array holds one byte more than the given size. For
        ' frames below 16 bits the colour table is copied along with the pixels.
        If (bih.biBitCount < 16) Then ReDim lpBits(bih.biSizeImage + PALETTE_SIZE) Else ReDim lpBits(bih.biSizeImage)
        Dim lpBMIH(Marshal.SizeOf(bih)) As Byte
        Dim pBase As Integer
        ' Skips the 40-byte info header, so the copy begins at the colour table or at the pixels.
        pBase = lpbi + Marshal.SizeOf(bih)
        Marshal.Copy(New IntPtr(pBase), lpBits, 0, lpBits.Length)

        Dim pTemp As IntPtr
        ' Marshals the header into unmanaged memory and copies it back into lpBMIH, giving its raw
        ' bytes in native layout for the stream.
        pTemp = Marshal.AllocHGlobal(lpBMIH.Length)
        Marshal.StructureToPtr(bih, pTemp, False)
        Dim plTemp As Integer
        plTemp = pTemp.ToInt32
        Marshal.Copy(New IntPtr(plTemp), lpBMIH, 0, lpBMIH.Length)
        Marshal.FreeHGlobal(pTemp)

        bfh.bfType = BMP_MAGIC_COOKIE
        bfh.bfSize = (55 + bih.biSizeImage)
        bfh.bfReserved1 = 0
        bfh.bfReserved2 = 0
        ' The pixel offset counts both headers; for an 8-bit frame it also adds PALETTE_SIZE,
        ' because the colour table sits between the headers and the pixels.
        bfh.bfOffBits = (Marshal.SizeOf(bih) + Marshal.SizeOf(bfh))

        If (bih.biBitCount < 16) Then bfh.bfOffBits = bfh.bfOffBits + PALETTE_SIZE

        ' The write order here (file header fields, info header bytes, colour table and pixels) is
        ' the order a bitmap file requires.
        Dim bw As New System.IO.BinaryWriter(New MemoryStream)
        bw.Write(bfh.bfType)
        bw.Write(bfh.bfSize)
        bw.Write(bfh.bfReserved1)
        bw.Write(bfh.bfReserved2)
        bw.Write(bfh.bfOffBits)

        bw.Write(lpBMIH)
        bw.Write(lpBits)
        Dim imgBmp As Bitmap = CType(Image.FromStream(bw.BaseStream), Bitmap)
        bw.Close()
        Return imgBmp
' Any error jumps here; the message is always in Portuguese, the form is closed, and the function
' returns Nothing.
getBmp_Error:
        MessageBox.Show("Não foi possível obter frames deste filme", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Me.Close()
    End Function

    ''' <summary>
    ''' Shows the scroll bar value in TextBox1 through an implicit conversion to text, then reloads
    ''' the frame.
    ''' </summary>
    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.TextBox1.Text = HScrollBar1.Value
        carregarFrame()
    End Sub

    ''' <summary>
    ''' The suggested name follows the selected radio button and language. If none is checked, the
    ''' name stays empty and the dialog can close without anything being saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nome As String = ""
        If RadioButton1.Checked Then
            If language = "english" Then
                nome = "image.bmp"
            Else
                nome = "imagem.bmp"
            End If
        ElseIf RadioButton2.Checked Then
            If language = "english" Then
                nome = "image.gif"
            Else
                nome = "imagem.gif"
            End If
        ElseIf RadioButton3.Checked Then
            If language = "english" Then
                nome = "image.jpg"
            Else
                nome = "imagem.jpg"
            End If
        End If
        Dim filtersave As String = ""
        If language = "english" Then
            ' One filter covers all three extensions, so the saved format comes from the radio
            ' button, not from the extension typed.
            filtersave = "Images (BMP;GIF;JPG)|*.BMP;*.GIF;*.JPG"
        Else
            filtersave = "Imagens (BMP;GIF;JPG)|*.BMP;*.GIF;*.JPG"
        End If
        Try
            With Me.SaveFileDialog1
                .FileName = nome
                .Filter = filtersave
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If RadioButton1.Checked Then
                        ' Saves the formatted picture box image, not the raw frame from the file.
                        Me.PictureBox1.Image.Save(.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    ElseIf RadioButton2.Checked Then
                        Me.PictureBox1.Image.Save(.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    ElseIf RadioButton3.Checked Then
                        Me.PictureBox1.Image.Save(.FileName, Imaging.ImageFormat.Jpeg)
                    End If
                End If
            End With
        Catch ex As System.Exception
            ' Errors from the dialog or from saving are shown as plain message text and the form
            ' stays open.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' TextBox1 shows the position the scroll is moving to; Value only takes it after this
        ' event, so it is set here for carregarFrame to load that frame.
        Me.TextBox1.Text = e.NewValue
        HScrollBar1.Value = e.NewValue
        carregarFrame()
    End Sub

End Class
