<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Ruikei
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントのリストをクリーンアップします。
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
        Me.spr_Ruikei = New FarPoint.Win.Spread.FpSpread
        Me.spr_Ruikei_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.spr_Ruikei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Ruikei_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spr_Ruikei
        '
        Me.spr_Ruikei.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.spr_Ruikei.Location = New System.Drawing.Point(12, 23)
        Me.spr_Ruikei.Name = "spr_Ruikei"
        Me.spr_Ruikei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Ruikei.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Ruikei_Sheet1})
        Me.spr_Ruikei.Size = New System.Drawing.Size(412, 230)
        Me.spr_Ruikei.TabIndex = 0
        '
        'spr_Ruikei_Sheet1
        '
        Me.spr_Ruikei_Sheet1.Reset()
        Me.spr_Ruikei_Sheet1.SheetName = "Sheet1"
        Me.spr_Ruikei_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_Ruikei_Sheet1.ColumnCount = 4
        Me.spr_Ruikei_Sheet1.RowCount = 1
        Me.spr_Ruikei_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.AppWorkspace, System.Drawing.Color.White, System.Drawing.Color.Black, System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)), FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(140, Byte), Integer)), System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), False, False, True, True, True)
        Me.spr_Ruikei_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "グループ"
        Me.spr_Ruikei_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "条件"
        Me.spr_Ruikei_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "金額"
        Me.spr_Ruikei_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "変更金額"
        Me.spr_Ruikei_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Ruikei_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.spr_Ruikei_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Ruikei_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.spr_Ruikei_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.spr_Ruikei_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Ruikei_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Ruikei_Sheet1.Columns.Get(0).Label = "グループ"
        Me.spr_Ruikei_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Ruikei_Sheet1.Columns.Get(0).Width = 89.0!
        Me.spr_Ruikei_Sheet1.Columns.Get(1).Label = "条件"
        Me.spr_Ruikei_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Ruikei_Sheet1.Columns.Get(1).Width = 100.0!
        Me.spr_Ruikei_Sheet1.Columns.Get(2).CellType = CurrencyCellType1
        Me.spr_Ruikei_Sheet1.Columns.Get(2).Label = "金額"
        Me.spr_Ruikei_Sheet1.Columns.Get(2).Locked = True
        Me.spr_Ruikei_Sheet1.Columns.Get(2).Width = 83.0!
        Me.spr_Ruikei_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.Lime
        Me.spr_Ruikei_Sheet1.Columns.Get(3).CellType = CurrencyCellType2
        Me.spr_Ruikei_Sheet1.Columns.Get(3).Label = "変更金額"
        Me.spr_Ruikei_Sheet1.Columns.Get(3).Width = 84.0!
        Me.spr_Ruikei_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.spr_Ruikei_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.spr_Ruikei_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_Ruikei_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_Ruikei_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Ruikei_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.spr_Ruikei_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.spr_Ruikei_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.White
        Me.spr_Ruikei_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.spr_Ruikei_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Ruikei_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Ruikei_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.spr_Ruikei_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.White
        Me.spr_Ruikei_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.spr_Ruikei_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Ruikei_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(211, 259)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "変更"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(90, 259)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 28)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frm_Ruikei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 317)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.spr_Ruikei)
        Me.Name = "frm_Ruikei"
        Me.Text = "累計賭金変更"
        CType(Me.spr_Ruikei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Ruikei_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spr_Ruikei As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Ruikei_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
