<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Wizard))
        Me.WizardPanel1 = New WizardControl.WizardPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.noIso = New System.Windows.Forms.RadioButton()
        Me.yesIso = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.singleCore = New System.Windows.Forms.RadioButton()
        Me.multiCore = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.step4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.step5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel0 = New System.Windows.Forms.Panel()
        Me.step1 = New System.Windows.Forms.Label()
        Me.benvindo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lcd = New System.Windows.Forms.RadioButton()
        Me.crt = New System.Windows.Forms.RadioButton()
        Me.fullscr = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.step2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.fast = New System.Windows.Forms.RadioButton()
        Me.slow = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.hd = New System.Windows.Forms.RadioButton()
        Me.sd = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.step3 = New System.Windows.Forms.Label()
        Me.terminar = New System.Windows.Forms.Button()
        Me.seguinte = New System.Windows.Forms.Button()
        Me.anterior = New System.Windows.Forms.Button()
        Me.ShowWizard = New System.Windows.Forms.CheckBox()
        Me.WizardPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel0.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WizardPanel1
        '
        Me.WizardPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.WizardPanel1.Controls.Add(Me.Panel3)
        Me.WizardPanel1.Controls.Add(Me.Panel4)
        Me.WizardPanel1.Controls.Add(Me.Panel0)
        Me.WizardPanel1.Controls.Add(Me.Panel1)
        Me.WizardPanel1.Controls.Add(Me.Panel2)
        Me.WizardPanel1.Location = New System.Drawing.Point(12, 12)
        Me.WizardPanel1.Name = "WizardPanel1"
        Me.WizardPanel1.Size = New System.Drawing.Size(545, 320)
        Me.WizardPanel1.TabIndex = 0
        Me.WizardPanel1.UIPanels = New System.Windows.Forms.Panel() {Me.Panel0, Me.Panel1, Me.Panel2, Me.Panel3, Me.Panel4}
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.step4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(545, 320)
        Me.Panel3.TabIndex = 2
        Me.Panel3.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.noIso)
        Me.GroupBox4.Controls.Add(Me.yesIso)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 179)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(515, 67)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        '
        'noIso
        '
        Me.noIso.AutoSize = True
        Me.noIso.Checked = True
        Me.noIso.Location = New System.Drawing.Point(7, 44)
        Me.noIso.Name = "noIso"
        Me.noIso.Size = New System.Drawing.Size(39, 17)
        Me.noIso.TabIndex = 21
        Me.noIso.TabStop = True
        Me.noIso.Text = "No"
        Me.noIso.UseVisualStyleBackColor = True
        '
        'yesIso
        '
        Me.yesIso.AutoSize = True
        Me.yesIso.Location = New System.Drawing.Point(7, 14)
        Me.yesIso.Name = "yesIso"
        Me.yesIso.Size = New System.Drawing.Size(43, 17)
        Me.yesIso.TabIndex = 20
        Me.yesIso.Text = "Yes"
        Me.yesIso.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.singleCore)
        Me.GroupBox3.Controls.Add(Me.multiCore)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 70)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(515, 67)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        '
        'singleCore
        '
        Me.singleCore.AutoSize = True
        Me.singleCore.Checked = True
        Me.singleCore.Location = New System.Drawing.Point(6, 12)
        Me.singleCore.Name = "singleCore"
        Me.singleCore.Size = New System.Drawing.Size(79, 17)
        Me.singleCore.TabIndex = 8
        Me.singleCore.TabStop = True
        Me.singleCore.Text = "Single Core"
        Me.singleCore.UseVisualStyleBackColor = True
        '
        'multiCore
        '
        Me.multiCore.AutoSize = True
        Me.multiCore.Location = New System.Drawing.Point(6, 42)
        Me.multiCore.Name = "multiCore"
        Me.multiCore.Size = New System.Drawing.Size(134, 17)
        Me.multiCore.TabIndex = 9
        Me.multiCore.Text = "Dual Core / Quad Core"
        Me.multiCore.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Please select your system type"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(221, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Do you wish to make a DVD Image ( ISO )  ? "
        '
        'step4
        '
        Me.step4.AutoSize = True
        Me.step4.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.step4.Location = New System.Drawing.Point(14, 19)
        Me.step4.Name = "step4"
        Me.step4.Size = New System.Drawing.Size(54, 16)
        Me.step4.TabIndex = 2
        Me.step4.Text = "Step 4"
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.step5)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(545, 320)
        Me.Panel4.TabIndex = 3
        Me.Panel4.Visible = False
        '
        'step5
        '
        Me.step5.AutoSize = True
        Me.step5.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.step5.Location = New System.Drawing.Point(14, 19)
        Me.step5.Name = "step5"
        Me.step5.Size = New System.Drawing.Size(54, 16)
        Me.step5.TabIndex = 5
        Me.step5.Text = "Step 5"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(381, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Congratulations. You have successfully configured  AVI2ISO to your preference"
        '
        'Panel0
        '
        Me.Panel0.AutoScroll = True
        Me.Panel0.BackColor = System.Drawing.SystemColors.Control
        Me.Panel0.Controls.Add(Me.step1)
        Me.Panel0.Controls.Add(Me.benvindo)
        Me.Panel0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel0.Location = New System.Drawing.Point(0, 0)
        Me.Panel0.Name = "Panel0"
        Me.Panel0.Size = New System.Drawing.Size(545, 320)
        Me.Panel0.TabIndex = 0
        '
        'step1
        '
        Me.step1.AutoSize = True
        Me.step1.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.step1.Location = New System.Drawing.Point(14, 19)
        Me.step1.Name = "step1"
        Me.step1.Size = New System.Drawing.Size(54, 16)
        Me.step1.TabIndex = 3
        Me.step1.Text = "Step 1"
        '
        'benvindo
        '
        Me.benvindo.AutoSize = True
        Me.benvindo.Location = New System.Drawing.Point(16, 51)
        Me.benvindo.Name = "benvindo"
        Me.benvindo.Size = New System.Drawing.Size(431, 13)
        Me.benvindo.TabIndex = 2
        Me.benvindo.Text = "Welcome to Conversion Wizard . This will help you to configure the program in a f" & _
            "ew steps"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.lcd)
        Me.Panel1.Controls.Add(Me.crt)
        Me.Panel1.Controls.Add(Me.fullscr)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.step2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(545, 320)
        Me.Panel1.TabIndex = 0
        Me.Panel1.Visible = False
        '
        'lcd
        '
        Me.lcd.AutoSize = True
        Me.lcd.Location = New System.Drawing.Point(25, 112)
        Me.lcd.Name = "lcd"
        Me.lcd.Size = New System.Drawing.Size(46, 17)
        Me.lcd.TabIndex = 16
        Me.lcd.Text = "16:9"
        Me.lcd.UseVisualStyleBackColor = True
        '
        'crt
        '
        Me.crt.AutoSize = True
        Me.crt.Checked = True
        Me.crt.Location = New System.Drawing.Point(25, 81)
        Me.crt.Name = "crt"
        Me.crt.Size = New System.Drawing.Size(40, 17)
        Me.crt.TabIndex = 15
        Me.crt.TabStop = True
        Me.crt.Text = "4:3"
        Me.crt.UseVisualStyleBackColor = True
        '
        'fullscr
        '
        Me.fullscr.AutoSize = True
        Me.fullscr.Location = New System.Drawing.Point(25, 143)
        Me.fullscr.Name = "fullscr"
        Me.fullscr.Size = New System.Drawing.Size(78, 17)
        Me.fullscr.TabIndex = 14
        Me.fullscr.Text = "Full Screen"
        Me.fullscr.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(181, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Please select your output for your TV"
        '
        'step2
        '
        Me.step2.AutoSize = True
        Me.step2.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.step2.Location = New System.Drawing.Point(14, 19)
        Me.step2.Name = "step2"
        Me.step2.Size = New System.Drawing.Size(54, 16)
        Me.step2.TabIndex = 1
        Me.step2.Text = "Step 2"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.step3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(545, 320)
        Me.Panel2.TabIndex = 1
        Me.Panel2.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fast)
        Me.GroupBox2.Controls.Add(Me.slow)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 179)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(515, 67)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        '
        'fast
        '
        Me.fast.AutoSize = True
        Me.fast.Checked = True
        Me.fast.Location = New System.Drawing.Point(6, 12)
        Me.fast.Name = "fast"
        Me.fast.Size = New System.Drawing.Size(115, 17)
        Me.fast.TabIndex = 8
        Me.fast.TabStop = True
        Me.fast.Text = "Fast ( Low Quality )"
        Me.fast.UseVisualStyleBackColor = True
        '
        'slow
        '
        Me.slow.AutoSize = True
        Me.slow.Location = New System.Drawing.Point(6, 42)
        Me.slow.Name = "slow"
        Me.slow.Size = New System.Drawing.Size(120, 17)
        Me.slow.TabIndex = 9
        Me.slow.Text = "Slow ( High Quality )"
        Me.slow.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.hd)
        Me.GroupBox1.Controls.Add(Me.sd)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(515, 67)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'hd
        '
        Me.hd.AutoSize = True
        Me.hd.Location = New System.Drawing.Point(6, 44)
        Me.hd.Name = "hd"
        Me.hd.Size = New System.Drawing.Size(119, 17)
        Me.hd.TabIndex = 11
        Me.hd.Text = "HD - High Definition"
        Me.hd.UseVisualStyleBackColor = True
        '
        'sd
        '
        Me.sd.AutoSize = True
        Me.sd.Checked = True
        Me.sd.Location = New System.Drawing.Point(6, 14)
        Me.sd.Name = "sd"
        Me.sd.Size = New System.Drawing.Size(139, 17)
        Me.sd.TabIndex = 10
        Me.sd.TabStop = True
        Me.sd.Text = "SD - Standard Definition"
        Me.sd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Please select your source type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Please select quality profile for your source type"
        '
        'step3
        '
        Me.step3.AutoSize = True
        Me.step3.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.step3.Location = New System.Drawing.Point(14, 19)
        Me.step3.Name = "step3"
        Me.step3.Size = New System.Drawing.Size(54, 16)
        Me.step3.TabIndex = 3
        Me.step3.Text = "Step 3"
        '
        'terminar
        '
        Me.terminar.Enabled = False
        Me.terminar.Location = New System.Drawing.Point(404, 367)
        Me.terminar.Name = "terminar"
        Me.terminar.Size = New System.Drawing.Size(87, 33)
        Me.terminar.TabIndex = 7
        Me.terminar.Text = "Finish"
        Me.terminar.UseVisualStyleBackColor = True
        '
        'seguinte
        '
        Me.seguinte.Location = New System.Drawing.Point(197, 367)
        Me.seguinte.Name = "seguinte"
        Me.seguinte.Size = New System.Drawing.Size(87, 33)
        Me.seguinte.TabIndex = 6
        Me.seguinte.Text = "Next"
        Me.seguinte.UseVisualStyleBackColor = True
        '
        'anterior
        '
        Me.anterior.Enabled = False
        Me.anterior.Location = New System.Drawing.Point(70, 367)
        Me.anterior.Name = "anterior"
        Me.anterior.Size = New System.Drawing.Size(87, 33)
        Me.anterior.TabIndex = 5
        Me.anterior.Text = "Previous"
        Me.anterior.UseVisualStyleBackColor = True
        '
        'ShowWizard
        '
        Me.ShowWizard.AutoSize = True
        Me.ShowWizard.Location = New System.Drawing.Point(29, 338)
        Me.ShowWizard.Name = "ShowWizard"
        Me.ShowWizard.Size = New System.Drawing.Size(160, 17)
        Me.ShowWizard.TabIndex = 8
        Me.ShowWizard.Text = "Don't show this wizard again"
        Me.ShowWizard.UseVisualStyleBackColor = True
        '
        'Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 413)
        Me.Controls.Add(Me.ShowWizard)
        Me.Controls.Add(Me.terminar)
        Me.Controls.Add(Me.seguinte)
        Me.Controls.Add(Me.anterior)
        Me.Controls.Add(Me.WizardPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AVI2ISO Wizard"
        Me.WizardPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel0.ResumeLayout(False)
        Me.Panel0.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardPanel1 As WizardControl.WizardPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents step2 As System.Windows.Forms.Label
    Friend WithEvents terminar As System.Windows.Forms.Button
    Friend WithEvents seguinte As System.Windows.Forms.Button
    Friend WithEvents anterior As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents step3 As System.Windows.Forms.Label
    Friend WithEvents slow As System.Windows.Forms.RadioButton
    Friend WithEvents fast As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents crt As System.Windows.Forms.RadioButton
    Friend WithEvents fullscr As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ShowWizard As System.Windows.Forms.CheckBox
    Friend WithEvents lcd As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents step4 As System.Windows.Forms.Label
    Friend WithEvents noIso As System.Windows.Forms.RadioButton
    Friend WithEvents yesIso As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel0 As System.Windows.Forms.Panel
    Friend WithEvents step1 As System.Windows.Forms.Label
    Friend WithEvents benvindo As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents step5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hd As System.Windows.Forms.RadioButton
    Friend WithEvents sd As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents singleCore As System.Windows.Forms.RadioButton
    Friend WithEvents multiCore As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
