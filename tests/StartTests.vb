Imports System.IO
Imports Xunit
Imports DRAVEVIA.Module1

Public Class StartTests
    <Fact>
    Public Sub StartMakesDatabasesLinksAndReadsSettingsHeadersAndProducts()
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
        pfGetHakariNoMemory()
        Assert.Equal(7, tpHinsyuNoMemory(2).tHinban(tpHinsyuNoMemory(2).iHinbanIndex).iMNo)
        Assert.Equal("みかん", tpHinsyuNoMemory(2).tHinban(tpHinsyuNoMemory(2).iHinbanIndex).cName)
        Assert.Equal(10.5F, tpHinsyuNoMemory(2).tHinban(tpHinsyuNoMemory(2).iHinbanIndex).sUpper)
    End Sub
End Class
