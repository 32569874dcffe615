Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Grid1 = New FlexCell.Grid()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Texhym = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Butdelhc = New System.Windows.Forms.Button()
        Me.Butbchc = New System.Windows.Forms.Button()
        Me.Comhc = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Chexcel = New System.Windows.Forms.CheckBox()
        Me.Labrs = New System.Windows.Forms.Label()
        Me.Labtsum = New System.Windows.Forms.Label()
        Me.Comhc1 = New System.Windows.Forms.ComboBox()
        Me.Comcx1 = New System.Windows.Forms.ComboBox()
        Me.Labhc = New System.Windows.Forms.Label()
        Me.Labcx = New System.Windows.Forms.Label()
        Me.Chezxt = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Radirz2 = New System.Windows.Forms.RadioButton()
        Me.Radirz3 = New System.Windows.Forms.RadioButton()
        Me.Radirz1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Comhclx = New System.Windows.Forms.ComboBox()
        Me.Butllhc = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Chegzw = New System.Windows.Forms.CheckedListBox()
        Me.Chekzw = New System.Windows.Forms.CheckBox()
        Me.Checr = New System.Windows.Forms.CheckBox()
        Me.Radileft = New System.Windows.Forms.RadioButton()
        Me.Radiright = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Radihcn = New System.Windows.Forms.RadioButton()
        Me.Radihc = New System.Windows.Forms.RadioButton()
        Me.Grid3 = New FlexCell.Grid()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Butzwok = New System.Windows.Forms.Button()
        Me.Labidex = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Chepl = New System.Windows.Forms.CheckBox()
        Me.Radcxo = New System.Windows.Forms.RadioButton()
        Me.Radcxn = New System.Windows.Forms.RadioButton()
        Me.Checx1 = New System.Windows.Forms.CheckedListBox()
        Me.Texzw2 = New System.Windows.Forms.TextBox()
        Me.Texzw1 = New System.Windows.Forms.TextBox()
        Me.Texzws = New System.Windows.Forms.TextBox()
        Me.Texccb = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Texzw = New System.Windows.Forms.TextBox()
        Me.Texxm = New System.Windows.Forms.TextBox()
        Me.Chein = New System.Windows.Forms.CheckBox()
        Me.Texdw = New System.Windows.Forms.TextBox()
        Me.Combjb = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Butadd = New System.Windows.Forms.Button()
        Me.Radjb = New System.Windows.Forms.RadioButton()
        Me.Radzw = New System.Windows.Forms.RadioButton()
        Me.Radxm = New System.Windows.Forms.RadioButton()
        Me.Raddw = New System.Windows.Forms.RadioButton()
        Me.Comcx = New System.Windows.Forms.ComboBox()
        Me.Butdelcx = New System.Windows.Forms.Button()
        Me.Butsave1 = New System.Windows.Forms.Button()
        Me.Checx = New System.Windows.Forms.CheckedListBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Labexpl = New System.Windows.Forms.Label()
        Me.Butexop = New System.Windows.Forms.Button()
        Me.Butexfh = New System.Windows.Forms.Button()
        Me.Radex = New System.Windows.Forms.RadioButton()
        Me.Radac = New System.Windows.Forms.RadioButton()
        Me.Grid2 = New FlexCell.Grid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menadd = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuall = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menupos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Comvul = New System.Windows.Forms.ComboBox()
        Me.Comyy = New System.Windows.Forms.ComboBox()
        Me.Comxm = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Butdel = New System.Windows.Forms.Button()
        Me.Butsave = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Chezdw = New System.Windows.Forms.CheckBox()
        Me.nudzdw = New System.Windows.Forms.NumericUpDown()
        Me.nudjg = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Grid4 = New FlexCell.Grid()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Butzhc = New System.Windows.Forms.Button()
        Me.Buthelp = New System.Windows.Forms.Button()
        Me.Butabout = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Butmr = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Labt1nr = New System.Windows.Forms.Label()
        Me.Labtnr = New System.Windows.Forms.Label()
        Me.Texju2 = New System.Windows.Forms.TextBox()
        Me.Texju3 = New System.Windows.Forms.TextBox()
        Me.Texju1 = New System.Windows.Forms.TextBox()
        Me.Texfbt = New System.Windows.Forms.TextBox()
        Me.Chetime = New System.Windows.Forms.CheckBox()
        Me.Chebt2 = New System.Windows.Forms.CheckBox()
        Me.Chebt1 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Labtxx1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Labtxx = New System.Windows.Forms.Label()
        Me.Butbt1 = New System.Windows.Forms.Button()
        Me.Butbt = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Chezh = New System.Windows.Forms.CheckBox()
        Me.Labxx3 = New System.Windows.Forms.Label()
        Me.Butzh = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Cherzh = New System.Windows.Forms.CheckBox()
        Me.Labxx2 = New System.Windows.Forms.Label()
        Me.Butrz = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Chelh = New System.Windows.Forms.CheckBox()
        Me.Cheztatuo = New System.Windows.Forms.CheckBox()
        Me.Labxx1 = New System.Windows.Forms.Label()
        Me.Butname = New System.Windows.Forms.Button()
        Me.Texw = New System.Windows.Forms.TextBox()
        Me.Texh = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FD1 = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.nudzdw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudjg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 703)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 31)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Grid1
        '
        Me.Grid1.AllowUserResizing = FlexCell.ResizeEnum.resizeNone
        Me.Grid1.BackColor1 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Grid1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Grid1.CellBorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.Grid1.CheckedImage = CType(resources.GetObject("Grid1.CheckedImage"), System.Drawing.Bitmap)
        Me.Grid1.DefaultFont = New System.Drawing.Font("宋体", 9.0!)
        Me.Grid1.DisplayClientBorder = False
        Me.Grid1.DisplayFocusRect = False
        Me.Grid1.Enabled = False
        Me.Grid1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Grid1.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid1.Location = New System.Drawing.Point(87, 698)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.ScrollBars = FlexCell.ScrollBarsEnum.ssNone
        Me.Grid1.Size = New System.Drawing.Size(441, 27)
        Me.Grid1.TabIndex = 2
        Me.Grid1.UncheckedImage = CType(resources.GetObject("Grid1.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1123, 751)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Texhym)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1115, 726)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "排座设置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Texhym
        '
        Me.Texhym.Location = New System.Drawing.Point(522, 10)
        Me.Texhym.Name = "Texhym"
        Me.Texhym.Size = New System.Drawing.Size(577, 21)
        Me.Texhym.TabIndex = 2
        Me.Texhym.Text = "XX市（县）XX会议"
        Me.Texhym.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(465, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "会议名称"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Butdelhc)
        Me.GroupBox4.Controls.Add(Me.Butbchc)
        Me.GroupBox4.Controls.Add(Me.Comhc)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.Radihcn)
        Me.GroupBox4.Controls.Add(Me.Radihc)
        Me.GroupBox4.Controls.Add(Me.Grid3)
        Me.GroupBox4.Location = New System.Drawing.Point(799, 37)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(310, 685)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "会场设置"
        '
        'Butdelhc
        '
        Me.Butdelhc.Location = New System.Drawing.Point(205, 321)
        Me.Butdelhc.Name = "Butdelhc"
        Me.Butdelhc.Size = New System.Drawing.Size(95, 27)
        Me.Butdelhc.TabIndex = 10
        Me.Butdelhc.Text = "删除会场"
        Me.Butdelhc.UseVisualStyleBackColor = True
        '
        'Butbchc
        '
        Me.Butbchc.Location = New System.Drawing.Point(117, 321)
        Me.Butbchc.Name = "Butbchc"
        Me.Butbchc.Size = New System.Drawing.Size(82, 27)
        Me.Butbchc.TabIndex = 10
        Me.Butbchc.Text = "保存会场"
        Me.Butbchc.UseVisualStyleBackColor = True
        '
        'Comhc
        '
        Me.Comhc.FormattingEnabled = True
        Me.Comhc.Location = New System.Drawing.Point(117, 295)
        Me.Comhc.Name = "Comhc"
        Me.Comhc.Size = New System.Drawing.Size(183, 20)
        Me.Comhc.TabIndex = 9
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Chexcel)
        Me.GroupBox7.Controls.Add(Me.Labrs)
        Me.GroupBox7.Controls.Add(Me.Labtsum)
        Me.GroupBox7.Controls.Add(Me.Comhc1)
        Me.GroupBox7.Controls.Add(Me.Comcx1)
        Me.GroupBox7.Controls.Add(Me.Labhc)
        Me.GroupBox7.Controls.Add(Me.Labcx)
        Me.GroupBox7.Controls.Add(Me.Chezxt)
        Me.GroupBox7.Controls.Add(Me.Button4)
        Me.GroupBox7.Controls.Add(Me.Button2)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 560)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(296, 114)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "入座"
        '
        'Chexcel
        '
        Me.Chexcel.AutoSize = True
        Me.Chexcel.Location = New System.Drawing.Point(109, 19)
        Me.Chexcel.Name = "Chexcel"
        Me.Chexcel.Size = New System.Drawing.Size(78, 16)
        Me.Chexcel.TabIndex = 13
        Me.Chexcel.Text = "生成Excel"
        Me.Chexcel.UseVisualStyleBackColor = True
        '
        'Labrs
        '
        Me.Labrs.AutoSize = True
        Me.Labrs.Location = New System.Drawing.Point(239, 68)
        Me.Labrs.Name = "Labrs"
        Me.Labrs.Size = New System.Drawing.Size(35, 12)
        Me.Labrs.TabIndex = 12
        Me.Labrs.Text = "Labrs"
        '
        'Labtsum
        '
        Me.Labtsum.AutoSize = True
        Me.Labtsum.Location = New System.Drawing.Point(239, 94)
        Me.Labtsum.Name = "Labtsum"
        Me.Labtsum.Size = New System.Drawing.Size(47, 12)
        Me.Labtsum.TabIndex = 11
        Me.Labtsum.Text = "Labtsum"
        '
        'Comhc1
        '
        Me.Comhc1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comhc1.FormattingEnabled = True
        Me.Comhc1.Location = New System.Drawing.Point(46, 88)
        Me.Comhc1.Name = "Comhc1"
        Me.Comhc1.Size = New System.Drawing.Size(180, 20)
        Me.Comhc1.TabIndex = 10
        '
        'Comcx1
        '
        Me.Comcx1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comcx1.FormattingEnabled = True
        Me.Comcx1.Location = New System.Drawing.Point(46, 65)
        Me.Comcx1.Name = "Comcx1"
        Me.Comcx1.Size = New System.Drawing.Size(180, 20)
        Me.Comcx1.TabIndex = 9
        '
        'Labhc
        '
        Me.Labhc.AutoSize = True
        Me.Labhc.Location = New System.Drawing.Point(6, 94)
        Me.Labhc.Name = "Labhc"
        Me.Labhc.Size = New System.Drawing.Size(29, 12)
        Me.Labhc.TabIndex = 8
        Me.Labhc.Text = "会场"
        '
        'Labcx
        '
        Me.Labcx.AutoSize = True
        Me.Labcx.Location = New System.Drawing.Point(2, 69)
        Me.Labcx.Name = "Labcx"
        Me.Labcx.Size = New System.Drawing.Size(41, 12)
        Me.Labcx.TabIndex = 8
        Me.Labcx.Text = "出席表"
        '
        'Chezxt
        '
        Me.Chezxt.AutoSize = True
        Me.Chezxt.Location = New System.Drawing.Point(8, 44)
        Me.Chezxt.Name = "Chezxt"
        Me.Chezxt.Size = New System.Drawing.Size(276, 16)
        Me.Chezxt.TabIndex = 7
        Me.Chezxt.Text = "与主席台安排打印到同一页面，请选择主席台："
        Me.Chezxt.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(195, 15)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(89, 23)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "打印设置(&P)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "安排入座(&R)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Radirz2)
        Me.GroupBox6.Controls.Add(Me.Radirz3)
        Me.GroupBox6.Controls.Add(Me.Radirz1)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 502)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(298, 54)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "入座方式"
        '
        'Radirz2
        '
        Me.Radirz2.AutoSize = True
        Me.Radirz2.Location = New System.Drawing.Point(6, 34)
        Me.Radirz2.Name = "Radirz2"
        Me.Radirz2.Size = New System.Drawing.Size(143, 16)
        Me.Radirz2.TabIndex = 5
        Me.Radirz2.TabStop = True
        Me.Radirz2.Text = "从中间开始，右左入座"
        Me.Radirz2.UseVisualStyleBackColor = True
        '
        'Radirz3
        '
        Me.Radirz3.AutoSize = True
        Me.Radirz3.Location = New System.Drawing.Point(157, 17)
        Me.Radirz3.Name = "Radirz3"
        Me.Radirz3.Size = New System.Drawing.Size(71, 16)
        Me.Radirz3.TabIndex = 5
        Me.Radirz3.TabStop = True
        Me.Radirz3.Text = "按座位号"
        Me.Radirz3.UseVisualStyleBackColor = True
        Me.Radirz3.Visible = False
        '
        'Radirz1
        '
        Me.Radirz1.AutoSize = True
        Me.Radirz1.Location = New System.Drawing.Point(6, 16)
        Me.Radirz1.Name = "Radirz1"
        Me.Radirz1.Size = New System.Drawing.Size(143, 16)
        Me.Radirz1.TabIndex = 5
        Me.Radirz1.TabStop = True
        Me.Radirz1.Text = "从中间开始，左右入座"
        Me.Radirz1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Comhclx)
        Me.GroupBox5.Controls.Add(Me.Butllhc)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Chegzw)
        Me.GroupBox5.Controls.Add(Me.Chekzw)
        Me.GroupBox5.Controls.Add(Me.Checr)
        Me.GroupBox5.Controls.Add(Me.Radileft)
        Me.GroupBox5.Controls.Add(Me.Radiright)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 345)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(296, 157)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "会场座位"
        '
        'Comhclx
        '
        Me.Comhclx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comhclx.FormattingEnabled = True
        Me.Comhclx.Location = New System.Drawing.Point(186, 16)
        Me.Comhclx.Name = "Comhclx"
        Me.Comhclx.Size = New System.Drawing.Size(102, 20)
        Me.Comhclx.TabIndex = 7
        '
        'Butllhc
        '
        Me.Butllhc.Location = New System.Drawing.Point(228, 17)
        Me.Butllhc.Name = "Butllhc"
        Me.Butllhc.Size = New System.Drawing.Size(50, 23)
        Me.Butllhc.TabIndex = 5
        Me.Butllhc.Text = "浏览会场(&V)"
        Me.Butllhc.UseVisualStyleBackColor = True
        Me.Butllhc.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(125, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "会场类型"
        '
        'Chegzw
        '
        Me.Chegzw.ColumnWidth = 50
        Me.Chegzw.FormattingEnabled = True
        Me.Chegzw.Location = New System.Drawing.Point(8, 70)
        Me.Chegzw.MultiColumn = True
        Me.Chegzw.Name = "Chegzw"
        Me.Chegzw.Size = New System.Drawing.Size(282, 84)
        Me.Chegzw.TabIndex = 7
        '
        'Chekzw
        '
        Me.Chekzw.AutoSize = True
        Me.Chekzw.Location = New System.Drawing.Point(197, 54)
        Me.Chekzw.Name = "Chekzw"
        Me.Chekzw.Size = New System.Drawing.Size(60, 16)
        Me.Chekzw.TabIndex = 6
        Me.Chekzw.Text = "全不选"
        Me.Chekzw.UseVisualStyleBackColor = True
        '
        'Checr
        '
        Me.Checr.AutoSize = True
        Me.Checr.Location = New System.Drawing.Point(228, 17)
        Me.Checr.Name = "Checr"
        Me.Checr.Size = New System.Drawing.Size(66, 16)
        Me.Checr.TabIndex = 6
        Me.Checr.Text = "S形缠绕"
        Me.Checr.UseVisualStyleBackColor = True
        Me.Checr.Visible = False
        '
        'Radileft
        '
        Me.Radileft.AutoSize = True
        Me.Radileft.Location = New System.Drawing.Point(6, 16)
        Me.Radileft.Name = "Radileft"
        Me.Radileft.Size = New System.Drawing.Size(107, 16)
        Me.Radileft.TabIndex = 5
        Me.Radileft.TabStop = True
        Me.Radileft.Text = "座位号从左向右"
        Me.Radileft.UseVisualStyleBackColor = True
        '
        'Radiright
        '
        Me.Radiright.AutoSize = True
        Me.Radiright.Location = New System.Drawing.Point(6, 35)
        Me.Radiright.Name = "Radiright"
        Me.Radiright.Size = New System.Drawing.Size(107, 16)
        Me.Radiright.TabIndex = 5
        Me.Radiright.TabStop = True
        Me.Radiright.Text = "座位号从右向左"
        Me.Radiright.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(185, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "勾选空座位（此座位不按排入坐）"
        '
        'Radihcn
        '
        Me.Radihcn.AutoSize = True
        Me.Radihcn.Location = New System.Drawing.Point(16, 324)
        Me.Radihcn.Name = "Radihcn"
        Me.Radihcn.Size = New System.Drawing.Size(71, 16)
        Me.Radihcn.TabIndex = 5
        Me.Radihcn.TabStop = True
        Me.Radihcn.Text = "新建会场"
        Me.Radihcn.UseVisualStyleBackColor = True
        '
        'Radihc
        '
        Me.Radihc.AutoSize = True
        Me.Radihc.Location = New System.Drawing.Point(16, 299)
        Me.Radihc.Name = "Radihc"
        Me.Radihc.Size = New System.Drawing.Size(95, 16)
        Me.Radihc.TabIndex = 5
        Me.Radihc.TabStop = True
        Me.Radihc.Text = "用以前的会场"
        Me.Radihc.UseVisualStyleBackColor = True
        '
        'Grid3
        '
        Me.Grid3.CheckedImage = CType(resources.GetObject("Grid3.CheckedImage"), System.Drawing.Bitmap)
        Me.Grid3.DefaultFont = New System.Drawing.Font("宋体", 9.0!)
        Me.Grid3.DisplayRowNumber = True
        Me.Grid3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Grid3.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid3.Location = New System.Drawing.Point(6, 16)
        Me.Grid3.Name = "Grid3"
        Me.Grid3.Size = New System.Drawing.Size(284, 273)
        Me.Grid3.TabIndex = 0
        Me.Grid3.UncheckedImage = CType(resources.GetObject("Grid3.UncheckedImage"), System.Drawing.Bitmap)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Butzwok)
        Me.GroupBox2.Controls.Add(Me.Labidex)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Chepl)
        Me.GroupBox2.Controls.Add(Me.Radcxo)
        Me.GroupBox2.Controls.Add(Me.Radcxn)
        Me.GroupBox2.Controls.Add(Me.Checx1)
        Me.GroupBox2.Controls.Add(Me.Texzw2)
        Me.GroupBox2.Controls.Add(Me.Texzw1)
        Me.GroupBox2.Controls.Add(Me.Texzws)
        Me.GroupBox2.Controls.Add(Me.Texccb)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Comcx)
        Me.GroupBox2.Controls.Add(Me.Butdelcx)
        Me.GroupBox2.Controls.Add(Me.Butsave1)
        Me.GroupBox2.Controls.Add(Me.Checx)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(457, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(335, 690)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "出席人员（出列本次会议的人员）"
        '
        'Butzwok
        '
        Me.Butzwok.Location = New System.Drawing.Point(267, 474)
        Me.Butzwok.Name = "Butzwok"
        Me.Butzwok.Size = New System.Drawing.Size(59, 20)
        Me.Butzwok.TabIndex = 13
        Me.Butzwok.Text = "设置"
        Me.Butzwok.UseVisualStyleBackColor = True
        '
        'Labidex
        '
        Me.Labidex.AutoSize = True
        Me.Labidex.Location = New System.Drawing.Point(8, 562)
        Me.Labidex.Name = "Labidex"
        Me.Labidex.Size = New System.Drawing.Size(53, 12)
        Me.Labidex.TabIndex = 12
        Me.Labidex.Text = "当前序号"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(134, 479)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "到"
        '
        'Chepl
        '
        Me.Chepl.AutoSize = True
        Me.Chepl.Location = New System.Drawing.Point(10, 475)
        Me.Chepl.Name = "Chepl"
        Me.Chepl.Size = New System.Drawing.Size(90, 16)
        Me.Chepl.TabIndex = 10
        Me.Chepl.Text = "批量设座 从"
        Me.Chepl.UseVisualStyleBackColor = True
        '
        'Radcxo
        '
        Me.Radcxo.AutoSize = True
        Me.Radcxo.Location = New System.Drawing.Point(6, 528)
        Me.Radcxo.Name = "Radcxo"
        Me.Radcxo.Size = New System.Drawing.Size(95, 16)
        Me.Radcxo.TabIndex = 9
        Me.Radcxo.TabStop = True
        Me.Radcxo.Text = "已有出席列表"
        Me.Radcxo.UseVisualStyleBackColor = True
        '
        'Radcxn
        '
        Me.Radcxn.AutoSize = True
        Me.Radcxn.Location = New System.Drawing.Point(6, 506)
        Me.Radcxn.Name = "Radcxn"
        Me.Radcxn.Size = New System.Drawing.Size(95, 16)
        Me.Radcxn.TabIndex = 9
        Me.Radcxn.TabStop = True
        Me.Radcxn.Text = "新建出席列表"
        Me.Radcxn.UseVisualStyleBackColor = True
        '
        'Checx1
        '
        Me.Checx1.FormattingEnabled = True
        Me.Checx1.Location = New System.Drawing.Point(10, 528)
        Me.Checx1.Name = "Checx1"
        Me.Checx1.Size = New System.Drawing.Size(16, 4)
        Me.Checx1.TabIndex = 8
        Me.Checx1.Visible = False
        '
        'Texzw2
        '
        Me.Texzw2.Location = New System.Drawing.Point(157, 472)
        Me.Texzw2.Name = "Texzw2"
        Me.Texzw2.Size = New System.Drawing.Size(27, 21)
        Me.Texzw2.TabIndex = 7
        '
        'Texzw1
        '
        Me.Texzw1.Location = New System.Drawing.Point(101, 472)
        Me.Texzw1.Name = "Texzw1"
        Me.Texzw1.Size = New System.Drawing.Size(27, 21)
        Me.Texzw1.TabIndex = 7
        '
        'Texzws
        '
        Me.Texzws.Location = New System.Drawing.Point(234, 473)
        Me.Texzws.Name = "Texzws"
        Me.Texzws.Size = New System.Drawing.Size(27, 21)
        Me.Texzws.TabIndex = 7
        '
        'Texccb
        '
        Me.Texccb.Location = New System.Drawing.Point(102, 501)
        Me.Texccb.Name = "Texccb"
        Me.Texccb.Size = New System.Drawing.Size(221, 21)
        Me.Texccb.TabIndex = 2
        Me.Texccb.Text = "在此输入出席列表名以便保存"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Texzw)
        Me.GroupBox3.Controls.Add(Me.Texxm)
        Me.GroupBox3.Controls.Add(Me.Chein)
        Me.GroupBox3.Controls.Add(Me.Texdw)
        Me.GroupBox3.Controls.Add(Me.Combjb)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Butadd)
        Me.GroupBox3.Controls.Add(Me.Radjb)
        Me.GroupBox3.Controls.Add(Me.Radzw)
        Me.GroupBox3.Controls.Add(Me.Radxm)
        Me.GroupBox3.Controls.Add(Me.Raddw)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 577)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(319, 101)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "手工添加出席人员信息"
        '
        'Texzw
        '
        Me.Texzw.Location = New System.Drawing.Point(176, 18)
        Me.Texzw.Name = "Texzw"
        Me.Texzw.Size = New System.Drawing.Size(132, 21)
        Me.Texzw.TabIndex = 2
        '
        'Texxm
        '
        Me.Texxm.Location = New System.Drawing.Point(57, 17)
        Me.Texxm.Name = "Texxm"
        Me.Texxm.Size = New System.Drawing.Size(61, 21)
        Me.Texxm.TabIndex = 2
        '
        'Chein
        '
        Me.Chein.AutoSize = True
        Me.Chein.Location = New System.Drawing.Point(98, 73)
        Me.Chein.Name = "Chein"
        Me.Chein.Size = New System.Drawing.Size(96, 16)
        Me.Chein.TabIndex = 5
        Me.Chein.Text = "保存到数据库"
        Me.Chein.UseVisualStyleBackColor = True
        '
        'Texdw
        '
        Me.Texdw.Location = New System.Drawing.Point(176, 45)
        Me.Texdw.Name = "Texdw"
        Me.Texdw.Size = New System.Drawing.Size(132, 21)
        Me.Texdw.TabIndex = 2
        '
        'Combjb
        '
        Me.Combjb.FormattingEnabled = True
        Me.Combjb.Items.AddRange(New Object() {"中央", "省级", "市级", "县级", "乡镇", "村级"})
        Me.Combjb.Location = New System.Drawing.Point(57, 45)
        Me.Combjb.Name = "Combjb"
        Me.Combjb.Size = New System.Drawing.Size(61, 20)
        Me.Combjb.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 12)
        Me.Label5.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(200, 70)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(63, 21)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "修改(&X)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Butadd
        '
        Me.Butadd.Location = New System.Drawing.Point(24, 72)
        Me.Butadd.Name = "Butadd"
        Me.Butadd.Size = New System.Drawing.Size(63, 21)
        Me.Butadd.TabIndex = 3
        Me.Butadd.Text = "添加(&A)"
        Me.Butadd.UseVisualStyleBackColor = True
        '
        'Radjb
        '
        Me.Radjb.AutoSize = True
        Me.Radjb.Location = New System.Drawing.Point(8, 47)
        Me.Radjb.Name = "Radjb"
        Me.Radjb.Size = New System.Drawing.Size(47, 16)
        Me.Radjb.TabIndex = 1
        Me.Radjb.TabStop = True
        Me.Radjb.Text = "级别"
        Me.Radjb.UseVisualStyleBackColor = True
        '
        'Radzw
        '
        Me.Radzw.AutoSize = True
        Me.Radzw.Location = New System.Drawing.Point(128, 20)
        Me.Radzw.Name = "Radzw"
        Me.Radzw.Size = New System.Drawing.Size(47, 16)
        Me.Radzw.TabIndex = 2
        Me.Radzw.TabStop = True
        Me.Radzw.Text = "职务"
        Me.Radzw.UseVisualStyleBackColor = True
        '
        'Radxm
        '
        Me.Radxm.AutoSize = True
        Me.Radxm.Location = New System.Drawing.Point(8, 18)
        Me.Radxm.Name = "Radxm"
        Me.Radxm.Size = New System.Drawing.Size(47, 16)
        Me.Radxm.TabIndex = 2
        Me.Radxm.TabStop = True
        Me.Radxm.Text = "姓名"
        Me.Radxm.UseVisualStyleBackColor = True
        '
        'Raddw
        '
        Me.Raddw.AutoSize = True
        Me.Raddw.Location = New System.Drawing.Point(128, 46)
        Me.Raddw.Name = "Raddw"
        Me.Raddw.Size = New System.Drawing.Size(47, 16)
        Me.Raddw.TabIndex = 1
        Me.Raddw.TabStop = True
        Me.Raddw.Text = "单位"
        Me.Raddw.UseVisualStyleBackColor = True
        '
        'Comcx
        '
        Me.Comcx.FormattingEnabled = True
        Me.Comcx.Items.AddRange(New Object() {"中央", "省级", "市级", "县级", "乡镇", "村级"})
        Me.Comcx.Location = New System.Drawing.Point(102, 528)
        Me.Comcx.Name = "Comcx"
        Me.Comcx.Size = New System.Drawing.Size(221, 20)
        Me.Comcx.TabIndex = 1
        '
        'Butdelcx
        '
        Me.Butdelcx.Location = New System.Drawing.Point(238, 558)
        Me.Butdelcx.Name = "Butdelcx"
        Me.Butdelcx.Size = New System.Drawing.Size(85, 24)
        Me.Butdelcx.TabIndex = 3
        Me.Butdelcx.Text = "删除出席(&S)"
        Me.Butdelcx.UseVisualStyleBackColor = True
        '
        'Butsave1
        '
        Me.Butsave1.Location = New System.Drawing.Point(138, 554)
        Me.Butsave1.Name = "Butsave1"
        Me.Butsave1.Size = New System.Drawing.Size(85, 24)
        Me.Butsave1.TabIndex = 3
        Me.Butsave1.Text = "保存出席(&L)"
        Me.Butsave1.UseVisualStyleBackColor = True
        '
        'Checx
        '
        Me.Checx.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Checx.FormattingEnabled = True
        Me.Checx.Location = New System.Drawing.Point(10, 24)
        Me.Checx.MultiColumn = True
        Me.Checx.Name = "Checx"
        Me.Checx.Size = New System.Drawing.Size(316, 436)
        Me.Checx.TabIndex = 0
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.ToolStripSeparator1, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(125, 120)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem1.Text = "上移"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem2.Text = "下移"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem5.Text = "移动到..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(121, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem3.Text = "删除"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem4.Text = "删除全部"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(190, 479)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "座位数"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Labexpl)
        Me.GroupBox1.Controls.Add(Me.Butexop)
        Me.GroupBox1.Controls.Add(Me.Butexfh)
        Me.GroupBox1.Controls.Add(Me.Radex)
        Me.GroupBox1.Controls.Add(Me.Radac)
        Me.GroupBox1.Controls.Add(Me.Grid2)
        Me.GroupBox1.Controls.Add(Me.Comvul)
        Me.GroupBox1.Controls.Add(Me.Comyy)
        Me.GroupBox1.Controls.Add(Me.Comxm)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Butdel)
        Me.GroupBox1.Controls.Add(Me.Butsave)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 716)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "参会人员数据库（经常可能参会的人员）"
        '
        'Labexpl
        '
        Me.Labexpl.AutoSize = True
        Me.Labexpl.Location = New System.Drawing.Point(8, 699)
        Me.Labexpl.Name = "Labexpl"
        Me.Labexpl.Size = New System.Drawing.Size(59, 12)
        Me.Labexpl.TabIndex = 9
        Me.Labexpl.Text = "Excel文件"
        '
        'Butexop
        '
        Me.Butexop.Location = New System.Drawing.Point(311, 674)
        Me.Butexop.Name = "Butexop"
        Me.Butexop.Size = New System.Drawing.Size(123, 22)
        Me.Butexop.TabIndex = 8
        Me.Butexop.Text = "打 开"
        Me.Butexop.UseVisualStyleBackColor = True
        '
        'Butexfh
        '
        Me.Butexfh.Location = New System.Drawing.Point(89, 669)
        Me.Butexfh.Name = "Butexfh"
        Me.Butexfh.Size = New System.Drawing.Size(68, 23)
        Me.Butexfh.TabIndex = 7
        Me.Butexfh.Text = "选择文件"
        Me.Butexfh.UseVisualStyleBackColor = True
        '
        'Radex
        '
        Me.Radex.AutoSize = True
        Me.Radex.Location = New System.Drawing.Point(6, 671)
        Me.Radex.Name = "Radex"
        Me.Radex.Size = New System.Drawing.Size(77, 16)
        Me.Radex.TabIndex = 6
        Me.Radex.TabStop = True
        Me.Radex.Text = "Excel数据"
        Me.Radex.UseVisualStyleBackColor = True
        '
        'Radac
        '
        Me.Radac.AutoSize = True
        Me.Radac.Location = New System.Drawing.Point(6, 643)
        Me.Radac.Name = "Radac"
        Me.Radac.Size = New System.Drawing.Size(83, 16)
        Me.Radac.TabIndex = 5
        Me.Radac.TabStop = True
        Me.Radac.Text = "软件内数据"
        Me.Radac.UseVisualStyleBackColor = True
        '
        'Grid2
        '
        Me.Grid2.AllowUserSort = True
        Me.Grid2.CheckedImage = CType(resources.GetObject("Grid2.CheckedImage"), System.Drawing.Bitmap)
        Me.Grid2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Grid2.DefaultFont = New System.Drawing.Font("宋体", 9.0!)
        Me.Grid2.DisplayRowArrow = True
        Me.Grid2.DisplayRowNumber = True
        Me.Grid2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Grid2.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid2.Location = New System.Drawing.Point(10, 20)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.NullText = ""
        Me.Grid2.Size = New System.Drawing.Size(424, 605)
        Me.Grid2.TabIndex = 4
        Me.Grid2.UncheckedImage = CType(resources.GetObject("Grid2.UncheckedImage"), System.Drawing.Bitmap)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menadd, Me.Menuall, Me.Menupos})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(119, 70)
        Me.ContextMenuStrip1.Text = "添加"
        '
        'menadd
        '
        Me.menadd.Name = "menadd"
        Me.menadd.Size = New System.Drawing.Size(118, 22)
        Me.menadd.Text = "添加"
        '
        'Menuall
        '
        Me.Menuall.Name = "Menuall"
        Me.Menuall.Size = New System.Drawing.Size(118, 22)
        Me.Menuall.Text = "添加全部"
        '
        'Menupos
        '
        Me.Menupos.Name = "Menupos"
        Me.Menupos.Size = New System.Drawing.Size(118, 22)
        Me.Menupos.Text = "粘贴"
        '
        'Comvul
        '
        Me.Comvul.FormattingEnabled = True
        Me.Comvul.Location = New System.Drawing.Point(213, 641)
        Me.Comvul.Name = "Comvul"
        Me.Comvul.Size = New System.Drawing.Size(82, 20)
        Me.Comvul.TabIndex = 3
        '
        'Comyy
        '
        Me.Comyy.FormattingEnabled = True
        Me.Comyy.Location = New System.Drawing.Point(213, 671)
        Me.Comyy.Name = "Comyy"
        Me.Comyy.Size = New System.Drawing.Size(82, 20)
        Me.Comyy.TabIndex = 3
        '
        'Comxm
        '
        Me.Comxm.FormattingEnabled = True
        Me.Comxm.Location = New System.Drawing.Point(134, 641)
        Me.Comxm.Name = "Comxm"
        Me.Comxm.Size = New System.Drawing.Size(56, 20)
        Me.Comxm.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(196, 647)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "="
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(166, 674)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "工作表"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(99, 647)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "筛选"
        '
        'Butdel
        '
        Me.Butdel.Location = New System.Drawing.Point(305, 641)
        Me.Butdel.Name = "Butdel"
        Me.Butdel.Size = New System.Drawing.Size(59, 22)
        Me.Butdel.TabIndex = 1
        Me.Butdel.Text = "删除(&D)"
        Me.Butdel.UseVisualStyleBackColor = True
        '
        'Butsave
        '
        Me.Butsave.Location = New System.Drawing.Point(376, 641)
        Me.Butsave.Name = "Butsave"
        Me.Butsave.Size = New System.Drawing.Size(58, 21)
        Me.Butsave.TabIndex = 0
        Me.Butsave.Text = "保存(&S)"
        Me.Butsave.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Butmr)
        Me.TabPage2.Controls.Add(Me.GroupBox12)
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1115, 726)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label15)
        Me.GroupBox13.Controls.Add(Me.Label14)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.Chezdw)
        Me.GroupBox13.Controls.Add(Me.nudzdw)
        Me.GroupBox13.Controls.Add(Me.nudjg)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Location = New System.Drawing.Point(17, 569)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(491, 67)
        Me.GroupBox13.TabIndex = 6
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "座位间距及走道"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label15.Location = New System.Drawing.Point(309, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(161, 12)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "每排座位数相等时才可有过道"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(245, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "实际度宽度"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label11.Location = New System.Drawing.Point(10, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(227, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "实际走道的宽度等于：座位间距+走道宽度"
        '
        'Chezdw
        '
        Me.Chezdw.AutoSize = True
        Me.Chezdw.Checked = True
        Me.Chezdw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chezdw.Location = New System.Drawing.Point(169, 18)
        Me.Chezdw.Name = "Chezdw"
        Me.Chezdw.Size = New System.Drawing.Size(72, 16)
        Me.Chezdw.TabIndex = 2
        Me.Chezdw.Text = "走道宽度"
        Me.Chezdw.UseVisualStyleBackColor = True
        '
        'nudzdw
        '
        Me.nudzdw.Location = New System.Drawing.Point(247, 15)
        Me.nudzdw.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudzdw.Name = "nudzdw"
        Me.nudzdw.Size = New System.Drawing.Size(44, 21)
        Me.nudzdw.TabIndex = 1
        Me.nudzdw.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'nudjg
        '
        Me.nudjg.Location = New System.Drawing.Point(81, 17)
        Me.nudjg.Name = "nudjg"
        Me.nudjg.Size = New System.Drawing.Size(50, 21)
        Me.nudjg.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "座位间距离"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Grid4)
        Me.GroupBox10.Controls.Add(Me.Button5)
        Me.GroupBox10.Controls.Add(Me.Butzhc)
        Me.GroupBox10.Controls.Add(Me.Buthelp)
        Me.GroupBox10.Controls.Add(Me.Butabout)
        Me.GroupBox10.Location = New System.Drawing.Point(528, 48)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(354, 515)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        '
        'Grid4
        '
        Me.Grid4.CheckedImage = CType(resources.GetObject("Grid4.CheckedImage"), System.Drawing.Bitmap)
        Me.Grid4.DefaultFont = New System.Drawing.Font("宋体", 9.0!)
        Me.Grid4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Grid4.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid4.Location = New System.Drawing.Point(17, 108)
        Me.Grid4.Name = "Grid4"
        Me.Grid4.Size = New System.Drawing.Size(301, 337)
        Me.Grid4.TabIndex = 4
        Me.Grid4.UncheckedImage = CType(resources.GetObject("Grid4.UncheckedImage"), System.Drawing.Bitmap)
        Me.Grid4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(17, 77)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(92, 25)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "去我们的网站"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Butzhc
        '
        Me.Butzhc.Location = New System.Drawing.Point(233, 37)
        Me.Butzhc.Name = "Butzhc"
        Me.Butzhc.Size = New System.Drawing.Size(89, 24)
        Me.Butzhc.TabIndex = 2
        Me.Butzhc.Text = "注册"
        Me.Butzhc.UseVisualStyleBackColor = True
        '
        'Buthelp
        '
        Me.Buthelp.Location = New System.Drawing.Point(124, 37)
        Me.Buthelp.Name = "Buthelp"
        Me.Buthelp.Size = New System.Drawing.Size(89, 24)
        Me.Buthelp.TabIndex = 1
        Me.Buthelp.Text = "帮助"
        Me.Buthelp.UseVisualStyleBackColor = True
        '
        'Butabout
        '
        Me.Butabout.Location = New System.Drawing.Point(17, 37)
        Me.Butabout.Name = "Butabout"
        Me.Butabout.Size = New System.Drawing.Size(89, 24)
        Me.Butabout.TabIndex = 0
        Me.Butabout.Text = "关于"
        Me.Butabout.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label13.Location = New System.Drawing.Point(23, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(473, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "注意：请在默认的基础上小幅调整，可点击下面的{恢复默认设置}按钮，恢复默认设置。"
        '
        'Butmr
        '
        Me.Butmr.Location = New System.Drawing.Point(25, 654)
        Me.Butmr.Name = "Butmr"
        Me.Butmr.Size = New System.Drawing.Size(81, 22)
        Me.Butmr.TabIndex = 3
        Me.Butmr.Text = "恢复默认设置"
        Me.Butmr.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Labt1nr)
        Me.GroupBox12.Controls.Add(Me.Labtnr)
        Me.GroupBox12.Controls.Add(Me.Texju2)
        Me.GroupBox12.Controls.Add(Me.Texju3)
        Me.GroupBox12.Controls.Add(Me.Texju1)
        Me.GroupBox12.Controls.Add(Me.Texfbt)
        Me.GroupBox12.Controls.Add(Me.Chetime)
        Me.GroupBox12.Controls.Add(Me.Chebt2)
        Me.GroupBox12.Controls.Add(Me.Chebt1)
        Me.GroupBox12.Controls.Add(Me.Label19)
        Me.GroupBox12.Controls.Add(Me.Label18)
        Me.GroupBox12.Controls.Add(Me.Label17)
        Me.GroupBox12.Controls.Add(Me.Labtxx1)
        Me.GroupBox12.Controls.Add(Me.Label16)
        Me.GroupBox12.Controls.Add(Me.Labtxx)
        Me.GroupBox12.Controls.Add(Me.Butbt1)
        Me.GroupBox12.Controls.Add(Me.Butbt)
        Me.GroupBox12.Location = New System.Drawing.Point(17, 317)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(496, 246)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "标题（主标题内容在排座设置中的会议名称中输入）"
        '
        'Labt1nr
        '
        Me.Labt1nr.AutoSize = True
        Me.Labt1nr.Location = New System.Drawing.Point(11, 151)
        Me.Labt1nr.Name = "Labt1nr"
        Me.Labt1nr.Size = New System.Drawing.Size(65, 12)
        Me.Labt1nr.TabIndex = 6
        Me.Labt1nr.Text = "副标题内容"
        '
        'Labtnr
        '
        Me.Labtnr.AutoSize = True
        Me.Labtnr.Location = New System.Drawing.Point(11, 48)
        Me.Labtnr.Name = "Labtnr"
        Me.Labtnr.Size = New System.Drawing.Size(65, 12)
        Me.Labtnr.TabIndex = 6
        Me.Labtnr.Text = "主标题内容"
        '
        'Texju2
        '
        Me.Texju2.Location = New System.Drawing.Point(336, 185)
        Me.Texju2.Name = "Texju2"
        Me.Texju2.Size = New System.Drawing.Size(57, 21)
        Me.Texju2.TabIndex = 5
        '
        'Texju3
        '
        Me.Texju3.Location = New System.Drawing.Point(130, 215)
        Me.Texju3.Name = "Texju3"
        Me.Texju3.Size = New System.Drawing.Size(53, 21)
        Me.Texju3.TabIndex = 5
        '
        'Texju1
        '
        Me.Texju1.Location = New System.Drawing.Point(130, 185)
        Me.Texju1.Name = "Texju1"
        Me.Texju1.Size = New System.Drawing.Size(53, 21)
        Me.Texju1.TabIndex = 5
        '
        'Texfbt
        '
        Me.Texfbt.Location = New System.Drawing.Point(120, 94)
        Me.Texfbt.Name = "Texfbt"
        Me.Texfbt.Size = New System.Drawing.Size(135, 21)
        Me.Texfbt.TabIndex = 5
        Me.Texfbt.Text = "办公室"
        '
        'Chetime
        '
        Me.Chetime.AutoSize = True
        Me.Chetime.Location = New System.Drawing.Point(284, 96)
        Me.Chetime.Name = "Chetime"
        Me.Chetime.Size = New System.Drawing.Size(72, 16)
        Me.Chetime.TabIndex = 0
        Me.Chetime.Text = "当前时间"
        Me.Chetime.UseVisualStyleBackColor = True
        '
        'Chebt2
        '
        Me.Chebt2.AutoSize = True
        Me.Chebt2.Location = New System.Drawing.Point(11, 94)
        Me.Chebt2.Name = "Chebt2"
        Me.Chebt2.Size = New System.Drawing.Size(96, 16)
        Me.Chebt2.TabIndex = 0
        Me.Chebt2.Text = "显示副主标题"
        Me.Chebt2.UseVisualStyleBackColor = True
        '
        'Chebt1
        '
        Me.Chebt1.AutoSize = True
        Me.Chebt1.Location = New System.Drawing.Point(11, 20)
        Me.Chebt1.Name = "Chebt1"
        Me.Chebt1.Size = New System.Drawing.Size(84, 16)
        Me.Chebt1.TabIndex = 0
        Me.Chebt1.Text = "显示主标题"
        Me.Chebt1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(6, 218)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(125, 12)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "副标题与座位的间距："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(193, 188)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(137, 12)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "主标题与副标题的间距："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(11, 194)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 12)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "主标题到页顶边距："
        '
        'Labtxx1
        '
        Me.Labtxx1.AutoSize = True
        Me.Labtxx1.BackColor = System.Drawing.Color.White
        Me.Labtxx1.Location = New System.Drawing.Point(130, 120)
        Me.Labtxx1.Name = "Labtxx1"
        Me.Labtxx1.Size = New System.Drawing.Size(53, 12)
        Me.Labtxx1.TabIndex = 4
        Me.Labtxx1.Text = "字体信息"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(267, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 12)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "+"
        '
        'Labtxx
        '
        Me.Labtxx.AutoSize = True
        Me.Labtxx.BackColor = System.Drawing.Color.White
        Me.Labtxx.Location = New System.Drawing.Point(225, 20)
        Me.Labtxx.Name = "Labtxx"
        Me.Labtxx.Size = New System.Drawing.Size(53, 12)
        Me.Labtxx.TabIndex = 4
        Me.Labtxx.Text = "字体信息"
        '
        'Butbt1
        '
        Me.Butbt1.Location = New System.Drawing.Point(11, 116)
        Me.Butbt1.Name = "Butbt1"
        Me.Butbt1.Size = New System.Drawing.Size(97, 21)
        Me.Butbt1.TabIndex = 3
        Me.Butbt1.Text = "设置副标题字体"
        Me.Butbt1.UseVisualStyleBackColor = True
        '
        'Butbt
        '
        Me.Butbt.Location = New System.Drawing.Point(107, 17)
        Me.Butbt.Name = "Butbt"
        Me.Butbt.Size = New System.Drawing.Size(97, 21)
        Me.Butbt.TabIndex = 3
        Me.Butbt.Text = "设置主标题字体"
        Me.Butbt.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Chezh)
        Me.GroupBox11.Controls.Add(Me.Labxx3)
        Me.GroupBox11.Controls.Add(Me.Butzh)
        Me.GroupBox11.Location = New System.Drawing.Point(17, 223)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(496, 88)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "座位号"
        '
        'Chezh
        '
        Me.Chezh.AutoSize = True
        Me.Chezh.Location = New System.Drawing.Point(11, 20)
        Me.Chezh.Name = "Chezh"
        Me.Chezh.Size = New System.Drawing.Size(84, 16)
        Me.Chezh.TabIndex = 0
        Me.Chezh.Text = "显示座位号"
        Me.Chezh.UseVisualStyleBackColor = True
        '
        'Labxx3
        '
        Me.Labxx3.AutoSize = True
        Me.Labxx3.BackColor = System.Drawing.Color.White
        Me.Labxx3.Location = New System.Drawing.Point(118, 48)
        Me.Labxx3.Name = "Labxx3"
        Me.Labxx3.Size = New System.Drawing.Size(53, 12)
        Me.Labxx3.TabIndex = 4
        Me.Labxx3.Text = "字体信息"
        '
        'Butzh
        '
        Me.Butzh.Location = New System.Drawing.Point(12, 42)
        Me.Butzh.Name = "Butzh"
        Me.Butzh.Size = New System.Drawing.Size(95, 24)
        Me.Butzh.TabIndex = 3
        Me.Butzh.Text = "设置座号字体"
        Me.Butzh.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Cherzh)
        Me.GroupBox9.Controls.Add(Me.Labxx2)
        Me.GroupBox9.Controls.Add(Me.Butrz)
        Me.GroupBox9.Location = New System.Drawing.Point(17, 134)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(496, 83)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "入座序号"
        '
        'Cherzh
        '
        Me.Cherzh.AutoSize = True
        Me.Cherzh.Location = New System.Drawing.Point(11, 20)
        Me.Cherzh.Name = "Cherzh"
        Me.Cherzh.Size = New System.Drawing.Size(96, 16)
        Me.Cherzh.TabIndex = 0
        Me.Cherzh.Text = "显示入座序号"
        Me.Cherzh.UseVisualStyleBackColor = True
        '
        'Labxx2
        '
        Me.Labxx2.AutoSize = True
        Me.Labxx2.BackColor = System.Drawing.Color.White
        Me.Labxx2.Location = New System.Drawing.Point(116, 48)
        Me.Labxx2.Name = "Labxx2"
        Me.Labxx2.Size = New System.Drawing.Size(53, 12)
        Me.Labxx2.TabIndex = 4
        Me.Labxx2.Text = "字体信息"
        '
        'Butrz
        '
        Me.Butrz.Location = New System.Drawing.Point(12, 42)
        Me.Butrz.Name = "Butrz"
        Me.Butrz.Size = New System.Drawing.Size(88, 24)
        Me.Butrz.TabIndex = 3
        Me.Butrz.Text = "设置序号字体"
        Me.Butrz.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Chelh)
        Me.GroupBox8.Controls.Add(Me.Cheztatuo)
        Me.GroupBox8.Controls.Add(Me.Labxx1)
        Me.GroupBox8.Controls.Add(Me.Butname)
        Me.GroupBox8.Controls.Add(Me.Texw)
        Me.GroupBox8.Controls.Add(Me.Texh)
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Location = New System.Drawing.Point(17, 46)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(496, 82)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "座位"
        '
        'Chelh
        '
        Me.Chelh.AutoSize = True
        Me.Chelh.Checked = True
        Me.Chelh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chelh.Location = New System.Drawing.Point(227, 53)
        Me.Chelh.Name = "Chelh"
        Me.Chelh.Size = New System.Drawing.Size(72, 16)
        Me.Chelh.TabIndex = 6
        Me.Chelh.Text = "显示列号"
        Me.Chelh.UseVisualStyleBackColor = True
        '
        'Cheztatuo
        '
        Me.Cheztatuo.AutoSize = True
        Me.Cheztatuo.Checked = True
        Me.Cheztatuo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Cheztatuo.Location = New System.Drawing.Point(227, 25)
        Me.Cheztatuo.Name = "Cheztatuo"
        Me.Cheztatuo.Size = New System.Drawing.Size(216, 16)
        Me.Cheztatuo.TabIndex = 5
        Me.Cheztatuo.Text = "当内容超出座位高宽时自动缩小字体"
        Me.Cheztatuo.UseVisualStyleBackColor = True
        '
        'Labxx1
        '
        Me.Labxx1.AutoSize = True
        Me.Labxx1.BackColor = System.Drawing.Color.White
        Me.Labxx1.Location = New System.Drawing.Point(116, 58)
        Me.Labxx1.Name = "Labxx1"
        Me.Labxx1.Size = New System.Drawing.Size(53, 12)
        Me.Labxx1.TabIndex = 4
        Me.Labxx1.Text = "字体信息"
        '
        'Butname
        '
        Me.Butname.Location = New System.Drawing.Point(13, 53)
        Me.Butname.Name = "Butname"
        Me.Butname.Size = New System.Drawing.Size(91, 24)
        Me.Butname.TabIndex = 3
        Me.Butname.Text = "设置姓名字体"
        Me.Butname.UseVisualStyleBackColor = True
        '
        'Texw
        '
        Me.Texw.Location = New System.Drawing.Point(153, 22)
        Me.Texw.Name = "Texw"
        Me.Texw.Size = New System.Drawing.Size(36, 21)
        Me.Texw.TabIndex = 1
        Me.Texw.Text = "43"
        '
        'Texh
        '
        Me.Texh.Location = New System.Drawing.Point(74, 20)
        Me.Texh.Name = "Texh"
        Me.Texh.Size = New System.Drawing.Size(36, 21)
        Me.Texh.TabIndex = 1
        Me.Texh.Text = "26"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(130, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "宽"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "大小： 高"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(3, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1106, 727)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.ShowHelp = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1130, 751)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "开会排座"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nudzdw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudjg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
