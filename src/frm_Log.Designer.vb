<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Log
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType3 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType4 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType5 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim CurrencyCellType6 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType7 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType8 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.spr_Log_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.spr_Log = New FarPoint.Win.Spread.FpSpread
        CType(Me.spr_Log_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Log, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1011, 822)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(825, 462)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 25)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "閉じる"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'spr_Log_Sheet1
        '
        Me.spr_Log_Sheet1.Reset()
        Me.spr_Log_Sheet1.SheetName = "Sheet1"
        Me.spr_Log_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Log_Sheet1.ColumnCount = 26
        Me.spr_Log_Sheet1.RowCount = 0
        Me.spr_Log_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Professional1
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Group"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "条件"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "式別"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "指定"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "人気"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "買い目"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "OZ"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "SETOZ"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "初期金額"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "累計賭金"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "利益金額"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "投資金額"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "賭金"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "比較指数"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "仮投資金額"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "MAXPAY"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "MAXMONEY1"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "MAXMONEY2"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "結果"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "的中判定"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "損益"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "払戻金額"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "RACE"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "場所"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "頭数"
        Me.spr_Log_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "RaceRow"
        Me.spr_Log_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Log_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.spr_Log_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Log_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.spr_Log_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spr_Log_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Log_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Log_Sheet1.ColumnHeader.Rows.Get(0).Height = 36.0!
        Me.spr_Log_Sheet1.Columns.Get(0).Label = "Group"
        Me.spr_Log_Sheet1.Columns.Get(0).Width = 58.0!
        Me.spr_Log_Sheet1.Columns.Get(2).Label = "式別"
        Me.spr_Log_Sheet1.Columns.Get(2).Width = 47.0!
        Me.spr_Log_Sheet1.Columns.Get(4).Label = "人気"
        Me.spr_Log_Sheet1.Columns.Get(4).Width = 25.0!
        Me.spr_Log_Sheet1.Columns.Get(5).Label = "買い目"
        Me.spr_Log_Sheet1.Columns.Get(5).Width = 44.0!
        Me.spr_Log_Sheet1.Columns.Get(6).Label = "OZ"
        Me.spr_Log_Sheet1.Columns.Get(6).Width = 39.0!
        Me.spr_Log_Sheet1.Columns.Get(7).Label = "SETOZ"
        Me.spr_Log_Sheet1.Columns.Get(7).Width = 39.0!
        CurrencyCellType1.DecimalPlaces = 0
        CurrencyCellType1.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType1.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType1.ShowSeparator = True
        Me.spr_Log_Sheet1.Columns.Get(8).CellType = CurrencyCellType1
        Me.spr_Log_Sheet1.Columns.Get(8).Label = "初期金額"
        CurrencyCellType2.DecimalPlaces = 0
        CurrencyCellType2.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType2.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType2.ShowSeparator = True
        Me.spr_Log_Sheet1.Columns.Get(9).CellType = CurrencyCellType2
        Me.spr_Log_Sheet1.Columns.Get(9).Label = "累計賭金"
        CurrencyCellType3.DecimalPlaces = 0
        CurrencyCellType3.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType3.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType3.ShowSeparator = True
        Me.spr_Log_Sheet1.Columns.Get(10).CellType = CurrencyCellType3
        Me.spr_Log_Sheet1.Columns.Get(10).Label = "利益金額"
        CurrencyCellType4.DecimalPlaces = 0
        CurrencyCellType4.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        CurrencyCellType4.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.spr_Log_Sheet1.Columns.Get(11).CellType = CurrencyCellType4
        Me.spr_Log_Sheet1.Columns.Get(11).Label = "投資金額"
        Me.spr_Log_Sheet1.Columns.Get(11).Width = 70.0!
        CurrencyCellType5.DecimalPlaces = 0
        CurrencyCellType5.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType5.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        CurrencyCellType5.ShowSeparator = True
        Me.spr_Log_Sheet1.Columns.Get(12).CellType = CurrencyCellType5
        Me.spr_Log_Sheet1.Columns.Get(12).Label = "賭金"
        NumberCellType1.DecimalPlaces = 1
        NumberCellType1.MaximumValue = 10000000.0R
        NumberCellType1.MinimumValue = -10000000.0R
        Me.spr_Log_Sheet1.Columns.Get(13).CellType = NumberCellType1
        Me.spr_Log_Sheet1.Columns.Get(13).Label = "比較指数"
        CurrencyCellType6.DecimalPlaces = 0
        CurrencyCellType6.MaximumValue = New Decimal(New Integer() {-727379969, 232, 0, 0})
        CurrencyCellType6.MinimumValue = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.spr_Log_Sheet1.Columns.Get(14).CellType = CurrencyCellType6
        Me.spr_Log_Sheet1.Columns.Get(14).Label = "仮投資金額"
        Me.spr_Log_Sheet1.Columns.Get(14).Width = 77.0!
        Me.spr_Log_Sheet1.Columns.Get(15).Label = "MAXPAY"
        Me.spr_Log_Sheet1.Columns.Get(15).Width = 38.0!
        CurrencyCellType7.DecimalPlaces = 0
        CurrencyCellType7.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType7.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.spr_Log_Sheet1.Columns.Get(16).CellType = CurrencyCellType7
        Me.spr_Log_Sheet1.Columns.Get(16).Label = "MAXMONEY1"
        Me.spr_Log_Sheet1.Columns.Get(16).Width = 80.0!
        CurrencyCellType8.DecimalPlaces = 0
        CurrencyCellType8.MaximumValue = New Decimal(New Integer() {10000000, 0, 0, 0})
        CurrencyCellType8.MinimumValue = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.spr_Log_Sheet1.Columns.Get(17).CellType = CurrencyCellType8
        Me.spr_Log_Sheet1.Columns.Get(17).Label = "MAXMONEY2"
        Me.spr_Log_Sheet1.Columns.Get(17).Width = 80.0!
        Me.spr_Log_Sheet1.Columns.Get(18).Label = "結果"
        Me.spr_Log_Sheet1.Columns.Get(18).Width = 50.0!
        Me.spr_Log_Sheet1.Columns.Get(20).Label = "損益"
        Me.spr_Log_Sheet1.Columns.Get(20).Width = 79.0!
        Me.spr_Log_Sheet1.Columns.Get(22).Label = "RACE"
        Me.spr_Log_Sheet1.Columns.Get(22).Width = 28.0!
        Me.spr_Log_Sheet1.Columns.Get(25).Label = "RaceRow"
        Me.spr_Log_Sheet1.Columns.Get(25).Width = 39.0!
        Me.spr_Log_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.spr_Log_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.spr_Log_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_Log_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spr_Log_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_Log_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Log_Sheet1.RowHeader.Columns.Get(0).Width = 20.0!
        Me.spr_Log_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.spr_Log_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Log_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.spr_Log_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spr_Log_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Log_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Log_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.spr_Log_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.spr_Log_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.spr_Log_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Log_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'spr_Log
        '
        Me.spr_Log.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.spr_Log.Location = New System.Drawing.Point(12, 3)
        Me.spr_Log.Name = "spr_Log"
        Me.spr_Log.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Log.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Log_Sheet1})
        Me.spr_Log.Size = New System.Drawing.Size(941, 453)
        Me.spr_Log.TabIndex = 21
        '
        'frm_Log
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(965, 499)
        Me.Controls.Add(Me.spr_Log)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frm_Log"
        Me.Text = "処理結果LOG"
        CType(Me.spr_Log_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Log, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents spr_Log_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_Log As FarPoint.Win.Spread.FpSpread
End Class
