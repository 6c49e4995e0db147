' FarPoint Spread for Windows Forms の代替（スタンドイン）。本物の製品ではない。
' このファイル: 画面部品 FpSpread。アクティブシートを、仮想モードの DataGridView で見せる。
' シートの変更は「要更新」の印を付けるだけにして、UI スレッドのタイマーでまとめて反映する
' （プログラムは SetValue を何千回も呼び、行ごとに DoEvents もするため、呼び出しごとには描き直さない）。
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

        Private WithEvents _grid As New SheetGrid()
        Private WithEvents _sheets As New SheetViewCollection()
        Private WithEvents _sheet As SheetView
        Private _initDepth As Integer
        Private _rowsDirty As Boolean = True
        Private WithEvents _timer As New System.Windows.Forms.Timer() With {.Interval = 50}
        Private _syncing As Boolean
        Private _topRow As Integer = -1

        Public Event CellClick(sender As Object, e As CellClickEventArgs)

        Public Sub New()
            With _grid
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .AllowUserToOrderColumns = False
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .MultiSelect = False
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .StandardTab = True
            End With
            Controls.Add(_grid)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initDepth += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initDepth > 0 Then _initDepth -= 1
            MarkDirty(True)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property

        ''' <summary>表示中のシート（最初に加えたシート）。</summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                ' Read-only here and fixed to the first sheet ever added, which Sheets_ListChanged
                ' sets once. In Spread, ActiveSheet can also be assigned to switch which sheet the
                ' control shows.
                Return _sheet
            End Get
        End Property

        ''' <summary>スクロールバーの出し方（Never で出さない。次の反映で効く）。</summary>
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy

        ''' <summary>表示の一番上に来る行を決める（viewportIndex は 0 だけ）。</summary>
        Public Sub SetViewportTopRow(viewportIndex As Integer, row As Integer)
            ' viewportIndex is ignored, and the one inner grid is always scrolled. Spread applies
            ' the row to the given viewport of a split view.
            _topRow = row
            If _rowsDirty Then Sync()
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
            If _sheet Is Nothing Then _sheet = _sheets(0)
        End Sub

        Private Sub Sheet_Changed(rows As Boolean) Handles _sheet.Changed
            MarkDirty(rows)
        End Sub

        ''' <summary>印を付け、50 ミリ秒後にまとめて反映する（プログラムはシートを UI スレッドからだけ変える）。</summary>
        Private Sub MarkDirty(rows As Boolean)
            If rows Then _rowsDirty = True
            If _initDepth > 0 OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            _timer.Start()
        End Sub

        Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
            _timer.Stop()
            If Not IsDisposed Then Sync()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _rowsDirty = True
            If _initDepth = 0 Then Sync()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' シートを DataGridView へ写す。列・見出し・色は毎回（列の数だけの手間）、
        ''' 行の数・高さ・選択は行が変わったときだけ写す。値そのものは描画のときに読む。
        ''' </summary>
        Private Sub Sync()
            If _syncing Then Return
            _syncing = True
            Dim rows As Boolean = _rowsDirty
            _rowsDirty = False
            Try
                Dim sh As SheetView = _sheet
                Dim n As Integer = If(sh Is Nothing, 0, sh.ColumnCount)
                ' Only Never is told apart here. Always gives the same ScrollBars value as
                ' AsNeeded, and DataGridView shows a bar only when the content overflows. Spread's
                ' Always policy keeps the bar shown even when nothing overflows.
                Dim h As Boolean = HorizontalScrollBarPolicy <> ScrollBarPolicy.Never, v As Boolean = VerticalScrollBarPolicy <> ScrollBarPolicy.Never
                Dim bars As ScrollBars = If(h AndAlso v, ScrollBars.Both, If(h, ScrollBars.Horizontal, If(v, ScrollBars.Vertical, ScrollBars.None)))
                If _grid.ScrollBars <> bars Then _grid.ScrollBars = bars
                If n = 0 Then _grid.RowCount = 0
                If sh Is Nothing Then
                    _grid.Columns.Clear()
                    Return
                End If
                Dim ro As Boolean = sh.OperationMode = OperationMode.ReadOnly
                If _grid.ReadOnly <> ro Then _grid.ReadOnly = ro

                ' 列（CheckBoxCellType の列はチェックボックス列。値の反転はこの部品がする）
                While _grid.Columns.Count > n
                    _grid.Columns.RemoveAt(_grid.Columns.Count - 1)
                End While
                For c As Integer = 0 To n - 1
                    Dim col As Column = sh.Columns.Peek(c)
                    Dim check As Boolean = TypeOf col?.CellType Is CheckBoxCellType
                    Dim g As DataGridViewColumn = If(c < _grid.Columns.Count, _grid.Columns(c), Nothing)
                    If g Is Nothing OrElse (TypeOf g Is DataGridViewCheckBoxColumn) <> check Then
                        If _grid.IsCurrentCellInEditMode Then _grid.EndEdit()
                        If g IsNot Nothing Then _grid.Columns.RemoveAt(c)
                        g = If(check, CType(New DataGridViewCheckBoxColumn(), DataGridViewColumn), New DataGridViewTextBoxColumn())
                        g.SortMode = DataGridViewColumnSortMode.NotSortable
                        _grid.Columns.Insert(c, g)
                    End If
                    If check AndAlso Not g.ReadOnly Then g.ReadOnly = True
                    g.HeaderText = sh.ColumnLabel(c)
                    Dim w As Single = If(col Is Nothing, sh.Columns.Default.Width, col.Width)
                    g.Visible = w > 0
                    If w > 0 Then g.Width = Math.Max(2, CInt(w))
                    Dim hs As CellStyleData = sh.ColumnHeader.Cells.HeaderStyle(0, c, False)
                    Dim ha As CellHorizontalAlignment = If(hs Is Nothing OrElse hs.HAlign = CellHorizontalAlignment.General, CellHorizontalAlignment.Center, hs.HAlign)
                    g.HeaderCell.Style.Alignment = ToAlignment(ha, If(hs?.VAlign, CellVerticalAlignment.General))
                    If hs?.Font IsNot Nothing Then g.HeaderCell.Style.Font = hs.Font
                Next

                ' 見出し・既定の色（スキンの色は ActiveSkin を入れたときに既定スタイルへ写してある）
                Dim skin As SheetSkin = sh.ActiveSkin
                If _grid.ColumnHeadersVisible <> sh.ColumnHeader.Visible Then _grid.ColumnHeadersVisible = sh.ColumnHeader.Visible
                Dim hh As Integer = Math.Max(4, CInt(sh.ColumnHeader.Rows.Items(0).Height))
                If _grid.ColumnHeadersHeight <> hh Then _grid.ColumnHeadersHeight = hh
                CopyStyle(_grid.ColumnHeadersDefaultCellStyle, sh.ColumnHeader.DefaultStyle, SystemColors.Control, SystemColors.ControlText)
                _grid.ColumnHeadersDefaultCellStyle.SelectionBackColor = _grid.ColumnHeadersDefaultCellStyle.BackColor
                If _grid.RowHeadersVisible <> sh.RowHeader.Visible Then _grid.RowHeadersVisible = sh.RowHeader.Visible
                Dim hw As Integer = Math.Max(4, CInt(sh.RowHeader.Columns.Get(0).Width))
                If _grid.RowHeadersWidth <> hw Then _grid.RowHeadersWidth = hw
                CopyStyle(_grid.RowHeadersDefaultCellStyle, sh.RowHeader.DefaultStyle, SystemColors.Control, SystemColors.ControlText)
                _grid.TopLeftHeaderCell.Style.BackColor = OrDefault(sh.SheetCornerStyle.BackColor, _grid.RowHeadersDefaultCellStyle.BackColor)
                CopyStyle(_grid.DefaultCellStyle, sh.DefaultStyle, SystemColors.Window, SystemColors.WindowText)
                _grid.GridColor = OrDefault(skin?.GridLineColor, SystemColors.ControlDark)
                _grid.DefaultCellStyle.SelectionBackColor = OrDefault(skin?.SelectionBackColor, SystemColors.Highlight)
                _grid.DefaultCellStyle.SelectionForeColor = OrDefault(skin?.SelectionForeColor, SystemColors.HighlightText)
                Dim mode As DataGridViewSelectionMode = If(sh.OperationMode = OperationMode.Normal, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
                If _grid.SelectionMode <> mode Then _grid.SelectionMode = mode
                _grid.RowTemplate.Height = Math.Max(4, CInt(sh.Rows.Default.Height))
                If rows Then SyncRows(sh, n)
                _grid.Invalidate()
            Catch ex As Exception
                Trace.WriteLine("FpSpread: " & ex.ToString())
            Finally
                _syncing = False
            End Try
        End Sub

        ''' <summary>行の数・個別の高さ・選択の見た目（ActiveRowIndex）を写す。</summary>
        Private Sub SyncRows(sh As SheetView, columns As Integer)
            Dim rc As Integer = If(columns = 0, 0, sh.RowCount)
            If _grid.RowCount <> rc Then _grid.RowCount = rc
            For r As Integer = 0 To rc - 1
                Dim row As Row = sh.RowList(r)
                Dim h As Integer = Math.Max(4, CInt(row.Height))
                If (row.HasHeight OrElse _grid.Rows.SharedRow(r).Height <> h) AndAlso _grid.Rows(r).Height <> h Then _grid.Rows(r).Height = h
            Next
            Dim active As Integer = sh.ActiveRowIndex
            If active < 0 OrElse active >= rc Then
                _grid.ClearSelection()
            ElseIf _grid.CurrentCell Is Nothing OrElse _grid.CurrentCell.RowIndex <> active Then
                _grid.ClearSelection()
                If _grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then _grid.Rows(active).Selected = True
            End If
            If _topRow < 0 Then _grid.ClampScroll()
            ApplyTopRow()
        End Sub

        Private Shared Sub CopyStyle(target As DataGridViewCellStyle, st As StyleInfo, back As Color, fore As Color)
            target.BackColor = OrDefault(st.BackColor, back)
            target.ForeColor = OrDefault(st.ForeColor, fore)
            If st.Font IsNot Nothing Then target.Font = st.Font
        End Sub

        Private Shared Function OrDefault(c As Color?, d As Color) As Color
            Return If(c.HasValue AndAlso Not c.Value.IsEmpty, c.Value, d)
        End Function

        Private Shared Function ToAlignment(h As CellHorizontalAlignment, v As CellVerticalAlignment) As DataGridViewContentAlignment
            Dim col As Integer = If(h = CellHorizontalAlignment.Right, 2, If(h = CellHorizontalAlignment.Center, 1, 0))
            Dim row As Integer = If(v = CellVerticalAlignment.Top, 0, 1)
            Return CType(1 << (row * 4 + col), DataGridViewContentAlignment)
        End Function

        Private Function IsCheckColumn(column As Integer) As Boolean
            Return column >= 0 AndAlso column < _grid.Columns.Count AndAlso TypeOf _grid.Columns(column) Is DataGridViewCheckBoxColumn
        End Function

        ' ---- DataGridView のイベント ----

        Private Sub Grid_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles _grid.CellValueNeeded
            If _sheet Is Nothing Then Return
            If IsCheckColumn(e.ColumnIndex) Then
                e.Value = SheetView.IsTrue(_sheet.GetValue(e.RowIndex, e.ColumnIndex))
            Else
                e.Value = _sheet.GetText(e.RowIndex, e.ColumnIndex)
            End If
        End Sub

        ''' <summary>ユーザーの入力をシートへ戻す（セル型に合わせて数値・日付にする。読めない入力は捨てる）。</summary>
        Private Sub Grid_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles _grid.CellValuePushed
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse IsCheckColumn(e.ColumnIndex) OrElse e.RowIndex >= sh.RowCount OrElse sh.IsLocked(e.RowIndex, e.ColumnIndex) Then Return
            Dim ct As BaseCellType = sh.CellTypeOf(e.RowIndex, e.ColumnIndex)
            Dim v As Object = e.Value
            If ct IsNot Nothing Then
                If Not ct.ParseEdit(e.Value, v) Then Return
            ElseIf SheetView.IsEmptyValue(v) Then
                v = Nothing
            End If
            sh.SetValue(e.RowIndex, e.ColumnIndex, v)
        End Sub

        Private Sub Grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _grid.CellBeginEdit
            Dim sh As SheetView = _sheet
            e.Cancel = sh Is Nothing OrElse e.RowIndex >= sh.RowCount OrElse sh.OperationMode = OperationMode.ReadOnly OrElse sh.IsLocked(e.RowIndex, e.ColumnIndex)
        End Sub

        ''' <summary>
        ''' チェックボックスは押した時点でシートの値を反転する（列は DataGridView 上は読み取り専用。
        ''' Mono の DataGridView はセルを離れるまで値を戻さないため、自前で扱う）。
        ''' </summary>
        Private Sub ToggleCheck(row As Integer, column As Integer)
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse row < 0 OrElse row >= sh.RowCount OrElse Not IsCheckColumn(column) Then Return
            If sh.OperationMode = OperationMode.ReadOnly OrElse sh.IsLocked(row, column) Then Return
            sh.SetValue(row, column, Not SheetView.IsTrue(sh.GetValue(row, column)))
            _grid.InvalidateCell(column, row)
        End Sub

        Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles _grid.KeyDown
            If e.KeyCode = Keys.Space AndAlso _grid.CurrentCell IsNot Nothing Then ToggleCheck(_grid.CurrentCell.RowIndex, _grid.CurrentCell.ColumnIndex)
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
            Dim alt As Color = If(sh.ActiveSkin?.AlternatingRowColor, Color.Empty)
            Dim back As Color = If(s?.BackColor, Color.Empty)
            If back.IsEmpty AndAlso col IsNot Nothing Then back = col.BackColor
            If back.IsEmpty AndAlso e.RowIndex Mod 2 = 1 Then back = alt
            If Not back.IsEmpty Then e.CellStyle.BackColor = back
            If s IsNot Nothing AndAlso Not s.ForeColor.IsEmpty Then e.CellStyle.ForeColor = s.ForeColor
            Dim f As Font = If(s?.Font, If(row.Font, col?.Font))
            If f IsNot Nothing Then e.CellStyle.Font = f
            Dim h As CellHorizontalAlignment = If(s?.HAlign, CellHorizontalAlignment.General)
            If h = CellHorizontalAlignment.General AndAlso col IsNot Nothing Then h = col.HorizontalAlignment
            If h = CellHorizontalAlignment.General Then
                ' 既定: チェックボックスは中央、数値（と数値のセル型）は右、その他は左
                Dim d As Double
                Dim v As Object = sh.GetValue(e.RowIndex, e.ColumnIndex)
                If IsCheckColumn(e.ColumnIndex) Then
                    h = CellHorizontalAlignment.Center
                ElseIf TypeOf v IsNot String AndAlso SheetView.TryNumber(v, d) OrElse TypeOf sh.CellTypeOf(e.RowIndex, e.ColumnIndex) Is NumericCellTypeBase Then
                    h = CellHorizontalAlignment.Right
                Else
                    h = CellHorizontalAlignment.Left
                End If
            End If
            Dim va As CellVerticalAlignment = If(s?.VAlign, CellVerticalAlignment.General)
            If va = CellVerticalAlignment.General AndAlso col IsNot Nothing Then va = col.VerticalAlignment
            e.CellStyle.Alignment = ToAlignment(h, va)
        End Sub

        ''' <summary>
        ''' 行見出しにはラベル（無ければ行番号）を描く。文字のセルも自前で描く
        ''' （Mono の DataGridView は行の高さに収まらない文字を描かないため。ここでははみ出た分を切るだけ）。
        ''' </summary>
        Private Sub Grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles _grid.CellPainting
            Dim sh As SheetView = _sheet
            If sh Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < -1 OrElse IsCheckColumn(e.ColumnIndex) Then Return
            If e.ColumnIndex >= 0 Then
                Dim selected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                Using b As New SolidBrush(If(selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor))
                    e.Graphics.FillRectangle(b, e.CellBounds)
                End Using
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Border Or DataGridViewPaintParts.Focus)
                DrawCellText(e.Graphics, Convert.ToString(e.FormattedValue), If(e.CellStyle.Font, _grid.Font), e.CellBounds,
                             If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), e.CellStyle.Alignment)
            Else
                Dim st As DataGridViewCellStyle = _grid.RowHeadersDefaultCellStyle
                Using b As New SolidBrush(st.BackColor), p As New Pen(_grid.GridColor)
                    e.Graphics.FillRectangle(b, e.CellBounds)
                    e.Graphics.DrawRectangle(p, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height - 1)
                End Using
                DrawCellText(e.Graphics, sh.RowLabel(e.RowIndex), If(st.Font, _grid.Font), e.CellBounds, st.ForeColor, DataGridViewContentAlignment.MiddleCenter)
            End If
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
                    sf.Alignment = If((bits And &H444) <> 0, StringAlignment.Far, If((bits And &H222) <> 0, StringAlignment.Center, StringAlignment.Near))
                    sf.LineAlignment = If((bits And &H700) <> 0, StringAlignment.Far, If((bits And &H70) <> 0, StringAlignment.Center, StringAlignment.Near))
                    g.DrawString(text, font, b, rect, sf)
                End Using
            Finally
                g.Restore(saved)
            End Try
        End Sub

        Private Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _grid.CellMouseClick
            If _sheet Is Nothing Then Return
            If e.RowIndex >= 0 AndAlso e.RowIndex < _sheet.RowCount Then _sheet.ActiveRowIndex = e.RowIndex
            If e.Button = MouseButtons.Left Then ToggleCheck(e.RowIndex, e.ColumnIndex)
            ' The arguments are built empty, so handlers get no row, column or mouse button.
            ' Spread's CellClick arguments report which cell was clicked and with which button.
            RaiseEvent CellClick(Me, New CellClickEventArgs())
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
        ''' アクティブシートを SpreadsheetML 2003（XML の Excel ブック）で書き出す。先頭に列見出しの行を付ける
        ''' （書き出すログのシートには行ラベルが無いので、行見出しの列は付けない）。
        ''' 数値は数値、日付は日付、真偽値は真偽値、その他は文字列として書く。成功なら True。
        ''' Windows の区切り "\" は、この OS の区切りに直す。
        ''' </summary>
        Public Function SaveExcel(fileName As String, saveFlags As FarPoint.Excel.ExcelSaveFlags) As Boolean
            ' saveFlags is ignored. The column labels are always written as a first row, and the
            ' output is SpreadsheetML 2003 XML text. Spread's SaveExcel uses the flags to decide
            ' which headers are saved and writes a binary Excel workbook.
            Dim sh As SheetView = _sheet
            If Path.DirectorySeparatorChar <> "\"c Then fileName = fileName.Replace("\"c, Path.DirectorySeparatorChar)
            Const Head As String = "<Cell ss:StyleID=""h""><Data ss:Type=""String"">"
            Try
                Dim sb As New StringBuilder()
                sb.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
                sb.AppendLine("<?mso-application progid=""Excel.Sheet""?>")
                sb.AppendLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
                sb.AppendLine(" <Styles><Style ss:ID=""h""><Font ss:Bold=""1""/></Style><Style ss:ID=""d""><NumberFormat ss:Format=""General Date""/></Style></Styles>")
                sb.AppendLine(" <Worksheet ss:Name=""" & Xml(sh.SheetName) & """>")
                sb.AppendLine("  <Table>")
                For c As Integer = 0 To sh.ColumnCount - 1
                    sb.AppendLine("   <Column ss:Width=""" & Num(If(sh.Columns.Peek(c)?.Width, sh.Columns.Default.Width) * 0.75) & """/>")
                Next
                sb.Append("   <Row>")
                For c As Integer = 0 To sh.ColumnCount - 1
                    sb.Append(Head).Append(Xml(sh.ColumnLabel(c))).Append("</Data></Cell>")
                Next
                sb.AppendLine("</Row>")
                For r As Integer = 0 To sh.RowCount - 1
                    sb.Append("   <Row>")
                    For c As Integer = 0 To sh.ColumnCount - 1
                        sb.Append(CellXml(sh.GetValue(r, c)))
                    Next
                    sb.AppendLine("</Row>")
                Next
                sb.AppendLine("  </Table>").AppendLine(" </Worksheet>").AppendLine("</Workbook>")
                File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
                Return True
            Catch ex As Exception
                Trace.WriteLine("FpSpread.SaveExcel: " & ex.Message)
                Return False
            End Try
        End Function

        Private Shared Function CellXml(v As Object) As String
            Dim d As Double
            If SheetView.IsEmptyValue(v) Then Return "<Cell/>"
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
                    Case ControlChars.Tab : sb.Append(ch)
                    Case Else
                        If AscW(ch) >= &H20 AndAlso AscW(ch) < &HFFFE Then sb.Append(ch)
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

        Private Function RowsHeight(count As Integer) As Integer
            Dim total As Integer = 0
            For i As Integer = 0 To Math.Min(count, RowCount) - 1
                If Rows.SharedRow(i).Visible Then total += Rows.SharedRow(i).Height
            Next
            Return total
        End Function

        Friend Sub ScrollToRow(row As Integer)
            If OnMono Then ScrollVertical(RowsHeight(row))
        End Sub

        ''' <summary>行が減って縦のずれが範囲を越えたら、範囲内へ戻す。</summary>
        Friend Sub ClampScroll()
            If Not OnMono OrElse VerticalScrollBar Is Nothing Then Return
            Dim room As Integer = ClientSize.Height - If(ColumnHeadersVisible, ColumnHeadersHeight, 0)
            Dim limit As Integer = Math.Max(0, RowsHeight(RowCount) - room)
            If VerticalScrollBar.Value > limit Then ScrollVertical(limit)
        End Sub

        Private Sub ScrollVertical(offset As Integer)
            Dim bar As ScrollBar = VerticalScrollBar
            If bar Is Nothing Then Return
            offset = Math.Max(bar.Minimum, Math.Min(offset, Math.Max(bar.Minimum, bar.Maximum - bar.LargeChange + 1)))
            Try
                bar.Value = offset
                Dim m As Reflection.MethodInfo = GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                m?.Invoke(bar, New Object() {New ScrollEventArgs(ScrollEventType.ThumbPosition, offset)})
            Catch ex As Exception
                Trace.WriteLine("FpSpread: " & ex.Message)
            End Try
        End Sub
    End Class
End Namespace
