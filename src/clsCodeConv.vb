Imports System.IO
Imports System.Text

'****************************************************************************
'* [ClassTitle]  コード変換
'* 
'* [Description]  コード表（CodeTable.csv、Shift_JIS、１行 = コード番号,コード,名称1,名称2,...）
'*                を読み込み、コードから名称を引く
'****************************************************************************
Public Class clsCodeConv

    ''' <summary>
    ''' Loads a Shift_JIS CSV code table into a dictionary keyed by "code number,code" each time
    ''' FileName is set; GetCodeName reads names back from the stored rows. Lookups made before
    ''' FileName is set, or after it is set to a missing path, return "".
    ''' </summary>
    Private mstrFileName As String
    Private mdicCode As New Dictionary(Of String, String())

    'コード表のファイル名（設定時に読み込む）
    Public Property FileName() As String
        Get
            Return mstrFileName
        End Get
        Set(ByVal value As String)
            mstrFileName = value
            ' The table is cleared before the existence check, so pointing FileName at a missing
            ' file leaves it empty.
            mdicCode.Clear()
            If Not File.Exists(value) Then Exit Property
            For Each strLine As String In File.ReadAllLines(value, Encoding.GetEncoding(932))
                Dim strItem() As String = SplitCsv(strLine)
                ' The whole row is stored, so names begin at index 2. A later row with the same
                ' key overwrites an earlier one, and lines with fewer than two items are ignored.
                If strItem.Length >= 2 Then mdicCode(strItem(0) & "," & strItem(1)) = strItem
            Next
        End Set
    End Property

    '****************************************************************************
    '* [ProcTitle]  名称取得
    '* [Arguments]  pstrCodeNo : コード番号 / pstrCode : コード / pintNo : 名称の番号（1～）
    '* [ReturnCode] 名称（該当なしは ""）
    '****************************************************************************
    Public Function GetCodeName(ByVal pstrCodeNo As String, ByVal pstrCode As String, ByVal pintNo As Integer) As String
        Dim strItem() As String = Nothing
        If Not mdicCode.TryGetValue(pstrCodeNo & "," & pstrCode, strItem) OrElse strItem.Length <= pintNo + 1 Then
            Return ""
        End If
        ' pintNo 1 maps to index 2: for the row 2003,11,A,B, GetCodeName("2003", "11", 2) checks 4
        ' <= 3, passes and returns "B".
        Return strItem(pintNo + 1)
    End Function

    ' カンマ区切り（"" で囲まれた項目はカンマを含む）
    Private Function SplitCsv(ByVal pstrLine As String) As String()
        Dim lstItem As New List(Of String)
        Dim sb As New StringBuilder
        Dim bQuote As Boolean = False
        For Each c As Char In pstrLine
            If c = """"c Then
                ' Quote marks only toggle the in-quote state and are themselves dropped, so
                ' a,"b,c",d splits into a, b,c and d.
                bQuote = Not bQuote
            ElseIf c = ","c AndAlso Not bQuote Then
                lstItem.Add(sb.ToString)
                sb.Length = 0
            Else
                sb.Append(c)
            End If
        Next
        ' The last item is added after the loop, so an empty line yields one empty item and is
        ' then skipped by the two-item check.
        lstItem.Add(sb.ToString)
        Return lstItem.ToArray
    End Function

End Class
