Imports System.IO
Imports DRAVEVIA.Module1

''' <summary>
''' The program's folder (My.Application.Info.DirectoryPath, the tests' output folder) put in the state
''' that Sub Main leaves after its start: the Log folder, the shipped ReceivedData.mdb, a new MasterData.mdb, the
''' link tables, DRAVEVIA.ini, the headers and the product assignments read.
''' </summary>
Friend Module TestEnv
    Friend ReadOnly ProgramDir As String = My.Application.Info.DirectoryPath

    Friend Sub StartProgram(Optional ByVal ini As String = "")
        Try
            データベース.Close()
        Catch
        End Try
        For Each f In {"ReceivedData.mdb", "MasterData.mdb", "tmp.mdb", "DRAVEVIA.ini"}
            File.Delete(Path.Combine(ProgramDir, f))
        Next
        File.Copy(Path.Combine(ProgramDir, "Shipped", "ReceivedData.mdb"), Path.Combine(ProgramDir, "ReceivedData.mdb"))
        File.WriteAllText(Path.Combine(ProgramDir, "DRAVEVIA.ini"), ini, System.Text.Encoding.GetEncoding(932))
        通信定数初期化()
        表示項目名 = New String() {"日付", "時刻", "シリアル", "はかりNo", "単位", "MNo"}
        ホームディレクトリ = ProgramDir
        CreateLogFolder()
        iniファイル名 = ホームディレクトリ & "\DRAVEVIA.ini"
        CreateMasterDataDB()
        If Not DBファイル設定() Then Throw New InvalidOperationException("DBファイル設定")
        SetLinkTable()
        ポート設定ファイル読込(iniファイル名)
        保存先設定ファイル読込(iniファイル名)
        システム設定ファイル読込(iniファイル名)
        表示はかり設定ファイル読込(iniファイル名)
        ヘッダ管理設定ファイル読込()
        日付 = Date.FromOADate(Today.ToOADate + 集計開始時刻.ToOADate)
        pfGetHakariNoMemory()
        pfGetHakariMemory()
    End Sub

    ''' <summary>Runs SQL on the open database and gives back the first column of each row.</summary>
    Friend Function Query(ByVal sql As String) As List(Of Object)
        Dim result As New List(Of Object)
        Dim rs As DAO.Recordset = データベース.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        Do Until rs.EOF
            result.Add(rs.Fields(0).Value)
            rs.MoveNext()
        Loop
        rs.Close()
        Return result
    End Function
End Module
