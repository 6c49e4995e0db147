'****************************************************************************
'* [ModuleTitle]  定数
'****************************************************************************
Public Module basConst

    '場所別投票表（frm_Race.FpSpread1～3）の列
    Public Enum JKSColumns
        ''' <summary>
        ''' Column indexes of the per-venue bet sheets, passed to SheetView GetValue and SetValue
        ''' calls.
        ''' </summary>
        ucShiki = 2         '処理区分（式別）
        ucUmaban = 5        '馬番組み合わせ
        ucHenDou = 18       '未定／払戻
        ucKKJo = 22         '周期（レース番号）
    End Enum

End Module
