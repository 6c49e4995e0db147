<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_condition
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType11 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType12 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType3 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType13 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType14 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_condition))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmb_OzSa = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.CheckOzsa = New System.Windows.Forms.CheckBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.CheckTAN = New System.Windows.Forms.CheckBox
        Me.labelTan = New System.Windows.Forms.Label
        Me.cmb_Tan = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.CheckFUKU = New System.Windows.Forms.CheckBox
        Me.LabelFuku = New System.Windows.Forms.Label
        Me.cmb_Fuku = New System.Windows.Forms.ComboBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupWIDE = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_Wide = New System.Windows.Forms.TextBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.Label26 = New System.Windows.Forms.Label
        Me.CheckWIDE = New System.Windows.Forms.CheckBox
        Me.cmb_Wide2 = New System.Windows.Forms.ComboBox
        Me.LabelWIDE = New System.Windows.Forms.Label
        Me.cmb_Wide1 = New System.Windows.Forms.ComboBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupWAKU = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_Waku = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.RadioButton18 = New System.Windows.Forms.RadioButton
        Me.CheckWAKU = New System.Windows.Forms.CheckBox
        Me.cmb_Waku2 = New System.Windows.Forms.ComboBox
        Me.LabelWAKU = New System.Windows.Forms.Label
        Me.cmb_WaKu1 = New System.Windows.Forms.ComboBox
        Me.CheckWAKUETC = New System.Windows.Forms.CheckBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupU = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txt_Uma = New System.Windows.Forms.TextBox
        Me.RadioButton20 = New System.Windows.Forms.RadioButton
        Me.CheckUMA = New System.Windows.Forms.CheckBox
        Me.cmb_Uma2 = New System.Windows.Forms.ComboBox
        Me.LabelUMA = New System.Windows.Forms.Label
        Me.cmb_Uma1 = New System.Windows.Forms.ComboBox
        Me.CheckUMAETC = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupUT = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.RadioButton22 = New System.Windows.Forms.RadioButton
        Me.txt_UTAN = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.CheckUT = New System.Windows.Forms.CheckBox
        Me.cmb_Utan2 = New System.Windows.Forms.ComboBox
        Me.LabelUTAN = New System.Windows.Forms.Label
        Me.cmb_Utan1 = New System.Windows.Forms.ComboBox
        Me.CheckURETC = New System.Windows.Forms.CheckBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Group3R = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_3RF = New System.Windows.Forms.TextBox
        Me.RadioButton24 = New System.Windows.Forms.RadioButton
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmb_3Rfu3 = New System.Windows.Forms.ComboBox
        Me.cmb_3Rfu2 = New System.Windows.Forms.ComboBox
        Me.cmb_3Rfu1 = New System.Windows.Forms.ComboBox
        Me.Check3R = New System.Windows.Forms.CheckBox
        Me.Label3ren = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Group3RT = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_3Rt = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.RadioButton26 = New System.Windows.Forms.RadioButton
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.cmb_3Rtan3 = New System.Windows.Forms.ComboBox
        Me.cmb_3Rtan2 = New System.Windows.Forms.ComboBox
        Me.cmb_3Rtan1 = New System.Windows.Forms.ComboBox
        Me.Check3T = New System.Windows.Forms.CheckBox
        Me.Label3Tan = New System.Windows.Forms.Label
        Me.txt_lmtSon = New System.Windows.Forms.TextBox
        Me.txt_LmtMouke = New System.Windows.Forms.TextBox
        Me.txt_LimtOz = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_KaiMoney2 = New System.Windows.Forms.TextBox
        Me.txt_KaiMoney1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.cmb_CloseTime = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Profits = New System.Windows.Forms.TextBox
        Me.txt_IniMoney = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_RukeiMoney = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmb_Race1 = New System.Windows.Forms.ComboBox
        Me.cmb_Race2 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Name = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmb_Mahou = New System.Windows.Forms.ComboBox
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.lbl_Kubun = New System.Windows.Forms.Label
        Me.lbl_MaxNo = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupWIDE.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupWAKU.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupU.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupUT.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Group3R.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Group3RT.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.cmb_CloseTime)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_Profits)
        Me.GroupBox1.Controls.Add(Me.txt_IniMoney)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_RukeiMoney)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_Name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_Mahou)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(5, 142)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1034, 423)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(804, 62)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(18, 12)
        Me.Label35.TabIndex = 68
        Me.Label35.Text = "円"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(655, 77)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(355, 45)
        Me.RichTextBox1.TabIndex = 31
        Me.RichTextBox1.Text = "投票条件内で累計損益金額を持ちます。" & Global.Microsoft.VisualBasic.ChrW(10) & "投票条件単位で的中時判断で継続するかしないかを設定します。"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Yellow
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.RadioButton4)
        Me.GroupBox5.Controls.Add(Me.RadioButton3)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(7, 335)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1017, 80)
        Me.GroupBox5.TabIndex = 67
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "的中後の動作"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.GroupBox6.Controls.Add(Me.RadioButton6)
        Me.GroupBox6.Controls.Add(Me.RadioButton5)
        Me.GroupBox6.Enabled = False
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(167, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(802, 63)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "継続時動作"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(40, 40)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(443, 16)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "金額再設定 (累計賭金はゼロにリセットされて次のレースの計算に利用されます。)"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(40, 18)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(453, 16)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "そのまま　(払戻金額が累計賭金より減額されて次のレースの計算に利用されます。)"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(100, 21)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "継続"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(19, 21)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "終了"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.cmb_OzSa)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.CheckOzsa)
        Me.GroupBox4.Controls.Add(Me.RichTextBox2)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.Controls.Add(Me.txt_lmtSon)
        Me.GroupBox4.Controls.Add(Me.txt_LmtMouke)
        Me.GroupBox4.Controls.Add(Me.txt_LimtOz)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.CheckBox13)
        Me.GroupBox4.Controls.Add(Me.CheckBox12)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txt_KaiMoney2)
        Me.GroupBox4.Controls.Add(Me.txt_KaiMoney1)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.CheckBox11)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(7, 128)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1021, 201)
        Me.GroupBox4.TabIndex = 66
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "投票内容"
        '
        'cmb_OzSa
        '
        Me.cmb_OzSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_OzSa.Enabled = False
        Me.cmb_OzSa.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb_OzSa.FormattingEnabled = True
        Me.cmb_OzSa.Items.AddRange(New Object() {"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5"})
        Me.cmb_OzSa.Location = New System.Drawing.Point(438, 55)
        Me.cmb_OzSa.Name = "cmb_OzSa"
        Me.cmb_OzSa.Size = New System.Drawing.Size(56, 20)
        Me.cmb_OzSa.TabIndex = 70
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(502, 59)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(276, 12)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "オッズの差が右の指定範囲は同一人気として扱う"
        '
        'CheckOzsa
        '
        Me.CheckOzsa.AutoSize = True
        Me.CheckOzsa.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckOzsa.Location = New System.Drawing.Point(419, 58)
        Me.CheckOzsa.Name = "CheckOzsa"
        Me.CheckOzsa.Size = New System.Drawing.Size(15, 14)
        Me.CheckOzsa.TabIndex = 68
        Me.CheckOzsa.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(786, 77)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(205, 114)
        Me.RichTextBox2.TabIndex = 67
        Me.RichTextBox2.Text = "単=T 複=F WIDE=D" & Global.Microsoft.VisualBasic.ChrW(10) & "枠=W 馬連=U 馬単=Z" & Global.Microsoft.VisualBasic.ChrW(10) & _
            "3連複=X 3連単=Y " & Global.Microsoft.VisualBasic.ChrW(10) & "指定方法　" & Global.Microsoft.VisualBasic.ChrW(10) & "式別+人気　例 T1 単勝一番人気"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TabControl1)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(19, 77)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(761, 118)
        Me.GroupBox7.TabIndex = 66
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "投票式別"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(16, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(720, 93)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage1.Controls.Add(Me.CheckTAN)
        Me.TabPage1.Controls.Add(Me.labelTan)
        Me.TabPage1.Controls.Add(Me.cmb_Tan)
        Me.TabPage1.ForeColor = System.Drawing.Color.Black
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(712, 66)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "単勝"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CheckTAN
        '
        Me.CheckTAN.AutoSize = True
        Me.CheckTAN.ForeColor = System.Drawing.Color.Black
        Me.CheckTAN.Location = New System.Drawing.Point(5, 6)
        Me.CheckTAN.Name = "CheckTAN"
        Me.CheckTAN.Size = New System.Drawing.Size(184, 17)
        Me.CheckTAN.TabIndex = 6
        Me.CheckTAN.Text = "他の式別人気を指定する。"
        Me.CheckTAN.UseVisualStyleBackColor = True
        Me.CheckTAN.Visible = False
        '
        'labelTan
        '
        Me.labelTan.AutoSize = True
        Me.labelTan.ForeColor = System.Drawing.Color.Black
        Me.labelTan.Location = New System.Drawing.Point(6, 30)
        Me.labelTan.Name = "labelTan"
        Me.labelTan.Size = New System.Drawing.Size(35, 13)
        Me.labelTan.TabIndex = 1
        Me.labelTan.Text = "馬番"
        '
        'cmb_Tan
        '
        Me.cmb_Tan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tan.FormattingEnabled = True
        Me.cmb_Tan.Location = New System.Drawing.Point(74, 27)
        Me.cmb_Tan.Name = "cmb_Tan"
        Me.cmb_Tan.Size = New System.Drawing.Size(58, 21)
        Me.cmb_Tan.TabIndex = 0
        Me.cmb_Tan.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage2.Controls.Add(Me.CheckFUKU)
        Me.TabPage2.Controls.Add(Me.LabelFuku)
        Me.TabPage2.Controls.Add(Me.cmb_Fuku)
        Me.TabPage2.ForeColor = System.Drawing.Color.Black
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(712, 66)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "複勝"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'CheckFUKU
        '
        Me.CheckFUKU.AutoSize = True
        Me.CheckFUKU.Location = New System.Drawing.Point(6, 6)
        Me.CheckFUKU.Name = "CheckFUKU"
        Me.CheckFUKU.Size = New System.Drawing.Size(184, 17)
        Me.CheckFUKU.TabIndex = 9
        Me.CheckFUKU.Text = "他の式別人気を指定する。"
        Me.CheckFUKU.UseVisualStyleBackColor = True
        Me.CheckFUKU.Visible = False
        '
        'LabelFuku
        '
        Me.LabelFuku.AutoSize = True
        Me.LabelFuku.Location = New System.Drawing.Point(9, 30)
        Me.LabelFuku.Name = "LabelFuku"
        Me.LabelFuku.Size = New System.Drawing.Size(35, 13)
        Me.LabelFuku.TabIndex = 8
        Me.LabelFuku.Text = "馬番"
        '
        'cmb_Fuku
        '
        Me.cmb_Fuku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Fuku.FormattingEnabled = True
        Me.cmb_Fuku.Location = New System.Drawing.Point(74, 27)
        Me.cmb_Fuku.Name = "cmb_Fuku"
        Me.cmb_Fuku.Size = New System.Drawing.Size(58, 21)
        Me.cmb_Fuku.TabIndex = 7
        Me.cmb_Fuku.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage3.Controls.Add(Me.GroupWIDE)
        Me.TabPage3.Controls.Add(Me.CheckWIDE)
        Me.TabPage3.Controls.Add(Me.cmb_Wide2)
        Me.TabPage3.Controls.Add(Me.LabelWIDE)
        Me.TabPage3.Controls.Add(Me.cmb_Wide1)
        Me.TabPage3.ForeColor = System.Drawing.Color.Black
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(712, 66)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "WIDE"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupWIDE
        '
        Me.GroupWIDE.BackColor = System.Drawing.Color.White
        Me.GroupWIDE.Controls.Add(Me.Label12)
        Me.GroupWIDE.Controls.Add(Me.txt_Wide)
        Me.GroupWIDE.Controls.Add(Me.RadioButton7)
        Me.GroupWIDE.Controls.Add(Me.Label26)
        Me.GroupWIDE.Location = New System.Drawing.Point(250, 16)
        Me.GroupWIDE.Name = "GroupWIDE"
        Me.GroupWIDE.Size = New System.Drawing.Size(209, 34)
        Me.GroupWIDE.TabIndex = 18
        Me.GroupWIDE.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(134, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "D"
        '
        'txt_Wide
        '
        Me.txt_Wide.Location = New System.Drawing.Point(97, 11)
        Me.txt_Wide.Name = "txt_Wide"
        Me.txt_Wide.Size = New System.Drawing.Size(36, 20)
        Me.txt_Wide.TabIndex = 17
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Location = New System.Drawing.Point(62, 13)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(34, 17)
        Me.RadioButton7.TabIndex = 15
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "D"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "人気"
        '
        'CheckWIDE
        '
        Me.CheckWIDE.AutoSize = True
        Me.CheckWIDE.Location = New System.Drawing.Point(6, 6)
        Me.CheckWIDE.Name = "CheckWIDE"
        Me.CheckWIDE.Size = New System.Drawing.Size(184, 17)
        Me.CheckWIDE.TabIndex = 13
        Me.CheckWIDE.Text = "他の式別人気を指定する。"
        Me.CheckWIDE.UseVisualStyleBackColor = True
        Me.CheckWIDE.Visible = False
        '
        'cmb_Wide2
        '
        Me.cmb_Wide2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Wide2.FormattingEnabled = True
        Me.cmb_Wide2.Location = New System.Drawing.Point(172, 29)
        Me.cmb_Wide2.Name = "cmb_Wide2"
        Me.cmb_Wide2.Size = New System.Drawing.Size(62, 21)
        Me.cmb_Wide2.TabIndex = 12
        Me.cmb_Wide2.Visible = False
        '
        'LabelWIDE
        '
        Me.LabelWIDE.AutoSize = True
        Me.LabelWIDE.Location = New System.Drawing.Point(9, 32)
        Me.LabelWIDE.Name = "LabelWIDE"
        Me.LabelWIDE.Size = New System.Drawing.Size(35, 13)
        Me.LabelWIDE.TabIndex = 11
        Me.LabelWIDE.Text = "馬番"
        '
        'cmb_Wide1
        '
        Me.cmb_Wide1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Wide1.FormattingEnabled = True
        Me.cmb_Wide1.Location = New System.Drawing.Point(85, 29)
        Me.cmb_Wide1.Name = "cmb_Wide1"
        Me.cmb_Wide1.Size = New System.Drawing.Size(68, 21)
        Me.cmb_Wide1.TabIndex = 10
        Me.cmb_Wide1.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage4.Controls.Add(Me.GroupWAKU)
        Me.TabPage4.Controls.Add(Me.CheckWAKU)
        Me.TabPage4.Controls.Add(Me.cmb_Waku2)
        Me.TabPage4.Controls.Add(Me.LabelWAKU)
        Me.TabPage4.Controls.Add(Me.cmb_WaKu1)
        Me.TabPage4.Controls.Add(Me.CheckWAKUETC)
        Me.TabPage4.ForeColor = System.Drawing.Color.Black
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(712, 66)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "枠連"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupWAKU
        '
        Me.GroupWAKU.BackColor = System.Drawing.Color.White
        Me.GroupWAKU.Controls.Add(Me.Label14)
        Me.GroupWAKU.Controls.Add(Me.txt_Waku)
        Me.GroupWAKU.Controls.Add(Me.Label27)
        Me.GroupWAKU.Controls.Add(Me.RadioButton18)
        Me.GroupWAKU.Location = New System.Drawing.Point(232, 22)
        Me.GroupWAKU.Name = "GroupWAKU"
        Me.GroupWAKU.Size = New System.Drawing.Size(227, 41)
        Me.GroupWAKU.TabIndex = 22
        Me.GroupWAKU.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(155, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Tag = "W"
        Me.Label14.Text = "W"
        Me.Label14.Visible = False
        '
        'txt_Waku
        '
        Me.txt_Waku.Location = New System.Drawing.Point(113, 14)
        Me.txt_Waku.Name = "txt_Waku"
        Me.txt_Waku.Size = New System.Drawing.Size(36, 20)
        Me.txt_Waku.TabIndex = 21
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(20, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "人気"
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Checked = True
        Me.RadioButton18.Location = New System.Drawing.Point(73, 15)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton18.TabIndex = 19
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "W"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'CheckWAKU
        '
        Me.CheckWAKU.AutoSize = True
        Me.CheckWAKU.Location = New System.Drawing.Point(3, 6)
        Me.CheckWAKU.Name = "CheckWAKU"
        Me.CheckWAKU.Size = New System.Drawing.Size(184, 17)
        Me.CheckWAKU.TabIndex = 5
        Me.CheckWAKU.Text = "他の式別人気を指定する。"
        Me.CheckWAKU.UseVisualStyleBackColor = True
        Me.CheckWAKU.Visible = False
        '
        'cmb_Waku2
        '
        Me.cmb_Waku2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Waku2.FormattingEnabled = True
        Me.cmb_Waku2.Location = New System.Drawing.Point(163, 30)
        Me.cmb_Waku2.Name = "cmb_Waku2"
        Me.cmb_Waku2.Size = New System.Drawing.Size(51, 21)
        Me.cmb_Waku2.TabIndex = 4
        Me.cmb_Waku2.Visible = False
        '
        'LabelWAKU
        '
        Me.LabelWAKU.AutoSize = True
        Me.LabelWAKU.Location = New System.Drawing.Point(12, 34)
        Me.LabelWAKU.Name = "LabelWAKU"
        Me.LabelWAKU.Size = New System.Drawing.Size(35, 13)
        Me.LabelWAKU.TabIndex = 3
        Me.LabelWAKU.Text = "枠番"
        '
        'cmb_WaKu1
        '
        Me.cmb_WaKu1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_WaKu1.FormattingEnabled = True
        Me.cmb_WaKu1.Location = New System.Drawing.Point(89, 29)
        Me.cmb_WaKu1.Name = "cmb_WaKu1"
        Me.cmb_WaKu1.Size = New System.Drawing.Size(54, 21)
        Me.cmb_WaKu1.TabIndex = 2
        Me.cmb_WaKu1.Visible = False
        '
        'CheckWAKUETC
        '
        Me.CheckWAKUETC.AutoSize = True
        Me.CheckWAKUETC.Location = New System.Drawing.Point(193, 6)
        Me.CheckWAKUETC.Name = "CheckWAKUETC"
        Me.CheckWAKUETC.Size = New System.Drawing.Size(357, 17)
        Me.CheckWAKUETC.TabIndex = 1
        Me.CheckWAKUETC.Text = "枠連発売のない時、枠連買目を馬連買目として処理する"
        Me.CheckWAKUETC.UseVisualStyleBackColor = True
        Me.CheckWAKUETC.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage5.Controls.Add(Me.GroupU)
        Me.TabPage5.Controls.Add(Me.CheckUMA)
        Me.TabPage5.Controls.Add(Me.cmb_Uma2)
        Me.TabPage5.Controls.Add(Me.LabelUMA)
        Me.TabPage5.Controls.Add(Me.cmb_Uma1)
        Me.TabPage5.Controls.Add(Me.CheckUMAETC)
        Me.TabPage5.ForeColor = System.Drawing.Color.Black
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(712, 66)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "馬連"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupU
        '
        Me.GroupU.BackColor = System.Drawing.Color.White
        Me.GroupU.Controls.Add(Me.Label15)
        Me.GroupU.Controls.Add(Me.Label28)
        Me.GroupU.Controls.Add(Me.txt_Uma)
        Me.GroupU.Controls.Add(Me.RadioButton20)
        Me.GroupU.Location = New System.Drawing.Point(246, 25)
        Me.GroupU.Name = "GroupU"
        Me.GroupU.Size = New System.Drawing.Size(213, 35)
        Me.GroupU.TabIndex = 26
        Me.GroupU.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(150, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "U"
        Me.Label15.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(17, 11)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "人気"
        '
        'txt_Uma
        '
        Me.txt_Uma.Location = New System.Drawing.Point(110, 9)
        Me.txt_Uma.Name = "txt_Uma"
        Me.txt_Uma.Size = New System.Drawing.Size(36, 20)
        Me.txt_Uma.TabIndex = 25
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Checked = True
        Me.RadioButton20.Location = New System.Drawing.Point(70, 10)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(34, 17)
        Me.RadioButton20.TabIndex = 23
        Me.RadioButton20.TabStop = True
        Me.RadioButton20.Text = "U"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'CheckUMA
        '
        Me.CheckUMA.AutoSize = True
        Me.CheckUMA.Location = New System.Drawing.Point(3, 6)
        Me.CheckUMA.Name = "CheckUMA"
        Me.CheckUMA.Size = New System.Drawing.Size(184, 17)
        Me.CheckUMA.TabIndex = 9
        Me.CheckUMA.Text = "他の式別人気を指定する。"
        Me.CheckUMA.UseVisualStyleBackColor = True
        Me.CheckUMA.Visible = False
        '
        'cmb_Uma2
        '
        Me.cmb_Uma2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Uma2.FormattingEnabled = True
        Me.cmb_Uma2.Location = New System.Drawing.Point(163, 31)
        Me.cmb_Uma2.Name = "cmb_Uma2"
        Me.cmb_Uma2.Size = New System.Drawing.Size(64, 21)
        Me.cmb_Uma2.TabIndex = 8
        Me.cmb_Uma2.Visible = False
        '
        'LabelUMA
        '
        Me.LabelUMA.AutoSize = True
        Me.LabelUMA.Location = New System.Drawing.Point(15, 34)
        Me.LabelUMA.Name = "LabelUMA"
        Me.LabelUMA.Size = New System.Drawing.Size(35, 13)
        Me.LabelUMA.TabIndex = 7
        Me.LabelUMA.Text = "馬番"
        '
        'cmb_Uma1
        '
        Me.cmb_Uma1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Uma1.FormattingEnabled = True
        Me.cmb_Uma1.Location = New System.Drawing.Point(83, 31)
        Me.cmb_Uma1.Name = "cmb_Uma1"
        Me.cmb_Uma1.Size = New System.Drawing.Size(70, 21)
        Me.cmb_Uma1.TabIndex = 6
        Me.cmb_Uma1.Visible = False
        '
        'CheckUMAETC
        '
        Me.CheckUMAETC.AutoSize = True
        Me.CheckUMAETC.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckUMAETC.Location = New System.Drawing.Point(202, 7)
        Me.CheckUMAETC.Name = "CheckUMAETC"
        Me.CheckUMAETC.Size = New System.Drawing.Size(384, 16)
        Me.CheckUMAETC.TabIndex = 0
        Me.CheckUMAETC.Text = "馬連買目の倍率が枠連倍率以下の場合には枠連買目に変更する"
        Me.CheckUMAETC.UseVisualStyleBackColor = True
        Me.CheckUMAETC.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage6.Controls.Add(Me.GroupUT)
        Me.TabPage6.Controls.Add(Me.Label32)
        Me.TabPage6.Controls.Add(Me.CheckUT)
        Me.TabPage6.Controls.Add(Me.cmb_Utan2)
        Me.TabPage6.Controls.Add(Me.LabelUTAN)
        Me.TabPage6.Controls.Add(Me.cmb_Utan1)
        Me.TabPage6.Controls.Add(Me.CheckURETC)
        Me.TabPage6.ForeColor = System.Drawing.Color.Black
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(712, 66)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "馬単"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupUT
        '
        Me.GroupUT.BackColor = System.Drawing.Color.White
        Me.GroupUT.Controls.Add(Me.Label16)
        Me.GroupUT.Controls.Add(Me.Label29)
        Me.GroupUT.Controls.Add(Me.RadioButton22)
        Me.GroupUT.Controls.Add(Me.txt_UTAN)
        Me.GroupUT.Location = New System.Drawing.Point(270, 21)
        Me.GroupUT.Name = "GroupUT"
        Me.GroupUT.Size = New System.Drawing.Size(215, 39)
        Me.GroupUT.TabIndex = 31
        Me.GroupUT.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(150, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Z"
        Me.Label16.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(17, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 13)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "人気"
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Checked = True
        Me.RadioButton22.Location = New System.Drawing.Point(70, 15)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(33, 17)
        Me.RadioButton22.TabIndex = 27
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "Z"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'txt_UTAN
        '
        Me.txt_UTAN.Location = New System.Drawing.Point(110, 14)
        Me.txt_UTAN.Name = "txt_UTAN"
        Me.txt_UTAN.Size = New System.Drawing.Size(36, 20)
        Me.txt_UTAN.TabIndex = 29
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(153, 35)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 13)
        Me.Label32.TabIndex = 30
        Me.Label32.Text = "==>"
        '
        'CheckUT
        '
        Me.CheckUT.AutoSize = True
        Me.CheckUT.Location = New System.Drawing.Point(15, 6)
        Me.CheckUT.Name = "CheckUT"
        Me.CheckUT.Size = New System.Drawing.Size(184, 17)
        Me.CheckUT.TabIndex = 13
        Me.CheckUT.Text = "他の式別人気を指定する。"
        Me.CheckUT.UseVisualStyleBackColor = True
        Me.CheckUT.Visible = False
        '
        'cmb_Utan2
        '
        Me.cmb_Utan2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Utan2.FormattingEnabled = True
        Me.cmb_Utan2.Location = New System.Drawing.Point(190, 32)
        Me.cmb_Utan2.Name = "cmb_Utan2"
        Me.cmb_Utan2.Size = New System.Drawing.Size(57, 21)
        Me.cmb_Utan2.TabIndex = 12
        Me.cmb_Utan2.Visible = False
        '
        'LabelUTAN
        '
        Me.LabelUTAN.AutoSize = True
        Me.LabelUTAN.Location = New System.Drawing.Point(15, 34)
        Me.LabelUTAN.Name = "LabelUTAN"
        Me.LabelUTAN.Size = New System.Drawing.Size(35, 13)
        Me.LabelUTAN.TabIndex = 11
        Me.LabelUTAN.Text = "馬番"
        '
        'cmb_Utan1
        '
        Me.cmb_Utan1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Utan1.FormattingEnabled = True
        Me.cmb_Utan1.Location = New System.Drawing.Point(87, 31)
        Me.cmb_Utan1.Name = "cmb_Utan1"
        Me.cmb_Utan1.Size = New System.Drawing.Size(60, 21)
        Me.cmb_Utan1.TabIndex = 10
        Me.cmb_Utan1.Visible = False
        '
        'CheckURETC
        '
        Me.CheckURETC.AutoSize = True
        Me.CheckURETC.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckURETC.Location = New System.Drawing.Point(215, 7)
        Me.CheckURETC.Name = "CheckURETC"
        Me.CheckURETC.Size = New System.Drawing.Size(380, 16)
        Me.CheckURETC.TabIndex = 1
        Me.CheckURETC.Text = "馬単買目の倍率が馬連/枠連より低い場合馬連/枠連に変更する"
        Me.CheckURETC.UseVisualStyleBackColor = True
        Me.CheckURETC.Visible = False
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage7.Controls.Add(Me.Group3R)
        Me.TabPage7.Controls.Add(Me.cmb_3Rfu3)
        Me.TabPage7.Controls.Add(Me.cmb_3Rfu2)
        Me.TabPage7.Controls.Add(Me.cmb_3Rfu1)
        Me.TabPage7.Controls.Add(Me.Check3R)
        Me.TabPage7.Controls.Add(Me.Label3ren)
        Me.TabPage7.ForeColor = System.Drawing.Color.Black
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(712, 66)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "３連複"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Group3R
        '
        Me.Group3R.BackColor = System.Drawing.Color.White
        Me.Group3R.Controls.Add(Me.Label17)
        Me.Group3R.Controls.Add(Me.txt_3RF)
        Me.Group3R.Controls.Add(Me.RadioButton24)
        Me.Group3R.Controls.Add(Me.Label30)
        Me.Group3R.Location = New System.Drawing.Point(338, 15)
        Me.Group3R.Name = "Group3R"
        Me.Group3R.Size = New System.Drawing.Size(230, 37)
        Me.Group3R.TabIndex = 60
        Me.Group3R.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(141, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.TabIndex = 60
        Me.Label17.Text = "X"
        '
        'txt_3RF
        '
        Me.txt_3RF.Location = New System.Drawing.Point(104, 14)
        Me.txt_3RF.Name = "txt_3RF"
        Me.txt_3RF.Size = New System.Drawing.Size(36, 20)
        Me.txt_3RF.TabIndex = 59
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Checked = True
        Me.RadioButton24.Location = New System.Drawing.Point(64, 15)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(34, 17)
        Me.RadioButton24.TabIndex = 57
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "X"
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 18)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 13)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "人気"
        '
        'cmb_3Rfu3
        '
        Me.cmb_3Rfu3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_3Rfu3.FormattingEnabled = True
        Me.cmb_3Rfu3.Location = New System.Drawing.Point(256, 31)
        Me.cmb_3Rfu3.Name = "cmb_3Rfu3"
        Me.cmb_3Rfu3.Size = New System.Drawing.Size(57, 21)
        Me.cmb_3Rfu3.TabIndex = 55
        Me.cmb_3Rfu3.Visible = False
        '
        'cmb_3Rfu2
        '
        Me.cmb_3Rfu2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_3Rfu2.FormattingEnabled = True
        Me.cmb_3Rfu2.Location = New System.Drawing.Point(182, 31)
        Me.cmb_3Rfu2.Name = "cmb_3Rfu2"
        Me.cmb_3Rfu2.Size = New System.Drawing.Size(59, 21)
        Me.cmb_3Rfu2.TabIndex = 54
        Me.cmb_3Rfu2.Visible = False
        '
        'cmb_3Rfu1
        '
        Me.cmb_3Rfu1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_3Rfu1.FormattingEnabled = True
        Me.cmb_3Rfu1.Location = New System.Drawing.Point(100, 31)
        Me.cmb_3Rfu1.Name = "cmb_3Rfu1"
        Me.cmb_3Rfu1.Size = New System.Drawing.Size(66, 21)
        Me.cmb_3Rfu1.TabIndex = 53
        Me.cmb_3Rfu1.Visible = False
        '
        'Check3R
        '
        Me.Check3R.AutoSize = True
        Me.Check3R.Location = New System.Drawing.Point(6, 6)
        Me.Check3R.Name = "Check3R"
        Me.Check3R.Size = New System.Drawing.Size(184, 17)
        Me.Check3R.TabIndex = 17
        Me.Check3R.Text = "他の式別人気を指定する。"
        Me.Check3R.UseVisualStyleBackColor = True
        Me.Check3R.Visible = False
        '
        'Label3ren
        '
        Me.Label3ren.AutoSize = True
        Me.Label3ren.Location = New System.Drawing.Point(9, 34)
        Me.Label3ren.Name = "Label3ren"
        Me.Label3ren.Size = New System.Drawing.Size(35, 13)
        Me.Label3ren.TabIndex = 15
        Me.Label3ren.Text = "馬番"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.YellowGreen
        Me.TabPage8.Controls.Add(Me.Group3RT)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.Controls.Add(Me.cmb_3Rtan3)
        Me.TabPage8.Controls.Add(Me.cmb_3Rtan2)
        Me.TabPage8.Controls.Add(Me.cmb_3Rtan1)
        Me.TabPage8.Controls.Add(Me.Check3T)
        Me.TabPage8.Controls.Add(Me.Label3Tan)
        Me.TabPage8.ForeColor = System.Drawing.Color.Black
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(712, 66)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "3連単"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Group3RT
        '
        Me.Group3RT.BackColor = System.Drawing.Color.White
        Me.Group3RT.Controls.Add(Me.Label18)
        Me.Group3RT.Controls.Add(Me.txt_3Rt)
        Me.Group3RT.Controls.Add(Me.Label31)
        Me.Group3RT.Controls.Add(Me.RadioButton26)
        Me.Group3RT.Location = New System.Drawing.Point(372, 16)
        Me.Group3RT.Name = "Group3RT"
        Me.Group3RT.Size = New System.Drawing.Size(196, 38)
        Me.Group3RT.TabIndex = 66
        Me.Group3RT.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(140, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "Y"
        Me.Label18.Visible = False
        '
        'txt_3Rt
        '
        Me.txt_3Rt.Location = New System.Drawing.Point(98, 15)
        Me.txt_3Rt.Name = "txt_3Rt"
        Me.txt_3Rt.Size = New System.Drawing.Size(36, 20)
        Me.txt_3Rt.TabIndex = 63
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(5, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 60
        Me.Label31.Text = "人気"
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Checked = True
        Me.RadioButton26.Location = New System.Drawing.Point(58, 16)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(34, 17)
        Me.RadioButton26.TabIndex = 61
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "Y"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(152, 37)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 13)
        Me.Label34.TabIndex = 65
        Me.Label34.Text = "==>"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(253, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 13)
        Me.Label33.TabIndex = 64
        Me.Label33.Text = "==>"
        '
        'cmb_3Rtan3
        '
        Me.cmb_3Rtan3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_3Rtan3.FormattingEnabled = True
        Me.cmb_3Rtan3.Location = New System.Drawing.Point(290, 33)
        Me.cmb_3Rtan3.Name = "cmb_3Rtan3"
        Me.cmb_3Rtan3.Size = New System.Drawing.Size(57, 21)
        Me.cmb_3Rtan3.TabIndex = 58
        Me.cmb_3Rtan3.Visible = False
        '
        'cmb_3Rtan2
        '
        Me.cmb_3Rtan2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_3Rtan2.FormattingEnabled = True
        Me.cmb_3Rtan2.Location = New System.Drawing.Point(189, 33)
        Me.cmb_3Rtan2.Name = "cmb_3Rtan2"
        Me.cmb_3Rtan2.Size = New System.Drawing.Size(58, 21)
        Me.cmb_3Rtan2.TabIndex = 57
        Me.cmb_3Rtan2.Visible = False
        '
        'cmb_3Rtan1
        '
        Me.cmb_3Rtan1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_3Rtan1.FormattingEnabled = True
        Me.cmb_3Rtan1.Location = New System.Drawing.Point(90, 33)
        Me.cmb_3Rtan1.Name = "cmb_3Rtan1"
        Me.cmb_3Rtan1.Size = New System.Drawing.Size(56, 21)
        Me.cmb_3Rtan1.TabIndex = 56
        Me.cmb_3Rtan1.Visible = False
        '
        'Check3T
        '
        Me.Check3T.AutoSize = True
        Me.Check3T.Location = New System.Drawing.Point(6, 6)
        Me.Check3T.Name = "Check3T"
        Me.Check3T.Size = New System.Drawing.Size(184, 17)
        Me.Check3T.TabIndex = 22
        Me.Check3T.Text = "他の式別人気を指定する。"
        Me.Check3T.UseVisualStyleBackColor = True
        Me.Check3T.Visible = False
        '
        'Label3Tan
        '
        Me.Label3Tan.AutoSize = True
        Me.Label3Tan.Location = New System.Drawing.Point(6, 34)
        Me.Label3Tan.Name = "Label3Tan"
        Me.Label3Tan.Size = New System.Drawing.Size(35, 13)
        Me.Label3Tan.TabIndex = 20
        Me.Label3Tan.Text = "馬番"
        '
        'txt_lmtSon
        '
        Me.txt_lmtSon.BackColor = System.Drawing.Color.LightGray
        Me.txt_lmtSon.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_lmtSon.Location = New System.Drawing.Point(109, 52)
        Me.txt_lmtSon.Name = "txt_lmtSon"
        Me.txt_lmtSon.ReadOnly = True
        Me.txt_lmtSon.Size = New System.Drawing.Size(112, 19)
        Me.txt_lmtSon.TabIndex = 32
        Me.txt_lmtSon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_LmtMouke
        '
        Me.txt_LmtMouke.BackColor = System.Drawing.Color.LightGray
        Me.txt_LmtMouke.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_LmtMouke.Location = New System.Drawing.Point(639, 37)
        Me.txt_LmtMouke.Name = "txt_LmtMouke"
        Me.txt_LmtMouke.ReadOnly = True
        Me.txt_LmtMouke.Size = New System.Drawing.Size(112, 19)
        Me.txt_LmtMouke.TabIndex = 31
        Me.txt_LmtMouke.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_LimtOz
        '
        Me.txt_LimtOz.BackColor = System.Drawing.Color.LightGray
        Me.txt_LimtOz.Location = New System.Drawing.Point(341, 12)
        Me.txt_LimtOz.Name = "txt_LimtOz"
        Me.txt_LimtOz.ReadOnly = True
        Me.txt_LimtOz.Size = New System.Drawing.Size(41, 20)
        Me.txt_LimtOz.TabIndex = 30
        Me.txt_LimtOz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(227, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(186, 12)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "円以上損したら投票を終了する。"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(757, 41)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(188, 12)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "円以上儲けたら投票を終了する。"
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox13.Location = New System.Drawing.Point(85, 56)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox13.TabIndex = 25
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(618, 40)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox12.TabIndex = 24
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(540, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 12)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "円にする。"
        '
        'txt_KaiMoney2
        '
        Me.txt_KaiMoney2.BackColor = System.Drawing.Color.LightGray
        Me.txt_KaiMoney2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_KaiMoney2.Location = New System.Drawing.Point(422, 34)
        Me.txt_KaiMoney2.Name = "txt_KaiMoney2"
        Me.txt_KaiMoney2.Size = New System.Drawing.Size(112, 19)
        Me.txt_KaiMoney2.TabIndex = 13
        Me.txt_KaiMoney2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_KaiMoney1
        '
        Me.txt_KaiMoney1.BackColor = System.Drawing.Color.LightGray
        Me.txt_KaiMoney1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_KaiMoney1.Location = New System.Drawing.Point(225, 33)
        Me.txt_KaiMoney1.Name = "txt_KaiMoney1"
        Me.txt_KaiMoney1.ReadOnly = True
        Me.txt_KaiMoney1.Size = New System.Drawing.Size(99, 19)
        Me.txt_KaiMoney1.TabIndex = 12
        Me.txt_KaiMoney1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(330, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 12)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "円以上の場合、"
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox11.Location = New System.Drawing.Point(86, 36)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(133, 16)
        Me.CheckBox11.TabIndex = 9
        Me.CheckBox11.Text = " 買目の投票金額が"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(382, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "倍以下は投票しない。"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(240, 17)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(95, 16)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "但しオッズが"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(153, 18)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton2.TabIndex = 5
        Me.RadioButton2.Text = "馬番"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(87, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.Text = "人気"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "投票条件"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton9)
        Me.GroupBox3.Controls.Add(Me.RadioButton10)
        Me.GroupBox3.Controls.Add(Me.RadioButton11)
        Me.GroupBox3.Controls.Add(Me.RadioButton12)
        Me.GroupBox3.Controls.Add(Me.RadioButton13)
        Me.GroupBox3.Controls.Add(Me.RadioButton14)
        Me.GroupBox3.Controls.Add(Me.RadioButton15)
        Me.GroupBox3.Controls.Add(Me.RadioButton16)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(11, 79)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(626, 43)
        Me.GroupBox3.TabIndex = 65
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "投票式別"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(532, 18)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(58, 16)
        Me.RadioButton9.TabIndex = 79
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "３連単"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(458, 18)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(58, 16)
        Me.RadioButton10.TabIndex = 78
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "３連複"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(395, 18)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton11.TabIndex = 77
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "馬単"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(321, 18)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton12.TabIndex = 76
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "馬連"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(243, 18)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton13.TabIndex = 75
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "枠連"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(173, 18)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton14.TabIndex = 74
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "ワイド"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(100, 18)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton15.TabIndex = 73
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "複勝"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(26, 18)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton16.TabIndex = 72
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "単勝"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'cmb_CloseTime
        '
        Me.cmb_CloseTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb_CloseTime.FormattingEnabled = True
        Me.cmb_CloseTime.Items.AddRange(New Object() {"締切20秒前", "締切30秒前", "締切40秒前", "締切50秒前", "締切60秒前", "締切70秒前", "締切80秒前", "締切90秒前", "締切100秒前", "締切110秒前", "締切120秒前"})
        Me.cmb_CloseTime.Location = New System.Drawing.Point(96, 57)
        Me.cmb_CloseTime.Name = "cmb_CloseTime"
        Me.cmb_CloseTime.Size = New System.Drawing.Size(99, 20)
        Me.cmb_CloseTime.TabIndex = 55
        Me.cmb_CloseTime.Text = "締切nn秒前"
        Me.cmb_CloseTime.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 18)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "オッズ取得時間"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(506, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 18)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "利益金額"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(509, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 12)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "初期金額"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(634, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 12)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "00円"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(634, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 12)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "00円"
        '
        'txt_Profits
        '
        Me.txt_Profits.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Profits.Location = New System.Drawing.Point(572, 54)
        Me.txt_Profits.Name = "txt_Profits"
        Me.txt_Profits.Size = New System.Drawing.Size(56, 19)
        Me.txt_Profits.TabIndex = 50
        Me.txt_Profits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_IniMoney
        '
        Me.txt_IniMoney.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IniMoney.Location = New System.Drawing.Point(573, 29)
        Me.txt_IniMoney.Name = "txt_IniMoney"
        Me.txt_IniMoney.Size = New System.Drawing.Size(55, 19)
        Me.txt_IniMoney.TabIndex = 49
        Me.txt_IniMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(679, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 12)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "累計損益金額"
        '
        'txt_RukeiMoney
        '
        Me.txt_RukeiMoney.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_RukeiMoney.Location = New System.Drawing.Point(681, 54)
        Me.txt_RukeiMoney.Name = "txt_RukeiMoney"
        Me.txt_RukeiMoney.Size = New System.Drawing.Size(117, 19)
        Me.txt_RukeiMoney.TabIndex = 47
        Me.txt_RukeiMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmb_Race1)
        Me.GroupBox2.Controls.Add(Me.cmb_Race2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(254, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(217, 40)
        Me.GroupBox2.TabIndex = 46
        Me.GroupBox2.TabStop = False
        '
        'cmb_Race1
        '
        Me.cmb_Race1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb_Race1.FormattingEnabled = True
        Me.cmb_Race1.Items.AddRange(New Object() {"1R", "2R", "3R", "4R", "5R", "6R", "7R", "8R", "9R", "10R", "11R", "12R"})
        Me.cmb_Race1.Location = New System.Drawing.Point(12, 11)
        Me.cmb_Race1.Name = "cmb_Race1"
        Me.cmb_Race1.Size = New System.Drawing.Size(80, 23)
        Me.cmb_Race1.TabIndex = 36
        '
        'cmb_Race2
        '
        Me.cmb_Race2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb_Race2.FormattingEnabled = True
        Me.cmb_Race2.Items.AddRange(New Object() {"1R", "2R", "3R", "4R", "5R", "6R", "7R", "8R", "9R", "10R", "11R", "12R"})
        Me.cmb_Race2.Location = New System.Drawing.Point(120, 10)
        Me.cmb_Race2.Name = "cmb_Race2"
        Me.cmb_Race2.Size = New System.Drawing.Size(72, 23)
        Me.cmb_Race2.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(98, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 12)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "=>"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(254, 14)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(114, 16)
        Me.CheckBox6.TabIndex = 45
        Me.CheckBox6.Text = "開始から全レース"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(166, 15)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "投票条件名(6文字以内"
        '
        'txt_Name
        '
        Me.txt_Name.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Name.ImeMode = System.Windows.Forms.ImeMode.AlphaFull
        Me.txt_Name.Location = New System.Drawing.Point(11, 33)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(184, 19)
        Me.txt_Name.TabIndex = 43
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(499, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 12)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "(累計賭金*(???/100)+定常的賭金)/(オッズ - 1)　の　???"
        '
        'cmb_Mahou
        '
        Me.cmb_Mahou.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb_Mahou.FormattingEnabled = True
        Me.cmb_Mahou.Items.AddRange(New Object() {"1.1", "1.2", "1.3", "1.4", "1.5", "1.6", "1.7", "1.8", "1.9"})
        Me.cmb_Mahou.Location = New System.Drawing.Point(796, 26)
        Me.cmb_Mahou.Name = "cmb_Mahou"
        Me.cmb_Mahou.Size = New System.Drawing.Size(60, 20)
        Me.cmb_Mahou.TabIndex = 41
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.Location = New System.Drawing.Point(-1, 14)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(901, 122)
        Me.FpSpread1.TabIndex = 26
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Formulas
        '
        Me.FpSpread1_Sheet1.ColumnCount = 31
        Me.FpSpread1_Sheet1.RowCount = 1
        Me.FpSpread1_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.AppWorkspace, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer)), FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), False, False, True, True, True)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).CellType = TextCellType17
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "1111"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "111"
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Value = "1111"
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 12).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(0, 16).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 17).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 18).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 19).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 20).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 21).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 22).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 23).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(0, 25).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 26).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 27).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(0, 28).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "条件NO"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "条件名"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "全レース"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "StartRace"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "End Race"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "オッズ取得時間"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "馬法定式の???"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "投票式別"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "馬/人気"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "他式別"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "馬番人気"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "馬番人気"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "馬番人気"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "初期金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "利益金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "累計損益金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "オッズ制限"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "LmtOz"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "投票金額制限"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "投票金額制限1"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "投票金額制限2"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "利益終了"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "利益終了金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "損終了"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "損終了金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "式別変更"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "的中後"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "継続そのまま"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "継続再設定"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "オッズ差"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "オッズ差値"
        Me.FpSpread1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.Yes
        Me.FpSpread1_Sheet1.Columns.Get(0).CellType = NumberCellType2
        Me.FpSpread1_Sheet1.Columns.Get(0).DataField = "条件NO"
        Me.FpSpread1_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(0).Label = "条件NO"
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 38.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).CellType = TextCellType18
        Me.FpSpread1_Sheet1.Columns.Get(1).DataField = "条件名"
        Me.FpSpread1_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(1).Label = "条件名"
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 146.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).CellType = TextCellType19
        Me.FpSpread1_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(2).Label = "全レース"
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 36.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Columns.Get(3).DataField = "StartRace"
        Me.FpSpread1_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(3).Label = "StartRace"
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.FpSpread1_Sheet1.Columns.Get(4).DataField = "EndRace"
        Me.FpSpread1_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(4).Label = "End Race"
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 54.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).CellType = TextCellType20
        Me.FpSpread1_Sheet1.Columns.Get(5).DataField = "オッズ取得時間"
        Me.FpSpread1_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(5).Label = "オッズ取得時間"
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 58.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).CellType = TextCellType21
        Me.FpSpread1_Sheet1.Columns.Get(6).DataField = "馬法定式"
        Me.FpSpread1_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(6).Label = "馬法定式の???"
        Me.FpSpread1_Sheet1.Columns.Get(7).CellType = TextCellType22
        Me.FpSpread1_Sheet1.Columns.Get(7).DataField = "投票式別"
        Me.FpSpread1_Sheet1.Columns.Get(7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(7).Label = "投票式別"
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 57.0!
        Me.FpSpread1_Sheet1.Columns.Get(8).CellType = TextCellType23
        Me.FpSpread1_Sheet1.Columns.Get(8).DataField = "馬番人気"
        Me.FpSpread1_Sheet1.Columns.Get(8).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(8).Label = "馬/人気"
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 38.0!
        Me.FpSpread1_Sheet1.Columns.Get(9).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(9).Label = "他式別"
        Me.FpSpread1_Sheet1.Columns.Get(10).CellType = TextCellType2
        Me.FpSpread1_Sheet1.Columns.Get(10).DataField = "馬番1"
        Me.FpSpread1_Sheet1.Columns.Get(10).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(10).Label = "馬番人気"
        Me.FpSpread1_Sheet1.Columns.Get(10).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(11).CellType = TextCellType3
        Me.FpSpread1_Sheet1.Columns.Get(11).DataField = "馬番2"
        Me.FpSpread1_Sheet1.Columns.Get(11).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(11).Label = "馬番人気"
        Me.FpSpread1_Sheet1.Columns.Get(11).Width = 39.0!
        Me.FpSpread1_Sheet1.Columns.Get(12).CellType = TextCellType6
        Me.FpSpread1_Sheet1.Columns.Get(12).DataField = "馬番3"
        Me.FpSpread1_Sheet1.Columns.Get(12).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(12).Label = "馬番人気"
        Me.FpSpread1_Sheet1.Columns.Get(12).Width = 37.0!
        Me.FpSpread1_Sheet1.Columns.Get(13).CellType = CurrencyCellType1
        Me.FpSpread1_Sheet1.Columns.Get(13).DataField = "初期金額"
        Me.FpSpread1_Sheet1.Columns.Get(13).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(13).Label = "初期金額"
        Me.FpSpread1_Sheet1.Columns.Get(14).CellType = CurrencyCellType11
        Me.FpSpread1_Sheet1.Columns.Get(14).DataField = "利益金額"
        Me.FpSpread1_Sheet1.Columns.Get(14).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(14).Label = "利益金額"
        Me.FpSpread1_Sheet1.Columns.Get(15).CellType = CurrencyCellType12
        Me.FpSpread1_Sheet1.Columns.Get(15).DataField = "累計損益金額"
        Me.FpSpread1_Sheet1.Columns.Get(15).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(15).Label = "累計損益金額"
        Me.FpSpread1_Sheet1.Columns.Get(16).CellType = GeneralCellType1
        Me.FpSpread1_Sheet1.Columns.Get(16).DataField = "オッズ制限"
        Me.FpSpread1_Sheet1.Columns.Get(16).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(16).Label = "オッズ制限"
        Me.FpSpread1_Sheet1.Columns.Get(16).Width = 46.0!
        Me.FpSpread1_Sheet1.Columns.Get(17).CellType = TextCellType9
        Me.FpSpread1_Sheet1.Columns.Get(17).DataField = "OZLIMIT"
        Me.FpSpread1_Sheet1.Columns.Get(17).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(17).Label = "LmtOz"
        Me.FpSpread1_Sheet1.Columns.Get(18).CellType = TextCellType10
        Me.FpSpread1_Sheet1.Columns.Get(18).DataField = "投票金額制限"
        Me.FpSpread1_Sheet1.Columns.Get(18).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(18).Label = "投票金額制限"
        Me.FpSpread1_Sheet1.Columns.Get(18).Width = 49.0!
        Me.FpSpread1_Sheet1.Columns.Get(19).CellType = CurrencyCellType2
        Me.FpSpread1_Sheet1.Columns.Get(19).DataField = "投票金額制限1"
        Me.FpSpread1_Sheet1.Columns.Get(19).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(19).Label = "投票金額制限1"
        Me.FpSpread1_Sheet1.Columns.Get(20).CellType = CurrencyCellType3
        Me.FpSpread1_Sheet1.Columns.Get(20).DataField = "投票金額制限2"
        Me.FpSpread1_Sheet1.Columns.Get(20).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(20).Label = "投票金額制限2"
        Me.FpSpread1_Sheet1.Columns.Get(21).CellType = TextCellType7
        Me.FpSpread1_Sheet1.Columns.Get(21).DataField = "利益終了"
        Me.FpSpread1_Sheet1.Columns.Get(21).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(21).Label = "利益終了"
        Me.FpSpread1_Sheet1.Columns.Get(21).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(22).CellType = CurrencyCellType13
        Me.FpSpread1_Sheet1.Columns.Get(22).DataField = "利益終了金額"
        Me.FpSpread1_Sheet1.Columns.Get(22).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(22).Label = "利益終了金額"
        Me.FpSpread1_Sheet1.Columns.Get(22).Width = 88.0!
        Me.FpSpread1_Sheet1.Columns.Get(23).CellType = TextCellType8
        Me.FpSpread1_Sheet1.Columns.Get(23).DataField = "損終了"
        Me.FpSpread1_Sheet1.Columns.Get(23).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(23).Label = "損終了"
        Me.FpSpread1_Sheet1.Columns.Get(23).Width = 49.0!
        Me.FpSpread1_Sheet1.Columns.Get(24).CellType = CurrencyCellType14
        Me.FpSpread1_Sheet1.Columns.Get(24).DataField = "損終了金額"
        Me.FpSpread1_Sheet1.Columns.Get(24).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(24).Label = "損終了金額"
        Me.FpSpread1_Sheet1.Columns.Get(24).Width = 82.0!
        Me.FpSpread1_Sheet1.Columns.Get(25).CellType = TextCellType5
        Me.FpSpread1_Sheet1.Columns.Get(25).DataField = "式別変更"
        Me.FpSpread1_Sheet1.Columns.Get(25).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(25).Label = "式別変更"
        Me.FpSpread1_Sheet1.Columns.Get(25).Width = 33.0!
        Me.FpSpread1_Sheet1.Columns.Get(26).CellType = TextCellType11
        Me.FpSpread1_Sheet1.Columns.Get(26).DataField = "的中後"
        Me.FpSpread1_Sheet1.Columns.Get(26).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(26).Label = "的中後"
        Me.FpSpread1_Sheet1.Columns.Get(26).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(27).CellType = TextCellType15
        Me.FpSpread1_Sheet1.Columns.Get(27).DataField = "継続そのまま"
        Me.FpSpread1_Sheet1.Columns.Get(27).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(27).Label = "継続そのまま"
        Me.FpSpread1_Sheet1.Columns.Get(28).CellType = TextCellType16
        Me.FpSpread1_Sheet1.Columns.Get(28).DataField = "継続再設定"
        Me.FpSpread1_Sheet1.Columns.Get(28).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(28).Label = "継続再設定"
        Me.FpSpread1_Sheet1.Columns.Get(29).Label = "オッズ差"
        Me.FpSpread1_Sheet1.Columns.Get(29).Width = 36.0!
        Me.FpSpread1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.FpSpread1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Width = 22.0!
        Me.FpSpread1_Sheet1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.Rows.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 26.0!
        Me.FpSpread1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(919, 46)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(119, 26)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = "編集変更"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(919, 78)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 26)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "削　　除"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(919, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(119, 26)
        Me.Button4.TabIndex = 29
        Me.Button4.Text = "新規追加"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 15)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "投票条件一覧"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(794, 571)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 35)
        Me.Button5.TabIndex = 32
        Me.Button5.Text = "条件 登録・更新"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(670, 571)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 35)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "取　消"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.Location = New System.Drawing.Point(920, 571)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(119, 35)
        Me.Button6.TabIndex = 34
        Me.Button6.Text = "戻　　る"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'lbl_Kubun
        '
        Me.lbl_Kubun.AutoSize = True
        Me.lbl_Kubun.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kubun.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lbl_Kubun.Location = New System.Drawing.Point(567, 880)
        Me.lbl_Kubun.Name = "lbl_Kubun"
        Me.lbl_Kubun.Size = New System.Drawing.Size(0, 15)
        Me.lbl_Kubun.TabIndex = 35
        '
        'lbl_MaxNo
        '
        Me.lbl_MaxNo.AutoSize = True
        Me.lbl_MaxNo.Location = New System.Drawing.Point(948, 183)
        Me.lbl_MaxNo.Name = "lbl_MaxNo"
        Me.lbl_MaxNo.Size = New System.Drawing.Size(44, 12)
        Me.lbl_MaxNo.TabIndex = 36
        Me.lbl_MaxNo.Text = "Label25"
        '
        'frm_condition
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1051, 609)
        Me.Controls.Add(Me.lbl_MaxNo)
        Me.Controls.Add(Me.lbl_Kubun)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_condition"
        Me.Text = "投票条件メンテナンス"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupWIDE.ResumeLayout(False)
        Me.GroupWIDE.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupWAKU.ResumeLayout(False)
        Me.GroupWAKU.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupU.ResumeLayout(False)
        Me.GroupU.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupUT.ResumeLayout(False)
        Me.GroupUT.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.Group3R.ResumeLayout(False)
        Me.Group3R.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.Group3RT.ResumeLayout(False)
        Me.Group3RT.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
