' FarPoint Spread for Windows Forms の代替（スタンドイン）。本物の製品ではない。
' このファイル: シート（SheetView）とそのセル・列・行・見出しのデータ。
' 値は型ごとそのまま持つ。行は値とセルのスタイルを丸ごと持つので、並べ替えで行全体が動く。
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
        Public CellType As ICellType
        Public HAlign As CellHorizontalAlignment = CellHorizontalAlignment.General
        Public VAlign As CellVerticalAlignment = CellVerticalAlignment.General
        Public Value As Object      ' 見出しセルでラベル以外の行・列に入れた値
    End Class

    ''' <summary>行: 高さ・ラベル・フォントと、その行のセルの値とスタイル。</summary>
    Public Class Row
        Friend Owner As Rows
        Friend Values() As Object
        Friend Styles() As CellStyleData
        Private _height As Single = -1
        Private _label As String
        Private _font As Font
        Friend Sub New(owner As Rows, Optional height As Single = -1)
            Me.Owner = owner
            _height = height
        End Sub
        Public Property Height As Single
            Get
                If _height >= 0 OrElse Owner Is Nothing OrElse Owner.DefaultRow Is Me Then Return Math.Max(_height, 0)
                Return Owner.DefaultRow.Height
            End Get
            Set(value As Single)
                _height = value
                Touch()
            End Set
        End Property
        Friend ReadOnly Property HasHeight As Boolean
            Get
                Return _height >= 0
            End Get
        End Property
        Public Property Label As String
            Get
                Return _label
            End Get
            Set(value As String)
                _label = value
                Touch()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                Touch()
            End Set
        End Property
        Public Property VisualStyles As FarPoint.Win.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Private Sub Touch()
            If Owner IsNot Nothing AndAlso Owner.Sheet IsNot Nothing Then Owner.Sheet.NotifyChanged(True)
        End Sub
        Friend Function Style(col As Integer, create As Boolean) As CellStyleData
            If Styles Is Nothing OrElse col >= Styles.Length Then
                If Not create Then Return Nothing
                ReDim Preserve Styles(Math.Max(col, If(Owner IsNot Nothing AndAlso Owner.Sheet IsNot Nothing, Owner.Sheet.ColumnCount - 1, col)))
            End If
            If Styles(col) Is Nothing AndAlso create Then Styles(col) = New CellStyleData()
            Return Styles(col)
        End Function
        Friend Sub Truncate(columns As Integer)
            If Values IsNot Nothing AndAlso Values.Length > columns Then ReDim Preserve Values(columns - 1)
            If Styles IsNot Nothing AndAlso Styles.Length > columns Then ReDim Preserve Styles(columns - 1)
        End Sub
    End Class

    ''' <summary>列: 幅・ラベル・セル型・ロックなど、列の全セルに効く設定。</summary>
    Public Class Column
        Friend Owner As Columns
        Private _width As Single = -1
        Private _label As String
        Private _cellType As ICellType
        Private _locked As Boolean
        Private _font As Font
        Private _back As Color = Color.Empty
        Private _h As CellHorizontalAlignment = CellHorizontalAlignment.General
        Private _v As CellVerticalAlignment = CellVerticalAlignment.General
        Private _resizable As Boolean = True
        Friend Sub New(owner As Columns, Optional width As Single = -1)
            Me.Owner = owner
            _width = width
        End Sub
        Public Property Width As Single
            Get
                If _width >= 0 OrElse Owner Is Nothing OrElse Owner.DefaultColumn Is Me Then Return Math.Max(_width, 0)
                Return Owner.DefaultColumn.Width
            End Get
            Set(value As Single)
                _width = value
                Touch()
            End Set
        End Property
        Public Property Label As String
            Get
                Return _label
            End Get
            Set(value As String)
                _label = value
                Touch()
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return _cellType
            End Get
            Set(value As ICellType)
                _cellType = value
                Touch()
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return _locked
            End Get
            Set(value As Boolean)
                _locked = value
                Touch()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                Touch()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value
                Touch()
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _h
            End Get
            Set(value As CellHorizontalAlignment)
                _h = value
                Touch()
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return _v
            End Get
            Set(value As CellVerticalAlignment)
                _v = value
                Touch()
            End Set
        End Property
        Public Property Resizable As Boolean
            Get
                Return _resizable
            End Get
            Set(value As Boolean)
                _resizable = value
                Touch()
            End Set
        End Property
        Public Property DataField As String
        Public Property VisualStyles As FarPoint.Win.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Private Sub Touch()
            If Owner IsNot Nothing AndAlso Owner.Sheet IsNot Nothing Then Owner.Sheet.NotifyChanged(True)
        End Sub
    End Class

    ''' <summary>列の集まり（シートと列見出しでは同じもの、行見出しでは見出し列 1 つ）。</summary>
    Public Class Columns
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Items As New List(Of Column)
        Friend ReadOnly DefaultColumn As Column
        Friend Sub New(sheet As SheetView, defaultWidth As Single)
            Me.Sheet = sheet
            DefaultColumn = New Column(Me, defaultWidth)
        End Sub
        Public ReadOnly Property [Default] As Column
            Get
                Return DefaultColumn
            End Get
        End Property
        Public Function [Get](column As Integer) As Column
            If column < 0 Then Throw New ArgumentOutOfRangeException(NameOf(column))
            While Items.Count <= column
                Items.Add(New Column(Me))
            End While
            Return Items(column)
        End Function
        Friend Function Peek(column As Integer) As Column
            If column < 0 OrElse column >= Items.Count Then Return Nothing
            Return Items(column)
        End Function
    End Class

    ''' <summary>行の集まり（シートと行見出しでは同じもの、列見出しでは見出し行 1 つ）。</summary>
    Public Class Rows
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Items As New List(Of Row)
        Friend ReadOnly DefaultRow As Row
        Friend Sub New(sheet As SheetView, defaultHeight As Single)
            Me.Sheet = sheet
            DefaultRow = New Row(Me, defaultHeight)
        End Sub
        Public ReadOnly Property [Default] As Row
            Get
                Return DefaultRow
            End Get
        End Property
        Public Function [Get](row As Integer) As Row
            If row < 0 OrElse row >= Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(row))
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
        Friend ReadOnly Extra As New Dictionary(Of Long, CellStyleData)   ' 見出しセルの個別設定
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
            If Not Extra.TryGetValue(key, s) AndAlso create Then
                s = New CellStyleData()
                Extra(key) = s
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
        Private Function Style(create As Boolean) As CellStyleData
            If _cells.Area <> CellArea.Data Then Return _cells.HeaderStyle(_row, _col, create)
            If _row < 0 OrElse _row >= Sheet.RowCount OrElse _col < 0 OrElse _col >= Sheet.ColumnCount Then Return Nothing
            Return Sheet.RowList(_row).Style(_col, create)
        End Function
        Private Sub Changed()
            Sheet.NotifyChanged(_cells.Area <> CellArea.Data)
        End Sub

        Public Property Value As Object
            Get
                Select Case _cells.Area
                    Case CellArea.ColumnHeader
                        If _row = 0 Then Return Sheet.Columns.Get(_col).Label
                    Case CellArea.RowHeader
                        If _col = 0 AndAlso _row >= 0 AndAlso _row < Sheet.RowCount Then Return Sheet.RowList(_row).Label
                    Case Else
                        Return Sheet.GetValue(_row, _col)
                End Select
                Dim s As CellStyleData = Style(False)
                Return If(s Is Nothing, Nothing, s.Value)
            End Get
            Set(value As Object)
                Select Case _cells.Area
                    Case CellArea.ColumnHeader
                        If _row = 0 Then Sheet.Columns.Get(_col).Label = SheetView.ValueToText(value) : Return
                    Case CellArea.RowHeader
                        If _col = 0 AndAlso _row >= 0 AndAlso _row < Sheet.RowCount Then Sheet.RowList(_row).Label = SheetView.ValueToText(value) : Return
                    Case Else
                        Sheet.SetValue(_row, _col, value)
                        Return
                End Select
                Style(True).Value = value
                Changed()
            End Set
        End Property
        ''' <summary>表示される文字列。代入すると文字列が値になる。</summary>
        Public Property Text As String
            Get
                If _cells.Area = CellArea.Data Then Return Sheet.GetText(_row, _col)
                Return SheetView.ValueToText(Value)
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Dim s As CellStyleData = Style(False)
                If s IsNot Nothing AndAlso Not s.BackColor.IsEmpty Then Return s.BackColor
                If _cells.Area = CellArea.Data Then
                    Dim c As Column = Sheet.Columns.Peek(_col)
                    If c IsNot Nothing Then Return c.BackColor
                End If
                Return Color.Empty
            End Get
            Set(value As Color)
                Dim s As CellStyleData = Style(True)
                If s IsNot Nothing Then s.BackColor = value : Changed()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Dim s As CellStyleData = Style(False)
                Return If(s Is Nothing, Color.Empty, s.ForeColor)
            End Get
            Set(value As Color)
                Dim s As CellStyleData = Style(True)
                If s IsNot Nothing Then s.ForeColor = value : Changed()
            End Set
        End Property
        Public Property Font As Font
            Get
                Dim s As CellStyleData = Style(False)
                Return If(s Is Nothing, Nothing, s.Font)
            End Get
            Set(value As Font)
                Dim s As CellStyleData = Style(True)
                If s IsNot Nothing Then s.Font = value : Changed()
            End Set
        End Property
        ''' <summary>セル自身に設定があればそれ、無ければ列の Locked。</summary>
        Public Property Locked As Boolean
            Get
                If _cells.Area <> CellArea.Data Then Return True
                Return Sheet.IsLocked(_row, _col)
            End Get
            Set(value As Boolean)
                Dim s As CellStyleData = Style(True)
                If s IsNot Nothing Then s.Locked = value : Changed()
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                If _cells.Area = CellArea.Data Then Return Sheet.CellTypeOf(_row, _col)
                Dim s As CellStyleData = Style(False)
                Return If(s Is Nothing, Nothing, s.CellType)
            End Get
            Set(value As ICellType)
                Dim s As CellStyleData = Style(True)
                If s IsNot Nothing Then s.CellType = value : Changed()
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Dim s As CellStyleData = Style(False)
                Return If(s Is Nothing, CellHorizontalAlignment.General, s.HAlign)
            End Get
            Set(value As CellHorizontalAlignment)
                Dim s As CellStyleData = Style(True)
                If s IsNot Nothing Then s.HAlign = value : Changed()
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Dim s As CellStyleData = Style(False)
                Return If(s Is Nothing, CellVerticalAlignment.General, s.VAlign)
            End Get
            Set(value As CellVerticalAlignment)
                Dim s As CellStyleData = Style(True)
                If s IsNot Nothing Then s.VAlign = value : Changed()
            End Set
        End Property
    End Class

    ''' <summary>列見出しと行見出し（同じ形）。</summary>
    Public MustInherit Class HeaderBase
        Private ReadOnly _cells As Cells
        Private ReadOnly _columns As Columns
        Private ReadOnly _rows As Rows
        Private _style As StyleInfo
        Private _visible As Boolean = True
        Friend ReadOnly Sheet As SheetView
        Friend Sub New(sheet As SheetView, area As CellArea, columns As Columns, rows As Rows)
            Me.Sheet = sheet
            _cells = New Cells(sheet, area)
            _columns = columns
            _rows = rows
            _style = New StyleInfo(sheet)
        End Sub
        Public ReadOnly Property Cells As Cells
            Get
                Return _cells
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return _columns
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return _rows
            End Get
        End Property
        Public Property DefaultStyle As StyleInfo
            Get
                Return _style
            End Get
            Set(value As StyleInfo)
                _style = If(value, New StyleInfo())
                _style.Owner = Sheet
                Sheet.NotifyChanged(True)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Sheet.NotifyChanged(True)
            End Set
        End Property
    End Class

    Public Class ColumnHeader
        Inherits HeaderBase
        Friend Sub New(sheet As SheetView)
            MyBase.New(sheet, CellArea.ColumnHeader, sheet.Columns, New Rows(sheet, 20))
            Rows.Items.Add(New Row(Rows))
        End Sub
    End Class

    Public Class RowHeader
        Inherits HeaderBase
        Friend Sub New(sheet As SheetView)
            MyBase.New(sheet, CellArea.RowHeader, New Columns(sheet, 40), sheet.Rows)
            Columns.Items.Add(New Column(Columns))
        End Sub
    End Class

    ''' <summary>FpSpread.Sheets。</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Friend Event ListChanged()
        Public Sub AddRange(sheets As SheetView())
            If sheets Is Nothing Then Return
            For Each s As SheetView In sheets
                If s IsNot Nothing Then MyBase.Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            RaiseEvent ListChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent ListChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent ListChanged()
        End Sub
    End Class

    ''' <summary>シート: セルの値と書式、行数・列数、見出し、並べ替え。</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend RowList As List(Of Row)
        Private _columns As Columns
        Private _rows As Rows
        Private _colHeader As ColumnHeader
        Private _rowHeader As RowHeader
        Private _cells As Cells
        Private _defaultStyle As StyleInfo
        Private _cornerStyle As StyleInfo
        Private _columnCount As Integer
        Private _activeRow As Integer = -1
        Private _skin As ISheetSkin
        Private _opMode As OperationMode
        Private _initDepth As Integer
        Private _pendingStructural As Boolean
        Private _pendingAny As Boolean

        ''' <summary>表示側（FpSpread）への知らせ。structural = 行数・列数・見出し・幅などが変わった。</summary>
        Friend Event Changed(structural As Boolean)

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>シートを既定の状態（行 0・列 0、設定なし）に戻す。</summary>
        Public Sub Reset()
            _initDepth += 1
            _columns = New Columns(Me, 60)
            _rows = New Rows(Me, 20)
            RowList = _rows.Items
            _columnCount = 0
            _cells = New Cells(Me, CellArea.Data)
            _colHeader = New ColumnHeader(Me)
            _rowHeader = New RowHeader(Me)
            _defaultStyle = New StyleInfo(Me)
            _cornerStyle = New StyleInfo(Me)
            _activeRow = -1
            _skin = Nothing
            _opMode = OperationMode.Normal
            SheetName = Nothing
            ReferenceStyle = Model.ReferenceStyle.A1
            AutoCalculation = True
            RestrictRows = False
            RestrictColumns = False
            _initDepth -= 1
            NotifyChanged(True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initDepth += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initDepth > 0 Then _initDepth -= 1
            If _initDepth = 0 Then NotifyChanged(True)
        End Sub

        Friend Sub NotifyChanged(structural As Boolean)
            If _initDepth > 0 Then Return
            RaiseEvent Changed(structural)
        End Sub

        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property AutoCalculation As Boolean
        Public Property RestrictRows As Boolean
        Public Property RestrictColumns As Boolean

        Public Property OperationMode As OperationMode
            Get
                Return _opMode
            End Get
            Set(value As OperationMode)
                _opMode = value
                NotifyChanged(True)
            End Set
        End Property

        ''' <summary>スキン。代入するとその配色を既定スタイルへ写す（後から個別に上書きできる）。</summary>
        Public Property ActiveSkin As ISheetSkin
            Get
                Return _skin
            End Get
            Set(value As ISheetSkin)
                _skin = value
                If value IsNot Nothing Then value.Apply(Me)
                NotifyChanged(True)
            End Set
        End Property

        Public Property DefaultStyle As StyleInfo
            Get
                Return _defaultStyle
            End Get
            Set(value As StyleInfo)
                _defaultStyle = If(value, New StyleInfo())
                _defaultStyle.Owner = Me
                NotifyChanged(True)
            End Set
        End Property

        Public Property SheetCornerStyle As StyleInfo
            Get
                Return _cornerStyle
            End Get
            Set(value As StyleInfo)
                _cornerStyle = If(value, New StyleInfo())
                _cornerStyle.Owner = Me
                NotifyChanged(True)
            End Set
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return _cells
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return _columns
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return _rows
            End Get
        End Property
        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return _colHeader
            End Get
        End Property
        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return _rowHeader
            End Get
        End Property

        ''' <summary>行数。減らすと末尾の行（値とスタイル）を捨て、増やすと空の行を足す。</summary>
        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                If value = RowList.Count Then Return
                If value < RowList.Count Then
                    RowList.RemoveRange(value, RowList.Count - value)
                Else
                    RowList.Capacity = Math.Max(RowList.Capacity, value)
                    While RowList.Count < value
                        RowList.Add(New Row(_rows))
                    End While
                End If
                ClampActiveRow()
                NotifyChanged(True)
            End Set
        End Property

        ''' <summary>列数。減らすと右端の列の値・スタイル・列設定を捨てる。</summary>
        Public Property ColumnCount As Integer
            Get
                Return _columnCount
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                If value = _columnCount Then Return
                If value < _columnCount Then
                    For Each r As Row In RowList
                        r.Truncate(value)
                    Next
                    If _columns.Items.Count > value Then _columns.Items.RemoveRange(value, _columns.Items.Count - value)
                End If
                _columnCount = value
                NotifyChanged(True)
            End Set
        End Property

        ''' <summary>ユーザーが選んだ行。選ばれていなければ -1。</summary>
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
            If _activeRow >= RowList.Count Then _activeRow = RowList.Count - 1
            If _activeRow < -1 Then _activeRow = -1
        End Sub

        Public Function GetValue(row As Integer, column As Integer) As Object
            If row < 0 OrElse row >= RowList.Count OrElse column < 0 OrElse column >= _columnCount Then Return Nothing
            Dim v() As Object = RowList(row).Values
            If v Is Nothing OrElse column >= v.Length Then Return Nothing
            Return v(column)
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
        ''' 数値は文字列より前。空（Nothing、DBNull、空白だけの文字列）は昇順・降順とも最後。
        ''' </summary>
        Public Sub SortRows(row As Integer, count As Integer, sortInfo As SortInfo())
            If sortInfo Is Nothing OrElse row < 0 OrElse row >= RowList.Count Then Return
            count = Math.Min(count, RowList.Count - row)
            If count < 2 Then Return
            Dim keys As New List(Of SortInfo)
            For Each k As SortInfo In sortInfo
                If k IsNot Nothing AndAlso k.Index >= 0 AndAlso k.Index < _columnCount Then keys.Add(k)
            Next
            If keys.Count = 0 Then Return
            Dim idx(count - 1) As Integer
            For i As Integer = 0 To count - 1
                idx(i) = i
            Next
            Dim part As List(Of Row) = RowList.GetRange(row, count)
            Array.Sort(idx, Function(a As Integer, b As Integer) As Integer
                                For Each k As SortInfo In keys
                                    Dim c As Integer = CompareValues(CellOf(part(a), k.Index), CellOf(part(b), k.Index), k.Ascending)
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

        Private Shared Function CompareValues(a As Object, b As Object, ascending As Boolean) As Integer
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
            Return If(ascending, r, -r)
        End Function

        ' ---- 表示・書き出しのための解決（Friend） ----

        Friend Function IsLocked(row As Integer, column As Integer) As Boolean
            If row >= 0 AndAlso row < RowList.Count Then
                Dim s As CellStyleData = RowList(row).Style(column, False)
                If s IsNot Nothing AndAlso s.Locked.HasValue Then Return s.Locked.Value
            End If
            Dim c As Column = _columns.Peek(column)
            Return c IsNot Nothing AndAlso c.Locked
        End Function

        Friend Function CellTypeOf(row As Integer, column As Integer) As ICellType
            If row >= 0 AndAlso row < RowList.Count Then
                Dim s As CellStyleData = RowList(row).Style(column, False)
                If s IsNot Nothing AndAlso s.CellType IsNot Nothing Then Return s.CellType
            End If
            Dim c As Column = _columns.Peek(column)
            Return If(c Is Nothing, Nothing, c.CellType)
        End Function

        ''' <summary>セルの表示文字列（セル型の書式つき）。</summary>
        Friend Function GetText(row As Integer, column As Integer) As String
            Dim ct As ICellType = CellTypeOf(row, column)
            Dim v As Object = GetValue(row, column)
            If ct Is Nothing Then Return ValueToText(v)
            Return ct.FormatValue(v)
        End Function

        ''' <summary>列見出しの表示文字列。ラベルが無ければ A, B, ...（R1C1 なら 1, 2, ...）。</summary>
        Friend Function ColumnLabel(column As Integer) As String
            Dim c As Column = _columns.Peek(column)
            If c IsNot Nothing AndAlso c.Label IsNot Nothing Then Return c.Label
            If ReferenceStyle = Model.ReferenceStyle.R1C1 Then Return (column + 1).ToString()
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
                    If s.Length = 0 Then Return False
                    Return Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) OrElse
                           Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, d)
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
