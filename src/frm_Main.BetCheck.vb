' Checks bet rows in a spread sheet against the payout record of one race and hands each matching,
' still-undecided row to sub_BetShCheck. sub_BetCheck walks every row and keeps those whose ucKKJo
' cell equals the race number in pHARAI. It marks each of those rows as paid out and picks the
' payout entry that fits the row's bet type. The combination, popularity, payout amount and race
' number from that entry, plus the row index and venue, go to sub_BetShCheck, which works on the
' same sheet. The confirmation flag and the two totals declared at the top are the same variables
' in every call made during one pass.
Imports ADODB
Imports System.Math
Imports FarPoint.Win.Spread

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form


#Region "払い戻しデータ取得・完了データチェック処理"
    '================================================================================
    'BetCheck()
    '機能:馬券的中チェック処理
    '引数:pFpRead, pHARAI, pstrBasho
    '返値:なし
    Private Sub sub_BetCheck(ByVal pFpRead As SheetView, ByVal pHARAI As JVLink_Stluct.JV_HR_PAY, ByVal pstrBasho As String)
        Dim intWaku As Short = 0                    '枠番
        Dim intNinki As Short
        ' Holds the Pay amount of the selected payout entry and is overwritten for each matching
        ' row.
        Dim dblHenkan As Long
        ' These three are set once per call of sub_BetCheck, not once per row, and the same
        ' variables are passed to every sub_BetShCheck call in the loop.
        Dim dblHyouFuku As Double = 0
        Dim dblMikakutei As Double = 0
        Dim flgKakutei As Boolean = False
        Dim intUmaReadCount As Short = 0
        Dim Hen_count As Short = 0
        Try

            With pFpRead
                Dim wkRaceNum As String
                Dim strUmaban As String
                Dim strKumi As String
                Dim intNum As Short
                Dim intUmacntrow As Short

                For i = 0 To .RowCount - 1
                    ' Only rows of this race are checked, found by comparing the ucKKJo cell with
                    ' the race number of the payout record; the comparison is late-bound between
                    ' the cell object and the string field.
                    If .GetValue(i, JKSColumns.ucKKJo) = pHARAI.id.RaceNum Then
                        wkRaceNum = CStr(.GetValue(i, 0))
                        strUmaban = CStr(.GetValue(i, JKSColumns.ucUmaban))
                        intUmacntrow = CShort(.GetValue(i, JKSColumns.ucKKJo))

                        ' Rows no longer marked 未定 are skipped, so a row is settled at most once
                        ' even if this runs again for the same race.
                        If .GetValue(i, JKSColumns.ucHenDou) = "未定" Then
                            ' The mark is written before the bet type is examined, so a row keeps
                            ' 払戻 even when its bet type matches none of the cases below.
                            .SetValue(i, JKSColumns.ucHenDou, "払戻")
                            ' The bet type text in ucShiki decides which payout array of pHARAI is
                            ' read; a type not listed here gets no sub_BetShCheck call.
                            Select Case .GetValue(i, JKSColumns.ucShiki)

                                Case "単勝"
                                    ' Each case except 複勝 and ワイド passes only the first payout
                                    ' entry (index 0) of its bet type to sub_BetShCheck.
                                    strKumi = pHARAI.PayTansyo(0).Umaban
                                    ' Val accepts blank or padded popularity text and gives 0 for
                                    ' a blank field before the value is narrowed to Short.
                                    intNinki = CShort(Val(pHARAI.PayTansyo(0).Ninki))
                                    dblHenkan = pHARAI.PayTansyo(0).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "単勝")

                                Case "複勝"
                                    ' The place payout entry is found by comparing horse numbers
                                    ' as numbers, so "05" in the sheet matches "5" or "05" in the
                                    ' record; if nothing matches, FindIndex returns -1 and
                                    ' Math.Max turns it into 0, so the first entry is used
                                    ' instead.
                                    Dim intFuku As Integer = Math.Max(0, Array.FindIndex(pHARAI.PayFukusyo, Function(p) Val(p.Umaban) = Val(strUmaban)))
                                    strKumi = pHARAI.PayFukusyo(intFuku).Umaban
                                    intNinki = CShort(Val(pHARAI.PayFukusyo(intFuku).Ninki))
                                    dblHenkan = pHARAI.PayFukusyo(intFuku).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "複勝")

                                Case "ワイド"
                                    ' Wide entries are matched by exact string against the sheet
                                    ' combination with its hyphens removed, e.g. "03-07" becomes
                                    ' "0307", so zero padding must agree; a miss also falls back
                                    ' to entry 0.
                                    Dim intWide As Integer = Math.Max(0, Array.FindIndex(pHARAI.PayWide, Function(p) p.Kumi = Replace(strUmaban, "-", "")))
                                    strKumi = pHARAI.PayWide(intWide).Kumi
                                    intNinki = CShort(Val(pHARAI.PayWide(intWide).Ninki))
                                    dblHenkan = pHARAI.PayWide(intWide).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "ワイド")

                                Case "枠連"
                                    strKumi = pHARAI.PayWakuren(0).Umaban
                                    intNinki = CShort(Val(pHARAI.PayWakuren(0).Ninki))
                                    dblHenkan = pHARAI.PayWakuren(0).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "枠連")

                                Case "馬連"
                                    strKumi = pHARAI.PayUmaren(0).Kumi
                                    intNinki = CShort(Val(pHARAI.PayUmaren(0).Ninki))
                                    dblHenkan = pHARAI.PayUmaren(0).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "馬連")

                                Case "馬単"
                                    strKumi = pHARAI.PayUmatan(0).Kumi
                                    intNinki = CShort(Val(pHARAI.PayUmatan(0).Ninki))
                                    dblHenkan = pHARAI.PayUmatan(0).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "馬単")

                                Case "３連複"
                                    strKumi = pHARAI.PaySanrenpuku(0).Kumi
                                    intNinki = CShort(Val(pHARAI.PaySanrenpuku(0).Ninki))
                                    dblHenkan = pHARAI.PaySanrenpuku(0).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "３連複")

                                Case "３連単"
                                    strKumi = pHARAI.PaySanrentan(0).Kumi
                                    intNinki = CShort(Val(pHARAI.PaySanrentan(0).Ninki))
                                    dblHenkan = pHARAI.PaySanrentan(0).Pay
                                    intNum = CShort(pHARAI.id.RaceNum)
                                    sub_BetShCheck(pFpRead, strKumi, intNinki, dblHenkan, intNum, CShort(i), pstrBasho, flgKakutei, dblHyouFuku, dblMikakutei, "３連単")

                            End Select
                        End If
                    End If

                Next

            End With


        Catch ex As Exception
            ' Any exception ends the whole loop, so later rows are left untouched while rows
            ' already switched to 払戻 keep that mark; the error text is shown and then logged under
            ' the BETCHECK tag.
            MsgBox(Err.Description)

            'エラーログ用
            Call ML.ML.pfnc_ErrLog(Err.Description, "BETCHECK ")

        End Try

    End Sub

#End Region

End Class
