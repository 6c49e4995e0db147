' FarPoint Spread for Windows Forms の代替（スタンドイン）。本物の製品ではない。
' このファイル: 画面部品 FpSpread。アクティブシートを、仮想モードの DataGridView で見せる。
' シートの変更は「要更新」の印を付けるだけにして、UI スレッドで 1 回だけまとめて反映する
' （プログラムは SetValue を何千回も呼ぶため、呼び出しごとに作り直さない）。
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents _grid As SheetGrid
        Private WithEvents _sheets As New SheetViewCollection()
        Private WithEvents _sheet As SheetView
        Private _initDepth As Integer
        Private _structDirty As Boolean = True
        Private _pending As Boolean
        Private _syncing As Boolean
        Private _topRow As Integer = -1
        Private _hPolicy As ScrollBarPolicy
        Private _vPolicy As ScrollBarPolicy

        Public Event CellClick As CellClickEventHandler

        Public Sub New()
            _grid = New SheetGrid() With {
                .Dock = DockStyle.Fill,
                .VirtualMode = True,
                .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False,
                .AllowUserToResizeRows = False,
                .AllowUserToOrderColumns = False,
                .EnableHeadersVisualStyles = False,
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing,
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing,
                .MultiSelect = False,
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2,
                .StandardTab = True}
            Controls.Add(_grid)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initDepth += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initDepth > 0 Then _initDepth -= 1
            If _initDepth = 0 Then MarkDirty(True)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property

        ''' <summary>表示中のシート（既定は最初に加えたシート）。</summary>
        Public Property ActiveSheet As SheetView
            Get
                Return _sheet
            End Get
            Set(value As SheetView)
                If value IsNot Nothing AndAlso Not _sheets.Contains(value) Then _sheets.Add(value)
                Attach(value)
            End Set
        End Property

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _hPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _hPolicy = value
                ApplyScrollBars()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _vPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _vPolicy = value
                ApplyScrollBars()
            End Set
        End Property

        Private Sub ApplyScrollBars()
            Dim h As Boolean = _hPolicy <> ScrollBarPolicy.Never, v As Boolean = _vPolicy <> ScrollBarPolicy.Never
            _grid.ScrollBars = If(h AndAlso v, ScrollBars.Both, If(h, ScrollBars.Horizontal, If(v, ScrollBars.Vertical, ScrollBars.None)))
        End Sub

        ''' <summary>表示の一番上に来る行を決める（viewportIndex は 0 だけ）。</summary>
        Public Sub SetViewportTopRow(viewportIndex As Integer, row As Integer)
            _topRow = row
            If _structDirty Then SyncStructure()
            ApplyTopRow()
        End Sub

        Private Sub ApplyTopRow()
            If _topRow < 0 OrElse _topRow >= _grid.RowCount OrElse Not _grid.IsHandleCreated Then Return
            Try
                _grid.FirstDisplayedScrollingRowIndex = _topRow
                _grid.ScrollToRow(_topRow)
                _topRow = -1
            Catch ex As Exception
                ' 表示できる大きさが無いときなどは、次の反映で再び試す
            End Try
        End Sub

        Private Sub Sheets_ListChanged() Handles _sheets.ListChanged
            If _sheet Is Nothing OrElse Not _sheets.Contains(_sheet) Then
                Attach(If(_sheets.Count > 0, _sheets(0), Nothing))
            End If
        End Sub

        Private Sub Attach(sheet As SheetView)
            If sheet Is _sheet Then Return
            _sheet = sheet
            MarkDirty(True)
        End Sub

        Private Sub Sheet_Changed(structural As Boolean) Handles _sheet.Changed
            MarkDirty(structural)
        End Sub

        ''' <summary>印を付け、UI スレッドで 1 回だけ反映する。</summary>
        Private Sub MarkDirty(structural As Boolean)
            If structural Then _structDirty = True
            If _pending OrElse _initDepth > 0 OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            _pending = True
            Try
                BeginInvoke(New MethodInvoker(AddressOf Flush))
            Catch ex As Exception
                _pending = False
            End Try
        End Sub

        Private Sub Flush()
            _pending = False
            If IsDisposed Then Return
            If _structDirty Then
                SyncStructure()
            Else
                _grid.Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _pending = False
            MarkDirty(True)
        End Sub

        ''' <summary>列・行の数、見出し、幅、色を DataGridView へ写す。</summary>
        Private Sub SyncStructure()
            _structDirty = False
            If _syncing Then Return
            _syncing = True
            Try
                Dim sh As SheetView = _sheet
                If sh Is Nothing Then
                    _grid.RowCount = 0
                    _grid.Columns.Clear()
                    Return
                End If
                If _grid.IsCurrentCellInEditMode Then _grid.EndEdit()
                Dim skin As SheetSkin = TryCast(sh.ActiveSkin, SheetSkin)
                ApplyScrollBars()

                _grid.ReadOnly = sh.OperationMode = OperationMode.ReadOnly
                ' 列（CheckBoxCellType の列はチェックボックス列）
                Dim n As Integer = sh.ColumnCount
                If n = 0 Then _grid.RowCount = 0
                While _grid.Columns.Count > n
                    _grid.Columns.RemoveAt(_grid.Columns.Count - 1)
                End While
                For c As Integer = 0 To n - 1
                    Dim col As Column = sh.Columns.Peek(c)
                    Dim wantCheck As Boolean = col IsNot Nothing AndAlso TypeOf col.CellType Is CheckBoxCellType
                    Dim g As DataGridViewColumn = If(c < _grid.Columns.Count, _grid.Columns(c), Nothing)
                    If g Is Nothing OrElse (TypeOf g Is DataGridViewCheckBoxColumn) <> wantCheck Then
                        Dim ng As DataGridViewColumn
                        If wantCheck Then ng = New DataGridViewCheckBoxColumn() Else ng = New DataGridViewTextBoxColumn()
                        ng.SortMode = DataGridViewColumnSortMode.NotSortable
                        If g Is Nothing Then
                            _grid.Columns.Add(ng)
                        Else
                            _grid.Columns.RemoveAt(c)
                            _grid.Columns.Insert(c, ng)
                        End If
                        g = ng
                    End If
                    g.ReadOnly = wantCheck
                    g.HeaderText = sh.ColumnLabel(c)
                    Dim w As Single = If(col IsNot Nothing, col.Width, sh.Columns.Default.Width)
                    g.Visible = w > 0
                    If w > 0 Then g.Width = Math.Max(2, CInt(w))
                    g.Resizable = If(col Is Nothing OrElse col.Resizable, DataGridViewTriState.True, DataGridViewTriState.False)
                    Dim hs As CellStyleData = sh.ColumnHeader.Cells.HeaderStyle(0, c, False)
                    g.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    If hs IsNot Nothing Then
                        If hs.HAlign <> CellHorizontalAlignment.General OrElse hs.VAlign <> CellVerticalAlignment.General Then
                            g.HeaderCell.Style.Alignment = ToAlignment(If(hs.HAlign = CellHorizontalAlignment.General, CellHorizontalAlignment.Center, hs.HAlign), hs.VAlign)
                        End If
                        If hs.Font IsNot Nothing Then g.HeaderCell.Style.Font = hs.Font
                    End If
                Next

                ' 見出し・既定の色
                Dim ch As StyleInfo = sh.ColumnHeader.DefaultStyle
                _grid.ColumnHeadersVisible = sh.ColumnHeader.Visible
                _grid.ColumnHeadersHeight = Math.Max(4, CInt(sh.ColumnHeader.Rows.Items(0).Height))
                _grid.ColumnHeadersDefaultCellStyle.BackColor = OrDefault(ch.BackColor, SystemColors.Control)
                _grid.ColumnHeadersDefaultCellStyle.ForeColor = OrDefault(ch.ForeColor, SystemColors.ControlText)
                If ch.Font IsNot Nothing Then _grid.ColumnHeadersDefaultCellStyle.Font = ch.Font
                _grid.ColumnHeadersDefaultCellStyle.SelectionBackColor = _grid.ColumnHeadersDefaultCellStyle.BackColor
                Dim rh As StyleInfo = sh.RowHeader.DefaultStyle
                _grid.RowHeadersVisible = sh.RowHeader.Visible
                _grid.RowHeadersWidth = Math.Max(4, CInt(sh.RowHeader.Columns.Get(0).Width))
                _grid.RowHeadersDefaultCellStyle.BackColor = OrDefault(rh.BackColor, SystemColors.Control)
                _grid.RowHeadersDefaultCellStyle.ForeColor = OrDefault(rh.ForeColor, SystemColors.ControlText)
                If rh.Font IsNot Nothing Then _grid.RowHeadersDefaultCellStyle.Font = rh.Font
                _grid.TopLeftHeaderCell.Style.BackColor = OrDefault(sh.SheetCornerStyle.BackColor, _grid.RowHeadersDefaultCellStyle.BackColor)
                _grid.DefaultCellStyle.BackColor = OrDefault(sh.DefaultStyle.BackColor, SystemColors.Window)
                _grid.DefaultCellStyle.ForeColor = OrDefault(sh.DefaultStyle.ForeColor, SystemColors.WindowText)
                If sh.DefaultStyle.Font IsNot Nothing Then _grid.DefaultCellStyle.Font = sh.DefaultStyle.Font
                If skin IsNot Nothing Then
                    _grid.BackgroundColor = OrDefault(skin.BackColor, SystemColors.AppWorkspace)
                    _grid.GridColor = OrDefault(skin.GridLineColor, SystemColors.ControlDark)
                    Select Case skin.GridLines
                        Case GridLines.None : _grid.CellBorderStyle = DataGridViewCellBorderStyle.None
                        Case GridLines.Horizontal : _grid.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                        Case GridLines.Vertical : _grid.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
                        Case Else : _grid.CellBorderStyle = DataGridViewCellBorderStyle.Single
                    End Select
                    If Not skin.SelectionBackColor.IsEmpty Then _grid.DefaultCellStyle.SelectionBackColor = skin.SelectionBackColor
                    If Not skin.SelectionForeColor.IsEmpty Then _grid.DefaultCellStyle.SelectionForeColor = skin.SelectionForeColor
                End If
                _grid.SelectionMode = If(sh.OperationMode = OperationMode.Normal, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)

                ' 行（高さを個別に決めた行だけ高さを写す）
                _grid.RowTemplate.Height = Math.Max(4, CInt(sh.Rows.Default.Height))
                Dim rc As Integer = If(n = 0, 0, sh.RowCount)
                If _grid.RowCount <> rc Then _grid.RowCount = rc
                For r As Integer = 0 To rc - 1
                    Dim row As Row = sh.RowList(r)
                    Dim h As Integer = Math.Max(4, CInt(row.Height))
                    If row.HasHeight OrElse _grid.Rows.SharedRow(r).Height <> h Then
                        If _grid.Rows(r).Height <> h Then _grid.Rows(r).Height = h
                    End If
                Next

                ' 選択の見た目を ActiveRowIndex に合わせる
                Dim active As Integer = sh.ActiveRowIndex
                If active < 0 OrElse active >= rc Then
                    _grid.ClearSelection()
                ElseIf _grid.CurrentCell Is Nothing OrElse _grid.CurrentCell.RowIndex <> active Then
                    _grid.ClearSelection()
                    If _grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then _grid.Rows(active).Selected = True
                End If
                If _topRow < 0 Then _grid.ClampScroll()
                ApplyTopRow()
                _grid.Invalidate()
            Catch ex As Exception
                Trace.WriteLine("FpSpread: " & ex.ToString())
            Finally
                _syncing = False
            End Try
        End Sub

        Private Shared Function OrDefault(c As Color, d As Color) As Color
            Return If(c.IsEmpty, d, c)
        End Function

        Private Shared Function ToAlignment(h As CellHorizontalAlignment, v As CellVerticalAlignment) As DataGridViewContentAlignment
            Dim col As Integer = If(h = CellHorizontalAlignment.Right, 2, If(h = CellHorizontalAlignment.Center, 1, 0))
            Dim row As Integer = If(v = CellVerticalAlignment.Top, 0, If(v = CellVerticalAlignment.Bottom, 2, 1))
            Return CType(1 << (row * 4 + col), DataGridViewContentAlignment)
        End Function

        ' ---- DataGridView のイベント ----

        Private Sub Grid_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles _grid.CellValueNeeded
            Dim sh As SheetView = _sheet
            If sh Is Nothing Then Return
            If TypeOf _grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                e.Value = SheetView.IsTrue(sh.GetValue(e.RowIndex, e.ColumnIndex))
            Else
                e.Value = sh.GetText(e.RowIndex, e.ColumnIndex)
            End If
        End Sub

        ''' <summary>ユーザーの入力をシートへ戻す（セル型に合わせて数値・真偽値・日付にする）。</summary>
        Private Sub Grid_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles _grid.CellValuePushed
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse e.RowIndex >= sh.RowCount OrElse sh.IsLocked(e.RowIndex, e.ColumnIndex) Then Return
            Dim ct As ICellType = sh.CellTypeOf(e.RowIndex, e.ColumnIndex)
            Dim v As Object = e.Value
            If TypeOf _grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                Return
            ElseIf ct IsNot Nothing Then
                If Not ct.ParseEdit(v, v) Then Return
            ElseIf TypeOf v Is String AndAlso CStr(v).Length = 0 Then
                v = Nothing
            End If
            sh.SetValue(e.RowIndex, e.ColumnIndex, v)
        End Sub

        Private Sub Grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _grid.CellBeginEdit
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse e.RowIndex >= sh.RowCount OrElse sh.OperationMode = OperationMode.ReadOnly OrElse sh.IsLocked(e.RowIndex, e.ColumnIndex) Then e.Cancel = True
        End Sub

        ''' <summary>
        ''' チェックボックスは DataGridView に任せず、押した時点でシートの値を反転する
        ''' （Mono の DataGridView はセルを離れるまで値を戻さないため。列は読み取り専用にしてある）。
        ''' </summary>
        Private Sub ToggleCheck(row As Integer, column As Integer)
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse row < 0 OrElse row >= sh.RowCount OrElse column < 0 OrElse column >= _grid.Columns.Count Then Return
            If Not TypeOf _grid.Columns(column) Is DataGridViewCheckBoxColumn Then Return
            If sh.OperationMode = OperationMode.ReadOnly OrElse sh.IsLocked(row, column) Then Return
            sh.SetValue(row, column, Not SheetView.IsTrue(sh.GetValue(row, column)))
            _grid.InvalidateCell(column, row)
        End Sub

        Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles _grid.KeyDown
            If e.KeyCode = Keys.Space AndAlso _grid.CurrentCell IsNot Nothing Then
                ToggleCheck(_grid.CurrentCell.RowIndex, _grid.CurrentCell.ColumnIndex)
            End If
        End Sub

        ''' <summary>入力中の Enter で確定する（Mono では Enter だけでは値が戻らないため）。</summary>
        Private Sub Grid_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles _grid.EditingControlShowing
            RemoveHandler e.Control.KeyDown, AddressOf Editor_KeyDown
            AddHandler e.Control.KeyDown, AddressOf Editor_KeyDown
        End Sub

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter AndAlso _grid.IsCurrentCellInEditMode Then
                _grid.EndEdit()
                e.Handled = True
            End If
        End Sub

        ''' <summary>他の部品へフォーカスが移ったら入力を確定する。</summary>
        Private Sub Grid_Leave(sender As Object, e As EventArgs) Handles _grid.Leave
            If _grid.IsCurrentCellInEditMode Then _grid.EndEdit()
        End Sub

        ''' <summary>色・フォント・配置をセル→行→列→シートの順で決める。</summary>
        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles _grid.CellFormatting
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse e.RowIndex < 0 OrElse e.RowIndex >= sh.RowCount OrElse e.ColumnIndex < 0 Then Return
            Dim row As Row = sh.RowList(e.RowIndex)
            Dim s As CellStyleData = row.Style(e.ColumnIndex, False)
            Dim col As Column = sh.Columns.Peek(e.ColumnIndex)
            Dim skin As SheetSkin = TryCast(sh.ActiveSkin, SheetSkin)
            Dim back As Color = If(s IsNot Nothing, s.BackColor, Color.Empty)
            If back.IsEmpty AndAlso col IsNot Nothing Then back = col.BackColor
            If back.IsEmpty AndAlso skin IsNot Nothing AndAlso Not skin.AlternatingRowColor.IsEmpty AndAlso e.RowIndex Mod 2 = 1 Then back = skin.AlternatingRowColor
            If Not back.IsEmpty Then e.CellStyle.BackColor = back
            If s IsNot Nothing AndAlso Not s.ForeColor.IsEmpty Then e.CellStyle.ForeColor = s.ForeColor
            Dim f As Font = If(s IsNot Nothing, s.Font, Nothing)
            If f Is Nothing Then f = row.Font
            If f Is Nothing AndAlso col IsNot Nothing Then f = col.Font
            If f IsNot Nothing Then e.CellStyle.Font = f
            Dim h As CellHorizontalAlignment = If(s IsNot Nothing, s.HAlign, CellHorizontalAlignment.General)
            If h = CellHorizontalAlignment.General AndAlso col IsNot Nothing Then h = col.HorizontalAlignment
            If h = CellHorizontalAlignment.General Then
                Dim d As Double
                Dim v As Object = sh.GetValue(e.RowIndex, e.ColumnIndex)
                If TypeOf _grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                    h = CellHorizontalAlignment.Center
                ElseIf TypeOf v IsNot String AndAlso SheetView.TryNumber(v, d) OrElse TypeOf sh.CellTypeOf(e.RowIndex, e.ColumnIndex) Is NumericCellTypeBase Then
                    h = CellHorizontalAlignment.Right
                Else
                    h = CellHorizontalAlignment.Left
                End If
            End If
            Dim va As CellVerticalAlignment = If(s IsNot Nothing, s.VAlign, CellVerticalAlignment.General)
            If va = CellVerticalAlignment.General AndAlso col IsNot Nothing Then va = col.VerticalAlignment
            e.CellStyle.Alignment = ToAlignment(h, va)
        End Sub

        ''' <summary>
        ''' 行見出しにはラベル（無ければ行番号）を描く。文字のセルも自前で描く
        ''' （Mono の DataGridView は行の高さに収まらない文字を描かないため。ここでははみ出た分を切るだけ）。
        ''' </summary>
        Private Sub Grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles _grid.CellPainting
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < -1 Then Return
            If e.ColumnIndex >= 0 Then
                If TypeOf _grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
                Dim selected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                Using b As New SolidBrush(If(selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor))
                    e.Graphics.FillRectangle(b, e.CellBounds)
                End Using
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Border Or DataGridViewPaintParts.Focus)
                DrawCellText(e.Graphics, Convert.ToString(e.FormattedValue), If(e.CellStyle.Font, _grid.Font), e.CellBounds,
                             If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), e.CellStyle.Alignment)
                e.Handled = True
                Return
            End If
            Dim st As DataGridViewCellStyle = _grid.RowHeadersDefaultCellStyle
            Using b As New SolidBrush(st.BackColor)
                e.Graphics.FillRectangle(b, e.CellBounds)
            End Using
            Using p As New Pen(_grid.GridColor)
                e.Graphics.DrawRectangle(p, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
            End Using
            DrawCellText(e.Graphics, sh.RowLabel(e.RowIndex), If(st.Font, _grid.Font), e.CellBounds, st.ForeColor, DataGridViewContentAlignment.MiddleCenter)
            e.Handled = True
        End Sub

        Private Shared Sub DrawCellText(g As Graphics, text As String, font As Font, bounds As Rectangle, color As Color, align As DataGridViewContentAlignment)
            If String.IsNullOrEmpty(text) Then Return
            Dim bits As Integer = CInt(align)
            Dim rect As New Rectangle(bounds.X + 2, bounds.Y + 1, Math.Max(0, bounds.Width - 5), Math.Max(0, bounds.Height - 3))
            Dim saved As Drawing2D.GraphicsState = g.Save()
            Try
                g.SetClip(rect, Drawing2D.CombineMode.Intersect)
                Using sf As New StringFormat(StringFormatFlags.NoWrap), b As New SolidBrush(color)
                    sf.Trimming = StringTrimming.None
                    sf.HotkeyPrefix = Drawing.Text.HotkeyPrefix.None
                    sf.Alignment = If((bits And &H444) <> 0, StringAlignment.Far, If((bits And &H222) <> 0, StringAlignment.Center, StringAlignment.Near))
                    sf.LineAlignment = If((bits And &H700) <> 0, StringAlignment.Far, If((bits And &H70) <> 0, StringAlignment.Center, StringAlignment.Near))
                    g.DrawString(text, font, b, rect, sf)
                End Using
            Finally
                g.Restore(saved)
            End Try
        End Sub

        Private Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _grid.CellMouseClick
            Dim sh As SheetView = _sheet
            If sh Is Nothing Then Return
            If e.RowIndex >= 0 AndAlso e.RowIndex < sh.RowCount Then sh.ActiveRowIndex = e.RowIndex
            If e.Button = MouseButtons.Left Then ToggleCheck(e.RowIndex, e.ColumnIndex)
            RaiseEvent CellClick(Me, New CellClickEventArgs(e.RowIndex, e.ColumnIndex, e.Button, e.RowIndex < 0, e.ColumnIndex < 0))
        End Sub

        ''' <summary>キーボードで動かしたときも選択行を追う。</summary>
        Private Sub Grid_CurrentCellChanged(sender As Object, e As EventArgs) Handles _grid.CurrentCellChanged
            If _syncing OrElse _sheet Is Nothing OrElse Not _grid.Focused OrElse _grid.CurrentCell Is Nothing Then Return
            If _grid.CurrentCell.RowIndex < _sheet.RowCount Then _sheet.ActiveRowIndex = _grid.CurrentCell.RowIndex
        End Sub

        Private Sub Grid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles _grid.DataError
            e.ThrowException = False
        End Sub

        ' ---- Excel 書き出し ----

        ''' <summary>
        ''' アクティブシートを SpreadsheetML 2003（XML の Excel ブック）で書き出す。
        ''' ColumnHeaders で列見出しの行、RowHeaders で行見出しの列（独自のラベルがあるときだけ）を付ける。
        ''' 数値は数値、日付は日付、真偽値は真偽値、その他は文字列として書く。成功なら True。
        ''' </summary>
        Public Function SaveExcel(fileName As String, saveFlags As FarPoint.Excel.ExcelSaveFlags) As Boolean
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse String.IsNullOrEmpty(fileName) Then Return False
            If Path.DirectorySeparatorChar <> "\"c Then fileName = fileName.Replace("\"c, Path.DirectorySeparatorChar)
            Dim withColHead As Boolean = (saveFlags And FarPoint.Excel.ExcelSaveFlags.ColumnHeaders) <> 0
            Dim withRowHead As Boolean = False
            If (saveFlags And FarPoint.Excel.ExcelSaveFlags.RowHeaders) <> 0 Then
                For Each r As Row In sh.RowList
                    If r.Label IsNot Nothing Then withRowHead = True : Exit For
                Next
            End If
            Try
                Dim sb As New StringBuilder()
                sb.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
                sb.AppendLine("<?mso-application progid=""Excel.Sheet""?>")
                sb.AppendLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
                sb.AppendLine(" <Styles><Style ss:ID=""h""><Font ss:Bold=""1""/></Style><Style ss:ID=""d""><NumberFormat ss:Format=""General Date""/></Style></Styles>")
                sb.Append(" <Worksheet ss:Name=""").Append(Xml(SheetTitle(sh.SheetName))).AppendLine(""">")
                sb.AppendLine("  <Table>")
                If withRowHead Then sb.AppendLine("   <Column ss:Width=""" & Num(sh.RowHeader.Columns.Get(0).Width * 0.75) & """/>")
                For c As Integer = 0 To sh.ColumnCount - 1
                    Dim col As Column = sh.Columns.Peek(c)
                    Dim w As Single = If(col IsNot Nothing, col.Width, sh.Columns.Default.Width)
                    sb.AppendLine("   <Column ss:Width=""" & Num(w * 0.75) & """/>")
                Next
                If withColHead Then
                    sb.Append("   <Row>")
                    If withRowHead Then sb.Append("<Cell/>")
                    For c As Integer = 0 To sh.ColumnCount - 1
                        sb.Append("<Cell ss:StyleID=""h""><Data ss:Type=""String"">").Append(Xml(sh.ColumnLabel(c))).Append("</Data></Cell>")
                    Next
                    sb.AppendLine("</Row>")
                End If
                For r As Integer = 0 To sh.RowCount - 1
                    sb.Append("   <Row>")
                    If withRowHead Then sb.Append("<Cell ss:StyleID=""h""><Data ss:Type=""String"">").Append(Xml(sh.RowLabel(r))).Append("</Data></Cell>")
                    For c As Integer = 0 To sh.ColumnCount - 1
                        sb.Append(CellXml(sh.GetValue(r, c)))
                    Next
                    sb.AppendLine("</Row>")
                Next
                sb.AppendLine("  </Table>")
                sb.AppendLine(" </Worksheet>")
                sb.AppendLine("</Workbook>")
                File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
                Return True
            Catch ex As Exception
                Trace.WriteLine("FpSpread.SaveExcel: " & ex.Message)
                Return False
            End Try
        End Function

        Private Shared Function CellXml(v As Object) As String
            If SheetView.IsEmptyValue(v) Then Return "<Cell/>"
            Dim d As Double
            If TypeOf v Is Boolean Then Return "<Cell><Data ss:Type=""Boolean"">" & If(CBool(v), "1", "0") & "</Data></Cell>"
            If TypeOf v Is Date Then Return "<Cell ss:StyleID=""d""><Data ss:Type=""DateTime"">" & CDate(v).ToString("yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture) & "</Data></Cell>"
            If TypeOf v IsNot String AndAlso SheetView.TryNumber(v, d) AndAlso Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d) Then
                Return "<Cell><Data ss:Type=""Number"">" & d.ToString("R", CultureInfo.InvariantCulture) & "</Data></Cell>"
            End If
            Return "<Cell><Data ss:Type=""String"">" & Xml(SheetView.ValueToText(v)) & "</Data></Cell>"
        End Function

        Private Shared Function Num(d As Double) As String
            Return d.ToString("0.##", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Excel のシート名に使えない文字を除き、31 文字までにする。</summary>
        Private Shared Function SheetTitle(name As String) As String
            Dim s As New StringBuilder()
            For Each ch As Char In If(name, "")
                If "[]:*?/\".IndexOf(ch) < 0 Then s.Append(ch)
            Next
            Dim t As String = s.ToString().Trim("'"c)
            If t.Length = 0 Then t = "Sheet1"
            Return If(t.Length > 31, t.Substring(0, 31), t)
        End Function

        ''' <summary>XML の特殊文字を逃がし、XML に置けない制御文字は捨てる。</summary>
        Private Shared Function Xml(s As String) As String
            Dim sb As New StringBuilder(s.Length)
            For Each ch As Char In s
                Select Case ch
                    Case "&"c : sb.Append("&amp;")
                    Case "<"c : sb.Append("&lt;")
                    Case ">"c : sb.Append("&gt;")
                    Case """"c : sb.Append("&quot;")
                    Case ControlChars.Cr : sb.Append("&#13;")
                    Case ControlChars.Lf : sb.Append("&#10;")
                    Case Else
                        If AscW(ch) >= &H20 OrElse ch = ControlChars.Tab Then
                            If AscW(ch) <> &HFFFE AndAlso AscW(ch) <> &HFFFF Then sb.Append(ch)
                        End If
                End Select
            Next
            Return sb.ToString()
        End Function
    End Class

    ''' <summary>
    ''' 中の DataGridView。Mono の DataGridView は FirstDisplayedScrollingRowIndex を設定しても
    ''' 表示が動かず、行を減らしても縦のずれが残るので、縦スクロールバーの Scroll を起こして動かす。
    ''' </summary>
    Friend Class SheetGrid
        Inherits DataGridView
        Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

        Friend Sub ScrollToRow(row As Integer)
            If Not OnMono Then Return
            Dim offset As Integer = 0
            For i As Integer = 0 To Math.Min(row, RowCount) - 1
                If Rows.SharedRow(i).Visible Then offset += Rows.SharedRow(i).Height
            Next
            ScrollVertical(offset)
        End Sub

        ''' <summary>行が減って縦のずれが範囲を越えたら、範囲内へ戻す。</summary>
        Friend Sub ClampScroll()
            If Not OnMono Then Return
            Dim bar As ScrollBar = VerticalScrollBar
            If bar Is Nothing Then Return
            Dim total As Integer = 0
            For i As Integer = 0 To RowCount - 1
                If Rows.SharedRow(i).Visible Then total += Rows.SharedRow(i).Height
            Next
            Dim room As Integer = ClientSize.Height - If(ColumnHeadersVisible, ColumnHeadersHeight, 0)
            If bar.Value > Math.Max(0, total - room) Then ScrollVertical(Math.Max(0, total - room))
        End Sub

        Private Sub ScrollVertical(offset As Integer)
            Dim bar As ScrollBar = VerticalScrollBar
            If bar Is Nothing Then Return
            offset = Math.Max(bar.Minimum, Math.Min(offset, Math.Max(bar.Minimum, bar.Maximum - bar.LargeChange + 1)))
            Try
                bar.Value = offset
                Dim m As Reflection.MethodInfo = GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If m IsNot Nothing Then m.Invoke(bar, New Object() {New ScrollEventArgs(ScrollEventType.ThumbPosition, offset)})
            Catch ex As Exception
                Trace.WriteLine("FpSpread: " & ex.Message)
            End Try
        End Sub
    End Class
End Namespace
