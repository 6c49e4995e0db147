<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Race
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType3 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType4 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType5 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType6 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType7 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType8 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType9 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim CurrencyCellType10 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType11 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType12 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType13 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType14 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType15 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType16 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType17 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim CurrencyCellType18 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType19 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType20 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType21 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType22 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType23 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType24 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType25 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim CurrencyCellType26 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType27 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType28 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Me.spr_job = New FarPoint.Win.Spread.FpSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lbl_Basho1 = New System.Windows.Forms.Label
        Me.lbl_Basho2 = New System.Windows.Forms.Label
        Me.lbl_Basho3 = New System.Windows.Forms.Label
        Me.lbl_Race1 = New System.Windows.Forms.Label
        Me.lbl_Race2 = New System.Windows.Forms.Label
        Me.lbl_Race3 = New System.Windows.Forms.Label
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView2 = New FarPoint.Win.Spread.SheetView
        Me.Button1 = New System.Windows.Forms.Button
        Me.FpSpread2 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.FpSpread3 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView3 = New FarPoint.Win.Spread.SheetView
        CType(Me.spr_job, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spr_job
        '
        Me.spr_job.AccessibleDescription = "spr_job, Sheet1, Row 0, Column 0, "
        Me.spr_job.Location = New System.Drawing.Point(3, 2)
        Me.spr_job.Name = "spr_job"
        Me.spr_job.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_job.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.spr_job.Size = New System.Drawing.Size(981, 137)
        Me.spr_job.TabIndex = 2
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 42
        Me.FpSpread1_Sheet1.RowCount = 0
        Me.FpSpread1_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Professional2
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "日付"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "時間"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "ACTION"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "結果"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "場所NO"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "場所"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "回"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "日"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "RACE"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "GROUP"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "条件"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "式別"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "選択"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "他式別"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "人気1"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "人気2"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "人気3"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "OZ"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "BET1"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "BET2"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "BET3"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "初期金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "設定利益"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "MAXPAY"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "MAXMONEY1"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "MAXMONEY2"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "賭金"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "累計賭金1"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "G累計賭金"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "OZSA"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "J損切"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "J損金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "J得切"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "J得金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "G損切"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "G損金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "G得切"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "G得金額"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "条件的中"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "G的中判定"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = "G的中回数"
        Me.FpSpread1_Sheet1.ColumnHeader.Cells.Get(0, 41).Value = "頭数"
        Me.FpSpread1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Get(0).Height = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Label = "ACTION"
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 59.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Label = "結果"
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 79.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Label = "場所NO"
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 26.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Label = "場所"
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 41.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Label = "回"
        Me.FpSpread1_Sheet1.Columns.Get(6).Width = 29.0!
        Me.FpSpread1_Sheet1.Columns.Get(7).Label = "日"
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 22.0!
        Me.FpSpread1_Sheet1.Columns.Get(8).Label = "RACE"
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 27.0!
        Me.FpSpread1_Sheet1.Columns.Get(9).Label = "GROUP"
        Me.FpSpread1_Sheet1.Columns.Get(9).Width = 72.0!
        Me.FpSpread1_Sheet1.Columns.Get(10).Label = "条件"
        Me.FpSpread1_Sheet1.Columns.Get(10).Width = 55.0!
        Me.FpSpread1_Sheet1.Columns.Get(11).Label = "式別"
        Me.FpSpread1_Sheet1.Columns.Get(11).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(12).Label = "選択"
        Me.FpSpread1_Sheet1.Columns.Get(12).Width = 41.0!
        Me.FpSpread1_Sheet1.Columns.Get(13).Label = "他式別"
        Me.FpSpread1_Sheet1.Columns.Get(13).Width = 46.0!
        Me.FpSpread1_Sheet1.Columns.Get(14).Label = "人気1"
        Me.FpSpread1_Sheet1.Columns.Get(14).Width = 25.0!
        Me.FpSpread1_Sheet1.Columns.Get(15).Label = "人気2"
        Me.FpSpread1_Sheet1.Columns.Get(15).Width = 21.0!
        Me.FpSpread1_Sheet1.Columns.Get(16).Label = "人気3"
        Me.FpSpread1_Sheet1.Columns.Get(16).Width = 20.0!
        Me.FpSpread1_Sheet1.Columns.Get(17).Label = "OZ"
        Me.FpSpread1_Sheet1.Columns.Get(17).Width = 45.0!
        Me.FpSpread1_Sheet1.Columns.Get(18).Label = "BET1"
        Me.FpSpread1_Sheet1.Columns.Get(18).Width = 29.0!
        Me.FpSpread1_Sheet1.Columns.Get(19).Label = "BET2"
        Me.FpSpread1_Sheet1.Columns.Get(19).Width = 29.0!
        Me.FpSpread1_Sheet1.Columns.Get(20).Label = "BET3"
        Me.FpSpread1_Sheet1.Columns.Get(20).Width = 26.0!
        Me.FpSpread1_Sheet1.Columns.Get(21).Label = "初期金額"
        Me.FpSpread1_Sheet1.Columns.Get(21).Width = 59.0!
        Me.FpSpread1_Sheet1.Columns.Get(22).Label = "設定利益"
        Me.FpSpread1_Sheet1.Columns.Get(22).Width = 62.0!
        Me.FpSpread1_Sheet1.Columns.Get(23).Label = "MAXPAY"
        Me.FpSpread1_Sheet1.Columns.Get(23).Width = 38.0!
        CurrencyCellType1.DecimalPlaces = 0
        CurrencyCellType1.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType1.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.FpSpread1_Sheet1.Columns.Get(24).CellType = CurrencyCellType1
        Me.FpSpread1_Sheet1.Columns.Get(24).Label = "MAXMONEY1"
        Me.FpSpread1_Sheet1.Columns.Get(24).Width = 63.0!
        CurrencyCellType2.DecimalPlaces = 0
        CurrencyCellType2.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType2.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.FpSpread1_Sheet1.Columns.Get(25).CellType = CurrencyCellType2
        Me.FpSpread1_Sheet1.Columns.Get(25).Label = "MAXMONEY2"
        Me.FpSpread1_Sheet1.Columns.Get(25).Width = 61.0!
        Me.FpSpread1_Sheet1.Columns.Get(26).Label = "賭金"
        Me.FpSpread1_Sheet1.Columns.Get(26).Width = 74.0!
        Me.FpSpread1_Sheet1.Columns.Get(27).CellType = CurrencyCellType3
        Me.FpSpread1_Sheet1.Columns.Get(27).Label = "累計賭金1"
        Me.FpSpread1_Sheet1.Columns.Get(27).Width = 68.0!
        Me.FpSpread1_Sheet1.Columns.Get(28).CellType = CurrencyCellType4
        Me.FpSpread1_Sheet1.Columns.Get(28).Label = "G累計賭金"
        Me.FpSpread1_Sheet1.Columns.Get(28).Width = 75.0!
        Me.FpSpread1_Sheet1.Columns.Get(29).Label = "OZSA"
        Me.FpSpread1_Sheet1.Columns.Get(29).Width = 44.0!
        Me.FpSpread1_Sheet1.Columns.Get(30).Label = "J損切"
        Me.FpSpread1_Sheet1.Columns.Get(30).Width = 49.0!
        Me.FpSpread1_Sheet1.Columns.Get(32).Label = "J得切"
        Me.FpSpread1_Sheet1.Columns.Get(32).Width = 53.0!
        Me.FpSpread1_Sheet1.Columns.Get(39).Label = "G的中判定"
        Me.FpSpread1_Sheet1.Columns.Get(39).Width = 80.0!
        Me.FpSpread1_Sheet1.Columns.Get(40).Label = "G的中回数"
        Me.FpSpread1_Sheet1.Columns.Get(40).Width = 39.0!
        Me.FpSpread1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.FpSpread1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.RowHeader.Columns.Get(0).Width = 33.0!
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.FpSpread1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.FpSpread1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Basho1
        '
        Me.lbl_Basho1.AutoSize = True
        Me.lbl_Basho1.Location = New System.Drawing.Point(10, 210)
        Me.lbl_Basho1.Name = "lbl_Basho1"
        Me.lbl_Basho1.Size = New System.Drawing.Size(0, 12)
        Me.lbl_Basho1.TabIndex = 6
        '
        'lbl_Basho2
        '
        Me.lbl_Basho2.AutoSize = True
        Me.lbl_Basho2.Location = New System.Drawing.Point(12, 362)
        Me.lbl_Basho2.Name = "lbl_Basho2"
        Me.lbl_Basho2.Size = New System.Drawing.Size(0, 12)
        Me.lbl_Basho2.TabIndex = 7
        '
        'lbl_Basho3
        '
        Me.lbl_Basho3.AutoSize = True
        Me.lbl_Basho3.Location = New System.Drawing.Point(12, 519)
        Me.lbl_Basho3.Name = "lbl_Basho3"
        Me.lbl_Basho3.Size = New System.Drawing.Size(0, 12)
        Me.lbl_Basho3.TabIndex = 8
        '
        'lbl_Race1
        '
        Me.lbl_Race1.AutoSize = True
        Me.lbl_Race1.Location = New System.Drawing.Point(12, 173)
        Me.lbl_Race1.Name = "lbl_Race1"
        Me.lbl_Race1.Size = New System.Drawing.Size(0, 12)
        Me.lbl_Race1.TabIndex = 9
        '
        'lbl_Race2
        '
        Me.lbl_Race2.AutoSize = True
        Me.lbl_Race2.Location = New System.Drawing.Point(10, 328)
        Me.lbl_Race2.Name = "lbl_Race2"
        Me.lbl_Race2.Size = New System.Drawing.Size(0, 12)
        Me.lbl_Race2.TabIndex = 10
        '
        'lbl_Race3
        '
        Me.lbl_Race3.AutoSize = True
        Me.lbl_Race3.Location = New System.Drawing.Point(12, 490)
        Me.lbl_Race3.Name = "lbl_Race3"
        Me.lbl_Race3.Size = New System.Drawing.Size(0, 12)
        Me.lbl_Race3.TabIndex = 11
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.Location = New System.Drawing.Point(75, 145)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView2})
        Me.FpSpread1.Size = New System.Drawing.Size(909, 161)
        Me.FpSpread1.TabIndex = 14
        '
        'SheetView2
        '
        Me.SheetView2.Reset()
        Me.SheetView2.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView2.ColumnCount = 26
        Me.SheetView2.RowCount = 0
        Me.SheetView2.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Professional1
        Me.SheetView2.ColumnHeader.Cells.Get(0, 0).Value = "Group"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 1).Value = "条件"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 2).Value = "式別"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 3).Value = "指定"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 4).Value = "人気"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 5).Value = "買い目"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 6).Value = "OZ"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 7).Value = "SETOZ"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 8).Value = "初期金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 9).Value = "累計賭金"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 10).Value = "利益金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 11).Value = "投資金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 12).Value = "賭金"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 13).Value = "比較指数"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 14).Value = "仮投資金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 15).Value = "MAXPAY"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 16).Value = "MAXMONEY1"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 17).Value = "MAXMONEY2"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 18).Value = "結果"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 19).Value = "的中判定"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 20).Value = "損益"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 21).Value = "払戻金額"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 22).Value = "RACE"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 23).Value = "場所"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 24).Value = "頭数"
        Me.SheetView2.ColumnHeader.Cells.Get(0, 25).Value = "RaceRow"
        Me.SheetView2.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView2.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView2.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView2.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView2.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView2.ColumnHeader.Rows.Get(0).Height = 36.0!
        Me.SheetView2.Columns.Get(0).Label = "Group"
        Me.SheetView2.Columns.Get(0).Width = 58.0!
        Me.SheetView2.Columns.Get(2).Label = "式別"
        Me.SheetView2.Columns.Get(2).Width = 47.0!
        Me.SheetView2.Columns.Get(4).Label = "人気"
        Me.SheetView2.Columns.Get(4).Width = 25.0!
        Me.SheetView2.Columns.Get(5).Label = "買い目"
        Me.SheetView2.Columns.Get(5).Width = 44.0!
        Me.SheetView2.Columns.Get(6).Label = "OZ"
        Me.SheetView2.Columns.Get(6).Width = 39.0!
        Me.SheetView2.Columns.Get(7).Label = "SETOZ"
        Me.SheetView2.Columns.Get(7).Width = 39.0!
        CurrencyCellType5.DecimalPlaces = 0
        CurrencyCellType5.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType5.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType5.ShowSeparator = True
        Me.SheetView2.Columns.Get(8).CellType = CurrencyCellType5
        Me.SheetView2.Columns.Get(8).Label = "初期金額"
        CurrencyCellType6.DecimalPlaces = 0
        CurrencyCellType6.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType6.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType6.ShowSeparator = True
        Me.SheetView2.Columns.Get(9).CellType = CurrencyCellType6
        Me.SheetView2.Columns.Get(9).Label = "累計賭金"
        CurrencyCellType7.DecimalPlaces = 0
        CurrencyCellType7.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType7.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType7.ShowSeparator = True
        Me.SheetView2.Columns.Get(10).CellType = CurrencyCellType7
        Me.SheetView2.Columns.Get(10).Label = "利益金額"
        CurrencyCellType8.DecimalPlaces = 0
        CurrencyCellType8.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        CurrencyCellType8.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.SheetView2.Columns.Get(11).CellType = CurrencyCellType8
        Me.SheetView2.Columns.Get(11).Label = "投資金額"
        Me.SheetView2.Columns.Get(11).Width = 70.0!
        CurrencyCellType9.DecimalPlaces = 0
        CurrencyCellType9.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType9.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType9.ShowSeparator = True
        Me.SheetView2.Columns.Get(12).CellType = CurrencyCellType9
        Me.SheetView2.Columns.Get(12).Label = "賭金"
        NumberCellType1.DecimalPlaces = 1
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = -10000000.0R
        Me.SheetView2.Columns.Get(13).CellType = NumberCellType1
        Me.SheetView2.Columns.Get(13).Label = "比較指数"
        CurrencyCellType10.DecimalPlaces = 0
        CurrencyCellType10.MaximumValue = New Decimal(New Integer() {-727379969, 232, 0, 0})
        CurrencyCellType10.MinimumValue = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.SheetView2.Columns.Get(14).CellType = CurrencyCellType10
        Me.SheetView2.Columns.Get(14).Label = "仮投資金額"
        Me.SheetView2.Columns.Get(14).Width = 77.0!
        Me.SheetView2.Columns.Get(15).Label = "MAXPAY"
        Me.SheetView2.Columns.Get(15).Width = 38.0!
        CurrencyCellType11.DecimalPlaces = 0
        CurrencyCellType11.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType11.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.SheetView2.Columns.Get(16).CellType = CurrencyCellType11
        Me.SheetView2.Columns.Get(16).Label = "MAXMONEY1"
        Me.SheetView2.Columns.Get(16).Width = 80.0!
        CurrencyCellType12.DecimalPlaces = 0
        CurrencyCellType12.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType12.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.SheetView2.Columns.Get(17).CellType = CurrencyCellType12
        Me.SheetView2.Columns.Get(17).Label = "MAXMONEY2"
        Me.SheetView2.Columns.Get(17).Width = 80.0!
        Me.SheetView2.Columns.Get(18).Label = "結果"
        Me.SheetView2.Columns.Get(18).Width = 50.0!
        Me.SheetView2.Columns.Get(20).Label = "損益"
        Me.SheetView2.Columns.Get(20).Width = 79.0!
        Me.SheetView2.Columns.Get(22).Label = "RACE"
        Me.SheetView2.Columns.Get(22).Width = 28.0!
        Me.SheetView2.Columns.Get(25).Label = "RaceRow"
        Me.SheetView2.Columns.Get(25).Width = 39.0!
        Me.SheetView2.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.SheetView2.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.SheetView2.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView2.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.SheetView2.RowHeader.Columns.Default.Resizable = True
        Me.SheetView2.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView2.RowHeader.Columns.Get(0).Width = 20.0!
        Me.SheetView2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView2.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView2.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SheetView2.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView2.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView2.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView2.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView2.SheetCornerStyle.Parent = "CornerDefault"
        Me.SheetView2.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(816, 646)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 30)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread2.Location = New System.Drawing.Point(75, 312)
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1})
        Me.FpSpread2.Size = New System.Drawing.Size(909, 161)
        Me.FpSpread2.TabIndex = 19
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.ColumnCount = 26
        Me.SheetView1.RowCount = 0
        Me.SheetView1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Professional1
        Me.SheetView1.ColumnHeader.Cells.Get(0, 0).Value = "Group"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 1).Value = "条件"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 2).Value = "式別"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 3).Value = "指定"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 4).Value = "人気"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 5).Value = "買い目"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 6).Value = "OZ"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 7).Value = "SETOZ"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 8).Value = "初期金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 9).Value = "累計賭金"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 10).Value = "利益金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 11).Value = "投資金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 12).Value = "賭金"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 13).Value = "比較指数"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 14).Value = "仮投資金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 15).Value = "MAXPAY"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 16).Value = "MAXMONEY1"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 17).Value = "MAXMONEY2"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 18).Value = "結果"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 19).Value = "的中判定"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 20).Value = "損益"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 21).Value = "払戻金額"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 22).Value = "RACE"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 23).Value = "場所"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 24).Value = "頭数"
        Me.SheetView1.ColumnHeader.Cells.Get(0, 25).Value = "RaceRow"
        Me.SheetView1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ColumnHeader.Rows.Get(0).Height = 36.0!
        Me.SheetView1.Columns.Get(0).Label = "Group"
        Me.SheetView1.Columns.Get(0).Width = 58.0!
        Me.SheetView1.Columns.Get(2).Label = "式別"
        Me.SheetView1.Columns.Get(2).Width = 47.0!
        Me.SheetView1.Columns.Get(4).Label = "人気"
        Me.SheetView1.Columns.Get(4).Width = 25.0!
        Me.SheetView1.Columns.Get(5).Label = "買い目"
        Me.SheetView1.Columns.Get(5).Width = 44.0!
        Me.SheetView1.Columns.Get(6).Label = "OZ"
        Me.SheetView1.Columns.Get(6).Width = 39.0!
        Me.SheetView1.Columns.Get(7).Label = "SETOZ"
        Me.SheetView1.Columns.Get(7).Width = 39.0!
        CurrencyCellType13.DecimalPlaces = 0
        CurrencyCellType13.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType13.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType13.ShowSeparator = True
        Me.SheetView1.Columns.Get(8).CellType = CurrencyCellType13
        Me.SheetView1.Columns.Get(8).Label = "初期金額"
        CurrencyCellType14.DecimalPlaces = 0
        CurrencyCellType14.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType14.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType14.ShowSeparator = True
        Me.SheetView1.Columns.Get(9).CellType = CurrencyCellType14
        Me.SheetView1.Columns.Get(9).Label = "累計賭金"
        CurrencyCellType15.DecimalPlaces = 0
        CurrencyCellType15.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType15.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType15.ShowSeparator = True
        Me.SheetView1.Columns.Get(10).CellType = CurrencyCellType15
        Me.SheetView1.Columns.Get(10).Label = "利益金額"
        CurrencyCellType16.DecimalPlaces = 0
        CurrencyCellType16.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        CurrencyCellType16.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.SheetView1.Columns.Get(11).CellType = CurrencyCellType16
        Me.SheetView1.Columns.Get(11).Label = "投資金額"
        Me.SheetView1.Columns.Get(11).Width = 70.0!
        CurrencyCellType17.DecimalPlaces = 0
        CurrencyCellType17.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType17.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType17.ShowSeparator = True
        Me.SheetView1.Columns.Get(12).CellType = CurrencyCellType17
        Me.SheetView1.Columns.Get(12).Label = "賭金"
        NumberCellType2.DecimalPlaces = 1
        NumberCellType2.MaximumValue = 10000000.0R
        NumberCellType2.MinimumValue = -10000000.0R
        Me.SheetView1.Columns.Get(13).CellType = NumberCellType2
        Me.SheetView1.Columns.Get(13).Label = "比較指数"
        CurrencyCellType18.DecimalPlaces = 0
        CurrencyCellType18.MaximumValue = New Decimal(New Integer() {-727379969, 232, 0, 0})
        CurrencyCellType18.MinimumValue = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.SheetView1.Columns.Get(14).CellType = CurrencyCellType18
        Me.SheetView1.Columns.Get(14).Label = "仮投資金額"
        Me.SheetView1.Columns.Get(14).Width = 77.0!
        Me.SheetView1.Columns.Get(15).Label = "MAXPAY"
        Me.SheetView1.Columns.Get(15).Width = 38.0!
        CurrencyCellType19.DecimalPlaces = 0
        CurrencyCellType19.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType19.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.SheetView1.Columns.Get(16).CellType = CurrencyCellType19
        Me.SheetView1.Columns.Get(16).Label = "MAXMONEY1"
        Me.SheetView1.Columns.Get(16).Width = 80.0!
        CurrencyCellType20.DecimalPlaces = 0
        CurrencyCellType20.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType20.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.SheetView1.Columns.Get(17).CellType = CurrencyCellType20
        Me.SheetView1.Columns.Get(17).Label = "MAXMONEY2"
        Me.SheetView1.Columns.Get(17).Width = 80.0!
        Me.SheetView1.Columns.Get(18).Label = "結果"
        Me.SheetView1.Columns.Get(18).Width = 50.0!
        Me.SheetView1.Columns.Get(20).Label = "損益"
        Me.SheetView1.Columns.Get(20).Width = 79.0!
        Me.SheetView1.Columns.Get(22).Label = "RACE"
        Me.SheetView1.Columns.Get(22).Width = 28.0!
        Me.SheetView1.Columns.Get(25).Label = "RaceRow"
        Me.SheetView1.Columns.Get(25).Width = 39.0!
        Me.SheetView1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.SheetView1.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.SheetView1.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.SheetView1.RowHeader.Columns.Default.Resizable = True
        Me.SheetView1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.RowHeader.Columns.Get(0).Width = 20.0!
        Me.SheetView1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SheetView1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView1.SheetCornerStyle.Parent = "CornerDefault"
        Me.SheetView1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread3
        '
        Me.FpSpread3.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread3.Location = New System.Drawing.Point(75, 479)
        Me.FpSpread3.Name = "FpSpread3"
        Me.FpSpread3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView3})
        Me.FpSpread3.Size = New System.Drawing.Size(909, 161)
        Me.FpSpread3.TabIndex = 20
        '
        'SheetView3
        '
        Me.SheetView3.Reset()
        Me.SheetView3.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView3.ColumnCount = 26
        Me.SheetView3.RowCount = 0
        Me.SheetView3.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Professional1
        Me.SheetView3.ColumnHeader.Cells.Get(0, 0).Value = "Group"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 1).Value = "条件"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 2).Value = "式別"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 3).Value = "指定"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 4).Value = "人気"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 5).Value = "買い目"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 6).Value = "OZ"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 7).Value = "SETOZ"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 8).Value = "初期金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 9).Value = "累計賭金"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 10).Value = "利益金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 11).Value = "投資金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 12).Value = "賭金"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 13).Value = "比較指数"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 14).Value = "仮投資金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 15).Value = "MAXPAY"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 16).Value = "MAXMONEY1"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 17).Value = "MAXMONEY2"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 18).Value = "結果"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 19).Value = "的中判定"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 20).Value = "損益"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 21).Value = "払戻金額"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 22).Value = "RACE"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 23).Value = "場所"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 24).Value = "頭数"
        Me.SheetView3.ColumnHeader.Cells.Get(0, 25).Value = "RaceRow"
        Me.SheetView3.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView3.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView3.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.SheetView3.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView3.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView3.ColumnHeader.Rows.Get(0).Height = 36.0!
        Me.SheetView3.Columns.Get(0).Label = "Group"
        Me.SheetView3.Columns.Get(0).Width = 58.0!
        Me.SheetView3.Columns.Get(2).Label = "式別"
        Me.SheetView3.Columns.Get(2).Width = 47.0!
        Me.SheetView3.Columns.Get(4).Label = "人気"
        Me.SheetView3.Columns.Get(4).Width = 25.0!
        Me.SheetView3.Columns.Get(5).Label = "買い目"
        Me.SheetView3.Columns.Get(5).Width = 44.0!
        Me.SheetView3.Columns.Get(6).Label = "OZ"
        Me.SheetView3.Columns.Get(6).Width = 39.0!
        Me.SheetView3.Columns.Get(7).Label = "SETOZ"
        Me.SheetView3.Columns.Get(7).Width = 39.0!
        CurrencyCellType21.DecimalPlaces = 0
        CurrencyCellType21.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType21.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType21.ShowSeparator = True
        Me.SheetView3.Columns.Get(8).CellType = CurrencyCellType21
        Me.SheetView3.Columns.Get(8).Label = "初期金額"
        CurrencyCellType22.DecimalPlaces = 0
        CurrencyCellType22.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType22.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType22.ShowSeparator = True
        Me.SheetView3.Columns.Get(9).CellType = CurrencyCellType22
        Me.SheetView3.Columns.Get(9).Label = "累計賭金"
        CurrencyCellType23.DecimalPlaces = 0
        CurrencyCellType23.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType23.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType23.ShowSeparator = True
        Me.SheetView3.Columns.Get(10).CellType = CurrencyCellType23
        Me.SheetView3.Columns.Get(10).Label = "利益金額"
        CurrencyCellType24.DecimalPlaces = 0
        CurrencyCellType24.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        CurrencyCellType24.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.SheetView3.Columns.Get(11).CellType = CurrencyCellType24
        Me.SheetView3.Columns.Get(11).Label = "投資金額"
        Me.SheetView3.Columns.Get(11).Width = 70.0!
        CurrencyCellType25.DecimalPlaces = 0
        CurrencyCellType25.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType25.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType25.ShowSeparator = True
        Me.SheetView3.Columns.Get(12).CellType = CurrencyCellType25
        Me.SheetView3.Columns.Get(12).Label = "賭金"
        NumberCellType3.DecimalPlaces = 1
        NumberCellType3.MaximumValue = 10000000.0R
        NumberCellType3.MinimumValue = -10000000.0R
        Me.SheetView3.Columns.Get(13).CellType = NumberCellType3
        Me.SheetView3.Columns.Get(13).Label = "比較指数"
        CurrencyCellType26.DecimalPlaces = 0
        CurrencyCellType26.MaximumValue = New Decimal(New Integer() {-727379969, 232, 0, 0})
        CurrencyCellType26.MinimumValue = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.SheetView3.Columns.Get(14).CellType = CurrencyCellType26
        Me.SheetView3.Columns.Get(14).Label = "仮投資金額"
        Me.SheetView3.Columns.Get(14).Width = 77.0!
        Me.SheetView3.Columns.Get(15).Label = "MAXPAY"
        Me.SheetView3.Columns.Get(15).Width = 38.0!
        CurrencyCellType27.DecimalPlaces = 0
        CurrencyCellType27.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType27.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.SheetView3.Columns.Get(16).CellType = CurrencyCellType27
        Me.SheetView3.Columns.Get(16).Label = "MAXMONEY1"
        Me.SheetView3.Columns.Get(16).Width = 80.0!
        CurrencyCellType28.DecimalPlaces = 0
        CurrencyCellType28.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType28.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.SheetView3.Columns.Get(17).CellType = CurrencyCellType28
        Me.SheetView3.Columns.Get(17).Label = "MAXMONEY2"
        Me.SheetView3.Columns.Get(17).Width = 80.0!
        Me.SheetView3.Columns.Get(18).Label = "結果"
        Me.SheetView3.Columns.Get(18).Width = 50.0!
        Me.SheetView3.Columns.Get(20).Label = "損益"
        Me.SheetView3.Columns.Get(20).Width = 79.0!
        Me.SheetView3.Columns.Get(22).Label = "RACE"
        Me.SheetView3.Columns.Get(22).Width = 28.0!
        Me.SheetView3.Columns.Get(25).Label = "RaceRow"
        Me.SheetView3.Columns.Get(25).Width = 39.0!
        Me.SheetView3.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.SheetView3.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.SheetView3.DefaultStyle.Parent = "DataAreaDefault"
        Me.SheetView3.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.SheetView3.RowHeader.Columns.Default.Resizable = True
        Me.SheetView3.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView3.RowHeader.Columns.Get(0).Width = 20.0!
        Me.SheetView3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView3.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SheetView3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView3.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.SheetView3.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView3.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView3.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.SheetView3.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.SheetView3.SheetCornerStyle.Parent = "CornerDefault"
        Me.SheetView3.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frm_Race
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(996, 679)
        Me.Controls.Add(Me.FpSpread3)
        Me.Controls.Add(Me.FpSpread2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.lbl_Race3)
        Me.Controls.Add(Me.lbl_Race2)
        Me.Controls.Add(Me.lbl_Race1)
        Me.Controls.Add(Me.lbl_Basho3)
        Me.Controls.Add(Me.lbl_Basho2)
        Me.Controls.Add(Me.lbl_Basho1)
        Me.Controls.Add(Me.spr_job)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frm_Race"
        Me.Text = "レースログ"
        CType(Me.spr_job, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents spr_job As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Basho1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Basho2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Basho3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Race1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Race2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Race3 As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FpSpread2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView3 As FarPoint.Win.Spread.SheetView
End Class
