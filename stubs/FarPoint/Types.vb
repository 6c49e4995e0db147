' FarPoint Spread for Windows Forms の代替（スタンドイン）。本物の製品ではない。
' このファイル: 列挙型・セル型・スキン・スタイル・ソート条件・クリック引数。
' プログラム（src/）が使う名前とメンバーだけを、呼び出し側から書き起こしたもの。
Imports System.Drawing
Imports System.Globalization

Namespace FarPoint.Win
    Public Enum VisualStyles
        [On] = 1
        Off = 2
    End Enum
End Namespace

Namespace FarPoint.Excel
    ''' <summary>SaveExcel の保存フラグ（この代替は見ない。列見出しの行はいつも書く）。</summary>
    Public Enum ExcelSaveFlags
        None = 0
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
    End Enum

    Public Enum OperationMode
        Normal = 0
        [ReadOnly] = 1
        RowMode = 2
        SingleSelect = 3
    End Enum

    Public Enum ScrollBarPolicy
        Always = 1
        Never = 2
    End Enum

    Public Enum GridLines
        Both = 3
    End Enum

    ''' <summary>プログラムは Imports するだけ（メンバーは使わない）。</summary>
    Public NotInheritable Class UpdateMode
    End Class

    ''' <summary>ソート条件: 列番号（昇順/降順は受け取るだけ。プログラムは昇順だけを使う）。</summary>
    Public Class SortInfo
        ''' <summary>
        ''' The ascending argument is discarded and no Ascending property is kept. Spread's SortInfo
        ''' stores it and sorts descending when it is False.
        ''' </summary>
        Public Sub New(index As Integer, ascending As Boolean)
            Me.Index = index
        End Sub
        Public Property Index As Integer
    End Class

    ''' <summary>CellClick の引数（プログラムの受け手は中身を読まない）。</summary>
    Public Class CellClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>既定スタイル（シート、列見出し、行見出し、左上隅）。</summary>
    Public Class StyleInfo
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property Parent As String
        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    ''' <summary>シートの配色一式。Apply でシートの既定スタイルへ写す。</summary>
    Public Class SheetSkin
        Public Sub New(name As String, backColor As Color, cellBackColor As Color, cellForeColor As Color,
                       gridLineColor As Color, gridLines As GridLines, headerBackColor As Color, headerForeColor As Color,
                       selectionBackColor As Color, selectionForeColor As Color, cornerBackColor As Color,
                       alternatingRowColor As Color, flatColumnHeader As Boolean, flatRowHeader As Boolean,
                       showColumnHeader As Boolean, showRowHeader As Boolean, twoToneHeader As Boolean)
            ' Only the color arguments are stored. The name, backColor and gridLines arguments and
            ' the five header flags are dropped, whereas Spread's SheetSkin keeps them as
            ' properties such as Name.
            Me.CellBackColor = cellBackColor : Me.CellForeColor = cellForeColor
            Me.GridLineColor = gridLineColor : Me.HeaderBackColor = headerBackColor
            Me.HeaderForeColor = headerForeColor : Me.SelectionBackColor = selectionBackColor
            Me.SelectionForeColor = selectionForeColor : Me.CornerBackColor = cornerBackColor
            Me.AlternatingRowColor = alternatingRowColor
        End Sub
        Public ReadOnly Property CellBackColor As Color
        Public ReadOnly Property CellForeColor As Color
        Public ReadOnly Property GridLineColor As Color
        Public ReadOnly Property HeaderBackColor As Color
        Public ReadOnly Property HeaderForeColor As Color
        Public ReadOnly Property SelectionBackColor As Color
        Public ReadOnly Property SelectionForeColor As Color
        Public ReadOnly Property CornerBackColor As Color
        Public ReadOnly Property AlternatingRowColor As Color

        ''' <summary>
        ''' Only the cell colors, the header colors and the corner back color are written into the
        ''' sheet's styles. The grid line, selection and alternating row colors are held but never
        ''' applied, unlike Spread, where applying a skin also sets those on the sheet.
        ''' </summary>
        Public Sub Apply(sheet As SheetView)
            sheet.DefaultStyle.BackColor = CellBackColor
            sheet.DefaultStyle.ForeColor = CellForeColor
            For Each st As StyleInfo In {sheet.ColumnHeader.DefaultStyle, sheet.RowHeader.DefaultStyle}
                st.BackColor = HeaderBackColor
                st.ForeColor = HeaderForeColor
            Next
            sheet.SheetCornerStyle.BackColor = If(CornerBackColor.IsEmpty, HeaderBackColor, CornerBackColor)
        End Sub
    End Class

    ''' <summary>名前付きの既定スキン（配色はこの代替が決めたもの）。</summary>
    Public NotInheritable Class DefaultSkins
        Private Shared Function Make(cellFore As Color, grid As Color, headBack As Color, selBack As Color) As SheetSkin
            Return New SheetSkin(Nothing, SystemColors.AppWorkspace, Color.White, cellFore, grid, GridLines.Both, headBack, Color.White,
                                 selBack, Color.White, headBack, Color.Empty, False, False, True, True, False)
        End Function
        Public Shared ReadOnly Classic2 As SheetSkin = Make(Color.Black, Color.Silver, Color.FromArgb(107, 105, 107), Color.FromArgb(49, 106, 197))
        Public Shared ReadOnly Professional1 As SheetSkin = Make(Color.Black, Color.FromArgb(208, 215, 229), Color.FromArgb(0, 0, 132), Color.FromArgb(51, 102, 153))
        Public Shared ReadOnly Professional2 As SheetSkin = Make(Color.FromArgb(0, 0, 102), Color.FromArgb(204, 204, 204), Color.FromArgb(0, 102, 153), Color.FromArgb(102, 153, 153))
        Public Shared ReadOnly Simple3 As SheetSkin = Make(Color.FromArgb(51, 51, 51), Color.FromArgb(153, 153, 153), Color.FromArgb(51, 102, 102), Color.FromArgb(51, 153, 102))
    End Class
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Enum LeadingZero
        Yes = 1
    End Enum

    ''' <summary>Column.CellType / Cell.CellType が受け取るセル型の共通型。</summary>
    Public MustInherit Class BaseCellType
        ''' <summary>値を表示用の文字列にする。</summary>
        Public Overridable Function FormatValue(value As Object) As String
            Return SheetView.ValueToText(value)
        End Function
        ''' <summary>ユーザーが入力した文字列をシートに入れる値にする。受け付けないときは False。</summary>
        Public Overridable Function ParseEdit(text As Object, ByRef value As Object) As Boolean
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
        Public Property LeadingZero As LeadingZero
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
        Public Property MaximumTime As TimeSpan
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
