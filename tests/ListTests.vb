Imports System.Windows.Forms
Imports Xunit
Imports DRAVEVIA.Module1

''' <summary>
''' The receive list (受信リスト), the display-item screen (表示項目選択) and the settings screen (設定),
''' driven through their own handlers on records written into 受信データ.
''' </summary>
Public Class ListTests
    ''' <summary>
    ''' Two scales and ST=00:00, so an aggregation day runs from midnight to midnight. Each test
    ''' appends its own [System] keys.
    ''' </summary>
    Private Const Scales As String = "[Port]" & vbCrLf & "ID1=ライン1" & vbCrLf & "AD1=20" & vbCrLf & "MT1=1" & vbCrLf &
                                     "ID2=ライン2" & vbCrLf & "AD2=21" & vbCrLf & "MT2=1" & vbCrLf & "[System]" & vbCrLf & "ST=00:00" & vbCrLf

    <Fact>
    Public Sub ListShowsTheDaysRowsAndTheChosenScaleAndTakesNewOnes()
        ' DLH=1 is set for the Over and Under marks asserted below.
        Start("DLH=1" & vbCrLf & "FD=111111" & vbCrLf)
        ' 日付 is the start of the current aggregation day. The record two hours before it falls on
        ' the day before and is not listed.
        Dim t0 As Date = 日付
        AddRecord(t0.AddHours(-2), 1, "NW", 10.0)
        AddRecord(t0.AddHours(1), 1, "NW", 10.6, "LL", 9.8, "LH", 10.4)
        AddRecord(t0.AddHours(2), 2, "NW", 5.0)
        AddRecord(t0.AddHours(3), 1, "NW", 9.5, "LL", 9.8, "LH", 10.4)
        Try
            OpenList()
            Assert.Equal({"日付", "時刻", "シリアル", "はかりNo", "単位", "MNo", "正味重量"}, Captions().Take(7))
            ' 10.6 is above LH 10.4, which gives Over. 9.5 is below LL 9.8, which gives Under. The
            ' 5.0 without limits gets no mark. Serials count from 1 within the day.
            Assert.Equal({CStr(t0.Date), "1:00:00", "1", "1", "kg", "10.6", "Over"}, {Cell(1, "日付"), Cell(1, "時刻"), Cell(1, "シリアル"), Cell(1, "はかりNo"), Cell(1, "単位"), Cell(1, "正味重量"), Mark(1)})
            Assert.Equal({"2", "5", ""}, {Cell(2, "はかりNo"), Cell(2, "正味重量"), Mark(2)})
            Assert.Equal({"3", "9.5", "Under"}, {Cell(3, "シリアル"), Cell(3, "正味重量"), Mark(3)})
            ' The header and three rows.
            Assert.Equal(4, F.受信リスト.VSFG.Rows.Count)

            ' The scale choice is kept as DSP=2, and the list then shows only scale 2's row.
            F.受信リスト.Combo表示.SelectedIndex = F.受信リスト.Combo表示.FindStringExact("No.2")
            WaitList()
            Assert.Contains("DSP=2", Ini())
            Assert.Equal("ライン2", F.受信リスト.はかり名称表示Label.Text)
            Assert.Equal({"2", "5"}, {Cell(1, "はかりNo"), Cell(1, "正味重量")})
            Assert.Equal(2, F.受信リスト.VSFG.Rows.Count)

            ' A weighing as 計測データ受信 hands it on: the new record of the shown scale joins the list.
            AddRecord(t0.AddHours(4), 1, "NW", 10.0)
            AddRecord(t0.AddHours(5), 2, "NW", 5.5)
            受信データ書込()
            ' Of the two new records only scale 2's joins, as serial 2; scale 1's stays out.
            Assert.Equal(3, F.受信リスト.VSFG.Rows.Count)
            Assert.Equal({"2", "5.5"}, {Cell(2, "シリアル"), Cell(2, "正味重量")})
        Finally
            CloseScreens()
        End Try
    End Sub

    <Fact>
    Public Sub DisplayItemsSaveWritesTheFlagsAndReloadsTheList()
        ' FD's first flag off hides 日付, so 時刻 is the first column.
        Start("FD=011111" & vbCrLf)
        AddRecord(日付.AddHours(1), 1, "NW", 10.0, "PL", 9.0)
        Try
            OpenList()
            Assert.Equal("時刻", Captions()(0))
            Assert.Contains("定量計量下限値", Captions())

            F.表示項目選択.Show()
            Assert.False(F.表示項目選択.List表示フィールド.GetItemChecked(0))
            Assert.Equal("定量計量下限値", F.表示項目選択.リスト(3, 2))
            F.表示項目選択.List表示フィールド.SetItemChecked(0, True)
            ' Editing row 3's check cell (PL) toggles its display off. Checking item 0 turns 日付 on
            ' again.
            F.表示項目選択.リスト.StartEditing(3, 5)
            F.表示項目選択.設定保存.PerformClick()
            ' Saving reloads the list in the background.
            WaitList()

            Assert.Contains("FD=111111", Ini())
            Assert.False(CBool(Query("SELECT 表示 FROM 受信データヘッダ情報 WHERE ヘッダ = 'PL';")(0)))
            Assert.True(CBool(Query("SELECT 表示 FROM 受信データヘッダ情報 WHERE ヘッダ = 'NW';")(0)))
            Assert.Equal({"日付", "時刻"}, Captions().Take(2))
            Assert.DoesNotContain("定量計量下限値", Captions())
            Assert.Equal("10", Cell(1, "正味重量"))
        Finally
            CloseScreens()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSaveWritesSystemAndShowsThePastDayFromTheStartTime()
        Start("FD=111111" & vbCrLf)
        ' With ST=00:00, 日付 is today at midnight.
        Dim y As Date = 日付.AddDays(-1)
        AddRecord(y.AddHours(5), 1, "NW", 1.0)
        AddRecord(y.AddHours(10), 1, "NW", 2.0)
        AddRecord(日付.AddHours(5), 2, "NW", 3.0)
        AddRecord(日付.AddHours(7), 1, "NW", 4.0)
        Try
            OpenList()
            Assert.Equal({"3", "4"}, {Cell(1, "正味重量"), Cell(2, "正味重量")})

            With F.設定
                .Show()
                .Check過去データ表示.Checked = True
                .DateTimePicker.Value = y
                ' Index 6 gives ST=06:00.
                .Combo時.SelectedIndex = 6
                .Optionデータ削除あり.Checked = True
                .Text保存日数.Text = "20"
                .CheckLatestData.Checked = True
                .optHakariMemory.Checked = True
                .CheckDecideLH.Checked = True
                .CheckBeepLH.Checked = True
                .Cmd設定.PerformClick()
            End With
            ' In past view the day is y from 06:00 to 06:00. y+5h (1.0) falls before it and 日付+7h
            ' (4.0) after it, which leaves 2.0 and 3.0.
            WaitList()

            For Each kv In {"DHN=20", "ST=06:00", "LT=1", "HK=1", "DLH=1", "BLH=1", "AS=0"}
                Assert.Contains(kv, Ini())
            Next
            ' y at the new start time.
            Assert.Equal(y.AddHours(6), 日付)
            Assert.True(PastView)
            Assert.Equal({"2", "3"}, {Cell(1, "正味重量"), Cell(2, "正味重量")})
            Assert.Equal(3, F.受信リスト.VSFG.Rows.Count)
        Finally
            CloseScreens()
        End Try
    End Sub

    ''' <summary>More than 60 days or no number is refused; 0 with deletion on keeps the days; header columns alone count as display items.</summary>
    <Fact>
    Public Sub SettingsRefuseOver60DaysOrTextKeepDaysOnZeroAndTakeHeaderColumnsAlone()
        ' DHN=15 is the value that a later 0 with deletion on must leave unchanged. FD=000000
        ' turns every item flag off.
        Start("DHN=15" & vbCrLf & "FD=000000" & vbCrLf)
        AddRecord(日付.AddDays(-3), 1, "NW", 1.0)
        AddRecord(日付.AddHours(1), 1, "NW", 2.0)
        Try
            OpenList()
            ' With every flag off, the header columns alone are shown, 正味重量 first.
            Assert.Equal({"正味重量"}, Captions().Take(1))
            F.設定.Show()
            F.設定.Text保存日数.Text = "61"
            ' 61 is refused with one message and nothing is saved, so AS= is still absent.
            Assert.Single(Answering(DialogResult.OK, Sub() F.設定.Cmd設定.PerformClick()))
            Assert.DoesNotContain("AS=", Ini())
            F.設定.Text保存日数.Text = "abc" ' pasted
            Assert.Single(Answering(DialogResult.OK, Sub() F.設定.Cmd設定.PerformClick()))
            Assert.DoesNotContain("AS=", Ini())

            F.設定.Text保存日数.Text = "0"
            F.設定.OptAllShow.Checked = True
            ' 0 passes without a message. DHN keeps 15 while AS=1 is saved.
            Assert.Empty(Answering(DialogResult.OK, Sub() F.設定.Cmd設定.PerformClick()))
            WaitList()
            Assert.Contains("DHN=15", Ini())
            Assert.Contains("AS=1", Ini())
            ' AS=1 lists every day, so the record from three days back comes first.
            Assert.Equal({"1", "2"}, {Cell(1, "正味重量"), Cell(2, "正味重量")})

            F.設定.Show()
            F.設定.Optionデータ削除なし.Checked = True
            F.設定.Cmd設定.PerformClick()
            ' Turning deletion off sets the days to 0 and writes DHN=0.
            Assert.Equal(CShort(0), 保存日数)
            Assert.Contains("DHN=0", Ini())
        Finally
            CloseScreens()
        End Try
    End Sub

    ''' <summary>A saved scale that no longer has a name: the list falls back to 全て and shows every scale's rows.</summary>
    <Fact>
    Public Sub ListOfASavedScaleWithoutANameShowsAll()
        ' DSP=3 names a scale that has no ID, since only two are configured.
        Start("FD=111111" & vbCrLf & "DSP=3" & vbCrLf)
        AddRecord(日付.AddHours(1), 1, "NW", 1.0)
        AddRecord(日付.AddHours(2), 2, "NW", 2.0)
        Try
            OpenList()
            Assert.Equal("全て", F.受信リスト.Combo表示.Text)
            ' The fallback is written back as DSP=0.
            Assert.Contains("DSP=0", Ini())
            Assert.Equal({"1", "2"}, {Cell(1, "正味重量"), Cell(2, "正味重量")})
        Finally
            CloseScreens()
        End Try
    End Sub

    <Fact>
    Public Sub ListColoursRowsOutsideTheLimitsOnlyWhenColouringIsOn()
        Start("DLH=1" & vbCrLf & "FD=111111" & vbCrLf)
        ' Each row holds the expected mark, then field and value pairs for one record. 10.4 on LH
        ' gets no mark, and LL and LH both 0 mean no limit. With PL 100 and PH 5, 106 is Over and
        ' 104 is not, so the upper bound is PL + PH = 105. 99 is Under with or without PH.
        Dim rows As Object()() = {
            New Object() {"Over", "NW", 10.6, "LL", 9.8, "LH", 10.4},
            New Object() {"", "NW", 10.4, "LL", 9.8, "LH", 10.4},
            New Object() {"Under", "NW", 9.7, "LL", 9.8},
            New Object() {"Over", "NW", 11.0, "LH", 10.4},
            New Object() {"", "NW", 5.0, "LL", 0.0, "LH", 0.0},
            New Object() {"Over", "NW", 106.0, "PL", 100.0, "PH", 5.0},
            New Object() {"", "NW", 104.0, "PL", 100.0, "PH", 5.0},
            New Object() {"Under", "NW", 99.0, "PL", 100.0, "PH", 5.0},
            New Object() {"Under", "NW", 99.0, "PL", 100.0}}
        For i = 0 To rows.Length - 1
            ' Skip(1) drops the mark. Placing the records a minute apart keeps the rows in this
            ' order.
            AddRecord(日付.AddMinutes(i + 1), 1, rows(i).Skip(1).ToArray())
        Next
        Try
            OpenList()
            Assert.Equal(rows.Select(Function(r) CStr(r(0))), Enumerable.Range(1, rows.Length).Select(Function(r) Mark(r)))
            DecideLH = False
            ' With DecideLH off, the full rewrite clears every mark.
            F.受信リスト.全受信データ書込()
            WaitList()
            Assert.All(Enumerable.Range(1, rows.Length), Sub(r) Assert.Equal("", Mark(r)))
        Finally
            CloseScreens()
        End Try
    End Sub

    ''' <summary>The poll turns the day over to the last aggregation start passed and reloads the open list.</summary>
    <Fact>
    Public Sub DayTurnsOverToTheLastAggregationStartPassed()
        ' The start time is set an hour ahead, and 日付 is set to today at that time, a day not
        ' begun yet. The tick must move 日付 back to the last start already passed.
        Start("FD=111111" & vbCrLf)
        集計開始時刻 = CDate(Now.AddHours(1).ToString("HH:mm"))
        日付 = Date.FromOADate(Today.ToOADate + 集計開始時刻.ToOADate)
        ' Thirty minutes ago, inside the aggregation day that began before now.
        AddRecord(Now.AddMinutes(-30), 1, "NW", 7.0)
        Try
            OpenList()
            ' The poll's tick handler is run once directly.
            Raise(F.受信メイン, "Timer問い合わせ_Tick", Nothing, EventArgs.Empty)
            WaitList()
            ' The new 日付 lies within the last day and keeps the start time.
            Assert.InRange(Now - 日付, TimeSpan.Zero, TimeSpan.FromDays(1))
            Assert.Equal(集計開始時刻.TimeOfDay, 日付.TimeOfDay)
            Assert.Equal("7", Cell(1, "正味重量"))
        Finally
            CloseScreens()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedRowsOfTheShownScaleAfterYes()
        ' With DSP=1 the list shows scale 1 only. 0.5 lies on the day before, so the rows are 1.0,
        ' 3.0 and 4.0.
        Start("FD=111111" & vbCrLf & "DSP=1" & vbCrLf)
        AddRecord(日付.AddHours(-1), 1, "NW", 0.5)
        AddRecord(日付.AddHours(1), 1, "NW", 1.0)
        AddRecord(日付.AddHours(2), 2, "NW", 2.0)
        AddRecord(日付.AddHours(3), 1, "NW", 3.0)
        AddRecord(日付.AddHours(4), 1, "NW", 4.0)
        Try
            OpenList()
            ' Selects rows 2 and 3, the 3.0 and 4.0 records.
            F.受信リスト.VSFG.Select(2, 0, 3, 0, False)
            Assert.Single(Answering(DialogResult.No, Sub() F.受信リスト.Cmd削除.PerformClick()))
            ' No deletes nothing.
            Assert.Equal(5, Query("SELECT NW FROM 受信データ;").Count)
            Assert.Single(Answering(DialogResult.Yes, Sub() F.受信リスト.Cmd削除.PerformClick()))
            WaitList()
            ' Yes deletes only those two; the day before's 0.5 and scale 2's 2.0 stay.
            Assert.Equal({0.5, 1.0, 2.0}, Query("SELECT NW FROM 受信データ ORDER BY 受信日時;").Select(Function(v) CDbl(v)))
            ' The header and the 1.0 row.
            Assert.Equal(2, F.受信リスト.VSFG.Rows.Count)
        Finally
            CloseScreens()
        End Try
    End Sub

    ''' <summary>No to the list's 通信設定 question keeps communication and the main screen's exit question.</summary>
    <Fact>
    Public Sub ListCommSettingsAnsweredNoKeepsTheExitQuestion()
        Start("FD=111111" & vbCrLf)
        Try
            OpenList()
            通信中 = True
            ' With 通信中 on, 通信設定 asks first. No leaves communication on, the list open and the main
            ' screen's flag unset.
            Assert.Single(Answering(DialogResult.No, Sub() F.受信リスト.Cmd通信設定.PerformClick()))
            Assert.True(通信中)
            Assert.True(F.受信リスト.Visible)
            Assert.False(F.受信メイン.通信設定画面表示遷移FLG)
        Finally
            通信中 = False
            CloseScreens()
        End Try
    End Sub

    ''' <summary>Saving with nothing checked is refused; キャンセル leaves what was saved, which the screen shows again.</summary>
    <Fact>
    Public Sub DisplayItemsRefuseNothingCheckedAndCancelKeepsTheSaved()
        ' FD=100000 leaves only item 0 checked.
        Start("FD=100000" & vbCrLf)
        Try
            F.表示項目選択.Show()
            F.表示項目選択.List表示フィールド.SetItemChecked(0, False)
            ' Editing column 5 toggles each header row's display off. With item 0 unchecked,
            ' nothing is chosen.
            For r = 1 To 6
                F.表示項目選択.リスト.StartEditing(r, 5)
            Next
            ' The save is refused with one message, and FD is not rewritten.
            Assert.Single(Answering(DialogResult.OK, Sub() F.表示項目選択.設定保存.PerformClick()))
            Assert.Contains("FD=100000", Ini())
            F.表示項目選択.キャンセル.PerformClick()
            ' キャンセル writes nothing, so every header row is still shown in the table.
            Assert.All(Query("SELECT 表示 FROM 受信データヘッダ情報;"), Sub(v) Assert.True(CBool(v)))
            F.表示項目選択.Show()
            Assert.True(F.表示項目選択.List表示フィールド.GetItemChecked(0))
            Assert.True(CBool(F.表示項目選択.リスト(1, 5)))
            F.表示項目選択.キャンセル.PerformClick()
        Finally
            CloseScreens()
        End Try
    End Sub

    <Fact>
    Public Sub DisplayItemsTotalOnlyNumericHeaders()
        Start("")
        ' A date column DT and its header row, with 合計可能 True and 合計処理 False.
        Assert.True(DB列追加("受信データ", "DT", CStr(DataTypes.Date型)))
        Dim rs = データベース.OpenRecordset("SELECT * FROM 受信データヘッダ情報;", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        rs.AddNew() : rs.Fields("ヘッダ").Value = "DT" : rs.Fields("意味").Value = "日時" : rs.Fields("重量フラグ").Value = False
        rs.Fields("表示").Value = True : rs.Fields("合計処理").Value = False : rs.Fields("合計可能").Value = True
        rs.Update() : rs.Close()
        ヘッダ管理設定ファイル読込()
        Try
            F.表示項目選択.Show()
            ' The header settings were read again above, so the screen lists DT as row 7.
            Assert.Equal("日時", F.表示項目選択.リスト(7, 2))
            F.表示項目選択.リスト.StartEditing(7, 6)
            F.表示項目選択.リスト.StartEditing(2, 6)
            ' Editing DT's total cell leaves it empty; its column holds dates.
            Assert.Equal("", F.表示項目選択.リスト(7, 6))
            F.表示項目選択.設定保存.PerformClick()
            ' Sorted by name: after the edit on row 2, CD is totalled while DT and PL are not.
            Assert.Equal({True, False, False}, Query("SELECT 合計処理 FROM 受信データヘッダ情報 WHERE ヘッダ IN ('CD', 'DT', 'PL') ORDER BY ヘッダ;").Select(Function(v) CBool(v)))
        Finally
            CloseScreens()
        End Try
    End Sub

    ''' <summary>The program as Sub Main leaves it: its folder and the main screen shown.</summary>
    Private Shared Sub Start(ByVal system As String)
        StartProgram(Scales & system)
        F.受信メイン.Show()
    End Sub

    ''' <summary>詳細 on the main screen: the receive list, loaded.</summary>
    Private Shared Sub OpenList()
        ' 詳細 opens the list, which loads in the background.
        F.受信メイン.詳細.PerformClick()
        WaitList()
    End Sub

    ''' <summary>Waits until the list's background load has ended.</summary>
    Private Shared Sub WaitList()
        ' Lets pending events run, so the load has started before the wait looks at IsBusy.
        Application.DoEvents()
        ' The wait ends when the list is enabled again and its worker is no longer busy.
        WaitUntil(Function() F.受信リスト.Enabled AndAlso Not F.受信リスト.BackgroundWorker1.IsBusy, 20000)
    End Sub

    Private Shared Function Captions() As String()
        ' Row 0 holds the column captions.
        Return Enumerable.Range(0, F.受信リスト.VSFG.Cols.Count).Select(Function(c) CStr(F.受信リスト.VSFG(0, c))).ToArray()
    End Function

    Private Shared Function Cell(ByVal row As Integer, ByVal caption As String) As String
        ' Finds the column by its caption, so the tests do not depend on column order.
        Return CStr(F.受信リスト.VSFG(row, Array.IndexOf(Captions(), caption)))
    End Function

    ''' <summary>"Over", "Under" or "" as DecideOverUnder styled the row.</summary>
    Private Shared Function Mark(ByVal row As Integer) As String
        With F.受信リスト.VSFG
            ' Compares the row's style with the grid's named styles by reference.
            Return If(.Rows(row).Style Is .Styles("Over"), "Over", If(.Rows(row).Style Is .Styles("Under"), "Under", ""))
        End With
    End Function

    ''' <summary>Leaves no screen open and the program's view settings as at a start.</summary>
    Private Shared Sub CloseScreens()
        ' The list and the main screen are handled below. The other forms are copied out first,
        ' since Close changes OpenForms.
        For Each frm In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot F.受信リスト AndAlso x IsNot F.受信メイン).ToList()
            frm.Close()
        Next
        ' The list is disposed, not only closed, before the next test opens it.
        F.受信リスト.Dispose()
        F.受信メイン.Hide()
        ' PastView is shared state that the settings test turns on.
        PastView = False
    End Sub
End Class
