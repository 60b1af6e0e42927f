Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports Xunit
Imports DRAVEVIA
Imports DRAVEVIA.Module1

Public Class ProductTests
    ' Two wireless scales the coordinator has (a 定量計量 and a チェッカ), one it does not have, and one
    ' with other decimals; the coordinator on COM56, a serial scale on COM57.
    Private Const A As String = "0013A20040A1B2C3", B As String = "0013A20040A1B2C4", X As String = "0013A20040FFFFFF"
    Private Shared ReadOnly Scales As String = "[Port]" & vbCrLf &
        "ID2=無線A" & vbCrLf & "AD2=" & A & vbCrLf & "MT2=2" & vbCrLf & "MF2=0" & vbCrLf & "WE2=30" & vbCrLf & "SI2=0.01" & vbCrLf & "DP2=2" & vbCrLf &
        "ID3=無線B" & vbCrLf & "AD3=" & B & vbCrLf & "MT3=2" & vbCrLf & "MF3=1" & vbCrLf & "WE3=30" & vbCrLf & "SI3=0.01" & vbCrLf & "DP3=2" & vbCrLf &
        "ID4=無線X" & vbCrLf & "AD4=" & X & vbCrLf & "MT4=2" & vbCrLf & "MF4=0" & vbCrLf & "WE4=30" & vbCrLf & "SI4=0.01" & vbCrLf & "DP4=2" & vbCrLf &
        "ID5=無線Y" & vbCrLf & "AD5=0013A20040EEEEEE" & vbCrLf & "MT5=2" & vbCrLf & "MF5=0" & vbCrLf & "WE5=30" & vbCrLf & "SI5=0.1" & vbCrLf & "DP5=1" & vbCrLf &
        "ZP=56" & vbCrLf
    Private Const Pear As String = "INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (102, '梨', 10, 12, 2);"

    <Fact>
    Public Sub ProductsGoToTheScalesThroughTheCoordinatorAndShowOnThePanels()
        Dim printed As String(), coordinator = StartSim("zbee 56 " & A & " " & B)
        Try
            StartProgram(Scales)
            F.受信メイン.Show()
            Dim fm = F.Form_Hinsyu
            fm.Show()
            Dialogs(Sub() fm.btnAdd.PerformClick(), Master(102, "梨", 10, 12, 2))
            fm.lstMaster.Row = 1
            ' Scales 2, 3 and 4 can take it; scale 5 has other decimals.
            Assert.Equal({True, True, True, False}, Enumerable.Range(1, 4).Select(Function(r) CBool(fm.lstHakari.GetData(r, 7))))
            For r = 1 To 4
                Click(fm.lstHakari, r)
            Next
            Assert.Equal({True, True, True, False}, Enumerable.Range(1, 4).Select(Function(r) CBool(fm.lstHakari.GetData(r, 8))))
            ' 送信 starts communication; scale 4 is not the coordinator's: asked whether to send again.
            Dim said = Dialogs(Sub() fm.btnSend.PerformClick(), Press(DialogResult.No))
            Assert.Equal({"送信が完了しました。" & vbCrLf & "設定できなかったはかりがあります。もう一度送信しますか？"}, said)
            Assert.Equal({False, False, True}, Enumerable.Range(1, 3).Select(Function(r) CBool(fm.lstHakari.GetData(r, 8))))
            fm.Close()
            Assert.Equal("梨", 名称Label(2).Text)
            Assert.Equal("梨", 名称Label(3).Text)
            Assert.Equal("", 名称Label(4).Text)
            Assert.Equal({2102, 3102}, Query("SELECT はかりNo * 1000 + MNo FROM はかり別設定_記憶なし ORDER BY はかりNo;").Select(Function(v) CInt(v)))
        Finally
            StopCommunication()
            printed = StopSim(coordinator)
        End Try
        Assert.Equal({A & " CD01", A & " PL 10.00", A & " PH 12.00", B & " CD01", B & " LL 10.00", B & " LH 12.00"}, printed)
    End Sub

    <Fact>
    Public Sub DroppedProductsFillSlotsThatAreSentAndAFailureNamesScaleSlotAndReason()
        Dim printed As String(), coordinator = StartSim("zbee 56 " & A & " " & B)
        Try
            StartProgram(Scales & "[System]" & vbCrLf & "HK=1" & vbCrLf)
            データベース.Execute(Pear)
            F.受信メイン.Show()
            Dim fm = F.Form_Hinsyu2
            fm.Show()
            fm.lstMaster.Row = 1
            Assert.Equal({"tpHakari2", "tpHakari3", "tpHakari4"}, fm.tcHakari.TabPages.Cast(Of TabPage).Select(Function(p) p.Name))
            fm.tcHakari.SelectedTab = fm.tpHakari2
            ' A drop fills the slot, selected and waiting to be sent; Delete clears a slot.
            Drop(fm.lstMaster, 1, fm.lstHakari2, 3)
            Assert.Equal({"102", "梨", "10.00", "12.00", "2"}, Enumerable.Range(1, 5).Select(Function(c) fm.lstHakari2.GetDataDisplay(3, c)))
            Assert.True(CBool(fm.lstHakari2.GetData(3, 6)) And CBool(fm.lstHakari2.GetData(3, 7)))
            ' A drop on the header fills no row.
            Drop(fm.lstMaster, 1, fm.lstHakari2, 0)
            Assert.Equal("MNo", fm.lstHakari2.GetData(0, 1))
            Drop(fm.lstMaster, 1, fm.lstHakari2, 5)
            Raise(fm.lstHakari2, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Null(fm.lstHakari2.GetData(5, 1))
            Assert.Equal({"送信が完了しました。"}, Dialogs(Sub() fm.btnSend.PerformClick(), Press(DialogResult.OK)))
            Assert.Equal(102, tpHinsyuMemory(2).tHinban(3).iMNo)
            ' Scale 2's slots pasted to scale 4, which the coordinator does not have.
            fm.tsmiCopy.PerformClick()
            fm.tcHakari.SelectedTab = fm.tpHakari4
            Dialogs(Sub() fm.tsmiPaste.PerformClick(), Press(DialogResult.Yes))
            Assert.Equal({"はかりNo4（" & X & "）に正しく設定できませんでした。" & vbCrLf & "品番：3 [CAN受信]"},
                         Dialogs(Sub() fm.btnAllSend.PerformClick(), Press(DialogResult.OK)))
            fm.Close()
            Assert.Equal({23102}, Query("SELECT はかりNo * 10000 + 品番 * 1000 + MNo FROM はかり別設定_記憶あり;").Select(Function(v) CInt(v)))
        Finally
            StopCommunication()
            printed = StopSim(coordinator)
        End Try
        Assert.Equal({A & " CD03", A & " PL 10.00", A & " PH 12.00"}, printed)
    End Sub

    <Fact>
    Public Sub MasterRefusesBadEntriesAndItsChangesFollowIntoTheAssignments()
        StartProgram(Scales)
        F.受信メイン.Show()
        Dim fm = F.Form_Hinsyu
        fm.Show()
        Assert.Equal({"品名を入力してください。", "下限値が上限値を上回っています。"},
                     Dialogs(Sub() fm.btnAdd.PerformClick(), Master(102, " ", 10, 12, 2), Press(DialogResult.OK),
                             Master(102, "梨", 12.5, 12, 2), Press(DialogResult.OK), Master(102, "梨", 10, 12, 2)))
        ' A second 102 is refused by the database, through pfAddMaster's own message.
        Dim said = Dialogs(Sub() fm.btnAdd.PerformClick(), Master(102, "林檎", 1.5, 2.5, 2), Press(DialogResult.OK),
                           Sub(m) CType(m, Form_HinsyuMaster).btnCancel.PerformClick())
        Assert.StartsWith("マスタデータの追加に失敗しました。", said.Single())
        Assert.Equal({"梨"}, Query("SELECT 品名 FROM マスタデータ WHERE MNo = 102;"))
        Assert.Equal({10122}, Query("SELECT 下限値 * 1000 + 上限値 * 10 + 小数点 FROM マスタデータ;").Select(Function(v) CInt(v)))
        Assert.Equal(2, fm.lstMaster.Rows.Count)
        fm.Close()

        ' The assignments are read from real records.
        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (101, '林檎', 1.5, 2.5, 2);")
        データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (2, 1, 102);")
        データベース.Execute("INSERT INTO はかり別設定_記憶あり (はかりNo, 品番, MNo) VALUES (3, 5, 102);")
        Assert.True(pfGetHakariNoMemory() And pfGetHakariMemory())
        Assert.Equal({102, 10, 12, 2}, {tpHinsyuNoMemory(2).tHinban(1).iMNo, tpHinsyuNoMemory(2).tHinban(1).sLower, tpHinsyuNoMemory(2).tHinban(1).sUpper, tpHinsyuNoMemory(2).tHinban(1).iPoint})
        Assert.Equal("梨", tpHinsyuMemory(3).tHinban(5).cName)
        Assert.Equal(-1, tpHinsyuMemory(3).tHinban(4).iMNo)

        fm = F.Form_Hinsyu
        fm.Show()
        ' pfGetMaster filled the list, sorted by MNo; a header click reverses, another column sorts up.
        Assert.Equal({"101", "林檎", "1.50", "2.50", "2"}, Enumerable.Range(0, 5).Select(Function(c) fm.lstMaster.GetDataDisplay(1, c)))
        Click(fm.lstMaster, 0, 0)
        Assert.Equal(102, CInt(fm.lstMaster.GetData(1, 0)))
        Click(fm.lstMaster, 0, 2)
        Assert.Equal(101, CInt(fm.lstMaster.GetData(1, 0)))

        ' 更新 with a new MNo: both assignment tables, the scales' products and the list follow.
        fm.lstMaster.Row = 2
        Dialogs(Sub() fm.btnUpdate.PerformClick(), Master(202, "梨", 10, 12, 2))
        Assert.Equal({202}, Query("SELECT MNo FROM はかり別設定_記憶なし;").Select(Function(v) CInt(v)))
        Assert.Equal({202}, Query("SELECT MNo FROM はかり別設定_記憶あり;").Select(Function(v) CInt(v)))
        Assert.Equal(202, tpHinsyuNoMemory(2).tHinban(1).iMNo)
        Assert.Equal(202, tpHinsyuMemory(3).tHinban(5).iMNo)
        Assert.Equal(202, CInt(fm.lstHakari.GetData(1, 2)))

        ' pfWriteHakariSettings writes the scales' products back, as the settings screen saves them.
        tpHinsyuNoMemory(4).tHinban(1) = tpHinsyuNoMemory(2).tHinban(1)
        Assert.True(pfWriteHakariSettings())
        Assert.Equal({21202, 41202}, Query("SELECT はかりNo * 10000 + 品番 * 1000 + MNo FROM はかり別設定_記憶なし ORDER BY はかりNo;").Select(Function(v) CInt(v)))
        Assert.Equal({35202}, Query("SELECT はかりNo * 10000 + 品番 * 1000 + MNo FROM はかり別設定_記憶あり;").Select(Function(v) CInt(v)))

        ' 削除 asks, then clears it from the master, the tables and the scales.
        Dialogs(Sub() fm.btnDelete.PerformClick(), Press(DialogResult.OK))
        Assert.Equal({101}, Query("SELECT MNo FROM マスタデータ;").Select(Function(v) CInt(v)))
        Assert.Empty(Query("SELECT MNo FROM はかり別設定_記憶なし;"))
        Assert.Empty(Query("SELECT MNo FROM はかり別設定_記憶あり;"))
        Assert.Equal({-1, -1, -1}, {tpHinsyuNoMemory(2).tHinban(1).iMNo, tpHinsyuNoMemory(4).tHinban(1).iMNo, tpHinsyuMemory(3).tHinban(5).iMNo})
        Assert.Null(fm.lstHakari.GetData(1, 2))

        ' A name with an apostrophe is stored as typed, added and edited; the list is sorted by 下限値.
        Dialogs(Sub() fm.btnAdd.PerformClick(), Master(103, "Tom's pear", 1, 2, 2))
        Assert.Equal({"Tom's pear"}, Query("SELECT 品名 FROM マスタデータ WHERE MNo = 103;"))
        fm.lstMaster.Row = 1
        Dialogs(Sub() fm.btnUpdate.PerformClick(), Master(103, "Tom's apple", 1, 2, 2))
        Assert.Equal({"Tom's apple"}, Query("SELECT 品名 FROM マスタデータ WHERE MNo = 103;"))
        fm.Close()
    End Sub

    <Fact>
    Public Sub PanelMenuChoosesTheTextAndReconnectsASerialScale()
        Dim coordinator = StartSim("zbee 56 " & A), serial = StartSim("serial 57")
        Try
            StartProgram("[Port]" & vbCrLf & "ID1=計量ライン" & vbCrLf & "AD1=57" & vbCrLf & "MT1=1" & vbCrLf &
                         "ID2=無線A" & vbCrLf & "AD2=" & A & vbCrLf & "MT2=2" & vbCrLf & "DP2=2" & vbCrLf & "ZP=56" & vbCrLf)
            データベース.Execute(Pear)
            データベース.Execute("INSERT INTO はかり別設定_記憶なし (はかりNo, 品番, MNo) VALUES (2, 1, 102);")
            pfGetHakariNoMemory()
            F.受信メイン.Show()
            F.受信メイン.Label表示初期化()
            Assert.Equal("梨", 名称Label(2).Text)
            F.受信メイン.Cmd通信開始中断.PerformClick()
            Assert.Equal({True, False, False, False}, Menu(1).Select(Function(m) m.Enabled))
            Assert.Equal({False, True, True, True}, Menu(2).Select(Function(m) m.Enabled))

            Raise(名称Label(2), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Menu(2)(2).PerformClick()
            Assert.Equal("下限：10.00", 名称Label(2).Text)
            Assert.Equal({False, False, True, False}, Menu(2).Select(Function(m) m.Checked))
            Assert.Contains("DT2=1", File.ReadAllLines(iniファイル名.Replace("\", "/"), System.Text.Encoding.GetEncoding(932)))

            ' The serial scale is switched off: 再接続 says so at once and again at the check.
            StopSim(serial)
            Raise(名称Label(1), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Dim said = Dialogs(Sub()
                                   Menu(1)(0).PerformClick()
                                   WaitUntil(Function() False, 6000)
                               End Sub, Press(DialogResult.OK), Press(DialogResult.OK))
            Assert.Equal({"はかりNo.1（COM57）と通信できません。" & CR & "はかりの電源が入っているか確認してください。",
                          "再接続に失敗しました。" & CR & " はかりNo.1 の電源が入ってない可能性があります。"}, said)
            ' Switched on again, it reconnects without a word.
            serial = StartSim("serial 57")
            said = Dialogs(Sub()
                               Menu(1)(0).PerformClick()
                               WaitUntil(Function() False, 6000)
                           End Sub)
            Assert.Empty(said)
            Assert.True(CommPortCTSHolding(1))
        Finally
            StopCommunication()
            StopSim(serial)
            StopSim(coordinator)
        End Try
    End Sub

    ''' <summary>The menu items (再接続, 品名, 下限値, 上限値) of a scale's panel.</summary>
    Private Function Menu(ByVal scale As Integer) As ToolStripMenuItem()
        Return 名称Label(scale).ContextMenuStrip.Items.OfType(Of ToolStripMenuItem)().ToArray()
    End Function

    ''' <summary>Ends communication as 通信中断 does, without waiting for the coordinator's answer.</summary>
    Private Sub StopCommunication()
        If 通信中 Then F.受信メイン.通信中断()
        ClosePort(0)
        F.受信メイン.Hide()
    End Sub

    ''' <summary>Runs the action; each modal window it opens is handled by the next step. Gives back the messages shown.</summary>
    Private Function Dialogs(ByVal action As Action, ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim said As New List(Of String), q As New Queue(Of Action(Of Form))(steps), last As Form = Nothing
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(w) w.Visible AndAlso w.Modal)
                                   If top Is Nothing OrElse top Is last OrElse q.Count = 0 Then Return
                                   last = top
                                   Dim text = top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If text IsNot Nothing Then said.Add(CStr(text.GetValue(top)))
                                   ' Run after this tick, so that a window the step opens is answered in turn.
                                   Dim stepNow = q.Dequeue()
                                   top.BeginInvoke(Sub() stepNow(top))
                               End Sub
            t.Start()
            action()
        End Using
        Return said
    End Function

    Private Function Press(ByVal answer As DialogResult) As Action(Of Form)
        Return Sub(w) w.DialogResult = answer
    End Function

    ''' <summary>Fills the product dialog as a user types it and presses 設定.</summary>
    Private Function Master(ByVal mno As Integer, ByVal name As String, ByVal lower As Decimal, ByVal upper As Decimal, ByVal point As Integer) As Action(Of Form)
        Return Sub(w)
                   Dim d = CType(w, Form_HinsyuMaster)
                   d.nudMNo.Value = mno
                   d.txName.Text = name
                   d.nudPoint.Value = point
                   d.nudLower.Value = lower
                   d.nudUpper.Value = upper
                   d.btnRegist.PerformClick()
               End Sub
    End Function

    ''' <summary>A left click on a grid's cell, found through its own HitTest.</summary>
    Private Sub Click(ByVal grid As C1FlexGrid, ByVal row As Integer, Optional ByVal col As Integer = 1)
        Dim p = Spot(grid, row, col)
        Raise(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        Raise(grid, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
    End Sub

    ''' <summary>A master row dragged onto a slot: the data the master list's drag carries, dropped at that slot's place.</summary>
    Private Sub Drop(ByVal master As C1FlexGrid, ByVal row As Integer, ByVal slots As C1FlexGrid, ByVal slot As Integer)
        master.Select(row, 0, row, master.Cols.Count - 1, False)
        Dim p = slots.PointToScreen(Spot(slots, slot, 1))
        Raise(slots, "OnDragDrop", New DragEventArgs(New DataObject(master.Clip), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    Private Function Spot(ByVal grid As C1FlexGrid, ByVal row As Integer, ByVal col As Integer) As Drawing.Point
        For py = 0 To grid.Height - 1 Step 2
            For px = 0 To grid.Width - 1 Step 4
                Dim h = grid.HitTest(px, py)
                If h.Row = row AndAlso h.Column = col Then Return New Drawing.Point(px + 2, py + 2)
            Next
        Next
        Throw New InvalidOperationException("row " & row & " is not in view")
    End Function
End Class
