<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Oz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Oz))
        Me.Spr_Tan = New FarPoint.Win.Spread.FpSpread
        Me.Spr_Tan_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Spr_Fuku = New FarPoint.Win.Spread.FpSpread
        Me.Spr_Fuku_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Spr_Waku = New FarPoint.Win.Spread.FpSpread
        Me.Spr_Waku_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Spr_Wide = New FarPoint.Win.Spread.FpSpread
        Me.Spr_Wide_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Spr_UMA = New FarPoint.Win.Spread.FpSpread
        Me.Spr_UMA_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Spr_UTAN = New FarPoint.Win.Spread.FpSpread
        Me.Spr_UTAN_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Spr_3RF = New FarPoint.Win.Spread.FpSpread
        Me.Spr_3RF_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Spr_3RT = New FarPoint.Win.Spread.FpSpread
        Me.Spr_3RT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Button1 = New System.Windows.Forms.Button
        Me.spr_Rereki = New FarPoint.Win.Spread.FpSpread
        Me.spr_Rereki_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.Spr_Tan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Tan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Fuku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Fuku_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Waku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Waku_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Wide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Wide_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_UMA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_UMA_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_UTAN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_UTAN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_3RF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_3RF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_3RT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_3RT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Rereki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Rereki_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Spr_Tan
        '
        Me.Spr_Tan.AccessibleDescription = "Spr_Tan, Sheet1, Row 0, Column 0, "
        Me.Spr_Tan.Location = New System.Drawing.Point(12, 12)
        Me.Spr_Tan.Name = "Spr_Tan"
        Me.Spr_Tan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_Tan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Tan_Sheet1})
        Me.Spr_Tan.Size = New System.Drawing.Size(368, 252)
        Me.Spr_Tan.TabIndex = 0
        '
        'Spr_Tan_Sheet1
        '
        Me.Spr_Tan_Sheet1.Reset()
        Me.Spr_Tan_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_Tan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_Tan_Sheet1.ColumnCount = 7
        Me.Spr_Tan_Sheet1.RowCount = 1
        Me.Spr_Tan_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.Spr_Tan_Sheet1.Cells.Get(0, 0).CellType = NumberCellType3
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType1.DecimalPlaces = 1
        NumberCellType1.MaximumValue = 10000000
        NumberCellType1.MinimumValue = -10000000
        Me.Spr_Tan_Sheet1.Cells.Get(0, 2).CellType = NumberCellType1
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType1.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType1.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_Tan_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType1
        Me.Spr_Tan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_Tan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "馬番"
        Me.Spr_Tan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_Tan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_Tan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Tan_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType1
        Me.Spr_Tan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_Tan_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Tan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Tan_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Tan_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Tan_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_Tan_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Tan_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Tan_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.Spr_Tan_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_Tan_Sheet1.Columns.Get(0).Width = 26.0!
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Tan_Sheet1.Columns.Get(1).CellType = TextCellType13
        Me.Spr_Tan_Sheet1.Columns.Get(1).Label = "馬番"
        Me.Spr_Tan_Sheet1.Columns.Get(1).Width = 34.0!
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType2.DecimalPlaces = 1
        NumberCellType2.MaximumValue = 10000000
        NumberCellType2.MinimumValue = -10000000
        Me.Spr_Tan_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.Spr_Tan_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_Tan_Sheet1.Columns.Get(2).Width = 40.0!
        Me.Spr_Tan_Sheet1.Columns.Get(3).Label = "場所"
        Me.Spr_Tan_Sheet1.Columns.Get(3).Width = 38.0!
        Me.Spr_Tan_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_Tan_Sheet1.Columns.Get(4).Width = 27.0!
        Me.Spr_Tan_Sheet1.Columns.Get(5).Label = "時間"
        Me.Spr_Tan_Sheet1.Columns.Get(5).Width = 102.0!
        Me.Spr_Tan_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_Tan_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_Tan_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_Tan_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_Tan_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Tan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Tan_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Tan_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Tan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_Tan_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Tan_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Tan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Tan_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Tan_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_Tan_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Tan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Spr_Fuku
        '
        Me.Spr_Fuku.AccessibleDescription = "Spr_Fuku, Sheet1, Row 0, Column 0, "
        Me.Spr_Fuku.Location = New System.Drawing.Point(386, 12)
        Me.Spr_Fuku.Name = "Spr_Fuku"
        Me.Spr_Fuku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_Fuku.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Fuku_Sheet1})
        Me.Spr_Fuku.Size = New System.Drawing.Size(345, 252)
        Me.Spr_Fuku.TabIndex = 1
        '
        'Spr_Fuku_Sheet1
        '
        Me.Spr_Fuku_Sheet1.Reset()
        Me.Spr_Fuku_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_Fuku_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_Fuku_Sheet1.ColumnCount = 7
        Me.Spr_Fuku_Sheet1.RowCount = 1
        Me.Spr_Fuku_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.Spr_Fuku_Sheet1.Cells.Get(0, 0).CellType = NumberCellType19
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType2.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType2.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_Fuku_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType2
        Me.Spr_Fuku_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_Fuku_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "馬番"
        Me.Spr_Fuku_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_Fuku_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_Fuku_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Fuku_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType18
        Me.Spr_Fuku_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_Fuku_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Fuku_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Fuku_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Fuku_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Fuku_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_Fuku_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Fuku_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Fuku_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.Spr_Fuku_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_Fuku_Sheet1.Columns.Get(0).Width = 23.0!
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Fuku_Sheet1.Columns.Get(1).CellType = TextCellType31
        Me.Spr_Fuku_Sheet1.Columns.Get(1).Label = "馬番"
        Me.Spr_Fuku_Sheet1.Columns.Get(1).Width = 26.0!
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType20.DecimalPlaces = 1
        NumberCellType20.MaximumValue = 10000000
        NumberCellType20.MinimumValue = -10000000
        Me.Spr_Fuku_Sheet1.Columns.Get(2).CellType = NumberCellType20
        Me.Spr_Fuku_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_Fuku_Sheet1.Columns.Get(2).Width = 47.0!
        Me.Spr_Fuku_Sheet1.Columns.Get(3).Label = "場所"
        Me.Spr_Fuku_Sheet1.Columns.Get(3).Width = 34.0!
        Me.Spr_Fuku_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_Fuku_Sheet1.Columns.Get(4).Width = 28.0!
        Me.Spr_Fuku_Sheet1.Columns.Get(5).Label = "時間"
        Me.Spr_Fuku_Sheet1.Columns.Get(5).Width = 93.0!
        Me.Spr_Fuku_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_Fuku_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_Fuku_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_Fuku_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_Fuku_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Fuku_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Fuku_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Fuku_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Fuku_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_Fuku_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Fuku_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Fuku_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Fuku_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Fuku_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_Fuku_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Fuku_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Spr_Waku
        '
        Me.Spr_Waku.AccessibleDescription = "Spr_Tan, Sheet1, Row 0, Column 0, "
        Me.Spr_Waku.Location = New System.Drawing.Point(737, 12)
        Me.Spr_Waku.Name = "Spr_Waku"
        Me.Spr_Waku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_Waku.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Waku_Sheet1})
        Me.Spr_Waku.Size = New System.Drawing.Size(355, 252)
        Me.Spr_Waku.TabIndex = 2
        '
        'Spr_Waku_Sheet1
        '
        Me.Spr_Waku_Sheet1.Reset()
        Me.Spr_Waku_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_Waku_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_Waku_Sheet1.ColumnCount = 6
        Me.Spr_Waku_Sheet1.RowCount = 1
        Me.Spr_Waku_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.Spr_Waku_Sheet1.Cells.Get(0, 0).CellType = NumberCellType22
        Dim DateTimeCellType3 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType3.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType3.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType3.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType3.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType3.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_Waku_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType3
        Me.Spr_Waku_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_Waku_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "枠番"
        Me.Spr_Waku_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_Waku_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_Waku_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Waku_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType20
        Me.Spr_Waku_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_Waku_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Waku_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Waku_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Waku_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Waku_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_Waku_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Waku_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Waku_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.Spr_Waku_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_Waku_Sheet1.Columns.Get(0).Width = 38.0!
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Waku_Sheet1.Columns.Get(1).CellType = TextCellType32
        Me.Spr_Waku_Sheet1.Columns.Get(1).Label = "枠番"
        Me.Spr_Waku_Sheet1.Columns.Get(1).Width = 40.0!
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType18.DecimalPlaces = 1
        NumberCellType18.MaximumValue = 10000000
        NumberCellType18.MinimumValue = -10000000
        Me.Spr_Waku_Sheet1.Columns.Get(2).CellType = NumberCellType18
        Me.Spr_Waku_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_Waku_Sheet1.Columns.Get(2).Width = 42.0!
        Me.Spr_Waku_Sheet1.Columns.Get(3).Label = "場所"
        Me.Spr_Waku_Sheet1.Columns.Get(3).Width = 40.0!
        Me.Spr_Waku_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_Waku_Sheet1.Columns.Get(4).Width = 28.0!
        Me.Spr_Waku_Sheet1.Columns.Get(5).Label = "時間"
        Me.Spr_Waku_Sheet1.Columns.Get(5).Width = 101.0!
        Me.Spr_Waku_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_Waku_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_Waku_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_Waku_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_Waku_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Waku_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Waku_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Waku_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Waku_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_Waku_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Waku_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Waku_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Waku_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Waku_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_Waku_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Waku_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Spr_Wide
        '
        Me.Spr_Wide.AccessibleDescription = "Spr_Tan, Sheet1, Row 0, Column 0, "
        Me.Spr_Wide.Location = New System.Drawing.Point(12, 270)
        Me.Spr_Wide.Name = "Spr_Wide"
        Me.Spr_Wide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_Wide.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Wide_Sheet1})
        Me.Spr_Wide.Size = New System.Drawing.Size(355, 252)
        Me.Spr_Wide.TabIndex = 3
        '
        'Spr_Wide_Sheet1
        '
        Me.Spr_Wide_Sheet1.Reset()
        Me.Spr_Wide_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_Wide_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_Wide_Sheet1.ColumnCount = 6
        Me.Spr_Wide_Sheet1.RowCount = 1
        Me.Spr_Wide_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim DateTimeCellType4 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType4.Calendar = CType(resources.GetObject("DateTimeCellType4.Calendar"), System.Globalization.Calendar)
        DateTimeCellType4.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType4.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType4.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType4.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_Wide_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType4
        Me.Spr_Wide_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_Wide_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "D番"
        Me.Spr_Wide_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_Wide_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_Wide_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Wide_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType9
        Me.Spr_Wide_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_Wide_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Wide_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Wide_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Wide_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Wide_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_Wide_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Wide_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Wide_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_Wide_Sheet1.Columns.Get(0).Width = 43.0!
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_Wide_Sheet1.Columns.Get(1).CellType = TextCellType10
        Me.Spr_Wide_Sheet1.Columns.Get(1).Label = "D番"
        Me.Spr_Wide_Sheet1.Columns.Get(1).Width = 40.0!
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType7.DecimalPlaces = 1
        NumberCellType7.MaximumValue = 10000000
        NumberCellType7.MinimumValue = -10000000
        Me.Spr_Wide_Sheet1.Columns.Get(2).CellType = NumberCellType7
        Me.Spr_Wide_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_Wide_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_Wide_Sheet1.Columns.Get(4).Width = 43.0!
        Me.Spr_Wide_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_Wide_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_Wide_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_Wide_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_Wide_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Wide_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Wide_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_Wide_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Wide_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_Wide_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Wide_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Wide_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_Wide_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_Wide_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_Wide_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_Wide_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Spr_UMA
        '
        Me.Spr_UMA.AccessibleDescription = "Spr_Tan, Sheet1, Row 0, Column 0, "
        Me.Spr_UMA.Location = New System.Drawing.Point(386, 270)
        Me.Spr_UMA.Name = "Spr_UMA"
        Me.Spr_UMA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_UMA.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_UMA_Sheet1})
        Me.Spr_UMA.Size = New System.Drawing.Size(355, 252)
        Me.Spr_UMA.TabIndex = 4
        '
        'Spr_UMA_Sheet1
        '
        Me.Spr_UMA_Sheet1.Reset()
        Me.Spr_UMA_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_UMA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_UMA_Sheet1.ColumnCount = 6
        Me.Spr_UMA_Sheet1.RowCount = 1
        Me.Spr_UMA_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.Spr_UMA_Sheet1.Cells.Get(0, 0).CellType = NumberCellType15
        Dim DateTimeCellType5 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType5.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType5.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType5.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_UMA_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType5
        Me.Spr_UMA_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_UMA_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "U番"
        Me.Spr_UMA_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_UMA_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_UMA_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_UMA_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType6
        Me.Spr_UMA_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_UMA_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UMA_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_UMA_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_UMA_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_UMA_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_UMA_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UMA_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UMA_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_UMA_Sheet1.Columns.Get(0).Width = 38.0!
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_UMA_Sheet1.Columns.Get(1).CellType = TextCellType7
        Me.Spr_UMA_Sheet1.Columns.Get(1).Label = "U番"
        Me.Spr_UMA_Sheet1.Columns.Get(1).Width = 43.0!
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType4.DecimalPlaces = 1
        NumberCellType4.MaximumValue = 10000000
        NumberCellType4.MinimumValue = -10000000
        Me.Spr_UMA_Sheet1.Columns.Get(2).CellType = NumberCellType4
        Me.Spr_UMA_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_UMA_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_UMA_Sheet1.Columns.Get(4).Width = 42.0!
        Me.Spr_UMA_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_UMA_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_UMA_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_UMA_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_UMA_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UMA_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_UMA_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_UMA_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_UMA_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_UMA_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UMA_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UMA_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_UMA_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_UMA_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_UMA_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UMA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Spr_UTAN
        '
        Me.Spr_UTAN.AccessibleDescription = "Spr_Tan, Sheet1, Row 0, Column 0, "
        Me.Spr_UTAN.Location = New System.Drawing.Point(760, 270)
        Me.Spr_UTAN.Name = "Spr_UTAN"
        Me.Spr_UTAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_UTAN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_UTAN_Sheet1})
        Me.Spr_UTAN.Size = New System.Drawing.Size(355, 252)
        Me.Spr_UTAN.TabIndex = 5
        '
        'Spr_UTAN_Sheet1
        '
        Me.Spr_UTAN_Sheet1.Reset()
        Me.Spr_UTAN_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_UTAN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_UTAN_Sheet1.ColumnCount = 6
        Me.Spr_UTAN_Sheet1.RowCount = 1
        Me.Spr_UTAN_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.Spr_UTAN_Sheet1.Cells.Get(0, 0).CellType = NumberCellType21
        Dim DateTimeCellType6 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType6.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType6.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType6.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_UTAN_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType6
        Me.Spr_UTAN_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_UTAN_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Z番"
        Me.Spr_UTAN_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_UTAN_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_UTAN_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_UTAN_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType11
        Me.Spr_UTAN_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_UTAN_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UTAN_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_UTAN_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_UTAN_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_UTAN_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_UTAN_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UTAN_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UTAN_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_UTAN_Sheet1.Columns.Get(0).Width = 42.0!
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_UTAN_Sheet1.Columns.Get(1).CellType = TextCellType8
        Me.Spr_UTAN_Sheet1.Columns.Get(1).Label = "Z番"
        Me.Spr_UTAN_Sheet1.Columns.Get(1).Width = 45.0!
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType16.DecimalPlaces = 1
        NumberCellType16.MaximumValue = 10000000
        NumberCellType16.MinimumValue = -10000000
        Me.Spr_UTAN_Sheet1.Columns.Get(2).CellType = NumberCellType16
        Me.Spr_UTAN_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_UTAN_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_UTAN_Sheet1.Columns.Get(4).Width = 49.0!
        Me.Spr_UTAN_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_UTAN_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_UTAN_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_UTAN_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_UTAN_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UTAN_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_UTAN_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_UTAN_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_UTAN_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_UTAN_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UTAN_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UTAN_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_UTAN_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_UTAN_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_UTAN_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_UTAN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Spr_3RF
        '
        Me.Spr_3RF.AccessibleDescription = "Spr_Tan, Sheet1, Row 0, Column 0, "
        Me.Spr_3RF.Location = New System.Drawing.Point(12, 528)
        Me.Spr_3RF.Name = "Spr_3RF"
        Me.Spr_3RF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_3RF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_3RF_Sheet1})
        Me.Spr_3RF.Size = New System.Drawing.Size(368, 252)
        Me.Spr_3RF.TabIndex = 6
        '
        'Spr_3RF_Sheet1
        '
        Me.Spr_3RF_Sheet1.Reset()
        Me.Spr_3RF_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_3RF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_3RF_Sheet1.ColumnCount = 6
        Me.Spr_3RF_Sheet1.RowCount = 1
        Me.Spr_3RF_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.Spr_3RF_Sheet1.Cells.Get(0, 0).CellType = NumberCellType13
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType7.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType7.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_3RF_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType7
        Me.Spr_3RF_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_3RF_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "X番"
        Me.Spr_3RF_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_3RF_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_3RF_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_3RF_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType14
        Me.Spr_3RF_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_3RF_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RF_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_3RF_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_3RF_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_3RF_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_3RF_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RF_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RF_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_3RF_Sheet1.Columns.Get(0).Width = 47.0!
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_3RF_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.Spr_3RF_Sheet1.Columns.Get(1).Label = "X番"
        Me.Spr_3RF_Sheet1.Columns.Get(1).Width = 50.0!
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType11.DecimalPlaces = 1
        NumberCellType11.MaximumValue = 10000000
        NumberCellType11.MinimumValue = -10000000
        Me.Spr_3RF_Sheet1.Columns.Get(2).CellType = NumberCellType11
        Me.Spr_3RF_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_3RF_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_3RF_Sheet1.Columns.Get(4).Width = 45.0!
        Me.Spr_3RF_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_3RF_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_3RF_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_3RF_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_3RF_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RF_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_3RF_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_3RF_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_3RF_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_3RF_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RF_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RF_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_3RF_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_3RF_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_3RF_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Spr_3RT
        '
        Me.Spr_3RT.AccessibleDescription = "Spr_Tan, Sheet1, Row 0, Column 0, "
        Me.Spr_3RT.Location = New System.Drawing.Point(386, 528)
        Me.Spr_3RT.Name = "Spr_3RT"
        Me.Spr_3RT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spr_3RT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_3RT_Sheet1})
        Me.Spr_3RT.Size = New System.Drawing.Size(383, 252)
        Me.Spr_3RT.TabIndex = 7
        '
        'Spr_3RT_Sheet1
        '
        Me.Spr_3RT_Sheet1.Reset()
        Me.Spr_3RT_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_3RT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_3RT_Sheet1.ColumnCount = 6
        Me.Spr_3RT_Sheet1.RowCount = 1
        Me.Spr_3RT_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Simple3
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.Spr_3RT_Sheet1.Cells.Get(0, 0).CellType = NumberCellType23
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType8.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        DateTimeCellType8.MaximumTime = System.TimeSpan.Parse("23:59:59.9999999")
        DateTimeCellType8.TimeDefault = New Date(2018, 1, 13, 19, 47, 42, 0)
        Me.Spr_3RT_Sheet1.Cells.Get(0, 5).CellType = DateTimeCellType8
        Me.Spr_3RT_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "人気"
        Me.Spr_3RT_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Y番"
        Me.Spr_3RT_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Oz"
        Me.Spr_3RT_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "場所"
        Me.Spr_3RT_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RACE"
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_3RT_Sheet1.ColumnHeader.Cells.Get(0, 5).CellType = TextCellType15
        Me.Spr_3RT_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "時間"
        Me.Spr_3RT_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RT_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_3RT_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_3RT_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_3RT_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_3RT_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RT_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RT_Sheet1.Columns.Get(0).Label = "人気"
        Me.Spr_3RT_Sheet1.Columns.Get(0).Width = 51.0!
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Spr_3RT_Sheet1.Columns.Get(1).CellType = TextCellType16
        Me.Spr_3RT_Sheet1.Columns.Get(1).Label = "Y番"
        Me.Spr_3RT_Sheet1.Columns.Get(1).Width = 43.0!
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType24.DecimalPlaces = 1
        NumberCellType24.MaximumValue = 10000000
        NumberCellType24.MinimumValue = -10000000
        Me.Spr_3RT_Sheet1.Columns.Get(2).CellType = NumberCellType24
        Me.Spr_3RT_Sheet1.Columns.Get(2).Label = "Oz"
        Me.Spr_3RT_Sheet1.Columns.Get(4).Label = "RACE"
        Me.Spr_3RT_Sheet1.Columns.Get(4).Width = 47.0!
        Me.Spr_3RT_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.Spr_3RT_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Spr_3RT_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.Spr_3RT_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.Spr_3RT_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RT_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_3RT_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Spr_3RT_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_3RT_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_3RT_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RT_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RT_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Spr_3RT_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.Spr_3RT_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.Spr_3RT_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.Spr_3RT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1049, 676)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(61, 34)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'spr_Rereki
        '
        Me.spr_Rereki.AccessibleDescription = "spr_Rereki, Sheet1, Row 0, Column 0, 単勝"
        Me.spr_Rereki.Location = New System.Drawing.Point(794, 528)
        Me.spr_Rereki.Name = "spr_Rereki"
        Me.spr_Rereki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Rereki.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Rereki_Sheet1})
        Me.spr_Rereki.Size = New System.Drawing.Size(237, 202)
        Me.spr_Rereki.TabIndex = 9
        '
        'spr_Rereki_Sheet1
        '
        Me.spr_Rereki_Sheet1.Reset()
        Me.spr_Rereki_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_Rereki_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Rereki_Sheet1.ColumnCount = 3
        Me.spr_Rereki_Sheet1.RowCount = 8
        Me.spr_Rereki_Sheet1.Cells.Get(0, 0).Value = "単勝"
        Me.spr_Rereki_Sheet1.Cells.Get(1, 0).Value = "複勝"
        Me.spr_Rereki_Sheet1.Cells.Get(2, 0).Value = "枠連"
        Me.spr_Rereki_Sheet1.Cells.Get(3, 0).Value = "ワイド"
        Me.spr_Rereki_Sheet1.Cells.Get(4, 0).Value = "馬連"
        Me.spr_Rereki_Sheet1.Cells.Get(5, 0).Value = "馬単"
        Me.spr_Rereki_Sheet1.Cells.Get(6, 0).Value = "３連複"
        Me.spr_Rereki_Sheet1.Cells.Get(7, 0).Value = "３連単"
        Me.spr_Rereki_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "式別"
        Me.spr_Rereki_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Bashokai"
        Me.spr_Rereki_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Race"
        Me.spr_Rereki_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_Rereki_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frm_Oz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1122, 742)
        Me.Controls.Add(Me.spr_Rereki)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Spr_3RT)
        Me.Controls.Add(Me.Spr_3RF)
        Me.Controls.Add(Me.Spr_UTAN)
        Me.Controls.Add(Me.Spr_UMA)
        Me.Controls.Add(Me.Spr_Wide)
        Me.Controls.Add(Me.Spr_Waku)
        Me.Controls.Add(Me.Spr_Fuku)
        Me.Controls.Add(Me.Spr_Tan)
        Me.Name = "frm_Oz"
        Me.Text = "frm_Oz"
        CType(Me.Spr_Tan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Tan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Fuku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Fuku_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Waku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Waku_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Wide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Wide_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_UMA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_UMA_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_UTAN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_UTAN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_3RF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_3RF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_3RT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_3RT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Rereki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Rereki_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Spr_Tan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Tan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Spr_Fuku As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Fuku_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Spr_Waku As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Waku_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Spr_Wide As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Wide_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Spr_UMA As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_UMA_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Spr_UTAN As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_UTAN_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Spr_3RF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_3RF_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Spr_3RT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_3RT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents spr_Rereki As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Rereki_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
