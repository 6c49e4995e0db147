Imports System.Text
Imports System.Security.Cryptography

'****************************************************************************
'* [ModuleTitle]  共通ユーティリティ
'* 
'* [Description]  コード変換クラスと、画面表示用の文字列編集
'****************************************************************************
Public Module basUtility

    ''' <summary>
    ''' Display helpers built on the shared objCDCv code table, plus DPAPI string protection. GRAD3,
    ''' KSSB7 and KSJK4 all call objCDCv.GetCodeName, so objCDCv must be created and given its
    ''' FileName before any of them runs.
    ''' </summary>
    Public objCDCv As clsCodeConv          'コード変換

    '前後の空白（全角・半角）を除く
    Public Function TrimSP(ByVal pstrBuff As String) As String
        ' Only half-width and full-width spaces are removed, and pstrBuff must not be Nothing.
        Return pstrBuff.Trim(" "c, "　"c)
    End Function

    '表示幅（Shift_JIS のバイト数）が pintLen になるまで右を空白で埋める
    Public Function bPadR(ByVal pstrBuff As String, ByVal pintLen As Integer) As String
        ' Counting Shift_JIS bytes makes a full-width character count as two: "東京" is 4 bytes, so
        ' bPadR("東京", 6) adds two spaces. Longer strings come back uncut.
        Dim intByte As Integer = Encoding.GetEncoding(932).GetByteCount(pstrBuff)
        If intByte >= pintLen Then Return pstrBuff
        Return pstrBuff & Space(pintLen - intByte)
    End Function

    'グレードコード（2003）→ "(G1)" 等。グレードの付かない競走は ""
    Public Function GRAD3(ByVal pstrCode As String) As String
        Dim strName As String = objCDCv.GetCodeName("2003", pstrCode, 1)
        ' A result of 0 or less covers both a missing "（" and one at the very start, and both give
        ' "". Otherwise the text before it is wrapped, so "ABC（DEF）" becomes "(ABC)".
        If strName.IndexOf("（") <= 0 Then Return ""
        Return "(" & strName.Substring(0, strName.IndexOf("（")) & ")"
    End Function

    '競走種別コード（2005）→ 略称（サラ３上 等）
    Public Function KSSB7(ByVal pstrCode As String) As String
        Return objCDCv.GetCodeName("2005", pstrCode, 2)
    End Function

    '競走条件コード（2007）→ 略称（新馬、未勝利、１勝クラス 等）
    Public Function KSJK4(ByVal pstrCode As String) As String
        Dim strName() As String = objCDCv.GetCodeName("2007", pstrCode, 1).Split(" "c)
        ' The last space-separated word is returned; a name without spaces comes back whole, and
        ' an unknown code gives "".
        Return strName(strName.Length - 1)
    End Function

    'IPAT の暗証番号・P-ARS 番号はレジストリに平文で置かず、ユーザーごとの DPAPI で暗号化した Base64 で置く
    Public Function fnc_Protect(ByVal pstrText As String) As String
        Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(pstrText), Nothing, DataProtectionScope.CurrentUser))
    End Function

    'fnc_Protect で置いた値を戻す。以前に平文で置かれた値（と空）はそのまま返す
    Public Function fnc_Unprotect(ByVal pobjValue As Object) As String
        Try
            ' Only the same Windows user can decrypt (CurrentUser scope), and any failure,
            ' including text that is not Base64, falls back to the raw value.
            Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(CStr(pobjValue)), Nothing, DataProtectionScope.CurrentUser))
        Catch
            Return CStr(pobjValue)
        End Try
    End Function

End Module
