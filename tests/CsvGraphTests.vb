Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports DRAVEVIA.Module1

''' <summary>CSV書出 and グラフ on records of two days and two scales with known weights (aggregation start 04:00).</summary>
Public Class CsvGraphTests
    Implements IDisposable
    ''' <summary>
    ''' Midnight of the run's date. Every record is placed by hours from it, so with the 04:00 start
    ''' the day before spans D-20h to D+4h, and D+2h (10.4 kg) still belongs to it.
    ''' </summary>
    Private ReadOnly D As Date = Today
    Private ReadOnly OutDir As String = Path.Combine(ProgramDir, "csvout")
    ''' <summary>
    ''' Captions of the modal windows AnsweringSave answered. The list is cleared at the start of
    ''' each call, so an assertion sees only the windows of the last action.
    ''' </summary>
    Private ReadOnly Seen As New List(Of String)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from this same program
    ''' state, the same masters and the same nine records.
    ''' </summary>
    Public Sub New()
        ' Two scales named ライン1 and ライン2; the exported file names carry these names.
        StartProgram("[Port]" & vbCrLf & "ID1=ライン1" & vbCrLf & "AD1=30" & vbCrLf & "MT1=1" & vbCrLf & "DS1=2" & vbCrLf &
                     "ID2=ライン2" & vbCrLf & "AD2=31" & vbCrLf & "MT2=1" & vbCrLf & "DS2=1" & vbCrLf &
                     "[System]" & vbCrLf & "ST=04:00" & vbCrLf & "FD=111111" & vbCrLf)
        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (1, 'りんご', 10, 11, 2);")
        データベース.Execute("INSERT INTO マスタデータ (MNo, 品名, 下限値, 上限値, 小数点) VALUES (2, 'みかん', 4, 6, 1);")
        ' The day before (04:00 to 04:00, so today's 02:00 belongs to it) and today.
        Add(D.AddHours(-14), 1, 1, 9.8) : Add(D.AddHours(2), 1, 1, 10.4) : Add(D.AddHours(-13), 2, 2, 4.5)
        ' Today on scale 1 the weights are 10.25 + 10.5 + 10.75 = 31.5, the total asserted for its
        ' day file; the last of them is MNo 2.
        Add(D.AddHours(10), 1, 1, 10.25) : Add(D.AddHours(11), 1, 1, 10.5) : Add(D.AddHours(12), 1, 2, 10.75)
        ' Today on scale 2 the weights are 5.0 + 5.5 + 6.0 = 16.5. With the day before's 4.5, the
        ' scale's total over both days is 21.
        Add(D.AddHours(10.5), 2, 2, 5.0) : Add(D.AddHours(11.5), 2, 2, 5.5) : Add(D.AddHours(12.5), 2, 2, 6.0)
        F.受信メイン.Show() ' CSV書出 and グラフ are opened from it
        ' A folder left by an earlier test is removed first, so the file counts asserted later
        ' hold.
        If Directory.Exists(OutDir) Then Directory.Delete(OutDir, True)
        Directory.CreateDirectory(OutDir)
    End Sub

    ' A failed test leaves no screen but the main one open (CSV書出 exports at once while グラフ is shown).
    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied with ToList first, because each Close removes a form from it while
        ' the loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Name <> "受信メイン").ToList
            f.Close()
        Next
        ' AllShow is shared state that GraphForOneProductAndForAllData turns on. Left True, it
        ' would widen the graph of a later test to all days.
        AllShow = False
    End Sub

    ''' <summary>
    ''' CD is given the MNo, so the exported 品番 column shows the same number as MNo.
    ''' </summary>
    Private Sub Add(ByVal At As Date, ByVal Scale As Short, ByVal MNo As Integer, ByVal NW As Double)
        AddRecord(At, Scale, "MNo", MNo, "NW", NW, "CD", MNo)
    End Sub

    ' Runs Action while a timer answers the modal windows it opens, as a user would: the save dialog gets
    ' FileName in its file name box and Save, a message OK; Seen keeps their captions.
    Private Sub AnsweringSave(ByVal FileName As String, ByVal Action As Action)
        ' Holds the forms already answered. A clicked dialog can still be open on the next 200 ms
        ' tick and must not be answered twice.
        Dim Done As New HashSet(Of Form)
        Seen.Clear()
        ' A Windows Forms timer ticks on the UI thread, and it also ticks inside the modal loop
        ' that Action blocks in; that is what lets the handler reach the dialogs. Using stops the
        ' timer once Action returns.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso f.Modal AndAlso Done.Add(f) Then
                                           Seen.Add(f.Text)
                                           ' The file name box is the combo box whose text is
                                           ' exactly fourteen digits. A message box has no such
                                           ' box, so nothing is typed there.
                                           Dim Box As ComboBox = Controls(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text Like "##############")
                                           If Box IsNot Nothing Then Box.Text = FileName
                                           Dim Ok As Button = Controls(f).OfType(Of Button).FirstOrDefault(Function(c) c.Text = "Save" OrElse c.Text = "OK")
                                           If Ok Is Nothing Then f.Close() Else Ok.PerformClick() ' any other question is closed unanswered
                                           ' Only one form is handled per tick; a dialog opened by
                                           ' this click is answered on a later tick.
                                           Exit For
                                       End If
                                   Next
                               End Sub
            ' The timer is started before Action, since Action returns only after its dialogs are
            ' closed.
            t.Start()
            Action()
        End Using
    End Sub

    Private Shared Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        ' Yields each child and then that child's own children, depth first, so controls nested in
        ' a dialog's panels are found too.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    ' Checks every day and scale with the form's own buttons, sets the layout and exports to OutDir\Name through 上記内容で実行.
    Private Sub Export(ByVal Name As String, ByVal DayDiv As Boolean, ByVal ScaleDiv As Boolean)
        ' Both ON buttons check every row of the day list and of the scale list.
        F.CSV書出.Cmd日付ON.PerformClick()
        F.CSV書出.CmdはかりON.PerformClick()
        ' DayDiv adds the aggregation day as _yyMMdd to the file name, and ScaleDiv adds
        ' _はかりNo1_ライン1 and the like. With both set there is one file per day and scale, four here.
        F.CSV書出.CheckBoxDayDiv.Checked = DayDiv
        F.CSV書出.CheckBoxScaleDiv.Checked = ScaleDiv
        AnsweringSave(Path.Combine(OutDir, Name), Sub() F.CSV書出.Button1.PerformClick())
    End Sub

    Private Function Lines(ByVal Name As String) As String()
        ' Code page 932 is Shift_JIS, the encoding the exported files are read in.
        Return File.ReadAllLines(Path.Combine(OutDir, Name), System.Text.Encoding.GetEncoding(932))
    End Function

    Private Function Figures() As String
        ' Joins the count, total, mean, standard deviation, maximum and minimum with spaces. An
        ' empty label leaves two spaces in a row.
        Return String.Join(" ", F.グラフ.Label合計個数.Text, F.グラフ.Label合計値.Text, F.グラフ.Label平均値.Text, F.グラフ.Label標準偏差.Text, F.グラフ.Label最大値.Text, F.グラフ.Label最小値.Text)
    End Function

    ' The histogram's bar heights.
    Private Function Bars() As Double()
        ' First series of the first chart group; the Y value of each point is one bar's count.
        Dim s = F.グラフ.Chart.ChartGroups(0).ChartData.SeriesList(0)
        Return Enumerable.Range(0, s.PointData.Length).Select(Function(i) s.Y(i)).ToArray
    End Function

    Private Shared Function Counts(ByVal Length As Integer, ParamArray Bins() As Integer) As Double()
        ' Starts as all zeros, and each index in Bins adds one. An index given twice makes a bar
        ' of 2, as 15 does in Counts(17, 0, 1, 2, 15, 15, 16).
        Dim r(Length - 1) As Double
        For Each b In Bins
            r(b) += 1
        Next
        Return r
    End Function

    <Fact>
    Public Sub ExportJobWritesAFilePerDayAndScaleWithTotals()
        F.CSV書出.Show()
        Export("out.csv", True, True)
        F.CSV書出.Close()
        ' The save dialog comes first, then the program's message.
        Assert.Equal({"Save As", "DRAVEVIA"}, Seen)
        ' File names carry the aggregation day as yyMMdd, while the rows inside keep each
        ' weighing's real date.
        Dim y As String = D.AddDays(-1).ToString("yyMMdd"), t As String = D.ToString("yyMMdd")
        ' Scale 1 on the day before: a summary block (9.8 + 10.4 = 20.2) and two blank lines come
        ' ahead of the column header. Today's 02:00 record is in this file as serial 2.
        Assert.Equal({"計量集計結果", "データ名,合計値", "正味重量,20.2", "", "",
                      """日付"",""時刻"",""シリアル"",""はかりNo"",""単位"",""MNo"",""正味重量"",""品番"",""定量計量下限値"",""定量計量上限値"",""チェッカ下限値"",""チェッカ上限値""",
                      D.AddDays(-1).ToString("yyyy/MM/dd") & ",10:00:00,1,1,kg,1,9.8,1,,,,",
                      D.ToString("yyyy/MM/dd") & ",02:00:00,2,1,kg,1,10.4,1,,,,"}, Lines("out_はかりNo1_ライン1_" & y & ".csv"))
        Assert.Equal("正味重量,31.5", Lines("out_はかりNo1_ライン1_" & t & ".csv")(2))
        ' Five summary lines, the column header and today's three records on scale 2.
        Assert.Equal(9, Lines("out_はかりNo2_ライン2_" & t & ".csv").Length)
        Assert.Equal("正味重量,4.5", Lines("out_はかりNo2_ライン2_" & y & ".csv")(2))
        ' Two days times two scales.
        Assert.Equal(4, Directory.GetFiles(OutDir).Length)
        ' The chosen folder and both layout checks are kept in the ini.
        Assert.Contains("HD=" & OutDir, Ini())
        Assert.Contains("CDD=1", Ini())
        Assert.Contains("CSD=1", Ini())
    End Sub

    <Fact>
    Public Sub ExportInOneFilePerDayAndPerScale()
        ShowFourFields() ' only 日付, 時刻, はかりNo and NW
        F.CSV書出.Show()
        Export("all.csv", False, False)
        Export("day.csv", True, False)
        Export("scale.csv", False, True)
        F.CSV書出.Close()
        Dim y As String = D.AddDays(-1).ToString("yyyy/MM/dd"), t As String = D.ToString("yyyy/MM/dd")
        ' Without ScaleDiv there is no summary block, only the header and all nine records in time
        ' order. Whole numbers print without decimals, as 5 and not 5.0.
        Assert.Equal({"""日付"",""時刻"",""はかりNo"",""正味重量""", y & ",10:00:00,1,9.8", y & ",11:00:00,2,4.5", t & ",02:00:00,1,10.4",
                      t & ",10:00:00,1,10.25", t & ",10:30:00,2,5", t & ",11:00:00,1,10.5", t & ",11:30:00,2,5.5", t & ",12:00:00,1,10.75", t & ",12:30:00,2,6"}, Lines("all.csv"))
        ' The day before holds the first three records, today's 02:00 included.
        Assert.Equal(Lines("all.csv").Take(4), Lines("day_" & D.AddDays(-1).ToString("yyMMdd") & ".csv"))
        ' Today's file repeats the header ahead of the six records that follow.
        Assert.Equal(Lines("all.csv").Take(1).Concat(Lines("all.csv").Skip(4)), Lines("day_" & D.ToString("yyMMdd") & ".csv"))
        ' Split by scale, the summary comes back: 9.8 + 10.4 + 10.25 + 10.5 + 10.75 = 51.7 over
        ' both days.
        Assert.Equal({"計量集計結果", "データ名,合計値", "正味重量,51.7", "", "", """日付"",""時刻"",""はかりNo"",""正味重量""",
                      y & ",10:00:00,1,9.8", t & ",02:00:00,1,10.4", t & ",10:00:00,1,10.25", t & ",11:00:00,1,10.5", t & ",12:00:00,1,10.75"}, Lines("scale_はかりNo1_ライン1.csv"))
        ' 4.5 + 5 + 5.5 + 6 = 21.
        Assert.Equal("正味重量,21", Lines("scale_はかりNo2_ライン2.csv")(2))
        ' all.csv, two day files and two scale files.
        Assert.Equal(5, Directory.GetFiles(OutDir).Length)
    End Sub

    ' Shows only 日付, 時刻, はかりNo and NW, as 表示項目選択 leaves them.
    Private Sub ShowFourFields()
        表示フィールド = "110100"
        汎用表示フィールド = "100000"
    End Sub

    <Fact>
    Public Sub DeleteAfterExportLeavesTheOthersAndAnEmptyChoiceWritesNothing()
        F.CSV書出.Show()
        Dim Choose = Sub()
                         ' Row 1 of the day list is the day before and row 2 of the scale list is
                         ' scale 2. The only record chosen is therefore 4.5 kg at 11:00 on the day
                         ' before.
                         F.CSV書出.VSFG日付.SetCellCheck(1, 0, C1.Win.C1FlexGrid.CheckEnum.Checked) ' the day before
                         F.CSV書出.VSFGはかり.SetCellCheck(2, 0, C1.Win.C1FlexGrid.CheckEnum.Checked) ' scale 2
                     End Sub
        Choose()
        F.CSV書出.CheckBoxDayDiv.Checked = False
        F.CSV書出.CheckBoxScaleDiv.Checked = False
        F.CSV書出.CheckBoxDel.Checked = True
        AnsweringSave(Path.Combine(OutDir, "del.csv"), Sub() F.CSV書出.Button1.PerformClick())
        ' The header and that one record; there is no summary without ScaleDiv.
        Assert.Equal(2, Lines("del.csv").Length)
        ' Nine records less the exported one.
        Assert.Equal(8, Query("SELECT COUNT(*) FROM 受信データ;")(0))
        Assert.Equal(0, Query("SELECT COUNT(*) FROM 受信データ WHERE はかりNo = 2 AND NW = 4.5;")(0))
        ' The deletion check is written as DD=1.
        Assert.Contains("DD=1", Ini())
        ' The lists are read again: both days (scale 1) and both scales (today) still have records, but not together.
        Assert.Equal(3, F.CSV書出.VSFG日付.Rows.Count)
        Assert.Equal(3, F.CSV書出.VSFGはかり.Rows.Count)
        ' The same choice now matches no record. The save dialog still comes, then the message,
        ' and no file is written.
        Choose()
        AnsweringSave(Path.Combine(OutDir, "none.csv"), Sub() F.CSV書出.Button1.PerformClick())
        F.CSV書出.Close()
        Assert.Equal({"Save As", "DRAVEVIA"}, Seen)
        Assert.False(File.Exists(Path.Combine(OutDir, "none.csv")))
        Assert.Equal(8, Query("SELECT COUNT(*) FROM 受信データ;")(0))
    End Sub

    <Fact>
    Public Sub ListsCountDaysFromTheStartTimeCheckAllAndNoneAndRefuseAnEmptyChoice()
        F.CSV書出.Show()
        ' Column 2 holds the aggregation day, and row 0 is the header, so two days make 3 rows.
        Assert.Equal({D.AddDays(-1).ToString("yyyy/MM/dd"), D.ToString("yyyy/MM/dd")}, {F.CSV書出.VSFG日付(1, 2), F.CSV書出.VSFG日付(2, 2)})
        Assert.Equal(3, F.CSV書出.VSFG日付.Rows.Count)
        Assert.Equal({"ライン1", "ライン2"}, {F.CSV書出.VSFGはかり(1, 2), F.CSV書出.VSFGはかり(2, 2)})
        ' Reads the check state of column 0 in every data row.
        Dim Checks = Function(g As C1.Win.C1FlexGrid.C1FlexGrid) Enumerable.Range(1, g.Rows.Count - 1).Select(Function(r) g.GetCellCheck(r, 0)).ToArray
        Dim AllOn = {C1.Win.C1FlexGrid.CheckEnum.Checked, C1.Win.C1FlexGrid.CheckEnum.Checked}
        Dim AllOff = {C1.Win.C1FlexGrid.CheckEnum.Unchecked, C1.Win.C1FlexGrid.CheckEnum.Unchecked}
        F.CSV書出.Cmd日付ON.PerformClick()
        F.CSV書出.CmdはかりON.PerformClick()
        Assert.Equal(AllOn, Checks(F.CSV書出.VSFG日付))
        Assert.Equal(AllOn, Checks(F.CSV書出.VSFGはかり))
        F.CSV書出.Cmd日付OFF.PerformClick()
        Assert.Equal(AllOff, Checks(F.CSV書出.VSFG日付))
        Assert.Equal(AllOn, Checks(F.CSV書出.VSFGはかり))
        ' With no day checked, Button1 shows only the program's message and opens no save dialog.
        AnsweringSave("", Sub() F.CSV書出.Button1.PerformClick())
        Assert.Equal({"DRAVEVIA"}, Seen) ' the program's message, no save dialog
        F.CSV書出.Cmd日付ON.PerformClick()
        F.CSV書出.CmdはかりOFF.PerformClick()
        Assert.Equal(AllOff, Checks(F.CSV書出.VSFGはかり))
        ' The same happens with every scale unchecked.
        AnsweringSave("", Sub() F.CSV書出.Button1.PerformClick())
        Assert.Equal({"DRAVEVIA"}, Seen)
        F.CSV書出.Close()
        ' Neither refused export wrote a file.
        Assert.Empty(Directory.GetFiles(OutDir))
    End Sub

    <Fact>
    Public Sub DayListHoldsMoreThanAThousandDays()
        ' Adds 1000 more days at noon, for k = 2 to 1001.
        For k = 2 To 1001
            AddRecord(D.AddDays(-k).AddHours(12), 1, "NW", 1.0)
        Next
        F.CSV書出.Show()
        ' 1000 days plus the day before and today make 1002, plus the header row. Today is in the
        ' last row, so the days run oldest first.
        Assert.Equal(1003, F.CSV書出.VSFG日付.Rows.Count)
        Assert.Equal(D.ToString("yyyy/MM/dd"), F.CSV書出.VSFG日付(1002, 2))
        F.CSV書出.Close()
    End Sub

    <Fact>
    Public Sub GraphJobShowsTheDaysFiguresAndBarsAndAddsAWeighing()
        F.グラフ.Show()
        ' Today on all scales: 48.00 / 6 = 8.00. The squared deviations sum to 38.125, and 38.125
        ' / 5 = 7.625 gives 2.76, so the deviation divides by n - 1.
        Assert.Equal("6 48.00 8.00 2.76 10.75 5.00", Figures())
        ' Each weight falls in bin (w - 5.00) / 0.35 rounded down: 10.25 gives 15.0, 10.5 gives
        ' 15.7 and 10.75 gives 16.4.
        Assert.Equal(Counts(17, 0, 1, 2, 15, 15, 16), Bars()) ' bins of 0.35 from 5.00
        ' Index 1 is scale 1, and the name box follows the choice.
        F.グラフ.ComboはかりNo.SelectedIndex = 1
        Assert.Equal("ライン1", F.グラフ.Comboはかり名.Text)
        Assert.Equal("3 31.50 10.50 0.25 10.75 10.25", Figures())
        ' (10.5 - 10.25) / 0.03 = 8.3 and (10.75 - 10.25) / 0.03 = 16.7, which give bins 8 and 16
        ' of 18.
        Assert.Equal(Counts(18, 0, 8, 16), Bars()) ' bins of 0.03 from 10.25
        ' A weighing arrives: stored, then handed to the graph as 受信メイン does.
        Add(D.AddHours(13), 1, 1, 10.45)
        ' The new weight 10.45 lands in bin 6, since 0.20 / 0.03 = 6.7. The mean becomes 41.95 / 4
        ' = 10.49.
        F.グラフ.ReWrite(1, 10.45)
        Assert.Equal("4 41.95 10.49 0.21 10.75 10.25", Figures())
        Assert.Equal(Counts(18, 0, 6, 8, 16), Bars())
        F.グラフ.Close()
    End Sub

    <Fact>
    Public Sub GraphForOneProductAndForAllData()
        F.グラフ.Show()
        ' (全て) comes ahead of the masters' names.
        Assert.Equal({"(全て)", "りんご", "みかん"}, F.グラフ.cbHinmei.Items.Cast(Of String))
        F.グラフ.cbHinmei.SelectedIndex = 2
        ' The limits 4 and 6 of みかん are shown with its one decimal place.
        Assert.Equal({"4.0", "6.0"}, {F.グラフ.lbLower.Text, F.グラフ.lbUpper.Text})
        ' Today's MNo 2 records on all scales: 10.75, 5, 5.5 and 6.
        Assert.Equal("4 27.25 6.81 2.66 10.75 5.00", Figures())
        F.グラフ.Close()
        AllShow = True
        F.グラフ.Show()
        ' With AllShow the graph takes every day.
        Assert.Equal("全て", F.グラフ.Label日付.Text)
        ' All nine records: 48 + 9.8 + 10.4 + 4.5 = 72.7, and the minimum is now 4.5.
        Assert.Equal("9 72.70 8.08 2.72 10.75 4.50", Figures())
        F.グラフ.cbHinmei.SelectedIndex = 2
        Assert.Equal("5 31.75 6.35 2.52 10.75 4.50", Figures())
        F.グラフ.ComboはかりNo.SelectedIndex = 1
        ' Scale 1 with MNo 2 leaves only 10.75. The deviation label stays empty, hence the double
        ' space.
        Assert.Equal("1 10.75 10.75  10.75 10.75", Figures())
        F.グラフ.Close()
    End Sub

    <Fact>
    Public Sub GraphIgnoresOtherScalesAndRedrawsOnANewMaximum()
        F.グラフ.Show()
        F.グラフ.ComboはかりNo.SelectedIndex = 1
        Add(D.AddHours(13), 2, 2, 5.2)
        ' Scale 2's weight is not taken while scale 1 is shown, so the figures stay as they were.
        F.グラフ.ReWrite(2, 5.2)
        Assert.Equal("3 31.50 10.50 0.25 10.75 10.25", Figures())
        Add(D.AddHours(14), 1, 1, 11.25)
        F.グラフ.ReWrite(1, 11.25)
        ' 11.25 is above the old maximum 10.75. The mean is 42.75 / 4 = 10.69 and the deviation
        ' 0.43.
        Assert.Equal("4 42.75 10.69 0.43 11.25 10.25", Figures())
        ' (11.25 - 10.25) / 0.06 = 16.7 gives bin 16; 10.5 gives bin 4 and 10.75 bin 8.
        Assert.Equal(Counts(18, 0, 4, 8, 16), Bars()) ' bins of 0.06 from 10.25, as WriteGraph makes them again
        F.グラフ.Close()
    End Sub

    <Fact>
    Public Sub GraphCsvButtonExportsItsDayAndScale()
        F.グラフ.Show()
        ' Index 2 is scale 2.
        F.グラフ.ComboはかりNo.SelectedIndex = 2
        AnsweringSave(Path.Combine(OutDir, "g.csv"), Sub() F.グラフ.ButtonCSV.PerformClick())
        F.グラフ.Close()
        Assert.Equal({"Save As", "DRAVEVIA"}, Seen)
        Assert.Equal({"g_はかりNo2_ライン2_" & D.ToString("yyMMdd") & ".csv"}, Directory.GetFiles(OutDir).Select(Function(f) Path.GetFileName(f)))
        ' Today's three scale 2 weighings total 16.5.
        Assert.Equal("正味重量,16.5", Lines("g_はかりNo2_ライン2_" & D.ToString("yyMMdd") & ".csv")(2))
        Assert.Equal(0, CSVDayDiv) ' the screen's own layout is kept, and not written
        Assert.DoesNotContain("CDD", Ini())
    End Sub
End Class
