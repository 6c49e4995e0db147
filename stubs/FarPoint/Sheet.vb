' FarPoint Spread for Windows Forms の代替（スタンドイン）。本物の製品ではない。
' このファイル: シート（SheetView）とそのセル・列・行・見出しのデータ。
' 値は型ごとそのまま持つ。行は値とセルのスタイルを丸ごと持つので、並べ替えで行全体が動く。
' 列・行・スタイルの設定は表示側が次の反映のときに読む（変更の知らせは値と行の増減だけ）。
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>セル 1 つ分の個別設定（設定されたものだけ）。</summary>
    Friend Class CellStyleData
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public Locked As Boolean?
        Public CellType As BaseCellType
        Public HAlign As CellHorizontalAlignment = CellHorizontalAlignment.General
        Public VAlign As CellVerticalAlignment = CellVerticalAlignment.General
    End Class

    ''' <summary>行: 高さ・ラベル・フォントと、その行のセルの値とスタイル。</summary>
    Public Class Row
        Private ReadOnly _owner As Rows
        Private _height As Single = -1
        Friend Values() As Object
        Friend Styles() As CellStyleData
        Friend Sub New(owner As Rows, Optional height As Single = -1)
            _owner = owner
            _height = height
        End Sub
        ''' <summary>高さ。設定が無ければ Rows.Default の高さ。</summary>
        Public Property Height As Single
            Get
                If _height >= 0 Then Return _height
                Return _owner.Default.Height
            End Get
            Set(value As Single)
                _height = value
            End Set
        End Property
        Friend ReadOnly Property HasHeight As Boolean
            Get
                Return _height >= 0
            End Get
        End Property
        Public Property Label As String
        Public Property Font As Font
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Friend Function Style(col As Integer, create As Boolean) As CellStyleData
            If col < 0 Then Return Nothing
            If Styles Is Nothing OrElse col >= Styles.Length Then
                If Not create Then Return Nothing
                ReDim Preserve Styles(col)
            End If
            If Styles(col) Is Nothing AndAlso create Then Styles(col) = New CellStyleData()
            Return Styles(col)
        End Function
    End Class

    ''' <summary>列: 幅・ラベル・セル型・ロックなど、列の全セルに効く設定。</summary>
    Public Class Column
        Private ReadOnly _owner As Columns
        Private _width As Single = -1
        Friend Sub New(owner As Columns, Optional width As Single = -1)
            _owner = owner
            _width = width
        End Sub
        ''' <summary>幅（ピクセル）。設定が無ければ Columns.Default の幅。0 なら表示しない。</summary>
        Public Property Width As Single
            Get
                If _width >= 0 Then Return _width
                Return _owner.Default.Width
            End Get
            Set(value As Single)
                _width = value
            End Set
        End Property
        Public Property Label As String
        Public Property CellType As BaseCellType
        Public Property Locked As Boolean
        Public Property Font As Font
        Public Property BackColor As Color = Color.Empty
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Resizable As Boolean
        Public Property DataField As String
        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    ''' <summary>列の集まり（シートと列見出しでは同じもの、行見出しでは見出し列 1 つ）。</summary>
    Public Class Columns
        Friend ReadOnly Items As New List(Of Column)
        Friend Sub New(defaultWidth As Single)
            [Default] = New Column(Me, defaultWidth)
        End Sub
        ''' <summary>設定の無い列が使う既定値（幅）。</summary>
        Public ReadOnly Property [Default] As Column
        Public Function [Get](column As Integer) As Column
            While Items.Count <= column
                Items.Add(New Column(Me))
            End While
            Return Items(column)
        End Function
        Friend Function Peek(column As Integer) As Column
            Return If(column >= 0 AndAlso column < Items.Count, Items(column), Nothing)
        End Function
    End Class

    ''' <summary>行の集まり（シートと行見出しでは同じもの、列見出しでは見出し行 1 つ）。</summary>
    Public Class Rows
        Friend ReadOnly Items As New List(Of Row)
        Friend Sub New(defaultHeight As Single)
            [Default] = New Row(Me, defaultHeight)
        End Sub
        ''' <summary>設定の無い行が使う既定値（高さ）。</summary>
        Public ReadOnly Property [Default] As Row
        Public Function [Get](row As Integer) As Row
            Return Items(row)
        End Function
    End Class

    Friend Enum CellArea
        Data
        ColumnHeader
        RowHeader
    End Enum

    ''' <summary>セルへの入口。Cells(r, c) と Cells.Get(r, c)。</summary>
    Public Class Cells
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Area As CellArea
        Private ReadOnly _extra As New Dictionary(Of Long, CellStyleData)   ' 見出しセルの個別設定
        Friend Sub New(sheet As SheetView, area As CellArea)
            Me.Sheet = sheet
            Me.Area = area
        End Sub
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(Me, row, column)
            End Get
        End Property
        Public Function [Get](row As Integer, column As Integer) As Cell
            Return New Cell(Me, row, column)
        End Function
        Friend Function HeaderStyle(row As Integer, column As Integer, create As Boolean) As CellStyleData
            Dim key As Long = (CLng(row) << 32) Or (CLng(column) And &HFFFFFFFFL)
            Dim s As CellStyleData = Nothing
            If Not _extra.TryGetValue(key, s) AndAlso create Then
                s = New CellStyleData()
                _extra(key) = s
            End If
            Return s
        End Function
    End Class

    ''' <summary>セル 1 つ（その場で作る軽い窓口。実体は行と列が持つ）。</summary>
    Public Class Cell
        Private ReadOnly _cells As Cells
        Private ReadOnly _row As Integer
        Private ReadOnly _col As Integer
        Friend Sub New(cells As Cells, row As Integer, column As Integer)
            _cells = cells
            _row = row
            _col = column
        End Sub
        Private ReadOnly Property Sheet As SheetView
            Get
                Return _cells.Sheet
            End Get
        End Property
        Private ReadOnly Property IsData As Boolean
            Get
                Return _cells.Area = CellArea.Data
            End Get
        End Property
        ''' <summary>見出しのラベルそのものに当たる位置か。</summary>
        Private ReadOnly Property IsLabel As Boolean
            Get
                If _cells.Area = CellArea.ColumnHeader Then Return _row = 0 AndAlso _col >= 0
                Return _cells.Area = CellArea.RowHeader AndAlso _col = 0 AndAlso _row >= 0 AndAlso _row < Sheet.RowCount
            End Get
        End Property
        Private Function Style(create As Boolean) As CellStyleData
            If Not IsData Then Return _cells.HeaderStyle(_row, _col, create)
            If _row < 0 OrElse _row >= Sheet.RowCount OrElse _col < 0 OrElse _col >= Sheet.ColumnCount Then Return Nothing
            Return Sheet.RowList(_row).Style(_col, create)
        End Function
        Private Sub Edit(change As Action(Of CellStyleData))
            Dim s As CellStyleData = Style(True)
            If s Is Nothing Then Return
            change(s)
            Sheet.NotifyChanged(False)
        End Sub

        Public Property Value As Object
            Get
                If IsData Then Return Sheet.GetValue(_row, _col)
                If IsLabel Then Return If(_cells.Area = CellArea.ColumnHeader, Sheet.Columns.Get(_col).Label, Sheet.RowList(_row).Label)
                Return Nothing
            End Get
            Set(value As Object)
                If IsData Then
                    Sheet.SetValue(_row, _col, value)
                ElseIf IsLabel Then
                    Dim text As String = If(value Is Nothing, Nothing, SheetView.ValueToText(value))
                    If _cells.Area = CellArea.ColumnHeader Then Sheet.Columns.Get(_col).Label = text Else Sheet.RowList(_row).Label = text
                    Sheet.NotifyChanged(False)
                End If
            End Set
        End Property
        ''' <summary>値の文字列。代入すると文字列が値になる。</summary>
        Public Property Text As String
            Get
                Return SheetView.ValueToText(Value)
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property
        ''' <summary>セル自身の背景色（無ければ Color.Empty）。</summary>
        Public Property BackColor As Color
            Get
                Return If(Style(False)?.BackColor, Color.Empty)
            End Get
            Set(value As Color)
                Edit(Sub(s) s.BackColor = value)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return If(Style(False)?.ForeColor, Color.Empty)
            End Get
            Set(value As Color)
                Edit(Sub(s) s.ForeColor = value)
            End Set
        End Property
        ''' <summary>
        ''' Font, Locked, CellType and the two alignments can only be set on this cell here.
        ''' Spread's Cell also lets each of them be read back.
        ''' </summary>
        Public WriteOnly Property Font As Font
            Set(value As Font)
                Edit(Sub(s) s.Font = value)
            End Set
        End Property
        Public WriteOnly Property Locked As Boolean
            Set(value As Boolean)
                Edit(Sub(s) s.Locked = value)
            End Set
        End Property
        Public WriteOnly Property CellType As BaseCellType
            Set(value As BaseCellType)
                Edit(Sub(s) s.CellType = value)
            End Set
        End Property
        Public WriteOnly Property HorizontalAlignment As CellHorizontalAlignment
            Set(value As CellHorizontalAlignment)
                Edit(Sub(s) s.HAlign = value)
            End Set
        End Property
        Public WriteOnly Property VerticalAlignment As CellVerticalAlignment
            Set(value As CellVerticalAlignment)
                Edit(Sub(s) s.VAlign = value)
            End Set
        End Property
    End Class

    ''' <summary>列見出しと行見出し（同じ形）。</summary>
    Public MustInherit Class HeaderBase
        Friend Sub New(sheet As SheetView, area As CellArea, columns As Columns, rows As Rows)
            Me.Cells = New Cells(sheet, area)
            Me.Columns = columns
            Me.Rows = rows
        End Sub
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property Rows As Rows
        Public Property DefaultStyle As New StyleInfo()
        Public Property Visible As Boolean = True
    End Class

    Public Class ColumnHeader
        Inherits HeaderBase
        Friend Sub New(sheet As SheetView)
            MyBase.New(sheet, CellArea.ColumnHeader, sheet.Columns, New Rows(20))
            Rows.Items.Add(New Row(Rows))
        End Sub
    End Class

    Public Class RowHeader
        Inherits HeaderBase
        Friend Sub New(sheet As SheetView)
            MyBase.New(sheet, CellArea.RowHeader, New Columns(40), sheet.Rows)
            Columns.Items.Add(New Column(Columns))
        End Sub
    End Class

    ''' <summary>FpSpread.Sheets。</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Friend Event ListChanged()
        Public Sub AddRange(sheets As SheetView())
            For Each s As SheetView In sheets
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            RaiseEvent ListChanged()
        End Sub
    End Class

    ''' <summary>シート: セルの値と書式、行数・列数、見出し、並べ替え。</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend RowList As List(Of Row)
        Private _columnCount As Integer
        Private _activeRow As Integer = -1
        Private _skin As SheetSkin
        Private _initDepth As Integer

        ''' <summary>表示側への知らせ。rows = 行の並び・数や列数が変わった（False なら値や書式だけ）。</summary>
        Friend Event Changed(rows As Boolean)

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>シートを既定の状態（行 0・列 0、設定なし）に戻す。</summary>
        Public Sub Reset()
            _Columns = New Columns(60)
            _Rows = New Rows(20)
            RowList = _Rows.Items
            _columnCount = 0
            _Cells = New Cells(Me, CellArea.Data)
            _ColumnHeader = New ColumnHeader(Me)
            _RowHeader = New RowHeader(Me)
            DefaultStyle = New StyleInfo()
            SheetCornerStyle = New StyleInfo()
            _activeRow = -1
            _skin = Nothing
            OperationMode = OperationMode.Normal
            SheetName = Nothing
            NotifyChanged(True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initDepth += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initDepth > 0 Then _initDepth -= 1
            NotifyChanged(True)
        End Sub

        Friend Sub NotifyChanged(rows As Boolean)
            If _initDepth = 0 Then RaiseEvent Changed(rows)
        End Sub

        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property AutoCalculation As Boolean
        Public Property RestrictRows As Boolean
        Public Property RestrictColumns As Boolean
        Public Property OperationMode As OperationMode
        Public Property DefaultStyle As StyleInfo
        Public Property SheetCornerStyle As StyleInfo
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property ColumnHeader As ColumnHeader
        Public ReadOnly Property RowHeader As RowHeader

        ''' <summary>スキン。代入するとその配色を既定スタイルへ写す（後から個別に上書きできる）。</summary>
        Public Property ActiveSkin As SheetSkin
            Get
                Return _skin
            End Get
            Set(value As SheetSkin)
                _skin = value
                If value IsNot Nothing Then value.Apply(Me)
                NotifyChanged(False)
            End Set
        End Property

        ''' <summary>行数。減らすと末尾の行（値とスタイル）を捨て、増やすと空の行を足す。</summary>
        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value = RowList.Count Then Return
                If value < RowList.Count Then
                    RowList.RemoveRange(value, RowList.Count - value)
                Else
                    RowList.Capacity = Math.Max(RowList.Capacity, value)
                    While RowList.Count < value
                        RowList.Add(New Row(Rows))
                    End While
                End If
                ClampActiveRow()
                NotifyChanged(True)
            End Set
        End Property

        ''' <summary>列数（プログラムは新しいシートに一度だけ入れる）。</summary>
        Public Property ColumnCount As Integer
            Get
                Return _columnCount
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value = _columnCount Then Return
                _columnCount = value
                NotifyChanged(True)
            End Set
        End Property

        ''' <summary>ユーザーが選んだ行。選ばれていなければ -1。行が減ると最後の行までに詰める。</summary>
        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(value As Integer)
                _activeRow = value
                ClampActiveRow()
            End Set
        End Property

        Private Sub ClampActiveRow()
            _activeRow = Math.Max(-1, Math.Min(_activeRow, RowList.Count - 1))
        End Sub

        Public Function GetValue(row As Integer, column As Integer) As Object
            If row < 0 OrElse row >= RowList.Count OrElse column < 0 OrElse column >= _columnCount Then Return Nothing
            Return CellOf(RowList(row), column)
        End Function

        ''' <summary>値を型ごと入れる。範囲外は何もしない。</summary>
        Public Sub SetValue(row As Integer, column As Integer, value As Object)
            If row < 0 OrElse row >= RowList.Count OrElse column < 0 OrElse column >= _columnCount Then Return
            Dim r As Row = RowList(row)
            If r.Values Is Nothing OrElse column >= r.Values.Length Then
                If value Is Nothing Then Return
                ReDim Preserve r.Values(_columnCount - 1)
            End If
            r.Values(column) = value
            NotifyChanged(False)
        End Sub

        ''' <summary>行 row から count 行を取り除く（後ろの行が詰まる）。</summary>
        Public Sub RemoveRows(row As Integer, count As Integer)
            If row < 0 OrElse count <= 0 OrElse row >= RowList.Count Then Return
            count = Math.Min(count, RowList.Count - row)
            RowList.RemoveRange(row, count)
            If _activeRow >= row + count Then _activeRow -= count
            ClampActiveRow()
            NotifyChanged(True)
        End Sub

        ''' <summary>
        ''' 行 row から count 行を、キーの順に並べ替える（安定）。行全体（値とセルのスタイル、ラベル）が動く。
        ''' 両方が数値（数値の文字列を含む）なら数値として、日付同士は日付として、それ以外は文字列（序数比較）として比べる。
        ''' 数値は文字列より前。空（Nothing、DBNull、空白だけの文字列）は最後。昇順だけ（プログラムは降順を使わない）。
        ''' </summary>
        Public Sub SortRows(row As Integer, count As Integer, sortInfo As SortInfo())
            If sortInfo Is Nothing OrElse row < 0 OrElse row >= RowList.Count Then Return
            count = Math.Min(count, RowList.Count - row)
            ' Each SortInfo's ascending flag is never read, because this stub's SortInfo keeps
            ' only Index, so every key sorts ascending. In Spread, a SortInfo created with
            ' ascending False sorts that key in descending order.
            Dim keys As SortInfo() = sortInfo.Where(Function(k) k IsNot Nothing AndAlso k.Index >= 0 AndAlso k.Index < _columnCount).ToArray()
            If count < 2 OrElse keys.Length = 0 Then Return
            Dim part As List(Of Row) = RowList.GetRange(row, count)
            Dim idx() As Integer = Enumerable.Range(0, count).ToArray()
            Array.Sort(idx, Function(a As Integer, b As Integer) As Integer
                                For Each k As SortInfo In keys
                                    Dim c As Integer = CompareValues(CellOf(part(a), k.Index), CellOf(part(b), k.Index))
                                    If c <> 0 Then Return c
                                Next
                                Return a.CompareTo(b)
                            End Function)
            For i As Integer = 0 To count - 1
                RowList(row + i) = part(idx(i))
            Next
            NotifyChanged(True)
        End Sub

        Private Shared Function CellOf(r As Row, col As Integer) As Object
            If r.Values Is Nothing OrElse col >= r.Values.Length Then Return Nothing
            Return r.Values(col)
        End Function

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim ea As Boolean = IsEmptyValue(a), eb As Boolean = IsEmptyValue(b)
            If ea OrElse eb Then Return If(ea = eb, 0, If(ea, 1, -1))
            Dim da, db As Double
            Dim na As Boolean = TryNumber(a, da), nb As Boolean = TryNumber(b, db)
            Dim r As Integer
            If na AndAlso nb Then
                r = da.CompareTo(db)
            ElseIf na <> nb Then
                r = If(na, -1, 1)
            ElseIf TypeOf a Is Date AndAlso TypeOf b Is Date Then
                r = Date.Compare(CDate(a), CDate(b))
            Else
                r = String.CompareOrdinal(ValueToText(a), ValueToText(b))
            End If
            Return r
        End Function

        ' ---- 表示・書き出しのための解決（Friend） ----

        Friend Function IsLocked(row As Integer, column As Integer) As Boolean
            Dim s As CellStyleData = If(row >= 0 AndAlso row < RowList.Count, RowList(row).Style(column, False), Nothing)
            If s IsNot Nothing AndAlso s.Locked.HasValue Then Return s.Locked.Value
            Dim c As Column = Columns.Peek(column)
            Return c IsNot Nothing AndAlso c.Locked
        End Function

        Friend Function CellTypeOf(row As Integer, column As Integer) As BaseCellType
            Dim s As CellStyleData = If(row >= 0 AndAlso row < RowList.Count, RowList(row).Style(column, False), Nothing)
            If s IsNot Nothing AndAlso s.CellType IsNot Nothing Then Return s.CellType
            Return Columns.Peek(column)?.CellType
        End Function

        ''' <summary>セルの表示文字列（セル型の書式つき）。</summary>
        Friend Function GetText(row As Integer, column As Integer) As String
            Dim ct As BaseCellType = CellTypeOf(row, column)
            Dim v As Object = GetValue(row, column)
            Return If(ct Is Nothing, ValueToText(v), ct.FormatValue(v))
        End Function

        ''' <summary>列見出しの表示文字列。ラベルが無ければ A, B, ...（プログラムのシートは最後に A1 にする）。</summary>
        Friend Function ColumnLabel(column As Integer) As String
            Dim label As String = Columns.Peek(column)?.Label
            If label IsNot Nothing Then Return label
            Dim s As String = ""
            Dim n As Integer = column + 1
            While n > 0
                n -= 1
                s = ChrW(AscW("A"c) + n Mod 26) & s
                n \= 26
            End While
            Return s
        End Function

        Friend Function RowLabel(row As Integer) As String
            If row >= 0 AndAlso row < RowList.Count AndAlso RowList(row).Label IsNot Nothing Then Return RowList(row).Label
            Return (row + 1).ToString()
        End Function

        ' ---- 値の扱い（Friend Shared） ----

        Friend Shared Function ValueToText(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function

        Friend Shared Function IsEmptyValue(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return True
            Return TypeOf v Is String AndAlso String.IsNullOrWhiteSpace(CStr(v))
        End Function

        ''' <summary>数値型、または数値として読める文字列なら True。</summary>
        Friend Shared Function TryNumber(v As Object, ByRef d As Double) As Boolean
            If v Is Nothing Then Return False
            Select Case Convert.GetTypeCode(v)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    d = Convert.ToDouble(v, CultureInfo.InvariantCulture)
                    Return True
                Case TypeCode.String
                    Dim s As String = CStr(v).Trim()
                    Const styles As NumberStyles = NumberStyles.Float Or NumberStyles.AllowThousands
                    Return s.Length > 0 AndAlso (Double.TryParse(s, styles, CultureInfo.CurrentCulture, d) OrElse
                                                 Double.TryParse(s, styles, CultureInfo.InvariantCulture, d))
            End Select
            Return False
        End Function

        Friend Shared Function IsTrue(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Dim d As Double
            If TypeOf v IsNot String AndAlso TryNumber(v, d) Then Return d <> 0
            Dim s As String = v.ToString().Trim()
            Return String.Equals(s, "True", StringComparison.OrdinalIgnoreCase) OrElse s = "1"
        End Function
    End Class
End Namespace
