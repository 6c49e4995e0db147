Imports System.Text

' テストデータ：JV-Data の固定長の桁位置（0 起点のバイト位置）で組み立てたレコード（Shift_JIS、CRLF 付き）
Public Module JvRecords
    ''' <summary>
    ''' Code page 932 is Shift_JIS, where each full-width character takes two bytes, so "テスト特別"
    ''' fills 10 bytes.
    ''' </summary>
    Public ReadOnly SJIS As Encoding = Encoding.GetEncoding(932)

    ''' <summary>
    ''' Put overwrites only as many bytes as s encodes to and leaves the rest of the field
    ''' unchanged. A string running past the end of the array makes Array.Copy throw.
    ''' </summary>
    Public Sub Put(ByVal b() As Byte, ByVal offset As Integer, ByVal s As String)
        Dim src() As Byte = SJIS.GetBytes(s)
        Array.Copy(src, 0, b, offset, src.Length)
    End Sub

    ' 共通ヘッダ（レコード種別・データ区分・作成日・年・月日・場・回・日・R）
    Public Function NewRec(ByVal kind As String, ByVal length As Integer, ByVal d As Date, ByVal jyo As String, ByVal race As Integer,
                           Optional ByVal dataKubun As String = "7") As Byte()
        ' Every byte but the last two starts as a space, and the record ends in CRLF. The header
        ' fills bytes 0–26, so length must be at least 29 to keep clear of the CRLF.
        Dim b(length - 1) As Byte
        For i As Integer = 0 To length - 3
            b(i) = 32
        Next
        b(length - 2) = 13 : b(length - 1) = 10
        Put(b, 0, kind) : Put(b, 2, dataKubun) : Put(b, 3, d.ToString("yyyyMMdd"))
        Put(b, 11, d.ToString("yyyy")) : Put(b, 15, d.ToString("MMdd"))
        ' Round and day are fixed at 05 and 08 for every record.
        Put(b, 19, jyo) : Put(b, 21, "05") : Put(b, 23, "08") : Put(b, 25, race.ToString("00"))
        Return b
    End Function

    ' レース詳細（RA）。発走時刻は hhmm
    Public Function RA(ByVal d As Date, ByVal jyo As String, ByVal race As Integer, ByVal hasso As String,
                       Optional ByVal name As String = "テスト特別", Optional ByVal dataKubun As String = "7") As Byte()
        Dim b() As Byte = NewRec("RA", 1272, d, jyo, race, dataKubun)
        ' The tests read back the name at 592 and the hhmm start time at 873, and the "14" at 883
        ' shows as 14頭.
        Put(b, 592, name) : Put(b, 614, "E") : Put(b, 616, "13") : Put(b, 634, "005")
        Put(b, 697, "1600") : Put(b, 705, "11") : Put(b, 873, hasso) : Put(b, 881, "16") : Put(b, 883, "14")
        Return b
    End Function

    ' 今日のうちに収まる発走時刻 hhmm（分単位）
    Public Function Hhmm(ByVal t As Date) As String
        ' Times before today clamp to 0000, and times from tomorrow on clamp to 2359. Seconds are
        ' dropped, which is why expected deadlines subtract t.Second.
        If t < Today Then t = Today
        If t >= Today.AddDays(1) Then t = Today.AddMinutes(24 * 60 - 1)
        Return t.ToString("HHmm")
    End Function
End Module
