Imports System.IO
Imports Xunit
Imports DRAVEVIA.Module1

''' <summary>
''' Each test resets the program's folder through StartProgram, then checks what the start steps
''' left in the databases, settings and log folder.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartMakesDatabasesLinksAndReadsSettingsHeadersAndProducts()
        ' Scale 2 gets a radio address with MT2=2, and ZP=6 is set; the asserts below expect these
        ' back as scale 2's ZBee method and ZBee port 6.
        StartProgram("[Port]" & vbCrLf & "ID1=計量ライン1" & vbCrLf & "AD1=5" & vbCrLf & "MT1=1" & vbCrLf &
                     "ID2=無線はかり" & vbCrLf & "AD2=0013A20040A1B2C3" & vbCrLf & "MT2=2" & vbCrLf & "ZP=6" & vbCrLf &
                     "[System]" & vbCrLf & "ST=8:00:00" & vbCrLf)
        Assert.True(File.Exists(Path.Combine(ProgramDir, "MasterData.mdb")))
        ' 受信データ and its headers are read through the links in MasterData.mdb.
        Assert.Equal("NW", ヘッダ管理情報(1).ヘッダ)
        Assert.True(ヘッダ管理情報(1).重量FLG)
        Assert.Equal("LH", ヘッダ管理情報(6).ヘッダ)
        Assert.Equal("", ヘッダ管理情報(7).ヘッダ)
        Assert.Equal("計量ライン1", はかり情報(1).はかり名称)
        Assert.Equal(CShort(通信方式.ZBee), はかり情報(2).通信方式)
        Assert.Equal(CShort(6), ZBeeポート番号)
        Assert.Equal(0, Query("SELECT COUNT(*) FROM 受信データ;")(0))

        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (7, 'みかん', 9.5, 10.5, 1);")
        データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (2, 0, 7);")
        ' pfGetHakariNoMemory must run again to see rows added after start; scale 2's product 0
        ' maps to MNo 7, so its current entry takes its name and upper limit from マスタデータ.
        pfGetHakariNoMemory()
        Assert.Equal(7, tpHinsyuNoMemory(2).tHinban(tpHinsyuNoMemory(2).iHinbanIndex).iMNo)
        Assert.Equal("みかん", tpHinsyuNoMemory(2).tHinban(tpHinsyuNoMemory(2).iHinbanIndex).cName)
        Assert.Equal(10.5F, tpHinsyuNoMemory(2).tHinban(tpHinsyuNoMemory(2).iHinbanIndex).sUpper)
    End Sub

    <Fact>
    Public Sub WithoutDatabasesTheProgramCreatesBothFilesWithTheirTablesAndLinksThem()
        StartProgram()
        データベース.Close()
        File.Delete(Path.Combine(ProgramDir, "ReceivedData.mdb"))
        File.Delete(Path.Combine(ProgramDir, "MasterData.mdb"))
        CreateReceivedDataDB()
        CreateMasterDataDB()
        ' DBファイル設定 must succeed before SetLinkTable links the new tables.
        Assert.True(DBファイル設定())
        SetLinkTable()
        ヘッダ管理設定ファイル読込()
        ' A freshly created ReceivedData.mdb has no headers, so slot 1 reads empty.
        Assert.Equal("", ヘッダ管理情報(1).ヘッダ)
        Dim td As DAO.TableDef = データベース.TableDefs("受信データ")
        Assert.Equal(4, td.Fields.Count)
        Assert.Equal("MNo", td.Fields(3).Name)
        Assert.Equal(CInt(DAO.DataTypeEnum.dbDate), CInt(td.Fields(0).Type))
        ' The records go through the link into ReceivedData.mdb.
        データベース.Execute("INSERT INTO 受信データ (受信日時, はかりNo, 単位, MNo) VALUES (#2026/12/15 9:30:00#, 3, 2, 7);")
        Assert.Equal(#12/15/2026 9:30:00 AM#, Query("SELECT 受信日時 FROM 受信データ WHERE はかりNo = 3;")(0))
        データベース.Close()
        データベース = DAODBEngine_definst.Workspaces(0).OpenDatabase(ProgramDir & "\ReceivedData.mdb", False, False)
        Assert.Equal(1, Query("SELECT COUNT(*) FROM 受信データ;")(0))
    End Sub

    <Fact>
    Public Sub AtStartOnlyTheTenNewestDatedLogsOfEachKindAreKept()
        Dim logDir As String = Path.Combine(ProgramDir, "Log")
        CreateLogFolder()
        For Each f As String In Directory.GetFiles(logDir)
            File.Delete(f)
        Next
        ' Made newest first, so the directory's order is not the names' order.
        For d As Integer = 12 To 1 Step -1
            File.WriteAllText(Path.Combine(logDir, String.Format("200011{0:00}.log", d)), "")
            File.WriteAllText(Path.Combine(logDir, String.Format("200011{0:00}.txt", d)), "")
        Next
        File.WriteAllText(Path.Combine(logDir, "keep.txt"), "")
        ' Between them, the cleanups keep the ten newest of each extension, here days 03 to 12;
        ' keep.txt has no dated name and stays.
        DeleteLogFile()
        psDeleteDebugLog()
        ' Both sides are sorted, so the directory's listing order does not matter.
        Dim left As String() = Directory.GetFiles(logDir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
        Dim expected As New List(Of String)
        For d As Integer = 3 To 12
            expected.Add(String.Format("200011{0:00}.log", d))
            expected.Add(String.Format("200011{0:00}.txt", d))
        Next
        expected.Add("keep.txt")
        Assert.Equal(expected.OrderBy(Function(f) f).ToArray(), left)
    End Sub
End Class
