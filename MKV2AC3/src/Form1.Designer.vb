<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.BaloonToolTip1 = New BaloonToolTip.BaloonToolTip
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.CCL = New System.Windows.Forms.TextBox
        Me.SubXML = New System.Windows.Forms.TextBox
        Me.DVDAuthorXML = New System.Windows.Forms.TextBox
        Me.iso = New System.Windows.Forms.TextBox
        Me.MPEG = New System.Windows.Forms.TextBox
        Me.DVDChapters = New System.Windows.Forms.TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.legenda = New System.Windows.Forms.TextBox
        Me.GSPOT = New System.Windows.Forms.TextBox
        Me.subStyle = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.prioridade1 = New System.Windows.Forms.ComboBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.Iniciar = New System.Windows.Forms.ToolStripButton
        Me.Cancelar = New System.Windows.Forms.ToolStripButton
        Me.Credi = New System.Windows.Forms.ToolStripButton
        Me.DVDFullMenus = New System.Windows.Forms.TextBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SubXML_Other = New System.Windows.Forms.TextBox
        Me.DVDMultiJobs = New System.Windows.Forms.TextBox
        Me.muxman = New System.Windows.Forms.TextBox
        Me.UpmixBat = New System.Windows.Forms.TextBox
        Me.VSO_TEMPLATE = New System.Windows.Forms.TextBox
        Me.mapAAC = New System.Windows.Forms.TextBox
        Me.mkvINFO = New System.Windows.Forms.TextBox
        Me.SubsXML = New System.Windows.Forms.TextBox
        Me.DVDJobsMenu = New System.Windows.Forms.TextBox
        Me.MuxManMulti = New System.Windows.Forms.TextBox
        Me.TabLog = New System.Windows.Forms.TabPage
        Me.statusLista = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.TabCodificacao2 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.multicore = New System.Windows.Forms.RadioButton
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.singlecore = New System.Windows.Forms.RadioButton
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.eac3toPath = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.keepOriginal = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.temporarios = New System.Windows.Forms.CheckBox
        Me.grupoNormalize = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.normTracker = New System.Windows.Forms.TrackBar
        Me.AC3Gain = New System.Windows.Forms.CheckBox
        Me.optionsAudio = New System.Windows.Forms.GroupBox
        Me.keepMatroska = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.dropABit = New System.Windows.Forms.ComboBox
        Me.usarVDUB = New System.Windows.Forms.CheckBox
        Me.TabInputs = New System.Windows.Forms.TabPage
        Me.spanish = New System.Windows.Forms.Button
        Me.donate = New System.Windows.Forms.Button
        Me.french = New System.Windows.Forms.Button
        Me.italian = New System.Windows.Forms.Button
        Me.slovak = New System.Windows.Forms.Button
        Me.polish = New System.Windows.Forms.Button
        Me.dutch = New System.Windows.Forms.Button
        Me.portuguese = New System.Windows.Forms.Button
        Me.english = New System.Windows.Forms.Button
        Me.german = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button21 = New System.Windows.Forms.Button
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Button1 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.UserBox = New System.Windows.Forms.ListBox
        Me.TabProgramMain = New System.Windows.Forms.TabControl
        Me.ToolStrip1.SuspendLayout()
        Me.TabLog.SuspendLayout()
        Me.TabCodificacao2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grupoNormalize.SuspendLayout()
        CType(Me.normTracker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.optionsAudio.SuspendLayout()
        Me.TabInputs.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabProgramMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'BaloonToolTip1
        '
        Me.BaloonToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.BaloonToolTip1.Location = New System.Drawing.Point(934, 57)
        Me.BaloonToolTip1.Name = "BaloonToolTip1"
        Me.BaloonToolTip1.Size = New System.Drawing.Size(172, 122)
        Me.BaloonToolTip1.TabIndex = 2
        Me.BaloonToolTip1.Visible = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "tree_default.JPG")
        Me.ImageList2.Images.SetKeyName(1, "tree_filme.JPG")
        Me.ImageList2.Images.SetKeyName(2, "tree_audio.JPG")
        Me.ImageList2.Images.SetKeyName(3, "subtitles.jpg")
        Me.ImageList2.Images.SetKeyName(4, "tree_subs_2.GIF")
        '
        'CCL
        '
        Me.CCL.Location = New System.Drawing.Point(891, 564)
        Me.CCL.Multiline = True
        Me.CCL.Name = "CCL"
        Me.CCL.Size = New System.Drawing.Size(73, 21)
        Me.CCL.TabIndex = 0
        '
        'SubXML
        '
        Me.SubXML.Location = New System.Drawing.Point(889, 711)
        Me.SubXML.Multiline = True
        Me.SubXML.Name = "SubXML"
        Me.SubXML.Size = New System.Drawing.Size(69, 21)
        Me.SubXML.TabIndex = 0
        Me.SubXML.Text = resources.GetString("SubXML.Text")
        '
        'DVDAuthorXML
        '
        Me.DVDAuthorXML.Location = New System.Drawing.Point(889, 591)
        Me.DVDAuthorXML.Multiline = True
        Me.DVDAuthorXML.Name = "DVDAuthorXML"
        Me.DVDAuthorXML.Size = New System.Drawing.Size(75, 22)
        Me.DVDAuthorXML.TabIndex = 0
        Me.DVDAuthorXML.Text = resources.GetString("DVDAuthorXML.Text")
        '
        'iso
        '
        Me.iso.Location = New System.Drawing.Point(934, 482)
        Me.iso.Name = "iso"
        Me.iso.Size = New System.Drawing.Size(73, 20)
        Me.iso.TabIndex = 4
        Me.iso.Text = "-dvd-video -V ""AVI2DVD"" -o ""#ISOFILE#"" ""#SOURCE#"""
        '
        'MPEG
        '
        Me.MPEG.Location = New System.Drawing.Point(936, 452)
        Me.MPEG.Multiline = True
        Me.MPEG.Name = "MPEG"
        Me.MPEG.Size = New System.Drawing.Size(71, 24)
        Me.MPEG.TabIndex = 15
        Me.MPEG.Text = resources.GetString("MPEG.Text")
        '
        'DVDChapters
        '
        Me.DVDChapters.Location = New System.Drawing.Point(936, 373)
        Me.DVDChapters.Multiline = True
        Me.DVDChapters.Name = "DVDChapters"
        Me.DVDChapters.Size = New System.Drawing.Size(71, 18)
        Me.DVDChapters.TabIndex = 16
        Me.DVDChapters.Text = resources.GetString("DVDChapters.Text")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "rss_icon_small.png")
        '
        'legenda
        '
        Me.legenda.Location = New System.Drawing.Point(936, 349)
        Me.legenda.Multiline = True
        Me.legenda.Name = "legenda"
        Me.legenda.Size = New System.Drawing.Size(71, 16)
        Me.legenda.TabIndex = 17
        '
        'GSPOT
        '
        Me.GSPOT.Location = New System.Drawing.Point(936, 322)
        Me.GSPOT.Multiline = True
        Me.GSPOT.Name = "GSPOT"
        Me.GSPOT.Size = New System.Drawing.Size(71, 13)
        Me.GSPOT.TabIndex = 19
        '
        'subStyle
        '
        Me.subStyle.Location = New System.Drawing.Point(936, 397)
        Me.subStyle.Multiline = True
        Me.subStyle.Name = "subStyle"
        Me.subStyle.Size = New System.Drawing.Size(71, 20)
        Me.subStyle.TabIndex = 23
        Me.subStyle.Text = resources.GetString("subStyle.Text")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'prioridade1
        '
        Me.prioridade1.BackColor = System.Drawing.Color.White
        Me.prioridade1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.prioridade1.Location = New System.Drawing.Point(208, 24)
        Me.prioridade1.Name = "prioridade1"
        Me.prioridade1.Size = New System.Drawing.Size(88, 21)
        Me.prioridade1.TabIndex = 25
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Iniciar, Me.Cancelar, Me.Credi})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(640, 68)
        Me.ToolStrip1.TabIndex = 41
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Iniciar
        '
        Me.Iniciar.AutoToolTip = False
        Me.Iniciar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Iniciar.Image = CType(resources.GetObject("Iniciar.Image"), System.Drawing.Image)
        Me.Iniciar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Iniciar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Iniciar.Name = "Iniciar"
        Me.Iniciar.Size = New System.Drawing.Size(56, 65)
        Me.Iniciar.Text = "INICIAR"
        Me.Iniciar.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.Iniciar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cancelar
        '
        Me.Cancelar.AutoToolTip = False
        Me.Cancelar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Cancelar.Image = CType(resources.GetObject("Cancelar.Image"), System.Drawing.Image)
        Me.Cancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.Size = New System.Drawing.Size(68, 65)
        Me.Cancelar.Text = "CANCELAR"
        Me.Cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Credi
        '
        Me.Credi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Credi.AutoToolTip = False
        Me.Credi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Credi.Image = CType(resources.GetObject("Credi.Image"), System.Drawing.Image)
        Me.Credi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Credi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Credi.Name = "Credi"
        Me.Credi.Size = New System.Drawing.Size(67, 65)
        Me.Credi.Text = "CRÉDITOS"
        Me.Credi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DVDFullMenus
        '
        Me.DVDFullMenus.Location = New System.Drawing.Point(889, 619)
        Me.DVDFullMenus.Multiline = True
        Me.DVDFullMenus.Name = "DVDFullMenus"
        Me.DVDFullMenus.Size = New System.Drawing.Size(75, 26)
        Me.DVDFullMenus.TabIndex = 42
        Me.DVDFullMenus.Text = resources.GetString("DVDFullMenus.Text")
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 40
        '
        'SubXML_Other
        '
        Me.SubXML_Other.Location = New System.Drawing.Point(934, 508)
        Me.SubXML_Other.Multiline = True
        Me.SubXML_Other.Name = "SubXML_Other"
        Me.SubXML_Other.Size = New System.Drawing.Size(73, 21)
        Me.SubXML_Other.TabIndex = 44
        Me.SubXML_Other.Text = resources.GetString("SubXML_Other.Text")
        '
        'DVDMultiJobs
        '
        Me.DVDMultiJobs.Location = New System.Drawing.Point(889, 679)
        Me.DVDMultiJobs.Multiline = True
        Me.DVDMultiJobs.Name = "DVDMultiJobs"
        Me.DVDMultiJobs.Size = New System.Drawing.Size(75, 26)
        Me.DVDMultiJobs.TabIndex = 45
        Me.DVDMultiJobs.Text = resources.GetString("DVDMultiJobs.Text")
        '
        'muxman
        '
        Me.muxman.Location = New System.Drawing.Point(936, 424)
        Me.muxman.Multiline = True
        Me.muxman.Name = "muxman"
        Me.muxman.Size = New System.Drawing.Size(71, 22)
        Me.muxman.TabIndex = 46
        Me.muxman.Text = resources.GetString("muxman.Text")
        '
        'UpmixBat
        '
        Me.UpmixBat.Location = New System.Drawing.Point(936, 234)
        Me.UpmixBat.Multiline = True
        Me.UpmixBat.Name = "UpmixBat"
        Me.UpmixBat.Size = New System.Drawing.Size(71, 20)
        Me.UpmixBat.TabIndex = 47
        Me.UpmixBat.Text = resources.GetString("UpmixBat.Text")
        '
        'VSO_TEMPLATE
        '
        Me.VSO_TEMPLATE.Location = New System.Drawing.Point(889, 651)
        Me.VSO_TEMPLATE.Multiline = True
        Me.VSO_TEMPLATE.Name = "VSO_TEMPLATE"
        Me.VSO_TEMPLATE.Size = New System.Drawing.Size(75, 22)
        Me.VSO_TEMPLATE.TabIndex = 48
        Me.VSO_TEMPLATE.Text = resources.GetString("VSO_TEMPLATE.Text")
        '
        'mapAAC
        '
        Me.mapAAC.Location = New System.Drawing.Point(936, 293)
        Me.mapAAC.Multiline = True
        Me.mapAAC.Name = "mapAAC"
        Me.mapAAC.Size = New System.Drawing.Size(71, 19)
        Me.mapAAC.TabIndex = 49
        Me.mapAAC.Text = resources.GetString("mapAAC.Text")
        '
        'mkvINFO
        '
        Me.mkvINFO.Location = New System.Drawing.Point(936, 262)
        Me.mkvINFO.Multiline = True
        Me.mkvINFO.Name = "mkvINFO"
        Me.mkvINFO.Size = New System.Drawing.Size(71, 23)
        Me.mkvINFO.TabIndex = 50
        '
        'SubsXML
        '
        Me.SubsXML.Location = New System.Drawing.Point(936, 196)
        Me.SubsXML.Multiline = True
        Me.SubsXML.Name = "SubsXML"
        Me.SubsXML.Size = New System.Drawing.Size(69, 24)
        Me.SubsXML.TabIndex = 51
        Me.SubsXML.Text = resources.GetString("SubsXML.Text")
        '
        'DVDJobsMenu
        '
        Me.DVDJobsMenu.Location = New System.Drawing.Point(934, 535)
        Me.DVDJobsMenu.Multiline = True
        Me.DVDJobsMenu.Name = "DVDJobsMenu"
        Me.DVDJobsMenu.Size = New System.Drawing.Size(73, 23)
        Me.DVDJobsMenu.TabIndex = 52
        Me.DVDJobsMenu.Text = resources.GetString("DVDJobsMenu.Text")
        '
        'MuxManMulti
        '
        Me.MuxManMulti.Location = New System.Drawing.Point(843, 523)
        Me.MuxManMulti.Multiline = True
        Me.MuxManMulti.Name = "MuxManMulti"
        Me.MuxManMulti.Size = New System.Drawing.Size(71, 22)
        Me.MuxManMulti.TabIndex = 59
        Me.MuxManMulti.Text = resources.GetString("MuxManMulti.Text")
        '
        'TabLog
        '
        Me.TabLog.BackColor = System.Drawing.SystemColors.Control
        Me.TabLog.Controls.Add(Me.statusLista)
        Me.TabLog.Location = New System.Drawing.Point(4, 22)
        Me.TabLog.Name = "TabLog"
        Me.TabLog.Size = New System.Drawing.Size(608, 354)
        Me.TabLog.TabIndex = 1
        Me.TabLog.Text = "Relatório"
        '
        'statusLista
        '
        Me.statusLista.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.statusLista.AutoArrange = False
        Me.statusLista.BackColor = System.Drawing.Color.Silver
        Me.statusLista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.statusLista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.statusLista.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.statusLista.LabelWrap = False
        Me.statusLista.Location = New System.Drawing.Point(8, 6)
        Me.statusLista.MultiSelect = False
        Me.statusLista.Name = "statusLista"
        Me.statusLista.Size = New System.Drawing.Size(590, 331)
        Me.statusLista.SmallImageList = Me.ImageList1
        Me.statusLista.TabIndex = 3
        Me.statusLista.UseCompatibleStateImageBehavior = False
        Me.statusLista.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 520
        '
        'TabCodificacao2
        '
        Me.TabCodificacao2.BackColor = System.Drawing.SystemColors.Control
        Me.TabCodificacao2.Controls.Add(Me.GroupBox5)
        Me.TabCodificacao2.Controls.Add(Me.GroupBox4)
        Me.TabCodificacao2.Controls.Add(Me.GroupBox2)
        Me.TabCodificacao2.Controls.Add(Me.GroupBox3)
        Me.TabCodificacao2.Controls.Add(Me.grupoNormalize)
        Me.TabCodificacao2.Controls.Add(Me.optionsAudio)
        Me.TabCodificacao2.Location = New System.Drawing.Point(4, 22)
        Me.TabCodificacao2.Name = "TabCodificacao2"
        Me.TabCodificacao2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCodificacao2.Size = New System.Drawing.Size(608, 354)
        Me.TabCodificacao2.TabIndex = 6
        Me.TabCodificacao2.Text = "Codificação Audio"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.multicore)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.singlecore)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(411, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(181, 59)
        Me.GroupBox5.TabIndex = 58
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "CPU"
        '
        'multicore
        '
        Me.multicore.AutoSize = True
        Me.multicore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.multicore.Location = New System.Drawing.Point(94, 22)
        Me.multicore.Name = "multicore"
        Me.multicore.Size = New System.Drawing.Size(75, 18)
        Me.multicore.TabIndex = 61
        Me.multicore.Text = "MultiCore"
        Me.multicore.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox3.Location = New System.Drawing.Point(197, 328)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(206, 18)
        Me.CheckBox3.TabIndex = 57
        Me.CheckBox3.Text = "(MKV) Keep Matroska original audio"
        Me.CheckBox3.UseVisualStyleBackColor = False
        Me.CheckBox3.Visible = False
        '
        'singlecore
        '
        Me.singlecore.AutoSize = True
        Me.singlecore.Checked = True
        Me.singlecore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.singlecore.Location = New System.Drawing.Point(13, 22)
        Me.singlecore.Name = "singlecore"
        Me.singlecore.Size = New System.Drawing.Size(82, 18)
        Me.singlecore.TabIndex = 60
        Me.singlecore.TabStop = True
        Me.singlecore.Text = "SingleCore"
        Me.singlecore.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox4.Location = New System.Drawing.Point(197, 304)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(283, 18)
        Me.CheckBox4.TabIndex = 0
        Me.CheckBox4.Text = "Usar VDUB para descomprirmir audio MP3 (->PCM)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.eac3toPath)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(8, 71)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(584, 56)
        Me.GroupBox4.TabIndex = 65
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Path to eac3to executable"
        '
        'eac3toPath
        '
        Me.eac3toPath.BackColor = System.Drawing.Color.White
        Me.eac3toPath.Location = New System.Drawing.Point(10, 19)
        Me.eac3toPath.Name = "eac3toPath"
        Me.eac3toPath.ReadOnly = True
        Me.eac3toPath.Size = New System.Drawing.Size(454, 20)
        Me.eac3toPath.TabIndex = 53
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(470, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 26)
        Me.Button3.TabIndex = 54
        Me.Button3.Text = "Procurar"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(195, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 59)
        Me.GroupBox2.TabIndex = 58
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Method"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioButton2.Location = New System.Drawing.Point(128, 22)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(64, 18)
        Me.RadioButton2.TabIndex = 59
        Me.RadioButton2.Text = "eac3to"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioButton1.Location = New System.Drawing.Point(29, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(55, 18)
        Me.RadioButton1.TabIndex = 58
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "aften"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox1.Location = New System.Drawing.Point(197, 328)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(206, 18)
        Me.CheckBox1.TabIndex = 57
        Me.CheckBox1.Text = "(MKV) Keep Matroska original audio"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox2.Location = New System.Drawing.Point(197, 304)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(283, 18)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.Text = "Usar VDUB para descomprirmir audio MP3 (->PCM)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.keepOriginal)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.temporarios)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 221)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(584, 117)
        Me.GroupBox3.TabIndex = 60
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Outros"
        '
        'keepOriginal
        '
        Me.keepOriginal.BackColor = System.Drawing.SystemColors.Control
        Me.keepOriginal.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keepOriginal.Location = New System.Drawing.Point(9, 25)
        Me.keepOriginal.Name = "keepOriginal"
        Me.keepOriginal.Size = New System.Drawing.Size(214, 16)
        Me.keepOriginal.TabIndex = 52
        Me.keepOriginal.Text = "Manter as faixas originais"
        Me.keepOriginal.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(10, 81)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(454, 20)
        Me.TextBox1.TabIndex = 50
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(9, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 20)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Pasta de trabalho"
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Blue
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(470, 78)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 26)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "Procurar"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'temporarios
        '
        Me.temporarios.BackColor = System.Drawing.SystemColors.Control
        Me.temporarios.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.temporarios.Location = New System.Drawing.Point(254, 25)
        Me.temporarios.Name = "temporarios"
        Me.temporarios.Size = New System.Drawing.Size(227, 16)
        Me.temporarios.TabIndex = 35
        Me.temporarios.Text = "Manter temporários"
        Me.temporarios.UseVisualStyleBackColor = False
        '
        'grupoNormalize
        '
        Me.grupoNormalize.Controls.Add(Me.Label42)
        Me.grupoNormalize.Controls.Add(Me.normTracker)
        Me.grupoNormalize.Controls.Add(Me.AC3Gain)
        Me.grupoNormalize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grupoNormalize.Location = New System.Drawing.Point(8, 133)
        Me.grupoNormalize.Name = "grupoNormalize"
        Me.grupoNormalize.Size = New System.Drawing.Size(584, 82)
        Me.grupoNormalize.TabIndex = 58
        Me.grupoNormalize.TabStop = False
        Me.grupoNormalize.Text = "Volume"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Enabled = False
        Me.Label42.Location = New System.Drawing.Point(262, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(26, 13)
        Me.Label42.TabIndex = 64
        Me.Label42.Text = "Soft"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'normTracker
        '
        Me.normTracker.AutoSize = False
        Me.normTracker.Enabled = False
        Me.normTracker.LargeChange = 1
        Me.normTracker.Location = New System.Drawing.Point(153, 30)
        Me.normTracker.Maximum = 3
        Me.normTracker.Minimum = 1
        Me.normTracker.Name = "normTracker"
        Me.normTracker.Size = New System.Drawing.Size(156, 32)
        Me.normTracker.TabIndex = 63
        Me.normTracker.Value = 1
        '
        'AC3Gain
        '
        Me.AC3Gain.BackColor = System.Drawing.SystemColors.Control
        Me.AC3Gain.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AC3Gain.Location = New System.Drawing.Point(9, 31)
        Me.AC3Gain.Name = "AC3Gain"
        Me.AC3Gain.Size = New System.Drawing.Size(138, 21)
        Me.AC3Gain.TabIndex = 55
        Me.AC3Gain.Text = "AC3 Normalize"
        Me.AC3Gain.UseVisualStyleBackColor = False
        '
        'optionsAudio
        '
        Me.optionsAudio.Controls.Add(Me.keepMatroska)
        Me.optionsAudio.Controls.Add(Me.Label18)
        Me.optionsAudio.Controls.Add(Me.dropABit)
        Me.optionsAudio.Controls.Add(Me.usarVDUB)
        Me.optionsAudio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optionsAudio.Location = New System.Drawing.Point(8, 6)
        Me.optionsAudio.Name = "optionsAudio"
        Me.optionsAudio.Size = New System.Drawing.Size(181, 59)
        Me.optionsAudio.TabIndex = 57
        Me.optionsAudio.TabStop = False
        Me.optionsAudio.Text = "Bitrate"
        '
        'keepMatroska
        '
        Me.keepMatroska.BackColor = System.Drawing.SystemColors.Control
        Me.keepMatroska.Enabled = False
        Me.keepMatroska.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.keepMatroska.Location = New System.Drawing.Point(197, 328)
        Me.keepMatroska.Name = "keepMatroska"
        Me.keepMatroska.Size = New System.Drawing.Size(206, 18)
        Me.keepMatroska.TabIndex = 57
        Me.keepMatroska.Text = "(MKV) Keep Matroska original audio"
        Me.keepMatroska.UseVisualStyleBackColor = False
        Me.keepMatroska.Visible = False
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label18.Location = New System.Drawing.Point(7, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 21)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "Audio bitrate"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dropABit
        '
        Me.dropABit.BackColor = System.Drawing.Color.White
        Me.dropABit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropABit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.dropABit.Items.AddRange(New Object() {"32", "40", "48", "56", "64", "80", "96", "112", "128", "160", "192", "224", "256", "320", "384", "448", "512", "576", "640"})
        Me.dropABit.Location = New System.Drawing.Point(97, 19)
        Me.dropABit.Name = "dropABit"
        Me.dropABit.Size = New System.Drawing.Size(51, 21)
        Me.dropABit.TabIndex = 55
        '
        'usarVDUB
        '
        Me.usarVDUB.Enabled = False
        Me.usarVDUB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.usarVDUB.Location = New System.Drawing.Point(197, 304)
        Me.usarVDUB.Name = "usarVDUB"
        Me.usarVDUB.Size = New System.Drawing.Size(283, 18)
        Me.usarVDUB.TabIndex = 0
        Me.usarVDUB.Text = "Usar VDUB para descomprirmir audio MP3 (->PCM)"
        '
        'TabInputs
        '
        Me.TabInputs.BackColor = System.Drawing.SystemColors.Control
        Me.TabInputs.Controls.Add(Me.spanish)
        Me.TabInputs.Controls.Add(Me.donate)
        Me.TabInputs.Controls.Add(Me.french)
        Me.TabInputs.Controls.Add(Me.italian)
        Me.TabInputs.Controls.Add(Me.slovak)
        Me.TabInputs.Controls.Add(Me.polish)
        Me.TabInputs.Controls.Add(Me.dutch)
        Me.TabInputs.Controls.Add(Me.portuguese)
        Me.TabInputs.Controls.Add(Me.english)
        Me.TabInputs.Controls.Add(Me.german)
        Me.TabInputs.Controls.Add(Me.GroupBox1)
        Me.TabInputs.Location = New System.Drawing.Point(4, 22)
        Me.TabInputs.Name = "TabInputs"
        Me.TabInputs.Size = New System.Drawing.Size(608, 354)
        Me.TabInputs.TabIndex = 5
        Me.TabInputs.Text = "Inputs"
        '
        'spanish
        '
        Me.spanish.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.spanish.BackgroundImage = CType(resources.GetObject("spanish.BackgroundImage"), System.Drawing.Image)
        Me.spanish.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.spanish.Location = New System.Drawing.Point(408, 307)
        Me.spanish.Name = "spanish"
        Me.spanish.Size = New System.Drawing.Size(43, 34)
        Me.spanish.TabIndex = 10
        Me.spanish.UseVisualStyleBackColor = True
        '
        'donate
        '
        Me.donate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.donate.BackgroundImage = CType(resources.GetObject("donate.BackgroundImage"), System.Drawing.Image)
        Me.donate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.donate.Location = New System.Drawing.Point(543, 302)
        Me.donate.Name = "donate"
        Me.donate.Size = New System.Drawing.Size(49, 44)
        Me.donate.TabIndex = 9
        Me.donate.UseVisualStyleBackColor = True
        '
        'french
        '
        Me.french.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.french.BackgroundImage = CType(resources.GetObject("french.BackgroundImage"), System.Drawing.Image)
        Me.french.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.french.Location = New System.Drawing.Point(359, 307)
        Me.french.Name = "french"
        Me.french.Size = New System.Drawing.Size(43, 34)
        Me.french.TabIndex = 8
        Me.french.UseVisualStyleBackColor = True
        '
        'italian
        '
        Me.italian.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.italian.BackgroundImage = CType(resources.GetObject("italian.BackgroundImage"), System.Drawing.Image)
        Me.italian.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.italian.Location = New System.Drawing.Point(310, 307)
        Me.italian.Name = "italian"
        Me.italian.Size = New System.Drawing.Size(43, 34)
        Me.italian.TabIndex = 7
        Me.italian.UseVisualStyleBackColor = True
        '
        'slovak
        '
        Me.slovak.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.slovak.BackgroundImage = CType(resources.GetObject("slovak.BackgroundImage"), System.Drawing.Image)
        Me.slovak.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.slovak.Location = New System.Drawing.Point(261, 307)
        Me.slovak.Name = "slovak"
        Me.slovak.Size = New System.Drawing.Size(43, 34)
        Me.slovak.TabIndex = 6
        Me.slovak.UseVisualStyleBackColor = True
        '
        'polish
        '
        Me.polish.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.polish.BackgroundImage = CType(resources.GetObject("polish.BackgroundImage"), System.Drawing.Image)
        Me.polish.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.polish.Location = New System.Drawing.Point(212, 307)
        Me.polish.Name = "polish"
        Me.polish.Size = New System.Drawing.Size(43, 34)
        Me.polish.TabIndex = 5
        Me.polish.UseVisualStyleBackColor = True
        '
        'dutch
        '
        Me.dutch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dutch.BackgroundImage = CType(resources.GetObject("dutch.BackgroundImage"), System.Drawing.Image)
        Me.dutch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.dutch.Location = New System.Drawing.Point(163, 307)
        Me.dutch.Name = "dutch"
        Me.dutch.Size = New System.Drawing.Size(43, 34)
        Me.dutch.TabIndex = 4
        Me.dutch.UseVisualStyleBackColor = True
        '
        'portuguese
        '
        Me.portuguese.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.portuguese.BackgroundImage = CType(resources.GetObject("portuguese.BackgroundImage"), System.Drawing.Image)
        Me.portuguese.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.portuguese.Location = New System.Drawing.Point(114, 307)
        Me.portuguese.Name = "portuguese"
        Me.portuguese.Size = New System.Drawing.Size(43, 34)
        Me.portuguese.TabIndex = 3
        Me.portuguese.UseVisualStyleBackColor = True
        '
        'english
        '
        Me.english.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.english.BackgroundImage = CType(resources.GetObject("english.BackgroundImage"), System.Drawing.Image)
        Me.english.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.english.Location = New System.Drawing.Point(16, 307)
        Me.english.Name = "english"
        Me.english.Size = New System.Drawing.Size(43, 34)
        Me.english.TabIndex = 2
        Me.english.UseVisualStyleBackColor = True
        '
        'german
        '
        Me.german.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.german.BackgroundImage = CType(resources.GetObject("german.BackgroundImage"), System.Drawing.Image)
        Me.german.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.german.Location = New System.Drawing.Point(65, 307)
        Me.german.Name = "german"
        Me.german.Size = New System.Drawing.Size(43, 34)
        Me.german.TabIndex = 1
        Me.german.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button21)
        Me.GroupBox1.Controls.Add(Me.TreeView1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Controls.Add(Me.UserBox)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 286)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ficheiros de vídeo MKV"
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button21.ForeColor = System.Drawing.Color.Blue
        Me.Button21.Image = CType(resources.GetObject("Button21.Image"), System.Drawing.Image)
        Me.Button21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button21.Location = New System.Drawing.Point(116, 238)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(92, 33)
        Me.Button21.TabIndex = 7
        Me.Button21.Text = "Remover"
        Me.Button21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button21.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageIndex = 2
        Me.TreeView1.ImageList = Me.ImageList2
        Me.TreeView1.Location = New System.Drawing.Point(8, 16)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(568, 216)
        Me.TreeView1.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(8, 238)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 33)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Adicionar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox1.Location = New System.Drawing.Point(8, 16)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(500, 82)
        Me.ListBox1.TabIndex = 0
        '
        'UserBox
        '
        Me.UserBox.AllowDrop = True
        Me.UserBox.BackColor = System.Drawing.SystemColors.Control
        Me.UserBox.Location = New System.Drawing.Point(8, 16)
        Me.UserBox.Name = "UserBox"
        Me.UserBox.ScrollAlwaysVisible = True
        Me.UserBox.Size = New System.Drawing.Size(500, 82)
        Me.UserBox.TabIndex = 4
        '
        'TabProgramMain
        '
        Me.TabProgramMain.AccessibleRole = System.Windows.Forms.AccessibleRole.Client
        Me.TabProgramMain.CausesValidation = False
        Me.TabProgramMain.Controls.Add(Me.TabInputs)
        Me.TabProgramMain.Controls.Add(Me.TabCodificacao2)
        Me.TabProgramMain.Controls.Add(Me.TabLog)
        Me.TabProgramMain.HotTrack = True
        Me.TabProgramMain.Location = New System.Drawing.Point(12, 71)
        Me.TabProgramMain.Name = "TabProgramMain"
        Me.TabProgramMain.SelectedIndex = 0
        Me.TabProgramMain.ShowToolTips = True
        Me.TabProgramMain.Size = New System.Drawing.Size(616, 380)
        Me.TabProgramMain.TabIndex = 18
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(640, 463)
        Me.Controls.Add(Me.MuxManMulti)
        Me.Controls.Add(Me.CCL)
        Me.Controls.Add(Me.DVDAuthorXML)
        Me.Controls.Add(Me.DVDJobsMenu)
        Me.Controls.Add(Me.SubsXML)
        Me.Controls.Add(Me.mkvINFO)
        Me.Controls.Add(Me.mapAAC)
        Me.Controls.Add(Me.VSO_TEMPLATE)
        Me.Controls.Add(Me.UpmixBat)
        Me.Controls.Add(Me.muxman)
        Me.Controls.Add(Me.BaloonToolTip1)
        Me.Controls.Add(Me.DVDMultiJobs)
        Me.Controls.Add(Me.SubXML_Other)
        Me.Controls.Add(Me.SubXML)
        Me.Controls.Add(Me.DVDFullMenus)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.subStyle)
        Me.Controls.Add(Me.GSPOT)
        Me.Controls.Add(Me.legenda)
        Me.Controls.Add(Me.DVDChapters)
        Me.Controls.Add(Me.MPEG)
        Me.Controls.Add(Me.iso)
        Me.Controls.Add(Me.TabProgramMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MKV2AC3 Version 1.01.00 - Beta"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabLog.ResumeLayout(False)
        Me.TabCodificacao2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grupoNormalize.ResumeLayout(False)
        Me.grupoNormalize.PerformLayout()
        CType(Me.normTracker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.optionsAudio.ResumeLayout(False)
        Me.TabInputs.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabProgramMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
