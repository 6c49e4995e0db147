Imports ADODB

'****************************************************************************
'* [ModuleTitle]  JV-Data 取込
'* 
'* [Description]  取込クラスのインスタンス
'****************************************************************************
Public Module JRA

    ''' <summary>
    ''' Holds one shared instance per record type. clsImportRA turns each RA record into a
    ''' JV_RA_RACE and replaces that race's RACE row through parameterised commands on gCon.
    ''' SelectDB maps RACE rows back into the same structure. clsImportSE and clsImportUM only have
    ''' an empty Close. Add and SelectDB both need gCon already opened by ConnectDB.
    ''' </summary>
    Public ImportRA As clsImportRA         'レース詳細（RA）
    Public ImportSE As clsImportSE         '馬毎レース情報（SE）
    Public ImportUM As clsImportUM         '競走馬マスタ（UM）

End Module

'****************************************************************************
'* [ClassTitle]  レース詳細（RA）取込
'* 
'* [Description]  RA レコードを RACE テーブルへ登録し、RACE から JV_RA_RACE を読み出す
'****************************************************************************
Public Class clsImportRA

    ' RACE の列（JV_RA_RACE の項目順）
    Private Const RACE_COLUMNS As String = "DataKubun,MakeDate,Year,MonthDay,JyoCD,Kaiji,Nichiji,RaceNum,Ryakusyo6,GradeCD,SyubetuCD," & _
        "JyokenCD1,JyokenCD2,JyokenCD3,JyokenCD4,JyokenCD5,Kyori,TrackCD,HassoTime,TorokuTosu,SyussoTosu"

    '****************************************************************************
    '* [ProcTitle]  RA レコード登録（同じレースの行は置き換える）
    '* [Arguments]  strBuff : RA レコード / lngSize : レコード長
    '****************************************************************************
    Public Sub Add(ByVal strBuff As String, ByVal lngSize As Long)
        ' SetData cuts every field at a fixed byte offset, so a short or empty record yields
        ' space-filled values instead of an error.
        Dim RA As JVLink_Stluct.JV_RA_RACE = Nothing
        RA.SetData(strBuff)

        With RA
            ' Deleting by the six-part race key before inserting makes a re-import of the same
            ' race replace its row rather than add another. The key values are the fixed-width,
            ' space-padded strings from SetData.
            Call Execute("DELETE FROM RACE WHERE Year = ? AND MonthDay = ? AND JyoCD = ? AND Kaiji = ? AND Nichiji = ? AND RaceNum = ?", _
                         .id.Year, .id.MonthDay, .id.JyoCD, .id.Kaiji, .id.Nichiji, .id.RaceNum)
            ' The column list, the question marks and the value list are matched only by position,
            ' so a new RACE column must be added to all three in the same order.
            Call Execute("INSERT INTO RACE (" & RACE_COLUMNS & ") VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", _
                         .head.DataKubun, .head.MakeDate, .id.Year, .id.MonthDay, .id.JyoCD, .id.Kaiji, .id.Nichiji, .id.RaceNum, _
                         .RaceInfo.Ryakusyo6, .GradeCD, .JyokenInfo.SyubetuCD, .JyokenInfo.JyokenCD(0), .JyokenInfo.JyokenCD(1), _
                         .JyokenInfo.JyokenCD(2), .JyokenInfo.JyokenCD(3), .JyokenInfo.JyokenCD(4), .Kyori, .TrackCD, .HassoTime, _
                         .TorokuTosu, .SyussoTosu)
        End With
    End Sub

    '****************************************************************************
    '* [ProcTitle]  RACE 読み出し
    '* [Arguments]  strSQL : RACE の SELECT 文
    '* [ReturnCode] レース詳細の配列（該当なしは要素数 0）
    '****************************************************************************
    Public Function SelectDB(ByVal strSQL As String) As JVLink_Stluct.JV_RA_RACE()
        ' Rows are gathered in a list and converted at the end, so an empty result is a
        ' zero-length array, never Nothing.
        Dim lstRA As New List(Of JVLink_Stluct.JV_RA_RACE)
        Dim rs As New Recordset

        ' A forward-only, read-only cursor suffices because each row is read once, in order, and
        ' never updated.
        rs.Open(strSQL, gCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            Dim RA As JVLink_Stluct.JV_RA_RACE = Nothing
            RA.head.DataKubun = rs.Fields("DataKubun").Value
            RA.head.MakeDate = rs.Fields("MakeDate").Value
            RA.id.Year = rs.Fields("Year").Value
            RA.id.MonthDay = rs.Fields("MonthDay").Value
            RA.id.JyoCD = rs.Fields("JyoCD").Value
            RA.id.Kaiji = rs.Fields("Kaiji").Value
            RA.id.Nichiji = rs.Fields("Nichiji").Value
            RA.id.RaceNum = rs.Fields("RaceNum").Value
            RA.RaceInfo.Ryakusyo6 = rs.Fields("Ryakusyo6").Value
            RA.GradeCD = rs.Fields("GradeCD").Value
            RA.JyokenInfo.SyubetuCD = rs.Fields("SyubetuCD").Value
            ' JyokenCD is Nothing in a new structure, so it is sized to five elements (0 to 4)
            ' before columns JyokenCD1 to JyokenCD5 are read; for i = 2 the column name is
            ' JyokenCD3.
            ReDim RA.JyokenInfo.JyokenCD(4)
            For i As Integer = 0 To 4
                RA.JyokenInfo.JyokenCD(i) = rs.Fields("JyokenCD" & (i + 1)).Value
            Next
            RA.Kyori = rs.Fields("Kyori").Value
            RA.TrackCD = rs.Fields("TrackCD").Value
            RA.HassoTime = rs.Fields("HassoTime").Value
            RA.TorokuTosu = rs.Fields("TorokuTosu").Value
            RA.SyussoTosu = rs.Fields("SyussoTosu").Value
            lstRA.Add(RA)
            rs.MoveNext()
        Loop
        rs.Close()

        Return lstRA.ToArray
    End Function

    '終了処理
    Public Sub Close()
    End Sub

    ' パラメータ付き SQL の実行
    Private Sub Execute(ByVal strSQL As String, ByVal ParamArray vValue() As Object)
        Dim cmd As New Command
        cmd.ActiveConnection = gCon
        cmd.CommandText = strSQL
        For i As Integer = 0 To vValue.Length - 1
            ' Parameters are named p0, p1, ... in the order of the question marks, all as Unicode
            ' text of up to 255 characters. Every fixed-width value Add passes fits in that limit.
            cmd.Parameters.Append(cmd.CreateParameter("p" & i, DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, vValue(i)))
        Next
        ' Any error from the command propagates to Add's caller.
        cmd.Execute()
    End Sub

End Class

'****************************************************************************
'* [ClassTitle]  馬毎レース情報（SE）取込（RACE 取込では SE レコードを読み飛ばす）
'****************************************************************************
Public Class clsImportSE

    '終了処理
    Public Sub Close()
    End Sub

End Class

'****************************************************************************
'* [ClassTitle]  競走馬マスタ（UM）取込（RACE 取込では UM レコードを読み飛ばす）
'****************************************************************************
Public Class clsImportUM

    '終了処理
    Public Sub Close()
    End Sub

End Class
