Imports System.Text

'================================================================================
' JVLink_Stluct
' JV-Data レコード構造体（RA / HR / TC / O1～O6）
'
' レコードは Shift_JIS の固定長テキスト（全角 2 バイト、末尾 CRLF）。
' SetData は受け取った文字列を Shift_JIS のバイト列に戻し、バイト位置（0 起点）で
' 各項目を切り出す。レコードが想定より短い場合、足りない部分は空白とする。
' 項目はすべて String（数値も桁数どおりのテキスト）。
'================================================================================
Public Module JVLink_Stluct

    ''' <summary>
    ''' Decodes JV-Data fixed-length records into structures. Each SetData re-encodes its string to
    ''' Shift_JIS bytes (code page 932), reads the shared header and race key through ReadHead and
    ''' ReadId, then cuts each field with MidB at a fixed byte offset. ReadPay1, ReadPay2 and
    ''' ReadOddsKumi slice repeated entries of equal width, with entry i starting at offset + width
    ''' × i. Because MidB pads past the end with spaces, a truncated or Nothing record does not
    ''' throw; the missing fields simply become blanks.
    ''' </summary>
    Private ReadOnly SJIS As Encoding = Encoding.GetEncoding(932)

#Region "共通部品"
    '<レコードヘッダ>
    Public Structure RECORD_ID
        Public DataKubun As String      'データ区分
        Public MakeDate As String       'データ作成年月日 yyyymmdd
    End Structure

    '<競走識別情報>
    Public Structure RACE_ID
        Public Year As String           '開催年
        Public MonthDay As String       '開催月日
        Public JyoCD As String          '競馬場コード
        Public Kaiji As String          '開催回[第N回]
        Public Nichiji As String        '開催日目[N日目]
        Public RaceNum As String        'レース番号
    End Structure

    '<レース名>
    Public Structure RACE_INFO
        Public Ryakusyo6 As String      '競走名略称6文字
    End Structure

    '<競走条件>
    Public Structure RACE_JYOKEN
        Public SyubetuCD As String      '競走種別コード
        ''' <summary>
        ''' Arrays in these structures are Nothing in a default instance until SetData allocates
        ''' them. Assigning a structure copies the array reference, so both copies share the same
        ''' elements.
        ''' </summary>
        Public JyokenCD() As String     '競走条件コード(0..4)
    End Structure

    '<時分>
    Public Structure TIME_INFO
        Public Ji As String             '時
        Public Fun As String            '分
    End Structure

    '<払戻 馬番>（単勝・複勝・枠連。枠連は Umaban に枠の組が入る）
    Public Structure PAY_INFO1
        Public Umaban As String
        Public Pay As String            '払戻金（100円あたり）
        Public Ninki As String
    End Structure

    '<払戻 組番>（馬連・ワイド・馬単・3連複・3連単）
    Public Structure PAY_INFO2
        Public Kumi As String
        Public Pay As String
        Public Ninki As String
    End Structure

    '<単勝オッズ>
    Public Structure ODDS_TANSYO_INFO
        Public Umaban As String
        Public Odds As String           '1/10 単位
        Public Ninki As String
    End Structure

    '<複勝オッズ>
    Public Structure ODDS_FUKUSYO_INFO
        Public Umaban As String
        Public OddsLow As String
        Public Ninki As String
    End Structure

    '<組番オッズ>（枠連・馬連・馬単・3連複・3連単。桁数はレコードごとに異なる）
    Public Structure ODDS_KUMI_INFO
        Public Kumi As String
        Public Odds As String
        Public Ninki As String
    End Structure

    '<ワイドオッズ>
    Public Structure ODDS_WIDE_INFO
        Public Kumi As String
        Public OddsLow As String
        Public Ninki As String
    End Structure
#End Region

#Region "RA レース詳細 (1272 byte)"
    ''' <summary>
    ''' Only the RA fields below are cut; all other bytes of the record are ignored.
    ''' </summary>
    Public Structure JV_RA_RACE
        Public head As RECORD_ID
        Public id As RACE_ID
        Public RaceInfo As RACE_INFO
        Public GradeCD As String        'グレードコード
        Public JyokenInfo As RACE_JYOKEN
        Public Kyori As String          '距離
        Public TrackCD As String        'トラックコード
        Public HassoTime As String      '発走時刻 hhmm
        Public TorokuTosu As String     '登録頭数
        Public SyussoTosu As String     '出走頭数

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            ' Twelve bytes hold six full-width characters at two bytes each.
            RaceInfo.Ryakusyo6 = MidB(b, 592, 12)
            GradeCD = MidB(b, 614, 1)
            JyokenInfo.SyubetuCD = MidB(b, 616, 2)
            ReDim JyokenInfo.JyokenCD(4)
            For i As Integer = 0 To 4
                ' The five condition codes lie back to back, 3 bytes each, at 622, 625, 628, 631
                ' and 634.
                JyokenInfo.JyokenCD(i) = MidB(b, 622 + 3 * i, 3)
            Next
            Kyori = MidB(b, 697, 4)
            TrackCD = MidB(b, 705, 2)
            HassoTime = MidB(b, 873, 4)
            TorokuTosu = MidB(b, 881, 2)
            SyussoTosu = MidB(b, 883, 2)
        End Sub
    End Structure
#End Region

#Region "HR 払戻 (719 byte)"
    Public Structure JV_HR_PAY
        Public head As RECORD_ID
        Public id As RACE_ID
        Public PayTansyo() As PAY_INFO1         '単勝 3
        Public PayFukusyo() As PAY_INFO1        '複勝 5
        Public PayWakuren() As PAY_INFO1        '枠連 3
        Public PayUmaren() As PAY_INFO2         '馬連 3
        Public PayWide() As PAY_INFO2           'ワイド 7
        Public PayUmatan() As PAY_INFO2         '馬単 6
        Public PaySanrenpuku() As PAY_INFO2     '3連複 3
        Public PaySanrentan() As PAY_INFO2      '3連単 6

        ''' <summary>
        ''' Blocks 単勝 through ワイド each start where the previous one ends; for example, 単勝 covers 102
        ''' to 140 (3 × 13 bytes), so 複勝 starts at 141. Blocks 馬単 through 3連単 chain the same way.
        ''' The six 19-byte 3連単 entries end at byte 716, just before the CRLF of the 719-byte
        ''' record.
        ''' </summary>
        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            PayTansyo = ReadPay1(b, 102, 3)
            PayFukusyo = ReadPay1(b, 141, 5)
            PayWakuren = ReadPay1(b, 206, 3)
            PayUmaren = ReadPay2(b, 245, 3, 4, 3)
            PayWide = ReadPay2(b, 293, 7, 4, 3)
            PayUmatan = ReadPay2(b, 453, 6, 4, 3)
            PaySanrenpuku = ReadPay2(b, 549, 3, 6, 3)
            ' 3連単 entries are 6 + 9 + 4 = 19 bytes wide, so entry 5 starts at 603 + 19 × 5 = 698.
            PaySanrentan = ReadPay2(b, 603, 6, 6, 4)
        End Sub
    End Structure
#End Region

#Region "TC 発走時刻変更 (45 byte)"
    Public Structure JV_TC_INFO
        Public head As RECORD_ID
        Public id As RACE_ID
        Public TCInfoAfter As TIME_INFO     '変更後 発走時刻

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            TCInfoAfter.Ji = MidB(b, 35, 2)
            TCInfoAfter.Fun = MidB(b, 37, 2)
        End Sub
    End Structure
#End Region

#Region "O1～O6 オッズ"
    '<O1 単複枠 (962 byte)>
    Public Structure JV_O1_ODDS_TANFUKUWAKU
        Public head As RECORD_ID
        Public id As RACE_ID
        Public TansyoFlag As String                     '発売フラグ "0"=発売なし
        Public OddsTansyoInfo() As ODDS_TANSYO_INFO     '28
        Public OddsFukusyoInfo() As ODDS_FUKUSYO_INFO   '28
        Public OddsWakurenInfo() As ODDS_KUMI_INFO      '36

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            ' The sale flag is read at byte 39 in every odds record, but the entries below are cut
            ' whatever the flag holds.
            TansyoFlag = MidB(b, 39, 1)
            ReDim OddsTansyoInfo(27)
            For i As Integer = 0 To 27
                ' Each 単勝 entry is 8 bytes (horse number 2, odds 4, popularity 2), so entry 27
                ' starts at 43 + 216 = 259 and the block ends at 266, just before 複勝 at 267.
                Dim p As Integer = 43 + 8 * i
                OddsTansyoInfo(i).Umaban = MidB(b, p, 2)
                OddsTansyoInfo(i).Odds = MidB(b, p + 2, 4)
                OddsTansyoInfo(i).Ninki = MidB(b, p + 6, 2)
            Next
            ReDim OddsFukusyoInfo(27)
            For i As Integer = 0 To 27
                ' 複勝 entries are 12 bytes, and bytes p + 6 to p + 9 between OddsLow and Ninki are
                ' not read. The 28 entries end at 602, and 枠連 starts at 603.
                Dim p As Integer = 267 + 12 * i
                OddsFukusyoInfo(i).Umaban = MidB(b, p, 2)
                OddsFukusyoInfo(i).OddsLow = MidB(b, p + 2, 4)
                OddsFukusyoInfo(i).Ninki = MidB(b, p + 10, 2)
            Next
            OddsWakurenInfo = ReadOddsKumi(b, 603, 36, 2, 5, 2)
        End Sub
    End Structure

    '<O2 馬連 (2042 byte)>
    Public Structure JV_O2_ODDS_UMAREN
        Public head As RECORD_ID
        Public id As RACE_ID
        Public UmarenFlag As String
        Public OddsUmarenInfo() As ODDS_KUMI_INFO       '153

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            UmarenFlag = MidB(b, 39, 1)
            ' O2 馬連 and O4 馬単 share the 4 + 6 + 3 layout from byte 40 and differ only in entry
            ' count.
            OddsUmarenInfo = ReadOddsKumi(b, 40, 153, 4, 6, 3)
        End Sub
    End Structure

    '<O3 ワイド (2654 byte)>
    Public Structure JV_O3_ODDS_WIDE
        Public head As RECORD_ID
        Public id As RACE_ID
        Public WideFlag As String
        Public OddsWideInfo() As ODDS_WIDE_INFO         '153

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            WideFlag = MidB(b, 39, 1)
            ReDim OddsWideInfo(152)
            For i As Integer = 0 To 152
                ' ワイド entries are 17 bytes; bytes p + 9 to p + 13 after OddsLow are skipped and
                ' Ninki is read from p + 14, so entry 1 starts at 57.
                Dim p As Integer = 40 + 17 * i
                OddsWideInfo(i).Kumi = MidB(b, p, 4)
                OddsWideInfo(i).OddsLow = MidB(b, p + 4, 5)
                OddsWideInfo(i).Ninki = MidB(b, p + 14, 3)
            Next
        End Sub
    End Structure

    '<O4 馬単 (4031 byte)>
    Public Structure JV_O4_ODDS_UMATAN
        Public head As RECORD_ID
        Public id As RACE_ID
        Public UmatanFlag As String
        Public OddsUmatanInfo() As ODDS_KUMI_INFO       '306

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            UmatanFlag = MidB(b, 39, 1)
            OddsUmatanInfo = ReadOddsKumi(b, 40, 306, 4, 6, 3)
        End Sub
    End Structure

    '<O5 3連複 (12293 byte)>
    Public Structure JV_O5_ODDS_SANREN
        Public head As RECORD_ID
        Public id As RACE_ID
        Public SanrenpukuFlag As String
        Public OddsSanrenInfo() As ODDS_KUMI_INFO       '816

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            SanrenpukuFlag = MidB(b, 39, 1)
            OddsSanrenInfo = ReadOddsKumi(b, 40, 816, 6, 6, 3)
        End Sub
    End Structure

    '<O6 3連単 (83285 byte)>
    Public Structure JV_O6_ODDS_SANRENTAN
        Public head As RECORD_ID
        Public id As RACE_ID
        Public SanrentanFlag As String
        Public OddsSanrentanInfo() As ODDS_KUMI_INFO    '4896

        Public Sub SetData(ByRef strBuff As String)
            Dim b() As Byte = SJIS.GetBytes(If(strBuff, ""))
            head = ReadHead(b)
            id = ReadId(b)
            SanrentanFlag = MidB(b, 39, 1)
            ' Each 3連単 entry is 6 + 7 + 4 = 17 bytes, so the last one, entry 4895, starts at 40 +
            ' 17 × 4895 = 83255.
            OddsSanrentanInfo = ReadOddsKumi(b, 40, 4896, 6, 7, 4)
        End Sub
    End Structure
#End Region

#Region "切り出し"
    ' バイト位置 offset から length バイトを Shift_JIS として文字列に戻す。
    ' レコード外の部分は空白で埋める（常に length バイト分の文字列になる）。
    Private Function MidB(ByVal b() As Byte, ByVal offset As Integer, ByVal length As Integer) As String
        ' With a 600-byte record, MidB(b, 592, 12) copies bytes 592 to 599 and fills the last four
        ' positions with spaces (&H20). Offsets past the end therefore never throw, and an empty
        ' record gives all-space fields.
        Dim w(length - 1) As Byte
        For i As Integer = 0 To length - 1
            If offset + i < b.Length Then w(i) = b(offset + i) Else w(i) = &H20
        Next
        Return SJIS.GetString(w)
    End Function

    Private Function ReadHead(ByVal b() As Byte) As RECORD_ID
        ' Fields are set through the function-name variable, which is returned at End Function;
        ' bytes 0 and 1 are not read here.
        ReadHead.DataKubun = MidB(b, 2, 1)
        ReadHead.MakeDate = MidB(b, 3, 8)
    End Function

    Private Function ReadId(ByVal b() As Byte) As RACE_ID
        ' The race key is contiguous: Year at 11–14 and MonthDay at 15–18, then 2 bytes each for
        ' JyoCD, Kaiji, Nichiji and RaceNum, ending at byte 26.
        ReadId.Year = MidB(b, 11, 4)
        ReadId.MonthDay = MidB(b, 15, 4)
        ReadId.JyoCD = MidB(b, 19, 2)
        ReadId.Kaiji = MidB(b, 21, 2)
        ReadId.Nichiji = MidB(b, 23, 2)
        ReadId.RaceNum = MidB(b, 25, 2)
    End Function

    ' 払戻 馬番（単勝・複勝・枠連）：馬番 2 / 払戻金 9 / 人気 2
    Private Function ReadPay1(ByVal b() As Byte, ByVal offset As Integer, ByVal count As Integer) As PAY_INFO1()
        Dim a(count - 1) As PAY_INFO1
        For i As Integer = 0 To count - 1
            ' Each entry is 13 bytes; for 複勝 at offset 141, entry 2 starts at 141 + 26 = 167.
            Dim p As Integer = offset + 13 * i
            a(i).Umaban = MidB(b, p, 2)
            a(i).Pay = MidB(b, p + 2, 9)
            a(i).Ninki = MidB(b, p + 11, 2)
        Next
        Return a
    End Function

    ' 払戻 組番：組番 wKumi / 払戻金 9 / 人気 wNinki
    Private Function ReadPay2(ByVal b() As Byte, ByVal offset As Integer, ByVal count As Integer,
                              ByVal wKumi As Integer, ByVal wNinki As Integer) As PAY_INFO2()
        Dim a(count - 1) As PAY_INFO2
        ' For 馬連 the width is 4 + 9 + 3 = 16, so entry 2 starts at 245 + 32 = 277.
        Dim size As Integer = wKumi + 9 + wNinki
        For i As Integer = 0 To count - 1
            Dim p As Integer = offset + size * i
            a(i).Kumi = MidB(b, p, wKumi)
            a(i).Pay = MidB(b, p + wKumi, 9)
            a(i).Ninki = MidB(b, p + wKumi + 9, wNinki)
        Next
        Return a
    End Function

    ' 組番オッズ：組番 wKumi / オッズ wOdds / 人気 wNinki
    Private Function ReadOddsKumi(ByVal b() As Byte, ByVal offset As Integer, ByVal count As Integer,
                                  ByVal wKumi As Integer, ByVal wOdds As Integer, ByVal wNinki As Integer) As ODDS_KUMI_INFO()
        Dim a(count - 1) As ODDS_KUMI_INFO
        ' For 馬連 odds at offset 40 with 13-byte entries, entry 152 starts at 40 + 1976 = 2016.
        Dim size As Integer = wKumi + wOdds + wNinki
        For i As Integer = 0 To count - 1
            Dim p As Integer = offset + size * i
            a(i).Kumi = MidB(b, p, wKumi)
            a(i).Odds = MidB(b, p + wKumi, wOdds)
            a(i).Ninki = MidB(b, p + wKumi + wOdds, wNinki)
        Next
        Return a
    End Function
#End Region

End Module
