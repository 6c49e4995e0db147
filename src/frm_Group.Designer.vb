<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Group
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType3 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType4 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType5 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType6 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType7 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType8 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType9 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType10 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType11 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType12 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType13 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType14 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType15 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType16 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType17 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Group))
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_GroupName = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.FpSpread3 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView2 = New FarPoint.Win.Spread.SheetView
        Me.Button6 = New System.Windows.Forms.Button
        Me.lbl_MaxNo = New System.Windows.Forms.Label
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.FpSpread2 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView3 = New FarPoint.Win.Spread.SheetView
        Me.lbl = New System.Windows.Forms.Label
        Me.lbl_GroupName = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.lbl_GroupNo = New System.Windows.Forms.Label
        Me.lbl_Mode = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtimt_Kaisu = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.txt_lmtSon = New System.Windows.Forms.TextBox
        Me.txt_lmtMouke = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(187, 17)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "投票グループ名(6文字以内"
        '
        'txt_GroupName
        '
        Me.txt_GroupName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_GroupName.Location = New System.Drawing.Point(12, 22)
        Me.txt_GroupName.MaxLength = 10
        Me.txt_GroupName.Name = "txt_GroupName"
        Me.txt_GroupName.Size = New System.Drawing.Size(184, 22)
        Me.txt_GroupName.TabIndex = 45
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 366)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 35)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "選択追加 ↓"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 561)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(421, 106)
        Me.RichTextBox1.TabIndex = 49
        Me.RichTextBox1.Text = "グループ単位で累計損益金額を持ちます。" & Global.Microsoft.VisualBasic.ChrW(10) & "グループ単位ですべて投票データに対してトリマイ計算がされます。" & Global.Microsoft.VisualBasic.ChrW(10) & "グループ単位での得切り・損" & _
            "切りが各条件の得切り損切りより優先されます。" & Global.Microsoft.VisualBasic.ChrW(10) & "投票条件単位ですべて投票データに対し" & _
            "て初期金額、利益金額で計算されます。" & Global.Microsoft.VisualBasic.ChrW(10) & "投票条件単位で的中時判断で継続するかし" & _
            "ないかを設定します。" & Global.Microsoft.VisualBasic.ChrW(10) & "グループ単位での的中時判断を指定すると、条件単位の的中時判断は無" & _
            "視されます。"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(840, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 35)
        Me.Button4.TabIndex = 53
        Me.Button4.Text = "新規追加"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(840, 86)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 35)
        Me.Button3.TabIndex = 52
        Me.Button3.Text = "削　　除"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(840, 45)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 35)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "編　集"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 17)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "投票条件一覧"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(756, 659)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 35)
        Me.Button7.TabIndex = 56
        Me.Button7.Text = "グループ登録・更新"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'FpSpread3
        '
        Me.FpSpread3.AccessibleDescription = "FpSpread3, Sheet1, Row 0, Column 0, "
        Me.FpSpread3.Location = New System.Drawing.Point(9, 182)
        Me.FpSpread3.Name = "FpSpread3"
        Me.FpSpread3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView2})
        Me.FpSpread3.Size = New System.Drawing.Size(1019, 178)
        Me.FpSpread3.TabIndex = 58
        '
        'SheetView2
        '
        Me.SheetView2.Reset()
        Me.SheetView2.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView2.ColumnCount = 30
        Me.SheetView2.RowCount = 1
        Me.SheetView2.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.AppWorkspace, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer)), FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), False, False, True, True, True)
        Me.SheetView2.Cells.Get(0, 0).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 1).CellType = TextCellType1
        Me.SheetView2.Cells.Get(0, 1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 1).Value = "1111"
        Me.SheetView2.Cells.Get(0, 2).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 2).Value = "111"
        Me.SheetView2.Cells.Get(0, 3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 3).Value = "1111"
        Me.SheetView2.Cells.Get(0, 4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 8).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 9).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 10).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 11).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 12).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 13).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Cells.Get(0, 14).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Cells.Get(0, 15).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Cells.Get(0, 16).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 17).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 18).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 19).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 20).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 21).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 22).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 23).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 24).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Cells.Get(0, 25).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 26).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 27).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Cells.Get(0, 28).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.ColumnHeader.Cells.Get(0, 0).Value = "条件NO"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.ColumnHeader.Cells.Get(0, 1).Value = "条件名"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 2).Value = "全レース"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 3).Value = "StartRace"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 4).Value = "End Race"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 5).Value = "オッズ取得時間"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 6).Value = "馬法定式の???"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 7).Value = "投票式別"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 8).Value = "馬/人気"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 9).Value = "他式別"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 10).Value = "馬番人気"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 11).Value = "馬番人気"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 12).Value = "馬番人気"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 13).Value = "初期金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 14).Value = "利益金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 15).Value = "累計損益金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 16).Value = "オッズ制限"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 17).Value = "LmtOz"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 18).Value = "投票金額制限"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 19).Value = "投票金額制限1"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 20).Value = "投票金額制限2"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 21).Value = "利益終了"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 22).Value = "利益終了金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 23).Value = "損終了"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 24).Value = "損終了金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 25).Value = "式別変更"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 26).Value = "的中後"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 27).Value = "継続そのまま"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 28).Value = "継続再設定"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 29).Value = "ID"
        Me.SheetView2.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView2.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView2.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView2.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView2.ColumnHeader.Rows.Get(0).Height = 44.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.Yes
        Me.SheetView2.Columns.Get(0).CellType = NumberCellType1
        Me.SheetView2.Columns.Get(0).DataField = "Condition_ID"
        Me.SheetView2.Columns.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(0).Label = "条件NO"
        Me.SheetView2.Columns.Get(0).Locked = True
        Me.SheetView2.Columns.Get(0).Width = 38.0!
        Me.SheetView2.Columns.Get(1).CellType = TextCellType2
        Me.SheetView2.Columns.Get(1).DataField = "条件NO"
        Me.SheetView2.Columns.Get(1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(1).Label = "条件名"
        Me.SheetView2.Columns.Get(1).Locked = True
        Me.SheetView2.Columns.Get(2).CellType = TextCellType3
        Me.SheetView2.Columns.Get(2).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(2).Label = "全レース"
        Me.SheetView2.Columns.Get(2).Locked = True
        Me.SheetView2.Columns.Get(2).Width = 36.0!
        Me.SheetView2.Columns.Get(3).CellType = TextCellType4
        Me.SheetView2.Columns.Get(3).DataField = "条件名"
        Me.SheetView2.Columns.Get(3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(3).Label = "StartRace"
        Me.SheetView2.Columns.Get(3).Locked = True
        Me.SheetView2.Columns.Get(3).Width = 40.0!
        Me.SheetView2.Columns.Get(4).CellType = TextCellType5
        Me.SheetView2.Columns.Get(4).DataField = "StartRace"
        Me.SheetView2.Columns.Get(4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(4).Label = "End Race"
        Me.SheetView2.Columns.Get(4).Locked = True
        Me.SheetView2.Columns.Get(4).Width = 54.0!
        Me.SheetView2.Columns.Get(5).CellType = TextCellType6
        Me.SheetView2.Columns.Get(5).DataField = "EndRace"
        Me.SheetView2.Columns.Get(5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(5).Label = "オッズ取得時間"
        Me.SheetView2.Columns.Get(5).Locked = True
        Me.SheetView2.Columns.Get(5).Width = 64.0!
        Me.SheetView2.Columns.Get(6).CellType = TextCellType7
        Me.SheetView2.Columns.Get(6).DataField = "オッズ取得時間"
        Me.SheetView2.Columns.Get(6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(6).Label = "馬法定式の???"
        Me.SheetView2.Columns.Get(6).Locked = True
        Me.SheetView2.Columns.Get(7).CellType = TextCellType8
        Me.SheetView2.Columns.Get(7).DataField = "馬法定式"
        Me.SheetView2.Columns.Get(7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(7).Label = "投票式別"
        Me.SheetView2.Columns.Get(7).Locked = True
        Me.SheetView2.Columns.Get(7).Width = 57.0!
        Me.SheetView2.Columns.Get(8).CellType = TextCellType9
        Me.SheetView2.Columns.Get(8).DataField = "投票式別"
        Me.SheetView2.Columns.Get(8).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(8).Label = "馬/人気"
        Me.SheetView2.Columns.Get(8).Locked = True
        Me.SheetView2.Columns.Get(8).Width = 38.0!
        Me.SheetView2.Columns.Get(9).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(9).Label = "他式別"
        Me.SheetView2.Columns.Get(9).Locked = True
        Me.SheetView2.Columns.Get(9).Width = 52.0!
        Me.SheetView2.Columns.Get(10).CellType = TextCellType10
        Me.SheetView2.Columns.Get(10).DataField = "馬番人気"
        Me.SheetView2.Columns.Get(10).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(10).Label = "馬番人気"
        Me.SheetView2.Columns.Get(10).Locked = True
        Me.SheetView2.Columns.Get(10).Width = 40.0!
        Me.SheetView2.Columns.Get(11).CellType = TextCellType11
        Me.SheetView2.Columns.Get(11).DataField = "馬番1"
        Me.SheetView2.Columns.Get(11).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(11).Label = "馬番人気"
        Me.SheetView2.Columns.Get(11).Locked = True
        Me.SheetView2.Columns.Get(11).Width = 39.0!
        Me.SheetView2.Columns.Get(12).CellType = TextCellType12
        Me.SheetView2.Columns.Get(12).DataField = "馬番2"
        Me.SheetView2.Columns.Get(12).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(12).Label = "馬番人気"
        Me.SheetView2.Columns.Get(12).Locked = True
        Me.SheetView2.Columns.Get(12).Width = 37.0!
        Me.SheetView2.Columns.Get(13).CellType = CurrencyCellType1
        Me.SheetView2.Columns.Get(13).DataField = "馬番3"
        Me.SheetView2.Columns.Get(13).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Columns.Get(13).Label = "初期金額"
        Me.SheetView2.Columns.Get(13).Locked = True
        Me.SheetView2.Columns.Get(14).CellType = CurrencyCellType2
        Me.SheetView2.Columns.Get(14).DataField = "初期金額"
        Me.SheetView2.Columns.Get(14).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Columns.Get(14).Label = "利益金額"
        Me.SheetView2.Columns.Get(14).Locked = True
        Me.SheetView2.Columns.Get(15).CellType = CurrencyCellType3
        Me.SheetView2.Columns.Get(15).DataField = "利益金額"
        Me.SheetView2.Columns.Get(15).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Columns.Get(15).Label = "累計損益金額"
        Me.SheetView2.Columns.Get(15).Locked = True
        Me.SheetView2.Columns.Get(16).CellType = GeneralCellType1
        Me.SheetView2.Columns.Get(16).DataField = "累計損益金額"
        Me.SheetView2.Columns.Get(16).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(16).Label = "オッズ制限"
        Me.SheetView2.Columns.Get(16).Locked = True
        Me.SheetView2.Columns.Get(16).Width = 46.0!
        Me.SheetView2.Columns.Get(17).CellType = TextCellType13
        Me.SheetView2.Columns.Get(17).DataField = "オッズ制限"
        Me.SheetView2.Columns.Get(17).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(17).Label = "LmtOz"
        Me.SheetView2.Columns.Get(17).Locked = True
        Me.SheetView2.Columns.Get(18).CellType = TextCellType14
        Me.SheetView2.Columns.Get(18).DataField = "OZLIMIT"
        Me.SheetView2.Columns.Get(18).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(18).Label = "投票金額制限"
        Me.SheetView2.Columns.Get(18).Locked = True
        Me.SheetView2.Columns.Get(18).Width = 49.0!
        Me.SheetView2.Columns.Get(19).CellType = CurrencyCellType4
        Me.SheetView2.Columns.Get(19).DataField = "投票金額制限"
        Me.SheetView2.Columns.Get(19).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Columns.Get(19).Label = "投票金額制限1"
        Me.SheetView2.Columns.Get(19).Locked = True
        Me.SheetView2.Columns.Get(20).CellType = CurrencyCellType5
        Me.SheetView2.Columns.Get(20).DataField = "投票金額制限1"
        Me.SheetView2.Columns.Get(20).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Columns.Get(20).Label = "投票金額制限2"
        Me.SheetView2.Columns.Get(20).Locked = True
        Me.SheetView2.Columns.Get(21).CellType = TextCellType15
        Me.SheetView2.Columns.Get(21).DataField = "投票金額制限2"
        Me.SheetView2.Columns.Get(21).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(21).Label = "利益終了"
        Me.SheetView2.Columns.Get(21).Locked = True
        Me.SheetView2.Columns.Get(21).Width = 40.0!
        Me.SheetView2.Columns.Get(22).CellType = CurrencyCellType6
        Me.SheetView2.Columns.Get(22).DataField = "利益終了"
        Me.SheetView2.Columns.Get(22).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Columns.Get(22).Label = "利益終了金額"
        Me.SheetView2.Columns.Get(22).Locked = True
        Me.SheetView2.Columns.Get(22).Width = 88.0!
        Me.SheetView2.Columns.Get(23).CellType = TextCellType16
        Me.SheetView2.Columns.Get(23).DataField = "利益終了金額"
        Me.SheetView2.Columns.Get(23).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(23).Label = "損終了"
        Me.SheetView2.Columns.Get(23).Locked = True
        Me.SheetView2.Columns.Get(23).Width = 49.0!
        Me.SheetView2.Columns.Get(24).CellType = CurrencyCellType7
        Me.SheetView2.Columns.Get(24).DataField = "損終了"
        Me.SheetView2.Columns.Get(24).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView2.Columns.Get(24).Label = "損終了金額"
        Me.SheetView2.Columns.Get(24).Locked = True
        Me.SheetView2.Columns.Get(24).Width = 82.0!
        Me.SheetView2.Columns.Get(25).CellType = TextCellType17
        Me.SheetView2.Columns.Get(25).DataField = "損終了金額"
        Me.SheetView2.Columns.Get(25).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(25).Label = "式別変更"
        Me.SheetView2.Columns.Get(25).Locked = True
        Me.SheetView2.Columns.Get(25).Width = 33.0!
        Me.SheetView2.Columns.Get(26).CellType = TextCellType18
        Me.SheetView2.Columns.Get(26).DataField = "式別変更"
        Me.SheetView2.Columns.Get(26).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(26).Label = "的中後"
        Me.SheetView2.Columns.Get(26).Locked = True
        Me.SheetView2.Columns.Get(26).Width = 44.0!
        Me.SheetView2.Columns.Get(27).CellType = TextCellType19
        Me.SheetView2.Columns.Get(27).DataField = "的中後"
        Me.SheetView2.Columns.Get(27).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(27).Label = "継続そのまま"
        Me.SheetView2.Columns.Get(27).Locked = True
        Me.SheetView2.Columns.Get(28).CellType = TextCellType20
        Me.SheetView2.Columns.Get(28).DataField = "継続そのまま"
        Me.SheetView2.Columns.Get(28).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Columns.Get(28).Label = "継続再設定"
        Me.SheetView2.Columns.Get(28).Locked = True
        Me.SheetView2.Columns.Get(29).Label = "ID"
        Me.SheetView2.Columns.Get(29).Locked = True
        Me.SheetView2.Columns.Get(29).Width = 37.0!
        Me.SheetView2.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.SheetView2.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.SheetView2.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView2.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.SheetView2.RowHeader.Columns.Default.Resizable = True
        Me.SheetView2.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView2.RowHeader.Columns.Default.Width = 22.0!
        Me.SheetView2.RowHeader.Columns.Get(0).Width = 28.0!
        Me.SheetView2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView2.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView2.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SheetView2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView2.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView2.Rows.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView2.Rows.Get(0).Height = 26.0!
        Me.SheetView2.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView2.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView2.SheetCornerStyle.Parent = "CornerDefault"
        Me.SheetView2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.Location = New System.Drawing.Point(909, 659)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(119, 35)
        Me.Button6.TabIndex = 54
        Me.Button6.Text = "戻　　る"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'lbl_MaxNo
        '
        Me.lbl_MaxNo.AutoSize = True
        Me.lbl_MaxNo.Location = New System.Drawing.Point(7, 47)
        Me.lbl_MaxNo.Name = "lbl_MaxNo"
        Me.lbl_MaxNo.Size = New System.Drawing.Size(56, 12)
        Me.lbl_MaxNo.TabIndex = 60
        Me.lbl_MaxNo.Text = "lbl_MaxNo"
        Me.lbl_MaxNo.Visible = False
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.Location = New System.Drawing.Point(9, 404)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread1.Size = New System.Drawing.Size(894, 151)
        Me.FpSpread1.TabIndex = 61
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.ColumnCount = 30
        Me.SheetView1.RowCount = 1
        Me.SheetView1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.AppWorkspace, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer)), FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), False, False, True, True, True)
        Me.SheetView1.Cells.Get(0, 0).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 1).CellType = TextCellType21
        Me.SheetView1.Cells.Get(0, 1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 1).Value = "1111"
        Me.SheetView1.Cells.Get(0, 2).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 2).Value = "111"
        Me.SheetView1.Cells.Get(0, 3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 3).Value = "1111"
        Me.SheetView1.Cells.Get(0, 4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 8).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 9).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 10).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 11).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 12).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 13).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Cells.Get(0, 14).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Cells.Get(0, 15).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Cells.Get(0, 16).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 17).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 18).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 19).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 20).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 21).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 22).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 23).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 24).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Cells.Get(0, 25).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 26).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 27).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Cells.Get(0, 28).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.ColumnHeader.Cells.Get(0, 0).Value = "条件NO"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.ColumnHeader.Cells.Get(0, 1).Value = "条件名"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 2).Value = "全レース"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 3).Value = "StartRace"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 4).Value = "End Race"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 5).Value = "オッズ取得時間"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 6).Value = "馬法定式の???"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 7).Value = "投票式別"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 8).Value = "馬/人気"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 9).Value = "他式別"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 10).Value = "馬番人気"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 11).Value = "馬番人気"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 12).Value = "馬番人気"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 13).Value = "初期金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 14).Value = "利益金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 15).Value = "累計損益金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 16).Value = "オッズ制限"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 17).Value = "LmtOz"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 18).Value = "投票金額制限"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 19).Value = "投票金額制限1"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 20).Value = "投票金額制限2"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 21).Value = "利益終了"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 22).Value = "利益終了金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 23).Value = "損終了"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 24).Value = "損終了金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 25).Value = "式別変更"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 26).Value = "的中後"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 27).Value = "継続そのまま"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 28).Value = "継続再設定"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 29).Value = "ID"
        Me.SheetView1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView1.ColumnHeader.Rows.Get(0).Height = 44.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.Yes
        Me.SheetView1.Columns.Get(0).CellType = NumberCellType2
        Me.SheetView1.Columns.Get(0).DataField = "Condition_ID"
        Me.SheetView1.Columns.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(0).Label = "条件NO"
        Me.SheetView1.Columns.Get(0).Locked = True
        Me.SheetView1.Columns.Get(0).Width = 47.0!
        Me.SheetView1.Columns.Get(1).CellType = TextCellType22
        Me.SheetView1.Columns.Get(1).DataField = "条件NO"
        Me.SheetView1.Columns.Get(1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(1).Label = "条件名"
        Me.SheetView1.Columns.Get(1).Locked = True
        Me.SheetView1.Columns.Get(1).Width = 82.0!
        Me.SheetView1.Columns.Get(2).CellType = TextCellType23
        Me.SheetView1.Columns.Get(2).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(2).Label = "全レース"
        Me.SheetView1.Columns.Get(2).Locked = True
        Me.SheetView1.Columns.Get(2).Width = 36.0!
        Me.SheetView1.Columns.Get(3).CellType = TextCellType24
        Me.SheetView1.Columns.Get(3).DataField = "条件名"
        Me.SheetView1.Columns.Get(3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(3).Label = "StartRace"
        Me.SheetView1.Columns.Get(3).Locked = True
        Me.SheetView1.Columns.Get(3).Width = 40.0!
        Me.SheetView1.Columns.Get(4).CellType = TextCellType25
        Me.SheetView1.Columns.Get(4).DataField = "StartRace"
        Me.SheetView1.Columns.Get(4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(4).Label = "End Race"
        Me.SheetView1.Columns.Get(4).Locked = True
        Me.SheetView1.Columns.Get(4).Width = 49.0!
        Me.SheetView1.Columns.Get(5).CellType = TextCellType26
        Me.SheetView1.Columns.Get(5).DataField = "EndRace"
        Me.SheetView1.Columns.Get(5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(5).Label = "オッズ取得時間"
        Me.SheetView1.Columns.Get(5).Locked = True
        Me.SheetView1.Columns.Get(5).Width = 58.0!
        Me.SheetView1.Columns.Get(6).CellType = TextCellType27
        Me.SheetView1.Columns.Get(6).DataField = "オッズ取得時間"
        Me.SheetView1.Columns.Get(6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(6).Label = "馬法定式の???"
        Me.SheetView1.Columns.Get(6).Locked = True
        Me.SheetView1.Columns.Get(7).CellType = TextCellType28
        Me.SheetView1.Columns.Get(7).DataField = "馬法定式"
        Me.SheetView1.Columns.Get(7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(7).Label = "投票式別"
        Me.SheetView1.Columns.Get(7).Locked = True
        Me.SheetView1.Columns.Get(7).Width = 57.0!
        Me.SheetView1.Columns.Get(8).CellType = TextCellType29
        Me.SheetView1.Columns.Get(8).DataField = "投票式別"
        Me.SheetView1.Columns.Get(8).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(8).Label = "馬/人気"
        Me.SheetView1.Columns.Get(8).Locked = True
        Me.SheetView1.Columns.Get(8).Width = 38.0!
        Me.SheetView1.Columns.Get(9).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(9).Label = "他式別"
        Me.SheetView1.Columns.Get(9).Locked = True
        Me.SheetView1.Columns.Get(9).Width = 53.0!
        Me.SheetView1.Columns.Get(10).CellType = TextCellType30
        Me.SheetView1.Columns.Get(10).DataField = "馬番人気"
        Me.SheetView1.Columns.Get(10).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(10).Label = "馬番人気"
        Me.SheetView1.Columns.Get(10).Locked = True
        Me.SheetView1.Columns.Get(10).Width = 40.0!
        Me.SheetView1.Columns.Get(11).CellType = TextCellType31
        Me.SheetView1.Columns.Get(11).DataField = "馬番1"
        Me.SheetView1.Columns.Get(11).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(11).Label = "馬番人気"
        Me.SheetView1.Columns.Get(11).Locked = True
        Me.SheetView1.Columns.Get(11).Width = 39.0!
        Me.SheetView1.Columns.Get(12).CellType = TextCellType32
        Me.SheetView1.Columns.Get(12).DataField = "馬番2"
        Me.SheetView1.Columns.Get(12).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(12).Label = "馬番人気"
        Me.SheetView1.Columns.Get(12).Locked = True
        Me.SheetView1.Columns.Get(12).Width = 37.0!
        Me.SheetView1.Columns.Get(13).CellType = CurrencyCellType8
        Me.SheetView1.Columns.Get(13).DataField = "馬番3"
        Me.SheetView1.Columns.Get(13).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(13).Label = "初期金額"
        Me.SheetView1.Columns.Get(13).Locked = True
        Me.SheetView1.Columns.Get(14).CellType = CurrencyCellType9
        Me.SheetView1.Columns.Get(14).DataField = "初期金額"
        Me.SheetView1.Columns.Get(14).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(14).Label = "利益金額"
        Me.SheetView1.Columns.Get(14).Locked = True
        Me.SheetView1.Columns.Get(15).CellType = CurrencyCellType10
        Me.SheetView1.Columns.Get(15).DataField = "利益金額"
        Me.SheetView1.Columns.Get(15).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(15).Label = "累計損益金額"
        Me.SheetView1.Columns.Get(15).Locked = True
        Me.SheetView1.Columns.Get(16).CellType = GeneralCellType2
        Me.SheetView1.Columns.Get(16).DataField = "累計損益金額"
        Me.SheetView1.Columns.Get(16).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(16).Label = "オッズ制限"
        Me.SheetView1.Columns.Get(16).Locked = True
        Me.SheetView1.Columns.Get(16).Width = 46.0!
        Me.SheetView1.Columns.Get(17).CellType = TextCellType33
        Me.SheetView1.Columns.Get(17).DataField = "オッズ制限"
        Me.SheetView1.Columns.Get(17).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(17).Label = "LmtOz"
        Me.SheetView1.Columns.Get(17).Locked = True
        Me.SheetView1.Columns.Get(18).CellType = TextCellType34
        Me.SheetView1.Columns.Get(18).DataField = "OZLIMIT"
        Me.SheetView1.Columns.Get(18).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(18).Label = "投票金額制限"
        Me.SheetView1.Columns.Get(18).Locked = True
        Me.SheetView1.Columns.Get(18).Width = 49.0!
        Me.SheetView1.Columns.Get(19).CellType = CurrencyCellType11
        Me.SheetView1.Columns.Get(19).DataField = "投票金額制限"
        Me.SheetView1.Columns.Get(19).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(19).Label = "投票金額制限1"
        Me.SheetView1.Columns.Get(19).Locked = True
        Me.SheetView1.Columns.Get(20).CellType = CurrencyCellType12
        Me.SheetView1.Columns.Get(20).DataField = "投票金額制限1"
        Me.SheetView1.Columns.Get(20).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(20).Label = "投票金額制限2"
        Me.SheetView1.Columns.Get(20).Locked = True
        Me.SheetView1.Columns.Get(21).CellType = TextCellType35
        Me.SheetView1.Columns.Get(21).DataField = "投票金額制限2"
        Me.SheetView1.Columns.Get(21).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(21).Label = "利益終了"
        Me.SheetView1.Columns.Get(21).Locked = True
        Me.SheetView1.Columns.Get(21).Width = 40.0!
        Me.SheetView1.Columns.Get(22).CellType = CurrencyCellType13
        Me.SheetView1.Columns.Get(22).DataField = "利益終了"
        Me.SheetView1.Columns.Get(22).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(22).Label = "利益終了金額"
        Me.SheetView1.Columns.Get(22).Locked = True
        Me.SheetView1.Columns.Get(22).Width = 88.0!
        Me.SheetView1.Columns.Get(23).CellType = TextCellType36
        Me.SheetView1.Columns.Get(23).DataField = "利益終了金額"
        Me.SheetView1.Columns.Get(23).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(23).Label = "損終了"
        Me.SheetView1.Columns.Get(23).Locked = True
        Me.SheetView1.Columns.Get(23).Width = 49.0!
        Me.SheetView1.Columns.Get(24).CellType = CurrencyCellType14
        Me.SheetView1.Columns.Get(24).DataField = "損終了"
        Me.SheetView1.Columns.Get(24).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView1.Columns.Get(24).Label = "損終了金額"
        Me.SheetView1.Columns.Get(24).Locked = True
        Me.SheetView1.Columns.Get(24).Width = 82.0!
        Me.SheetView1.Columns.Get(25).CellType = TextCellType37
        Me.SheetView1.Columns.Get(25).DataField = "損終了金額"
        Me.SheetView1.Columns.Get(25).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(25).Label = "式別変更"
        Me.SheetView1.Columns.Get(25).Locked = True
        Me.SheetView1.Columns.Get(25).Width = 33.0!
        Me.SheetView1.Columns.Get(26).CellType = TextCellType38
        Me.SheetView1.Columns.Get(26).DataField = "式別変更"
        Me.SheetView1.Columns.Get(26).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(26).Label = "的中後"
        Me.SheetView1.Columns.Get(26).Locked = True
        Me.SheetView1.Columns.Get(26).Width = 44.0!
        Me.SheetView1.Columns.Get(27).CellType = TextCellType39
        Me.SheetView1.Columns.Get(27).DataField = "的中後"
        Me.SheetView1.Columns.Get(27).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(27).Label = "継続そのまま"
        Me.SheetView1.Columns.Get(27).Locked = True
        Me.SheetView1.Columns.Get(28).CellType = TextCellType40
        Me.SheetView1.Columns.Get(28).DataField = "継続そのまま"
        Me.SheetView1.Columns.Get(28).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Columns.Get(28).Label = "継続再設定"
        Me.SheetView1.Columns.Get(28).Locked = True
        Me.SheetView1.Columns.Get(29).Label = "ID"
        Me.SheetView1.Columns.Get(29).Locked = True
        Me.SheetView1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.SheetView1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.SheetView1.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.SheetView1.RowHeader.Columns.Default.Resizable = True
        Me.SheetView1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView1.RowHeader.Columns.Default.Width = 22.0!
        Me.SheetView1.RowHeader.Columns.Get(0).Width = 28.0!
        Me.SheetView1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SheetView1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView1.Rows.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView1.Rows.Get(0).Height = 26.0!
        Me.SheetView1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView1.SheetCornerStyle.Parent = "CornerDefault"
        Me.SheetView1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, 0"
        Me.FpSpread2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread2.Location = New System.Drawing.Point(211, 5)
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView3})
        Me.FpSpread2.Size = New System.Drawing.Size(607, 171)
        Me.FpSpread2.TabIndex = 68
        '
        'SheetView3
        '
        Me.SheetView3.Reset()
        Me.SheetView3.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView3.ColumnCount = 10
        Me.SheetView3.RowCount = 1
        Me.SheetView3.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.AppWorkspace, System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer)), FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), False, False, True, True, True)
        Me.SheetView3.Cells.Get(0, 0).Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Cells.Get(0, 0).Value = 0
        Me.SheetView3.Cells.Get(0, 1).CellType = TextCellType41
        Me.SheetView3.Cells.Get(0, 1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Cells.Get(0, 1).Value = "1111"
        Me.SheetView3.Cells.Get(0, 3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView3.Cells.Get(0, 4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Cells.Get(0, 5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Cells.Get(0, 6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Cells.Get(0, 7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView3.ColumnHeader.Cells.Get(0, 0).Value = "GNO"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.ColumnHeader.Cells.Get(0, 1).Value = "グループ名"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 2).Value = "条件数"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 3).Value = "累計損益金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 4).Value = "利益終了"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 5).Value = "利益終了金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 6).Value = "損終了"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 7).Value = "損終了金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 8).Value = "的中終了"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 9).Value = "的中回数"
        Me.SheetView3.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView3.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView3.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView3.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView3.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView3.ColumnHeader.Rows.Get(0).Height = 44.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.Yes
        Me.SheetView3.Columns.Get(0).CellType = NumberCellType3
        Me.SheetView3.Columns.Get(0).DataField = "Condition_ID"
        Me.SheetView3.Columns.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Columns.Get(0).Label = "GNO"
        Me.SheetView3.Columns.Get(0).Locked = True
        Me.SheetView3.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.SheetView3.Columns.Get(0).Width = 35.0!
        Me.SheetView3.Columns.Get(1).CellType = TextCellType42
        Me.SheetView3.Columns.Get(1).DataField = "条件NO"
        Me.SheetView3.Columns.Get(1).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Columns.Get(1).Label = "グループ名"
        Me.SheetView3.Columns.Get(1).Locked = True
        Me.SheetView3.Columns.Get(1).Width = 104.0!
        Me.SheetView3.Columns.Get(2).Label = "条件数"
        Me.SheetView3.Columns.Get(2).Locked = True
        Me.SheetView3.Columns.Get(2).Width = 34.0!
        Me.SheetView3.Columns.Get(3).CellType = CurrencyCellType15
        Me.SheetView3.Columns.Get(3).DataField = "利益金額"
        Me.SheetView3.Columns.Get(3).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView3.Columns.Get(3).Label = "累計損益金額"
        Me.SheetView3.Columns.Get(3).Locked = True
        Me.SheetView3.Columns.Get(4).CellType = TextCellType43
        Me.SheetView3.Columns.Get(4).DataField = "投票金額制限2"
        Me.SheetView3.Columns.Get(4).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Columns.Get(4).Label = "利益終了"
        Me.SheetView3.Columns.Get(4).Locked = True
        Me.SheetView3.Columns.Get(4).Width = 40.0!
        Me.SheetView3.Columns.Get(5).CellType = CurrencyCellType16
        Me.SheetView3.Columns.Get(5).DataField = "利益終了"
        Me.SheetView3.Columns.Get(5).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView3.Columns.Get(5).Label = "利益終了金額"
        Me.SheetView3.Columns.Get(5).Locked = True
        Me.SheetView3.Columns.Get(5).Width = 88.0!
        Me.SheetView3.Columns.Get(6).CellType = TextCellType44
        Me.SheetView3.Columns.Get(6).DataField = "利益終了金額"
        Me.SheetView3.Columns.Get(6).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Columns.Get(6).Label = "損終了"
        Me.SheetView3.Columns.Get(6).Locked = True
        Me.SheetView3.Columns.Get(6).Width = 41.0!
        Me.SheetView3.Columns.Get(7).CellType = CurrencyCellType17
        Me.SheetView3.Columns.Get(7).DataField = "損終了"
        Me.SheetView3.Columns.Get(7).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.SheetView3.Columns.Get(7).Label = "損終了金額"
        Me.SheetView3.Columns.Get(7).Locked = True
        Me.SheetView3.Columns.Get(7).Width = 82.0!
        Me.SheetView3.Columns.Get(8).Label = "的中終了"
        Me.SheetView3.Columns.Get(8).Width = 34.0!
        Me.SheetView3.Columns.Get(9).Label = "的中回数"
        Me.SheetView3.Columns.Get(9).Locked = True
        Me.SheetView3.Columns.Get(9).Width = 39.0!
        Me.SheetView3.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.SheetView3.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.SheetView3.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView3.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.SheetView3.RowHeader.Columns.Default.Resizable = True
        Me.SheetView3.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView3.RowHeader.Columns.Default.Width = 22.0!
        Me.SheetView3.RowHeader.Columns.Get(0).Width = 28.0!
        Me.SheetView3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView3.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView3.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SheetView3.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView3.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView3.Rows.Get(0).Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SheetView3.Rows.Get(0).Height = 26.0!
        Me.SheetView3.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.SheetView3.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView3.SheetCornerStyle.Parent = "CornerDefault"
        Me.SheetView3.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl.Location = New System.Drawing.Point(237, 377)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(74, 15)
        Me.lbl.TabIndex = 69
        Me.lbl.Text = "グループ名"
        '
        'lbl_GroupName
        '
        Me.lbl_GroupName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GroupName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GroupName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GroupName.Location = New System.Drawing.Point(314, 373)
        Me.lbl_GroupName.Name = "lbl_GroupName"
        Me.lbl_GroupName.Size = New System.Drawing.Size(221, 24)
        Me.lbl_GroupName.TabIndex = 70
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(605, 659)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 35)
        Me.Button5.TabIndex = 71
        Me.Button5.Text = "取　消"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(909, 415)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 35)
        Me.Button8.TabIndex = 72
        Me.Button8.Text = "条件削除"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'lbl_GroupNo
        '
        Me.lbl_GroupNo.AutoSize = True
        Me.lbl_GroupNo.Location = New System.Drawing.Point(567, 379)
        Me.lbl_GroupNo.Name = "lbl_GroupNo"
        Me.lbl_GroupNo.Size = New System.Drawing.Size(62, 12)
        Me.lbl_GroupNo.TabIndex = 73
        Me.lbl_GroupNo.Text = "lbl_GroupID"
        '
        'lbl_Mode
        '
        Me.lbl_Mode.AutoSize = True
        Me.lbl_Mode.Location = New System.Drawing.Point(657, 381)
        Me.lbl_Mode.Name = "lbl_Mode"
        Me.lbl_Mode.Size = New System.Drawing.Size(48, 12)
        Me.lbl_Mode.TabIndex = 74
        Me.lbl_Mode.Text = "lbl_Mode"
        Me.lbl_Mode.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtimt_Kaisu)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.txt_lmtSon)
        Me.GroupBox1.Controls.Add(Me.txt_lmtMouke)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.CheckBox13)
        Me.GroupBox1.Controls.Add(Me.CheckBox12)
        Me.GroupBox1.Location = New System.Drawing.Point(439, 564)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(510, 89)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "グループ単位の条件"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 12)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "回的中したら終了する。"
        '
        'txtimt_Kaisu
        '
        Me.txtimt_Kaisu.BackColor = System.Drawing.Color.LightGray
        Me.txtimt_Kaisu.Location = New System.Drawing.Point(37, 63)
        Me.txtimt_Kaisu.MaxLength = 1
        Me.txtimt_Kaisu.Name = "txtimt_Kaisu"
        Me.txtimt_Kaisu.ReadOnly = True
        Me.txtimt_Kaisu.Size = New System.Drawing.Size(21, 19)
        Me.txtimt_Kaisu.TabIndex = 77
        Me.txtimt_Kaisu.Text = "1"
        Me.txtimt_Kaisu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(13, 67)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 74
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txt_lmtSon
        '
        Me.txt_lmtSon.BackColor = System.Drawing.Color.LightGray
        Me.txt_lmtSon.Location = New System.Drawing.Point(37, 43)
        Me.txt_lmtSon.Name = "txt_lmtSon"
        Me.txt_lmtSon.ReadOnly = True
        Me.txt_lmtSon.Size = New System.Drawing.Size(112, 19)
        Me.txt_lmtSon.TabIndex = 73
        Me.txt_lmtSon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_lmtMouke
        '
        Me.txt_lmtMouke.BackColor = System.Drawing.Color.LightGray
        Me.txt_lmtMouke.Location = New System.Drawing.Point(37, 18)
        Me.txt_lmtMouke.Name = "txt_lmtMouke"
        Me.txt_lmtMouke.ReadOnly = True
        Me.txt_lmtMouke.Size = New System.Drawing.Size(112, 19)
        Me.txt_lmtMouke.TabIndex = 72
        Me.txt_lmtMouke.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(155, 47)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(163, 12)
        Me.Label22.TabIndex = 71
        Me.Label22.Text = "円以上損したら投票を終了する。"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(155, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(164, 12)
        Me.Label21.TabIndex = 70
        Me.Label21.Text = "円以上儲けたら投票を終了する。"
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(13, 47)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox13.TabIndex = 69
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(13, 22)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox12.TabIndex = 68
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.Location = New System.Drawing.Point(940, 6)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(83, 35)
        Me.Button9.TabIndex = 76
        Me.Button9.Text = "グループ退避"
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.Location = New System.Drawing.Point(940, 47)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(83, 35)
        Me.Button10.TabIndex = 77
        Me.Button10.Text = "グループ読込"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'frm_Group
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1040, 706)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbl_Mode)
        Me.Controls.Add(Me.lbl_GroupNo)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.lbl_GroupName)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.FpSpread2)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.lbl_MaxNo)
        Me.Controls.Add(Me.FpSpread3)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_GroupName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Group"
        Me.Text = "投票グループ作成"
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_GroupName As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents FpSpread3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents lbl_MaxNo As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents lbl_GroupName As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents lbl_GroupNo As System.Windows.Forms.Label
    Friend WithEvents lbl_Mode As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_lmtSon As System.Windows.Forms.TextBox
    Friend WithEvents txt_lmtMouke As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtimt_Kaisu As System.Windows.Forms.TextBox
End Class
