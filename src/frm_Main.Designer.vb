Partial Class frm_Main
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_IPATGOPATH = New System.Windows.Forms.Label()
        Me.chk_Ipat = New System.Windows.Forms.CheckBox()
        Me.cmb_CloseTime = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.lbl_Next = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AxJVLink1 = New AxJVDTLabLib.AxJVLink()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.cmb_Group = New System.Windows.Forms.ComboBox()
        Me.lbl_Msg = New System.Windows.Forms.Label()
        Me.Spr_Kaisai = New FarPoint.Win.Spread.FpSpread()
        Me.Spr_Kaisai_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.barReadSize = New System.Windows.Forms.ProgressBar()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btnStopJVData = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_Path = New System.Windows.Forms.Label()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btn_Ipat = New System.Windows.Forms.Button()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lbl_Cnt = New System.Windows.Forms.Label()
        Me.barFileCount = New System.Windows.Forms.ProgressBar()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt_RealMsg = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FpSpread2 = New FarPoint.Win.Spread.FpSpread()
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lbl_Time = New System.Windows.Forms.Label()
        Me.lbl_Date = New System.Windows.Forms.Label()
        Me.ButtonLog = New System.Windows.Forms.Button()
        Me.lbl_Link = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSettingJVLink = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.AxJVLink1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Spr_Kaisai, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Kaisai_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FloralWhite
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.lbl_IPATGOPATH)
        Me.Panel1.Controls.Add(Me.chk_Ipat)
        Me.Panel1.Controls.Add(Me.cmb_CloseTime)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.lbl_Next)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.AxJVLink1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lbl_Msg)
        Me.Panel1.Controls.Add(Me.Spr_Kaisai)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.barReadSize)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.btnStopJVData)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lbl_Path)
        Me.Panel1.Controls.Add(Me.cmbYear)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.btn_Ipat)
        Me.Panel1.Controls.Add(Me.FpSpread1)
        Me.Panel1.Controls.Add(Me.lbl_Cnt)
        Me.Panel1.Controls.Add(Me.barFileCount)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.FpSpread2)
        Me.Panel1.Controls.Add(Me.lbl_Time)
        Me.Panel1.Controls.Add(Me.lbl_Date)
        Me.Panel1.Controls.Add(Me.ButtonLog)
        Me.Panel1.Controls.Add(Me.lbl_Link)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnSettingJVLink)
        Me.Panel1.Location = New System.Drawing.Point(0, -3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 595)
        Me.Panel1.TabIndex = 0
        '
        'lbl_IPATGOPATH
        '
        Me.lbl_IPATGOPATH.AutoSize = True
        Me.lbl_IPATGOPATH.Location = New System.Drawing.Point(243, 546)
        Me.lbl_IPATGOPATH.Name = "lbl_IPATGOPATH"
        Me.lbl_IPATGOPATH.Size = New System.Drawing.Size(92, 12)
        Me.lbl_IPATGOPATH.TabIndex = 59
        Me.lbl_IPATGOPATH.Text = "lbl_IPATGOPATH"
        Me.lbl_IPATGOPATH.Visible = False
        '
        'chk_Ipat
        '
        Me.chk_Ipat.AutoSize = True
        Me.chk_Ipat.Enabled = False
        Me.chk_Ipat.Location = New System.Drawing.Point(169, 545)
        Me.chk_Ipat.Name = "chk_Ipat"
        Me.chk_Ipat.Size = New System.Drawing.Size(65, 16)
        Me.chk_Ipat.TabIndex = 58
        Me.chk_Ipat.Text = "IPATGO"
        Me.chk_Ipat.UseVisualStyleBackColor = True
        '
        'cmb_CloseTime
        '
        Me.cmb_CloseTime.Enabled = False
        Me.cmb_CloseTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb_CloseTime.FormattingEnabled = True
        Me.cmb_CloseTime.Items.AddRange(New Object() {"締切20秒前", "締切30秒前", "締切40秒前", "締切50秒前", "締切60秒前", "締切70秒前", "締切80秒前", "締切90秒前", "締切100秒前", "締切110秒前", "締切120秒前"})
        Me.cmb_CloseTime.Location = New System.Drawing.Point(458, 47)
        Me.cmb_CloseTime.Name = "cmb_CloseTime"
        Me.cmb_CloseTime.Size = New System.Drawing.Size(96, 20)
        Me.cmb_CloseTime.TabIndex = 57
        Me.cmb_CloseTime.Text = "締切nn秒前"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(555, 505)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(119, 33)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "投票取消"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(378, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 18)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "オッズ取得時間"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(122, 68)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(111, 34)
        Me.Button11.TabIndex = 31
        Me.Button11.Text = "レースログ表示"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'lbl_Next
        '
        Me.lbl_Next.AutoSize = True
        Me.lbl_Next.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Next.Location = New System.Drawing.Point(856, 563)
        Me.lbl_Next.Name = "lbl_Next"
        Me.lbl_Next.Size = New System.Drawing.Size(31, 14)
        Me.lbl_Next.TabIndex = 30
        Me.lbl_Next.Text = "未定"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(854, 542)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 12)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "次のレース取得時間"
        '
        'AxJVLink1
        '
        Me.AxJVLink1.Enabled = True
        Me.AxJVLink1.Location = New System.Drawing.Point(12, -22)
        Me.AxJVLink1.Name = "AxJVLink1"
        Me.AxJVLink1.OcxState = CType(resources.GetObject("AxJVLink1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxJVLink1.Size = New System.Drawing.Size(192, 185)
        Me.AxJVLink1.TabIndex = 23
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(17, 560)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(73, 23)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "出力先指定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(153, 505)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 33)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "投票グループ作成"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.cmb_Group)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(772, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(221, 98)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "投票グループ設定"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(168, 58)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(45, 47)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(84, 35)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "追加"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'cmb_Group
        '
        Me.cmb_Group.FormattingEnabled = True
        Me.cmb_Group.Location = New System.Drawing.Point(11, 19)
        Me.cmb_Group.Name = "cmb_Group"
        Me.cmb_Group.Size = New System.Drawing.Size(196, 21)
        Me.cmb_Group.TabIndex = 0
        '
        'lbl_Msg
        '
        Me.lbl_Msg.AutoSize = True
        Me.lbl_Msg.Location = New System.Drawing.Point(210, 3)
        Me.lbl_Msg.Name = "lbl_Msg"
        Me.lbl_Msg.Size = New System.Drawing.Size(42, 12)
        Me.lbl_Msg.TabIndex = 20
        Me.lbl_Msg.Text = "lbl_Msg"
        '
        'Spr_Kaisai
        '
        Me.Spr_Kaisai.AccessibleDescription = "Spr_Kaisai, Sheet1, Row 0, Column 0, "
        Me.Spr_Kaisai.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.Spr_Kaisai.Location = New System.Drawing.Point(560, 3)
        Me.Spr_Kaisai.Name = "Spr_Kaisai"
        Me.Spr_Kaisai.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_Kaisai.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Kaisai_Sheet1})
        Me.Spr_Kaisai.Size = New System.Drawing.Size(206, 98)
        Me.Spr_Kaisai.TabIndex = 19
        Me.Spr_Kaisai.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'Spr_Kaisai_Sheet1
        '
        Me.Spr_Kaisai_Sheet1.Reset()
        Me.Spr_Kaisai_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.Spr_Kaisai_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_Kaisai_Sheet1.ColumnCount = 5
        Me.Spr_Kaisai_Sheet1.RowCount = 3
        Me.Spr_Kaisai_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Professional2
        Me.Spr_Kaisai_Sheet1.AutoCalculation = False
        Me.Spr_Kaisai_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(1, 4).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Cells.Get(2, 4).Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "対象"
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "開催場所"
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "回"
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "日"
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "日付"
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Kaisai_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Spr_Kaisai_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Kaisai_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Kaisai_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_Kaisai_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Kaisai_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        CheckBoxCellType1.TextFalse = "未選択"
        CheckBoxCellType1.TextTrue = "選択"
        Me.Spr_Kaisai_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.Spr_Kaisai_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Columns.Get(0).Label = "対象"
        Me.Spr_Kaisai_Sheet1.Columns.Get(0).Width = 75.0!
        Me.Spr_Kaisai_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.Spr_Kaisai_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_Kaisai_Sheet1.Columns.Get(1).Label = "開催場所"
        Me.Spr_Kaisai_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Kaisai_Sheet1.Columns.Get(1).Width = 71.0!
        Me.Spr_Kaisai_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Columns.Get(2).Label = "回"
        Me.Spr_Kaisai_Sheet1.Columns.Get(2).Width = 29.0!
        Me.Spr_Kaisai_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Columns.Get(3).Label = "日"
        Me.Spr_Kaisai_Sheet1.Columns.Get(3).Width = 27.0!
        Me.Spr_Kaisai_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_Kaisai_Sheet1.Columns.Get(4).Label = "日付"
        Me.Spr_Kaisai_Sheet1.Columns.Get(4).Width = 83.0!
        Me.Spr_Kaisai_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_Kaisai_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Kaisai_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_Kaisai_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.Spr_Kaisai_Sheet1.RestrictColumns = True
        Me.Spr_Kaisai_Sheet1.RestrictRows = True
        Me.Spr_Kaisai_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_Kaisai_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Kaisai_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Spr_Kaisai_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Kaisai_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Kaisai_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_Kaisai_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Kaisai_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Kaisai_Sheet1.RowHeader.Visible = False
        Me.Spr_Kaisai_Sheet1.Rows.Get(0).Height = 23.0!
        Me.Spr_Kaisai_Sheet1.Rows.Get(1).Height = 23.0!
        Me.Spr_Kaisai_Sheet1.Rows.Get(2).Height = 23.0!
        Me.Spr_Kaisai_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Spr_Kaisai_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Kaisai_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_Kaisai_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Kaisai_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button10.Location = New System.Drawing.Point(14, 505)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(132, 33)
        Me.Button10.TabIndex = 11
        Me.Button10.Text = "投票条件作成"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'barReadSize
        '
        Me.barReadSize.Location = New System.Drawing.Point(15, 494)
        Me.barReadSize.Name = "barReadSize"
        Me.barReadSize.Size = New System.Drawing.Size(119, 10)
        Me.barReadSize.TabIndex = 18
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(853, 505)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(126, 32)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "累計損益金額設定"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'btnStopJVData
        '
        Me.btnStopJVData.Location = New System.Drawing.Point(380, 475)
        Me.btnStopJVData.Name = "btnStopJVData"
        Me.btnStopJVData.Size = New System.Drawing.Size(31, 32)
        Me.btnStopJVData.TabIndex = 17
        Me.btnStopJVData.Text = "データ取得キャンセル"
        Me.btnStopJVData.UseVisualStyleBackColor = True
        Me.btnStopJVData.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 542)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "投資ファイル出力先"
        '
        'lbl_Path
        '
        Me.lbl_Path.AutoSize = True
        Me.lbl_Path.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Path.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_Path.Location = New System.Drawing.Point(96, 568)
        Me.lbl_Path.Name = "lbl_Path"
        Me.lbl_Path.Size = New System.Drawing.Size(2, 14)
        Me.lbl_Path.TabIndex = 5
        '
        'cmbYear
        '
        Me.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYear.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbYear.Location = New System.Drawing.Point(341, 72)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(184, 23)
        Me.cmbYear.TabIndex = 15
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(430, 505)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(119, 33)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "終　　了"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'btn_Ipat
        '
        Me.btn_Ipat.Location = New System.Drawing.Point(11, 68)
        Me.btn_Ipat.Name = "btn_Ipat"
        Me.btn_Ipat.Size = New System.Drawing.Size(105, 33)
        Me.btn_Ipat.TabIndex = 14
        Me.btn_Ipat.Text = "IPAT情報"
        Me.btn_Ipat.UseVisualStyleBackColor = True
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.Location = New System.Drawing.Point(428, 359)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(565, 140)
        Me.FpSpread1.TabIndex = 3
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 11
        Me.FpSpread1_Sheet1.RowCount = 1
        Me.FpSpread1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.AppWorkspace, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer)), FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(102, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.Empty, False, False, True, True, True)
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "グループ"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "場所No"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "場所"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "条件"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "R"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "締切時間"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "スーテタス"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "結果"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "損益"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "締切時間"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "取得時間"
        Me.FpSpread1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        Me.FpSpread1_Sheet1.Columns.Get(0).Label = "グループ"
        Me.FpSpread1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 58.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Label = "場所No"
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 38.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Label = "場所"
        Me.FpSpread1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.FpSpread1_Sheet1.Columns.Get(3).Label = "条件"
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 67.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Label = "R"
        Me.FpSpread1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 55.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Label = "締切時間"
        Me.FpSpread1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 64.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Label = "スーテタス"
        Me.FpSpread1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.FpSpread1_Sheet1.Columns.Get(6).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(7).Label = "結果"
        Me.FpSpread1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        CurrencyCellType1.DecimalPlaces = 0
        CurrencyCellType1.MaximumValue = New Decimal(New Integer() {1000000000, 0, 0, 0})
        CurrencyCellType1.MinimumValue = New Decimal(New Integer() {1000000000, 0, 0, -2147483648})
        CurrencyCellType1.ShowSeparator = True
        Me.FpSpread1_Sheet1.Columns.Get(8).CellType = CurrencyCellType1
        Me.FpSpread1_Sheet1.Columns.Get(8).Label = "損益"
        Me.FpSpread1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 77.0!
        Me.FpSpread1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.FpSpread1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.FpSpread1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Cnt
        '
        Me.lbl_Cnt.AutoSize = True
        Me.lbl_Cnt.Location = New System.Drawing.Point(165, 494)
        Me.lbl_Cnt.Name = "lbl_Cnt"
        Me.lbl_Cnt.Size = New System.Drawing.Size(39, 12)
        Me.lbl_Cnt.TabIndex = 13
        Me.lbl_Cnt.Text = "lbl_Cnt"
        Me.lbl_Cnt.Visible = False
        '
        'barFileCount
        '
        Me.barFileCount.Location = New System.Drawing.Point(15, 475)
        Me.barFileCount.Name = "barFileCount"
        Me.barFileCount.Size = New System.Drawing.Size(357, 16)
        Me.barFileCount.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Aquamarine
        Me.Panel2.Controls.Add(Me.txt_RealMsg)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(15, 359)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(408, 115)
        Me.Panel2.TabIndex = 11
        '
        'txt_RealMsg
        '
        Me.txt_RealMsg.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_RealMsg.Location = New System.Drawing.Point(12, 15)
        Me.txt_RealMsg.Multiline = True
        Me.txt_RealMsg.Name = "txt_RealMsg"
        Me.txt_RealMsg.ReadOnly = True
        Me.txt_RealMsg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_RealMsg.Size = New System.Drawing.Size(384, 89)
        Me.txt_RealMsg.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "レース結果速報"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.Enabled = False
        Me.Button6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(291, 505)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(132, 33)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "投票開始"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(274, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "開催日"
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, "
        Me.FpSpread2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread2.Location = New System.Drawing.Point(11, 107)
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread2_Sheet1})
        Me.FpSpread2.Size = New System.Drawing.Size(990, 246)
        Me.FpSpread2.TabIndex = 6
        Me.FpSpread2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FpSpread2_Sheet1
        '
        Me.FpSpread2_Sheet1.Reset()
        Me.FpSpread2_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        '
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread2_Sheet1.ColumnCount = 12
        Me.FpSpread2_Sheet1.RowCount = 12
        Me.FpSpread2_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Professional2
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(0, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(0, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(0, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(0, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(1, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(1, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(1, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(1, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(2, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(2, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(2, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(2, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(2, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(3, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(3, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(3, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(3, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(3, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(4, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(4, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(4, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(4, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(4, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(4, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(4, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(4, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(4, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(4, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(4, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(5, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(5, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(5, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(5, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(5, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(5, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(5, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(5, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(5, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(5, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(5, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(5, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(6, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(6, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(6, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(6, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(6, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(6, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(6, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(6, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(6, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(6, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(6, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(6, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(6, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(7, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(7, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(7, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(7, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(7, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(7, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(7, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(7, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(7, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(7, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(7, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(7, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(7, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(8, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(8, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(8, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(8, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(8, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(8, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(8, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(8, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(8, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(8, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(8, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(8, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(8, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(9, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(9, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(9, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(9, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(9, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(9, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(9, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(9, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(9, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(9, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(9, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(9, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(9, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(10, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(10, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(10, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(10, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(10, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(10, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(10, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(10, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(10, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(10, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(10, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(10, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(10, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(11, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(11, 2).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(11, 2).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(11, 3).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(11, 3).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(11, 4).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(11, 6).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(11, 6).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(11, 7).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(11, 7).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(11, 8).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(11, 10).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Cells.Get(11, 11).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "頭数"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "発走時刻"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "投票締切時刻"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = " "
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "頭数"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "発走時刻"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "投票締切時刻"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = " "
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "頭数"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "発走時刻"
        Me.FpSpread2_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "投票締切時刻"
        Me.FpSpread2_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread2_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread2_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.FpSpread2_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread2_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread2_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.FpSpread2_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(0).Label = " "
        Me.FpSpread2_Sheet1.Columns.Get(0).Width = 180.0!
        Me.FpSpread2_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(1).Label = "頭数"
        Me.FpSpread2_Sheet1.Columns.Get(1).Width = 33.0!
        Me.FpSpread2_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(2).Label = "発走時刻"
        Me.FpSpread2_Sheet1.Columns.Get(2).Width = 41.0!
        Me.FpSpread2_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(3).Label = "投票締切時刻"
        Me.FpSpread2_Sheet1.Columns.Get(3).Width = 63.0!
        Me.FpSpread2_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(4).Label = " "
        Me.FpSpread2_Sheet1.Columns.Get(4).Width = 180.0!
        Me.FpSpread2_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(5).Label = "頭数"
        Me.FpSpread2_Sheet1.Columns.Get(5).Width = 33.0!
        Me.FpSpread2_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(6).Label = "発走時刻"
        Me.FpSpread2_Sheet1.Columns.Get(6).Width = 41.0!
        Me.FpSpread2_Sheet1.Columns.Get(7).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(7).Label = "投票締切時刻"
        Me.FpSpread2_Sheet1.Columns.Get(7).Width = 63.0!
        Me.FpSpread2_Sheet1.Columns.Get(8).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(8).Label = " "
        Me.FpSpread2_Sheet1.Columns.Get(8).Width = 180.0!
        Me.FpSpread2_Sheet1.Columns.Get(9).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(9).Label = "頭数"
        Me.FpSpread2_Sheet1.Columns.Get(9).Width = 33.0!
        Me.FpSpread2_Sheet1.Columns.Get(10).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(10).Label = "発走時刻"
        Me.FpSpread2_Sheet1.Columns.Get(10).Width = 41.0!
        Me.FpSpread2_Sheet1.Columns.Get(11).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(11).Label = "投票締切時刻"
        Me.FpSpread2_Sheet1.Columns.Get(11).Width = 63.0!
        Me.FpSpread2_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.FpSpread2_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.FpSpread2_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(0, 0).Value = "1R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(1, 0).Value = "2R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(2, 0).Value = "3R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(3, 0).Value = "4R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(4, 0).Value = "5R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(5, 0).Value = "6R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(6, 0).Value = "7R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(7, 0).Value = "8R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(8, 0).Value = "9R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(9, 0).Value = "10R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(10, 0).Value = "11R"
        Me.FpSpread2_Sheet1.RowHeader.Cells.Get(11, 0).Value = "12R"
        Me.FpSpread2_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.FpSpread2_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread2_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.FpSpread2_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread2_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread2_Sheet1.Rows.Get(0).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(0).Label = "1R"
        Me.FpSpread2_Sheet1.Rows.Get(1).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(1).Label = "2R"
        Me.FpSpread2_Sheet1.Rows.Get(2).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(2).Label = "3R"
        Me.FpSpread2_Sheet1.Rows.Get(3).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(3).Label = "4R"
        Me.FpSpread2_Sheet1.Rows.Get(4).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(4).Label = "5R"
        Me.FpSpread2_Sheet1.Rows.Get(5).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(5).Label = "6R"
        Me.FpSpread2_Sheet1.Rows.Get(6).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(6).Label = "7R"
        Me.FpSpread2_Sheet1.Rows.Get(7).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(7).Label = "8R"
        Me.FpSpread2_Sheet1.Rows.Get(8).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(8).Label = "9R"
        Me.FpSpread2_Sheet1.Rows.Get(9).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(9).Label = "10R"
        Me.FpSpread2_Sheet1.Rows.Get(10).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(10).Label = "11R"
        Me.FpSpread2_Sheet1.Rows.Get(11).Height = 17.0!
        Me.FpSpread2_Sheet1.Rows.Get(11).Label = "12R"
        Me.FpSpread2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread2_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread2_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Time
        '
        Me.lbl_Time.AutoSize = True
        Me.lbl_Time.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Time.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_Time.Location = New System.Drawing.Point(273, 44)
        Me.lbl_Time.Name = "lbl_Time"
        Me.lbl_Time.Size = New System.Drawing.Size(99, 19)
        Me.lbl_Time.TabIndex = 5
        Me.lbl_Time.Text = "24:00:00　"
        '
        'lbl_Date
        '
        Me.lbl_Date.AutoSize = True
        Me.lbl_Date.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Date.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Date.Location = New System.Drawing.Point(346, 20)
        Me.lbl_Date.Name = "lbl_Date"
        Me.lbl_Date.Size = New System.Drawing.Size(157, 19)
        Me.lbl_Date.TabIndex = 4
        Me.lbl_Date.Text = "２０１６/１２/２６　"
        '
        'ButtonLog
        '
        Me.ButtonLog.Location = New System.Drawing.Point(122, 28)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(111, 34)
        Me.ButtonLog.TabIndex = 3
        Me.ButtonLog.Text = "LOG表示"
        Me.ButtonLog.UseVisualStyleBackColor = True
        '
        'lbl_Link
        '
        Me.lbl_Link.AutoSize = True
        Me.lbl_Link.Location = New System.Drawing.Point(86, 13)
        Me.lbl_Link.Name = "lbl_Link"
        Me.lbl_Link.Size = New System.Drawing.Size(41, 12)
        Me.lbl_Link.TabIndex = 2
        Me.lbl_Link.Text = "未接続"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "JRA-JV "
        '
        'btnSettingJVLink
        '
        Me.btnSettingJVLink.Location = New System.Drawing.Point(11, 28)
        Me.btnSettingJVLink.Name = "btnSettingJVLink"
        Me.btnSettingJVLink.Size = New System.Drawing.Size(105, 35)
        Me.btnSettingJVLink.TabIndex = 0
        Me.btnSettingJVLink.Text = "JRA-JV設定"
        Me.btnSettingJVLink.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(604, 667)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(240, 28)
        Me.ListBox1.TabIndex = 28
        Me.ListBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(703, 614)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 12)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = " B      R"
        Me.Label4.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(729, 631)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(35, 19)
        Me.TextBox2.TabIndex = 26
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(688, 629)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(35, 19)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(792, 612)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(52, 37)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 592)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(1020, 22)
        Me.StatusStrip1.TabIndex = 92
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(131, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(131, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(150, 16)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(152, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(680, 505)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(116, 32)
        Me.Button5.TabIndex = 60
        Me.Button5.Text = "出走情報初期"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Khaki
        Me.ClientSize = New System.Drawing.Size(1020, 614)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Main"
        Me.Text = "貯金箱"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.AxJVLink1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Spr_Kaisai, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Kaisai_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
