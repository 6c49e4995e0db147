' FarPoint Spread for Windows Forms の代替（スタンドイン）。本物の製品ではない。
' このファイル: 列挙型・セル型・スキン・スタイル・ソート条件・クリック引数。
' プログラム（src/）が使う名前とメンバーだけを、呼び出し側から書き起こしたもの。
Imports System.Drawing
Imports System.Globalization

Namespace FarPoint.Win
    Public Enum VisualStyles
        Auto = 0
        [On] = 1
        Off = 2
    End Enum
End Namespace

Namespace FarPoint.Excel
    ''' <summary>SaveExcel の保存フラグ。ColumnHeaders で列見出し行、RowHeaders で行見出し列（独自の行ラベルがあるとき）を書く。</summary>
    <Flags>
    Public Enum ExcelSaveFlags
        None = 0
        ColumnHeaders = 2
        RowHeaders = 4
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1 = 0
        R1C1 = 1
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum CellHorizontalAlignment
        General = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum CellVerticalAlignment
        General = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum OperationMode
        Normal = 0
        [ReadOnly] = 1
        RowMode = 2
        SingleSelect = 3
        MultiSelect = 4
        ExtendedSelect = 5
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum GridLines
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    ''' <summary>プログラムは Imports するだけ（メンバーは使わない）。</summary>
    Public NotInheritable Class UpdateMode
        Private Sub New()
        End Sub
    End Class

    ''' <summary>ソート条件: 列番号と昇順/降順。</summary>
    Public Class SortInfo
        Public Sub New(index As Integer, ascending As Boolean)
            Me.Index = index
            Me.Ascending = ascending
        End Sub
        Public Property Index As Integer
        Public Property Ascending As Boolean
    End Class

    Public Delegate Sub CellClickEventHandler(sender As Object, e As CellClickEventArgs)

    ''' <summary>CellClick の引数。見出しのクリックでは Row または Column が -1。</summary>
    Public Class CellClickEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, button As System.Windows.Forms.MouseButtons, columnHeader As Boolean, rowHeader As Boolean)
            Me.Row = row
            Me.Column = column
            Me.Button = button
            Me.ColumnHeader = columnHeader
            Me.RowHeader = rowHeader
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As System.Windows.Forms.MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
    End Class

    ''' <summary>既定スタイル（シート、列見出し、行見出し、左上隅）。</summary>
    Public Class StyleInfo
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property Parent As String
        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    ''' <summary>ActiveSkin が受け取るスキンの共通型。</summary>
    Public Interface ISheetSkin
        Sub Apply(sheet As SheetView)
    End Interface

    ''' <summary>シートの配色一式。Apply でシートの既定スタイルへ写す。</summary>
    Public Class SheetSkin
        Implements ISheetSkin
        Public Sub New(name As String, backColor As Color, cellBackColor As Color, cellForeColor As Color,
                       gridLineColor As Color, gridLines As GridLines, headerBackColor As Color, headerForeColor As Color,
                       selectionBackColor As Color, selectionForeColor As Color, cornerBackColor As Color,
                       alternatingRowColor As Color, flatColumnHeader As Boolean, flatRowHeader As Boolean,
                       showColumnHeader As Boolean, showRowHeader As Boolean, twoToneHeader As Boolean)
            Me.Name = name : Me.BackColor = backColor : Me.CellBackColor = cellBackColor : Me.CellForeColor = cellForeColor
            Me.GridLineColor = gridLineColor : Me.GridLines = gridLines : Me.HeaderBackColor = headerBackColor
            Me.HeaderForeColor = headerForeColor : Me.SelectionBackColor = selectionBackColor
            Me.SelectionForeColor = selectionForeColor : Me.CornerBackColor = cornerBackColor
            Me.AlternatingRowColor = alternatingRowColor : Me.FlatColumnHeader = flatColumnHeader
            Me.FlatRowHeader = flatRowHeader : Me.ShowColumnHeader = showColumnHeader
            Me.ShowRowHeader = showRowHeader : Me.TwoToneHeader = twoToneHeader
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property BackColor As Color
        Public ReadOnly Property CellBackColor As Color
        Public ReadOnly Property CellForeColor As Color
        Public ReadOnly Property GridLineColor As Color
        Public ReadOnly Property GridLines As GridLines
        Public ReadOnly Property HeaderBackColor As Color
        Public ReadOnly Property HeaderForeColor As Color
        Public ReadOnly Property SelectionBackColor As Color
        Public ReadOnly Property SelectionForeColor As Color
        Public ReadOnly Property CornerBackColor As Color
        Public ReadOnly Property AlternatingRowColor As Color
        Public ReadOnly Property FlatColumnHeader As Boolean
        Public ReadOnly Property FlatRowHeader As Boolean
        Public ReadOnly Property ShowColumnHeader As Boolean
        Public ReadOnly Property ShowRowHeader As Boolean
        Public ReadOnly Property TwoToneHeader As Boolean

        Public Sub Apply(sheet As SheetView) Implements ISheetSkin.Apply
            sheet.DefaultStyle.BackColor = CellBackColor
            sheet.DefaultStyle.ForeColor = CellForeColor
            For Each st As StyleInfo In {sheet.ColumnHeader.DefaultStyle, sheet.RowHeader.DefaultStyle}
                st.BackColor = HeaderBackColor
                st.ForeColor = HeaderForeColor
            Next
            sheet.SheetCornerStyle.BackColor = If(CornerBackColor.IsEmpty, HeaderBackColor, CornerBackColor)
            sheet.ColumnHeader.Visible = ShowColumnHeader
            sheet.RowHeader.Visible = ShowRowHeader
        End Sub
    End Class

    ''' <summary>名前付きの既定スキン（配色はこの代替が決めたもの）。</summary>
    Public NotInheritable Class DefaultSkins
        Private Sub New()
        End Sub
        Private Shared Function Make(name As String, cellFore As Color, grid As Color, headBack As Color, selBack As Color) As SheetSkin
            Return New SheetSkin(name, SystemColors.AppWorkspace, Color.White, cellFore, grid, GridLines.Both, headBack, Color.White,
                                 selBack, Color.White, headBack, Color.Empty, False, False, True, True, False)
        End Function
        Public Shared ReadOnly Classic2 As SheetSkin = Make("Classic2", Color.Black, Color.Silver, Color.FromArgb(107, 105, 107), Color.FromArgb(49, 106, 197))
        Public Shared ReadOnly Professional1 As SheetSkin = Make("Professional1", Color.Black, Color.FromArgb(208, 215, 229), Color.FromArgb(0, 0, 132), Color.FromArgb(51, 102, 153))
        Public Shared ReadOnly Professional2 As SheetSkin = Make("Professional2", Color.FromArgb(0, 0, 102), Color.FromArgb(204, 204, 204), Color.FromArgb(0, 102, 153), Color.FromArgb(102, 153, 153))
        Public Shared ReadOnly Simple3 As SheetSkin = Make("Simple3", Color.FromArgb(51, 51, 51), Color.FromArgb(153, 153, 153), Color.FromArgb(51, 102, 102), Color.FromArgb(51, 153, 102))
    End Class
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Enum LeadingZero
        UseRegional = 0
        Yes = 1
        No = 2
    End Enum

    ''' <summary>Column.CellType / Cell.CellType が受け取るセル型の共通型。</summary>
    Public Interface ICellType
        ''' <summary>値を表示用の文字列にする。</summary>
        Function FormatValue(value As Object) As String
        ''' <summary>ユーザーが入力した文字列をシートに入れる値にする。受け付けないときは False。</summary>
        Function ParseEdit(text As Object, ByRef value As Object) As Boolean
    End Interface

    Public MustInherit Class BaseCellType
        Implements ICellType
        Public Overridable Function FormatValue(value As Object) As String Implements ICellType.FormatValue
            Return SheetView.ValueToText(value)
        End Function
        Public Overridable Function ParseEdit(text As Object, ByRef value As Object) As Boolean Implements ICellType.ParseEdit
            value = text
            Return True
        End Function
    End Class

    Public Class TextCellType
        Inherits BaseCellType
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property TextTrue As String
        Public Property TextFalse As String
        Public Overrides Function FormatValue(value As Object) As String
            If SheetView.IsTrue(value) Then Return If(TextTrue, "True")
            Return If(TextFalse, "False")
        End Function
        Public Overrides Function ParseEdit(text As Object, ByRef value As Object) As Boolean
            value = SheetView.IsTrue(text)
            Return True
        End Function
    End Class

    ''' <summary>数値セル型の共通部分: 小数桁（未設定なら値のまま）、桁区切り（通貨だけ）、範囲。</summary>
    Public MustInherit Class NumericCellTypeBase
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer = -1
        Public Property MaximumValue As Double = Double.MaxValue
        Public Property MinimumValue As Double = Double.MinValue
        Public Overrides Function FormatValue(value As Object) As String
            Dim d As Double
            If Not SheetView.TryNumber(value, d) Then Return SheetView.ValueToText(value)
            Dim separator As Boolean = TypeOf Me Is CurrencyCellType AndAlso DirectCast(Me, CurrencyCellType).ShowSeparator
            Dim s As String
            If DecimalPlaces >= 0 Then
                s = d.ToString(If(separator, "N", "F") & DecimalPlaces.ToString(), CultureInfo.CurrentCulture)
            Else
                s = d.ToString(If(separator, "#,##0.##########", "G"), CultureInfo.CurrentCulture)
            End If
            If TypeOf Me Is NumberCellType AndAlso DirectCast(Me, NumberCellType).LeadingZero = LeadingZero.No AndAlso Math.Abs(d) < 1 Then
                Dim point As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                s = s.Replace("0" & point, point)
            End If
            Return s
        End Function
        Public Overrides Function ParseEdit(text As Object, ByRef value As Object) As Boolean
            Dim d As Double
            value = Nothing
            If SheetView.IsEmptyValue(text) Then Return True
            If Not SheetView.TryNumber(text, d) OrElse d > MaximumValue OrElse d < MinimumValue Then Return False
            value = d
            Return True
        End Function
    End Class

    Public Class NumberCellType
        Inherits NumericCellTypeBase
        Public Property LeadingZero As LeadingZero = LeadingZero.UseRegional
    End Class

    Public Class CurrencyCellType
        Inherits NumericCellTypeBase
        Public Property ShowSeparator As Boolean
    End Class

    Public Class DateTimeCellType
        Inherits BaseCellType
        Public Property Calendar As Calendar
        Public Property CalendarSurroundingDaysColor As Color
        Public Property DateDefault As Date
        Public Property MaximumTime As TimeSpan = TimeSpan.FromDays(1).Subtract(TimeSpan.FromTicks(1))
        Public Property TimeDefault As Date
        Public Overrides Function ParseEdit(text As Object, ByRef value As Object) As Boolean
            Dim d As Date
            If SheetView.IsEmptyValue(text) Then
                value = Nothing
            ElseIf Date.TryParse(CStr(text), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then
                value = d
            Else
                Return False
            End If
            Return True
        End Function
    End Class
End Namespace
