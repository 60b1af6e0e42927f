Imports System.Windows.Forms
Imports Xunit
Imports DRAVEVIA.Module1

''' <summary>
''' The communication settings: 通信設定 (the scale list), Bluetooth通信設定 (serial ports) and ZBee通信設定
''' (the coordinator), driven through the forms' own buttons and grids; the devices are the scale stand-in
''' (stubs/ScaleSim) on /dev/ttyS45 to /dev/ttyS49.
''' </summary>
Public Class CommSettingsTests
    Implements IDisposable
    Private ReadOnly Sims As New List(Of Process)
    Private Const TwoScales As String = "[Port]" & vbCrLf & "ID1=計量ライン1" & vbCrLf & "AD1=46" & vbCrLf & "MT1=1" & vbCrLf &
        "ID2=無線はかり" & vbCrLf & "AD2=0013A20040A1B2C3" & vbCrLf & "MT2=2" & vbCrLf & "MF2=1" & vbCrLf & "WE2=30" & vbCrLf &
        "SI2=0.05" & vbCrLf & "DP2=2" & vbCrLf & "ZP=47" & vbCrLf

    <Fact>
    Public Sub CommSettingsMovesAScaleWithItsProductsRenamesItAndSaves()
        StartProgram(TwoScales)
        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (7, 'みかん', 9.5, 10.5, 1);")
        データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (2, 1, 7);")
        データベース.Execute("INSERT INTO はかり別設定_記憶あり (はかりNo, 品番, MNo) VALUES (2, 5, 7);")
        pfGetHakariNoMemory()
        pfGetHakariMemory()
        F.受信メイン.Show()
        Dim fm = F.通信設定
        fm.Show()
        Assert.Equal({"無線はかり", "ZBee", "0013 A200 40A1 B2C3"}, Cells(fm.リスト, 2, 1, 2, 3))
        ' ↓ twice and ↑ once: the ZBee scale goes from slot 2 to 4 and back to 3, past the empty slot 3.
        fm.リスト.Select(2, 1, 2, 1, False)
        fm.DownChange.PerformClick()
        fm.DownChange.PerformClick()
        fm.UpChange.PerformClick()
        Assert.Equal(3, fm.リスト.Row)
        Assert.Equal({"", "無線はかり", "0013 A200 40A1 B2C3", ""}, {Cells(fm.リスト, 2, 1)(0), Cells(fm.リスト, 3, 1)(0), Cells(fm.リスト, 3, 3)(0), Cells(fm.リスト, 4, 1)(0)})
        ' The name is cut to 40 Shift_JIS bytes: 20 of these 25 characters.
        Edit(fm.リスト, 3, 1, "あいうえおかきくけこさしすせそたちつてとなにぬねの")
        Answering(DialogResult.No, Sub() fm.設定保存.PerformClick())

        Assert.Equal("あいうえおかきくけこさしすせそたちつてと", IniPort("ID3"))
        Assert.Equal({"0013A20040A1B2C3", "2", "1", "30", "0.05", "2"}, {"AD3", "MT3", "MF3", "WE3", "SI3", "DP3"}.Select(AddressOf IniPort))
        Assert.Equal({"", "", "0"}, {"ID2", "AD2", "MT2"}.Select(AddressOf IniPort))
        Assert.Equal({3}, Query("SELECT はかりNo FROM はかり別設定_記憶なし WHERE 品番 = 1 AND MNo = 7;").Select(Function(v) CInt(v)))
        Assert.Equal({3}, Query("SELECT はかりNo FROM はかり別設定_記憶あり WHERE 品番 = 5 AND MNo = 7;").Select(Function(v) CInt(v)))
        Assert.Equal(2, Query("SELECT COUNT(*) FROM はかり別設定_記憶なし;")(0) + Query("SELECT COUNT(*) FROM はかり別設定_記憶あり;")(0))
        Assert.Equal("No.3 あいうえおかきくけこさしすせそたちつてと", F.受信メイン.Controls("はかり3").Text)
        Assert.Equal("みかん", F.受信メイン.Controls("名称Label3").Text)
        Assert.Equal("No.2", F.受信メイン.Controls("はかり2").Text)
        Assert.False(通信中)
    End Sub

    <Fact>
    Public Sub BluetoothRegistersADroppedPortPutsOneBackAndSaves()
        Sim("serial", "48") : Sim("serial", "45") : Sim("serial", "46") : Sim("serial", "47")
        StartProgram(TwoScales)
        F.受信メイン.Show()
        F.通信設定.Show()
        F.通信設定.Bluetooth設定.PerformClick()
        Dim bt = F.Bluetooth通信設定
        ' In order, without the registered COM46 and the ZBee port COM47.
        Assert.Equal({"COM45", "COM48"}, FreePorts(bt.VSFG空き))
        Assert.Equal({"計量ライン1", "COM46", "無線はかり", "(ZBee用)"}, Cells(bt.VSFG, 1, 1, 2).Concat(Cells(bt.VSFG, 2, 1, 2)))

        Drop(bt, "COM48", 4)
        Assert.Equal({"登録はかり4", "COM48"}, Cells(bt.VSFG, 4, 1, 2))
        Assert.Equal({"COM45"}, FreePorts(bt.VSFG空き))
        ' 戻す on slot 1: COM46 goes back in order.
        bt.VSFG.Select(1, 1, 1, 1, False)
        bt.Cmd_戻す.PerformClick()
        Assert.Equal({"COM45", "COM46"}, FreePorts(bt.VSFG空き))
        Assert.Equal({"", ""}, Cells(bt.VSFG, 1, 1, 2))
        Edit(bt.VSFG, 4, 1, "計量ライン4")
        bt.Cmd登録.PerformClick()

        Assert.Equal({"", "", "0"}, {"ID1", "AD1", "MT1"}.Select(AddressOf IniPort))
        Assert.Equal({"計量ライン4", "48", "1", "47"}, {"ID4", "AD4", "MT4", "ZP"}.Select(AddressOf IniPort))
        Assert.Equal("COM48", F.通信設定.リスト(4, 3))
        Assert.True(F.通信設定.Visible)
    End Sub

    <Fact>
    Public Sub ZBeeRegistersTheScalesThatSendAndSaves()
        ' Slots 1 and 2 hold the names that slot 3's default name would take; the coordinator lacks slot 3's and
        ' slot 6's scales.
        Dim zbee = Sim("zbee", "48", "0013A20040A1B2C3", "0013A20040A1B2C4")
        Sim("serial", "46")
        StartProgram("[Port]" & vbCrLf & "ID1=登録はかり3" & vbCrLf & "AD1=46" & vbCrLf & "MT1=1" & vbCrLf &
                     "ID2=登録はかり3-1" & vbCrLf & "AD2=45" & vbCrLf & "MT2=1" & vbCrLf & "ID3=旧" & vbCrLf & "AD3=0013A20040A1B2C5" & vbCrLf &
                     "MT3=2" & vbCrLf & "ID6=増設" & vbCrLf & "AD6=0013A20040A1B2C6" & vbCrLf & "MT6=2" & vbCrLf)
        F.受信メイン.Show()
        F.通信設定.Show()
        F.通信設定.ZBee設定.PerformClick()
        Dim zb = F.ZBee通信設定
        ' The coordinator's port is chosen from the ports that no scale has.
        Assert.Contains("COM48", zb.ZBee用ポートCmb.Items.Cast(Of String))
        Assert.DoesNotContain("COM46", zb.ZBee用ポートCmb.Items.Cast(Of String))
        zb.ZBee用ポートCmb.SelectedItem = "COM48"
        zb.リスト.Select(1, 1, 1, 1, False)
        zb.選択はかり削除.PerformClick()
        zb.通信はかり検索.PerformClick()
        Assert.Equal("はかり登録停止", zb.通信はかり検索.Text)
        ' The coordinator answers ESC S first (its answer stops the resend timer); then the scales send.
        ReceiveUntil(Function() Not F.受信メイン.TimerResend.Enabled)
        zbee.StandardInput.WriteLine("0013A20040A1B2C4 1.00 kg")
        ReceiveUntil(Function() zb.リスト(1, 0) IsNot Nothing AndAlso zb.リスト(1, 0).ToString <> "")
        zbee.StandardInput.WriteLine("0013A20040A1B2C3 2.00 kg")
        ReceiveUntil(Function() zb.リスト(2, 0) IsNot Nothing AndAlso zb.リスト(2, 0).ToString <> "")
        ' A scale already listed only selects its row.
        zbee.StandardInput.WriteLine("0013A20040A1B2C4 1.10 kg")
        ReceiveUntil(Function() zb.リスト.Row = 1)
        zb.通信はかり検索.PerformClick()
        Assert.Equal({"3", "登録はかり3-2", "0013 A200 40A1 B2C4"}, Cells(zb.リスト, 1, 0, 1, 2))
        Assert.Equal({"4", "登録はかり4", "6"}, Cells(zb.リスト, 2, 0, 1).Concat(Cells(zb.リスト, 3, 0)))
        Assert.Equal(1, zb.リスト.Row)
        zb.接続確認.PerformClick()
        ReceiveUntil(Function() Cells(zb.リスト, 1, 3)(0) <> "")
        Assert.Equal({"OK", "OK", "NG"}, {Cells(zb.リスト, 1, 3)(0), Cells(zb.リスト, 2, 3)(0), Cells(zb.リスト, 3, 3)(0)})
        zb.設定保存.PerformClick()

        Assert.Equal({"登録はかり3-2", "0013A20040A1B2C4", "2"}, {"ID3", "AD3", "MT3"}.Select(AddressOf IniPort))
        Assert.Equal({"登録はかり4", "0013A20040A1B2C3", "2", "48"}, {"ID4", "AD4", "MT4", "ZP"}.Select(AddressOf IniPort))
        Assert.Equal("ZBee", F.通信設定.リスト(3, 2))
    End Sub

    ''' <summary>
    ''' ZBee通信設定's rules: closing without saving restores the coordinator's port; decimals 0 to 3 round capacity
    ''' and interval; a changed function clears the scale's products on saving, a deleted scale takes its products along.
    ''' </summary>
    <Fact>
    Public Sub ZBeeEditsDeletesAndRestoresThePort()
        Sim("serial", "45")
        StartProgram(TwoScales & "ID5=増設" & vbCrLf & "AD5=0013A20040A1B2C5" & vbCrLf & "MT5=2" & vbCrLf)
        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (7, 'みかん', 9.5, 10.5, 1);")
        データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (2, 1, 7);")
        データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (5, 1, 7);")
        pfGetHakariNoMemory()
        F.受信メイン.Show()
        F.通信設定.Show()
        F.通信設定.ZBee設定.PerformClick()
        F.ZBee通信設定.ZBee用ポートCmb.SelectedItem = "COM45"
        Assert.Equal(CShort(45), ZBeeポート番号)
        F.ZBee通信設定.キャンセル.PerformClick()
        Assert.Equal(CShort(47), ZBeeポート番号)

        F.通信設定.ZBee設定.PerformClick()
        Dim zb = F.ZBee通信設定
        Edit(zb.リスト, 1, 5, "12.345")
        Edit(zb.リスト, 1, 7, "5")
        Assert.Equal({"3", "12.345", "0.050"}, {zb.リスト.GetDataDisplay(1, 7), zb.リスト.GetDataDisplay(1, 5), zb.リスト.GetDataDisplay(1, 6)})
        Edit(zb.リスト, 1, 7, "1")
        Assert.Equal({12.3F, 0.1F, 1.0F}, {はかり情報ワーク(2).sCapacity, はかり情報ワーク(2).sScale, CSng(はかり情報ワーク(2).iPoint)})
        Edit(zb.リスト, 1, 4, "その他")
        Assert.Equal(2, はかり情報ワーク(2).iMultiFunction)
        zb.リスト.Select(2, 1, 2, 1, False)
        zb.選択はかり削除.PerformClick()
        Assert.Equal({"", ""}, Cells(zb.リスト, 2, 0, 1))
        zb.設定保存.PerformClick()

        Assert.Equal({"2", "12.3", "0.1", "1", "", "0"}, {"MF2", "WE2", "SI2", "DP2", "AD5", "MT5"}.Select(AddressOf IniPort))
        Assert.Empty(Query("SELECT MNo FROM はかり別設定_記憶なし;"))
    End Sub

    <Fact>
    Public Sub ScaleNamesAreCutTo40ShiftJisBytes()
        Assert.Equal(New String("a"c, 40), CutScaleName(New String("a"c, 41)))
        ' A two-byte character that would reach byte 41 goes whole.
        Assert.Equal("a" & New String("あ"c, 19), CutScaleName("a" & New String("あ"c, 20)))
        Assert.Equal("計量ライン1", CutScaleName("計量ライン1"))
    End Sub

    ''' <summary>Module1's settings writers and readers through DRAVEVIA.ini (Shift_JIS), and the defaults of missing keys.</summary>
    <Fact>
    Public Sub SettingsRoundTripThroughTheIniAndMissingKeysGiveDefaults()
        StartProgram("")
        Assert.Equal({"", "", "0", "0"}, {はかり情報(1).はかり名称, はかり情報(1).ポートORアドレス, はかり情報(1).通信方式.ToString, はかり情報(1).sCapacity.ToString})
        Assert.Equal(CShort(1), ZBeeポート番号)
        Assert.Equal({"0", "0", "00:00", "0", "0", "0"}, {データ削除.ToString, 保存日数.ToString, 集計開始時刻.ToString("HH:mm"), 表示はかり番号.ToString, CSVDayDiv.ToString, CSVSclDiv.ToString})
        Assert.False(bpHakariMemory Or DecideLH Or BeepLH Or AllShow)
        ' A missing HD gives its default "0" (the program's folder is for an empty value).
        Assert.Equal("0", 保存ディレクトリ)

        はかり情報(7).はかり名称 = "第二工場　計量機"
        はかり情報(7).ポートORアドレス = "0013A20040A1B2C3"
        はかり情報(7).通信方式 = 通信方式.ZBee
        はかり情報(7).iMultiFunction = 1
        はかり情報(7).sCapacity = 30.5
        はかり情報(7).sScale = 0.05
        はかり情報(7).iPoint = 2
        はかり情報(7).iDispType = 2
        ZBeeポート番号 = 12
        データ削除 = 1 : 保存日数 = 30 : 最新表示 = 1 : CSVDayDiv = 1 : CSVSclDiv = 0
        集計開始時刻 = #8:30:00 AM#
        bpHakariMemory = True : DecideLH = True : BeepLH = False : AllShow = True
        保存ディレクトリ = "D:\データ"
        表示はかり番号 = 7
        ポート設定ファイル書出(iniファイル名)
        システム設定ファイル書出(iniファイル名)
        保存先設定ファイル書出(iniファイル名)
        表示はかり設定ファイル書出(iniファイル名)
        Assert.Contains("ID7=第二工場　計量機", Ini())

        StartProgram(Ini())
        With はかり情報(7)
            Assert.Equal({"第二工場　計量機", "0013A20040A1B2C3"}, {.はかり名称, .ポートORアドレス})
            Assert.Equal({2, 1, 2, 2}, {CInt(.通信方式), .iMultiFunction, .iPoint, .iDispType})
            Assert.Equal({30.5F, 0.05F}, {.sCapacity, .sScale})
        End With
        Assert.Equal(CShort(12), ZBeeポート番号)
        Assert.Equal({"1", "30", "1", "1", "0", "08:30"}, {データ削除.ToString, 保存日数.ToString, 最新表示.ToString, CSVDayDiv.ToString, CSVSclDiv.ToString, 集計開始時刻.ToString("HH:mm")})
        Assert.Equal({True, True, False, True}, {bpHakariMemory, DecideLH, BeepLH, AllShow})
        Assert.Equal({"D:\データ", "7"}, {保存ディレクトリ, 表示はかり番号.ToString})
    End Sub

    ''' <summary>No to 通信設定's question keeps communication running, and the main screen still asks before it closes.</summary>
    <Fact>
    Public Sub NoToTheQuestionKeepsCommunicationAndTheExitQuestion()
        StartProgram(TwoScales)
        F.受信メイン.Show()
        通信中 = True
        Try
            Answering(DialogResult.No, Sub() F.受信メイン.Cmd通信設定.PerformClick())
            Assert.True(通信中)
            Assert.False(F.通信設定.Visible)
            Assert.Single(Answering(DialogResult.No, AddressOf F.受信メイン.Close))
            Assert.True(F.受信メイン.Visible)
        Finally
            通信中 = False
        End Try
    End Sub

    ''' <summary>Types text into a cell through the grid's editor, as a user does.</summary>
    Private Sub Edit(ByVal g As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        g.StartEditing(row, col)
        Dim ed = g.Controls.Cast(Of Control).First(Function(c) c.Visible AndAlso (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox))
        If TypeOf ed Is ComboBox Then CType(ed, ComboBox).SelectedItem = text Else ed.Text = text
        g.FinishEditing()
    End Sub

    ''' <summary>
    ''' A port dragged from the free list onto a slot: the mouse-down handler's drag number and the dropped
    ''' text (the drag itself is Mono's, which waits for the mouse), then the slot's DragDrop.
    ''' </summary>
    Private Sub Drop(ByVal bt As DRAVEVIA.Bluetooth通信設定, ByVal port As String, ByVal slot As Integer)
        Dim free = bt.VSFG空き, grid = bt.VSFG
        Dim r = Enumerable.Range(1, free.Rows.Count - 1).First(Function(i) CStr(free(i, 0)) = port)
        bt.GetType.GetField("ドラッグ番号", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(bt, CShort(r))
        Dim rc As Drawing.Rectangle = grid.GetType.GetMethod("CellRect", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {slot, 1})
        Dim p = grid.PointToScreen(New Drawing.Point(rc.X + 3, rc.Y + 3))
        Raise(grid, "OnDragDrop", New DragEventArgs(New DataObject(port), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    Private Function Cells(ByVal g As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal ParamArray cols() As Integer) As String()
        Return cols.Select(Function(c) If(g(row, c), "").ToString).ToArray
    End Function

    Private Function FreePorts(ByVal g As C1.Win.C1FlexGrid.C1FlexGrid) As String()
        Return Enumerable.Range(1, g.Rows.Count - 1).Select(Function(i) CStr(g(i, 0))).Where(Function(p) p Like "COM4[5-9]").ToArray
    End Function

    Private Function IniPort(ByVal key As String) As String
        Dim s As String = ""
        DRAVEVIA.WinApi.GetPrivateProfileString("Port", key, "", s, 256, iniファイル名)
        Return s
    End Function

    ''' <summary>Runs 受信メイン's receive routine, as its timer does, until done (or 10 seconds).</summary>
    Private Sub ReceiveUntil(ByVal done As Func(Of Boolean))
        Dim limit = Now.AddSeconds(10)
        Do Until done() OrElse Now > limit
            Raise(F.受信メイン, "計測データ受信", Nothing, EventArgs.Empty)
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>The scale stand-in (serial n, or zbee n and addresses), switched off after the test.</summary>
    Private Function Sim(ByVal ParamArray args() As String) As Process
        Sim = StartSim(String.Join(" ", args))
        Sims.Add(Sim)
    End Function

    ''' <summary>After each test the settings screens go, and the coordinator's port and the stand-ins close.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each fm In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Name <> "受信メイン").ToList
            fm.Dispose()
        Next
        If hSerialPort(0).ToInt32 > 0 Then ClosePort(0)
        For Each p In Sims
            StopSim(p)
        Next
    End Sub
End Class
