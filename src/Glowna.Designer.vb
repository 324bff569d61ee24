<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Glowna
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Glowna))
        Me.Lista = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.srgb = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Presets = New System.Windows.Forms.ComboBox()
        Me.Out = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pm = New System.Windows.Forms.CheckBox()
        Me.dd = New System.Windows.Forms.CheckBox()
        Me.da = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.il_files = New System.Windows.Forms.NumericUpDown()
        Me.Count_sets = New System.Windows.Forms.Label()
        Me.il_setow = New System.Windows.Forms.TextBox()
        Me.tb_cmd = New System.Windows.Forms.TextBox()
        Me.OpenHDR = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.snshdr_l = New System.Windows.Forms.ToolStripStatusLabel()
        Me.postep = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.prog = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFolder_ = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.OpenFolder = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Noise = New System.Windows.Forms.TrackBar()
        Me.noise_l = New System.Windows.Forms.Label()
        Me.NoiseV = New System.Windows.Forms.Label()
        Me.o_group = New System.Windows.Forms.GroupBox()
        Me.tb_fn = New System.Windows.Forms.TextBox()
        Me.o_user = New System.Windows.Forms.RadioButton()
        Me.o_default = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lang = New System.Windows.Forms.ComboBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.il_files, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.Noise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.o_group.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lista
        '
        Me.Lista.AllowDrop = True
        Me.Lista.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.Lista.FullRowSelect = True
        Me.Lista.GridLines = True
        Me.Lista.Location = New System.Drawing.Point(6, 49)
        Me.Lista.Name = "Lista"
        Me.Lista.Size = New System.Drawing.Size(378, 157)
        Me.Lista.TabIndex = 3
        Me.Lista.UseCompatibleStateImageBehavior = False
        Me.Lista.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Lp."
        Me.ColumnHeader1.Width = 29
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nazwa pliku"
        Me.ColumnHeader2.Width = 122
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Pełna nazwa"
        Me.ColumnHeader3.Width = 200
        '
        'OpenFile
        '
        Me.OpenFile.DefaultExt = "jpg"
        Me.OpenFile.Filter = "JPEG files|*.jpg|TIFF files|*.tiff"
        Me.OpenFile.Multiselect = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 236)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(186, 42)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Zminiejszenie rozmiaru"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 17)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "x1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(141, 17)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton4.TabIndex = 9
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "x4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(51, 17)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "x2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(96, 17)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "x3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'srgb
        '
        Me.srgb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.srgb.Location = New System.Drawing.Point(204, 314)
        Me.srgb.Name = "srgb"
        Me.srgb.Size = New System.Drawing.Size(180, 30)
        Me.srgb.TabIndex = 15
        Me.srgb.Text = "Konwertuj do profilu koloru sRGB IEC61966-2.1"
        Me.srgb.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Profil:"
        '
        'Presets
        '
        Me.Presets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Presets.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Presets.FormattingEnabled = True
        Me.Presets.Items.AddRange(New Object() {"Default", "Dramatic", "Interior", "LDR", "Natural", "Neutral", "Night", "Soft"})
        Me.Presets.Location = New System.Drawing.Point(55, 287)
        Me.Presets.Name = "Presets"
        Me.Presets.Size = New System.Drawing.Size(128, 21)
        Me.Presets.Sorted = True
        Me.Presets.TabIndex = 13
        '
        'Out
        '
        Me.Out.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Out.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Out.FormattingEnabled = True
        Me.Out.Items.AddRange(New Object() {"JPEG", "TIFF 8bit", "TIFF 16bit"})
        Me.Out.Location = New System.Drawing.Point(101, 314)
        Me.Out.Name = "Out"
        Me.Out.Size = New System.Drawing.Size(82, 21)
        Me.Out.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 317)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Format wyjściowy:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pm)
        Me.GroupBox1.Controls.Add(Me.dd)
        Me.GroupBox1.Controls.Add(Me.da)
        Me.GroupBox1.Location = New System.Drawing.Point(198, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(186, 72)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opcje"
        '
        'pm
        '
        Me.pm.AutoSize = True
        Me.pm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pm.Location = New System.Drawing.Point(6, 52)
        Me.pm.Name = "pm"
        Me.pm.Size = New System.Drawing.Size(71, 17)
        Me.pm.TabIndex = 12
        Me.pm.Text = "Panorama"
        Me.pm.UseVisualStyleBackColor = True
        '
        'dd
        '
        Me.dd.AutoSize = True
        Me.dd.Checked = True
        Me.dd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.dd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.dd.Location = New System.Drawing.Point(6, 34)
        Me.dd.Name = "dd"
        Me.dd.Size = New System.Drawing.Size(55, 17)
        Me.dd.TabIndex = 11
        Me.dd.Text = "Duszki"
        Me.dd.UseVisualStyleBackColor = True
        '
        'da
        '
        Me.da.AutoSize = True
        Me.da.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.da.Location = New System.Drawing.Point(6, 16)
        Me.da.Name = "da"
        Me.da.Size = New System.Drawing.Size(82, 17)
        Me.da.TabIndex = 10
        Me.da.Text = "Wyrównanie"
        Me.da.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 217)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Liczba plików w zestawie:"
        '
        'il_files
        '
        Me.il_files.Location = New System.Drawing.Point(144, 215)
        Me.il_files.Maximum = New Decimal(New Integer() {11, 0, 0, 0})
        Me.il_files.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.il_files.Name = "il_files"
        Me.il_files.Size = New System.Drawing.Size(44, 20)
        Me.il_files.TabIndex = 4
        Me.il_files.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Count_sets
        '
        Me.Count_sets.AutoSize = True
        Me.Count_sets.Location = New System.Drawing.Point(201, 217)
        Me.Count_sets.Name = "Count_sets"
        Me.Count_sets.Size = New System.Drawing.Size(91, 13)
        Me.Count_sets.TabIndex = 31
        Me.Count_sets.Text = "Liczba zestawów:"
        '
        'il_setow
        '
        Me.il_setow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.il_setow.Location = New System.Drawing.Point(298, 215)
        Me.il_setow.Name = "il_setow"
        Me.il_setow.ReadOnly = True
        Me.il_setow.Size = New System.Drawing.Size(59, 20)
        Me.il_setow.TabIndex = 5
        Me.il_setow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_cmd
        '
        Me.tb_cmd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_cmd.Location = New System.Drawing.Point(6, 442)
        Me.tb_cmd.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.tb_cmd.Name = "tb_cmd"
        Me.tb_cmd.ReadOnly = True
        Me.tb_cmd.Size = New System.Drawing.Size(378, 20)
        Me.tb_cmd.TabIndex = 33
        Me.tb_cmd.TabStop = False
        '
        'OpenHDR
        '
        Me.OpenHDR.FileName = "SNS-HDR.exe"
        Me.OpenHDR.Filter = "Executable file|SNS-HDR.exe"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.snshdr_l, Me.postep, Me.ToolStripStatusLabel2, Me.prog})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 465)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(392, 22)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'snshdr_l
        '
        Me.snshdr_l.Name = "snshdr_l"
        Me.snshdr_l.Size = New System.Drawing.Size(175, 17)
        Me.snshdr_l.Spring = True
        '
        'postep
        '
        Me.postep.Maximum = 10
        Me.postep.Name = "postep"
        Me.postep.Size = New System.Drawing.Size(200, 16)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'prog
        '
        Me.prog.Name = "prog"
        Me.prog.Size = New System.Drawing.Size(0, 17)
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(292, 398)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(92, 40)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Anuluj"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'OpenFolder
        '
        Me.OpenFolder.Image = CType(resources.GetObject("OpenFolder.Image"), System.Drawing.Image)
        Me.OpenFolder.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.OpenFolder.Location = New System.Drawing.Point(135, 6)
        Me.OpenFolder.Name = "OpenFolder"
        Me.OpenFolder.Size = New System.Drawing.Size(123, 40)
        Me.OpenFolder.TabIndex = 1
        Me.OpenFolder.Text = "Otwórz katalog"
        Me.OpenFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OpenFolder.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(197, 398)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 40)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "Wykonaj"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(264, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(119, 40)
        Me.Button4.TabIndex = 2
        Me.Button4.Tag = ""
        Me.Button4.Text = "SNS-HDR Lite"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.folder
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(6, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 40)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Otwórz plik(i)"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Noise
        '
        Me.Noise.BackColor = System.Drawing.Color.LightGray
        Me.Noise.LargeChange = 2
        Me.Noise.Location = New System.Drawing.Point(198, 364)
        Me.Noise.Maximum = 9
        Me.Noise.Name = "Noise"
        Me.Noise.Size = New System.Drawing.Size(183, 45)
        Me.Noise.TabIndex = 16
        '
        'noise_l
        '
        Me.noise_l.AutoSize = True
        Me.noise_l.Location = New System.Drawing.Point(201, 347)
        Me.noise_l.Name = "noise_l"
        Me.noise_l.Size = New System.Drawing.Size(166, 13)
        Me.noise_l.TabIndex = 38
        Me.noise_l.Text = "Redukcja szumu w plikach RAW:"
        '
        'NoiseV
        '
        Me.NoiseV.AutoSize = True
        Me.NoiseV.Font = New System.Drawing.Font("Cambria", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NoiseV.Location = New System.Drawing.Point(370, 345)
        Me.NoiseV.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.NoiseV.Name = "NoiseV"
        Me.NoiseV.Size = New System.Drawing.Size(17, 17)
        Me.NoiseV.TabIndex = 39
        Me.NoiseV.Text = "0"
        '
        'o_group
        '
        Me.o_group.Controls.Add(Me.tb_fn)
        Me.o_group.Controls.Add(Me.o_user)
        Me.o_group.Controls.Add(Me.o_default)
        Me.o_group.Location = New System.Drawing.Point(6, 341)
        Me.o_group.Name = "o_group"
        Me.o_group.Size = New System.Drawing.Size(186, 68)
        Me.o_group.TabIndex = 17
        Me.o_group.TabStop = False
        Me.o_group.Text = "Nazwa pliku wynikowego"
        '
        'tb_fn
        '
        Me.tb_fn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tb_fn.Location = New System.Drawing.Point(10, 41)
        Me.tb_fn.Name = "tb_fn"
        Me.tb_fn.Size = New System.Drawing.Size(167, 20)
        Me.tb_fn.TabIndex = 19
        '
        'o_user
        '
        Me.o_user.AutoSize = True
        Me.o_user.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.o_user.Location = New System.Drawing.Point(90, 18)
        Me.o_user.Name = "o_user"
        Me.o_user.Size = New System.Drawing.Size(65, 17)
        Me.o_user.TabIndex = 18
        Me.o_user.TabStop = True
        Me.o_user.Text = "Własna:"
        Me.o_user.UseVisualStyleBackColor = True
        '
        'o_default
        '
        Me.o_default.AutoSize = True
        Me.o_default.Checked = True
        Me.o_default.Cursor = System.Windows.Forms.Cursors.Default
        Me.o_default.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.o_default.Location = New System.Drawing.Point(10, 18)
        Me.o_default.Name = "o_default"
        Me.o_default.Size = New System.Drawing.Size(70, 17)
        Me.o_default.TabIndex = 17
        Me.o_default.TabStop = True
        Me.o_default.Text = "Domyślna"
        Me.o_default.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 418)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Język"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lang
        '
        Me.Lang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Lang.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Lang.FormattingEnabled = True
        Me.Lang.Items.AddRange(New Object() {"Polski", "English"})
        Me.Lang.Location = New System.Drawing.Point(96, 415)
        Me.Lang.Name = "Lang"
        Me.Lang.Size = New System.Drawing.Size(93, 21)
        Me.Lang.TabIndex = 20
        Me.Lang.TabStop = False
        '
        'Glowna
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.LightGray
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(392, 487)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Lang)
        Me.Controls.Add(Me.o_group)
        Me.Controls.Add(Me.NoiseV)
        Me.Controls.Add(Me.noise_l)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Noise)
        Me.Controls.Add(Me.OpenFolder)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tb_cmd)
        Me.Controls.Add(Me.il_setow)
        Me.Controls.Add(Me.Count_sets)
        Me.Controls.Add(Me.il_files)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.srgb)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Presets)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Out)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Lista)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Glowna"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SNS-HDR Lite Batch GUI"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.il_files, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.Noise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.o_group.ResumeLayout(False)
        Me.o_group.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lista As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents srgb As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Presets As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Out As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pm As System.Windows.Forms.CheckBox
    Friend WithEvents dd As System.Windows.Forms.CheckBox
    Friend WithEvents da As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents il_files As System.Windows.Forms.NumericUpDown
    Friend WithEvents Count_sets As System.Windows.Forms.Label
    Friend WithEvents il_setow As System.Windows.Forms.TextBox
    Friend WithEvents tb_cmd As System.Windows.Forms.TextBox
    Friend WithEvents OpenHDR As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFolder As System.Windows.Forms.Button
    Friend WithEvents OpenFolder_ As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Noise As System.Windows.Forms.TrackBar
    Friend WithEvents noise_l As System.Windows.Forms.Label
    Friend WithEvents NoiseV As System.Windows.Forms.Label
    Friend WithEvents o_group As System.Windows.Forms.GroupBox
    Friend WithEvents tb_fn As System.Windows.Forms.TextBox
    Friend WithEvents o_user As System.Windows.Forms.RadioButton
    Friend WithEvents o_default As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lang As System.Windows.Forms.ComboBox
    Friend WithEvents snshdr_l As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents postep As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents prog As System.Windows.Forms.ToolStripStatusLabel

End Class
