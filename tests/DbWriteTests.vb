Imports System.IO
Imports Xunit
Imports DRAVEVIA.Module1

''' <summary>
''' Writing a received frame into 受信データ, and column changes made on the database after optimisation.
''' </summary>
Public Class DbWriteTests
    <Fact>
    Public Sub ReceivedFrameIsStoredWithItsHeaderFields()
        ' Only scale 2 is configured. The row inserted below into はかり別設定_記憶なし links it to MNo 7.
        StartProgram("[Port]" & vbCrLf & "ID2=無線はかり" & vbCrLf & "AD2=0013A20040A1B2C3" & vbCrLf & "MT2=2" & vbCrLf)
        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (7, 'みかん', 9.5, 10.5, 1);")
        データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (2, 0, 7);")
        ' Reads the table inserted just above. It must run after the insert so that DB書込 can store
        ' MNo 7 for scale 2.
        pfGetHakariNoMemory()
        ' The fields of "NW   12.50kg,CD05,XX9,PL    12.0kg," as the receive routine splits them, unit kg.
        For i = 1 To 128
            分割プロトコルデータ(i) = ""
        Next
        分割プロトコルデータ(1) = "NW   12.50kg"
        分割プロトコルデータ(2) = "CD05"
        分割プロトコルデータ(3) = "XX9"
        分割プロトコルデータ(4) = "PL    12.0kg"
        単位変換 = 2
        ' Takes NW 12.5 and PL 12.0 from the text before kg, and CD 5 from CD05. PH is not among
        ' the fields, so it stays Null.
        DB書込(2)
        Assert.Equal(1, Query("SELECT COUNT(*) FROM 受信データ;")(0))
        Assert.Equal(12.5, Query("SELECT NW FROM 受信データ;")(0))
        Assert.Equal(5, Query("SELECT CD FROM 受信データ;")(0))
        Assert.Equal(12.0, Query("SELECT PL FROM 受信データ;")(0))
        Assert.Equal(DBNull.Value, Query("SELECT PH FROM 受信データ;")(0))
        Assert.Equal(2, Query("SELECT はかりNo FROM 受信データ;")(0))
        Assert.Equal(2, Query("SELECT 単位 FROM 受信データ;")(0))
        Assert.Equal(7, Query("SELECT MNo FROM 受信データ;")(0))
        ' 受信日時 is the moment of writing, within the last minute.
        Assert.InRange(CDate(Query("SELECT 受信日時 FROM 受信データ;")(0)), Now.AddMinutes(-1), Now)
    End Sub

    <Fact>
    Public Sub ColumnsAreAddedAndDeletedAfterTheOptimisationAndDataAndLinksSurvive()
        StartProgram()
        データベース.Execute("INSERT INTO 受信データ (受信日時, はかりNo, NW) VALUES (#2024/05/06 07:08:09#, 3, 1.5);")
        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名) VALUES (4, 'りんご');")
        ' As 表示項目選択 adds a header: close, optimise, open and link again, add the column.
        データベース.Close()
        データベース最適化("\ReceivedData.mdb")
        データベース最適化("\MasterData.mdb")
        ' Optimising leaves no tmp.mdb in the program folder.
        Assert.False(File.Exists(Path.Combine(ProgramDir, "tmp.mdb")))
        ' The database is opened and its tables are linked again before any query, as after a
        ' header change.
        Assert.True(DBファイル設定())
        SetLinkTable()
        Assert.Equal(#5/6/2024 7:08:09 AM#, Query("SELECT 受信日時 FROM 受信データ WHERE はかりNo = 3;")(0))
        Assert.Equal("りんご", Query("SELECT 品名 FROM マスタデータ WHERE MNo = 4;")(0))
        ' Double型 becomes a DAO double column.
        Assert.True(DB列追加("受信データ", "ZS", DataTypes.Double型))
        Assert.Equal(CShort(DAO.DataTypeEnum.dbDouble), データベース.TableDefs("受信データ").Fields("ZS").Type)
        データベース.Execute("UPDATE 受信データ SET ZS = 2.5 WHERE はかりNo = 3;")
        Assert.Equal(2.5, Query("SELECT ZS FROM 受信データ WHERE NW = 1.5;")(0))
        ' The first four columns stay, and only a column that is there is deleted.
        Assert.False(DB列削除("受信データ", "MNo"))
        Assert.False(DB列削除("受信データ", "QQ"))
        ' ZS was added above, so this deletion succeeds.
        Assert.True(DB列削除("受信データ", "ZS"))
        Dim names As New List(Of String)
        With データベース.TableDefs("受信データ").Fields
            For i = 0 To .Count - 1
                names.Add(.Item(i).Name)
            Next
        End With
        ' The ten columns that remain, in their order; ZS is gone.
        Assert.Equal({"受信日時", "はかりNo", "単位", "MNo", "NW", "CD", "PL", "PH", "LL", "LH"}, names)
    End Sub
End Class
