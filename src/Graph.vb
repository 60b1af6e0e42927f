Option Strict Off
Option Explicit On

Imports System.Math

''' <summary>
''' グラフ shows statistics and a weight histogram for received data, filtered by 日付 (unless AllShow),
''' the chosen scale and the chosen product. WriteLabel and WriteGraph rebuild everything from the
''' database, and ReWrite adds one new weight in place. The running totals below are loaded by
''' WriteLabel and advanced by ReWrite, so ReWrite builds on whatever the last WriteLabel left.
''' </summary>
Public Class グラフ

  Private 累計重量 As Double
  Private 合計個数 As Integer
  Private 累計二乗重量 As Double
  Private MaxValue As Double
  Private MinValue As Double

  ''' <summary>
  ''' m_Mst backs cbHinmei item for item: index 0 is the "(全て)" entry with iMNo -1, so a combo
  ''' SelectedIndex is used directly as an m_Mst index.
  ''' </summary>
  Dim m_Mst() As T_Master

  ''' <summary>
  ''' Set while a handler redraws; ButtonCSV_Click does nothing while it is True.
  ''' </summary>
  Private NowLoading As Boolean = False

  Private Sub グラフ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim 繰り返し As Short   'ハカリ登録数繰り返し

    '2ビジュアルカラース　でサイズをきりのいい数字にすると大暴走???（同じ暴走のバグではないかと思う）
    '↓を実行するとグラフがおかしくなることがある
    Chart.ChartGroups.Group0.Bar.ClusterWidth = 100 ' Barの太さ

    ' Both combos get the same entries in the same order, scale numbers in one and names in the
    ' other, so an index means the same scale in both.
    ComboはかりNo.Items.Clear()
    Comboはかり名.Items.Clear()

    ComboはかりNo.Items.Add("(全て)")
    Comboはかり名.Items.Add("(全て)")

    '選択は「はかり登録」でのみ可能とする
    For 繰り返し = 1 To 30
      If はかり情報(繰り返し).ポートORアドレス <> "" Then
        ComboはかりNo.Items.Add(繰り返し)
        Comboはかり名.Items.Add(はかり情報(繰り返し).はかり名称)
      End If
    Next

    '同じはかりNoをセット

    If 受信リスト.Visible Then
      ' The index is copied without mapping, so 受信リスト.Combo表示 must list the same entries in the
      ' same order. Clear left the index at -1, so this assignment raises
      ' ComboはかりNo_SelectedIndexChanged, which draws labels and graph.
      ComboはかりNo.SelectedIndex = 受信リスト.Combo表示.SelectedIndex
    Else
      ComboはかりNo.SelectedIndex = 0
    End If


    If AllShow Then
      Label日付.Text = "全て"
    Else
      '表示する日付をセット
      Label日付.Text = 日付.ToString("yyyy年MM月dd日")
    End If

    sCreateHinmeiList()

  End Sub

  Private Sub ButtonCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCSV.Click
    ' 合計個数 is above zero only when the last WriteLabel or ReWrite found rows, so an empty
    ' selection never opens the CSV screen.
    If NowLoading Then Exit Sub

    'データがあればＣＳＶ画面へ
    'データが無ければ何もしない
    If 合計個数 > 0 Then
      CSV書出.Show()
      If データ削除 = 1 Then
        WriteLabel()
        WriteGraph()
      End If
    End If

  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Me.Close()

  End Sub
  Private Sub ComboはかりNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboはかりNo.SelectedIndexChanged
    ' Comboはかり名_SelectedIndexChanged sets this combo back to the same index, which raises nothing
    ' because the index is unchanged, so the two handlers do not loop.
    Comboはかり名.SelectedIndex = ComboはかりNo.SelectedIndex
    NowLoading = True
    WriteLabel()
    WriteGraph()
    NowLoading = False
  End Sub

  Private Sub Comboはかり名_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comboはかり名.SelectedIndexChanged
    ComboはかりNo.SelectedIndex = Comboはかり名.SelectedIndex
  End Sub

  Private Sub cbHinmei_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHinmei.SelectedIndexChanged
    Dim i As Integer = cbHinmei.SelectedIndex
    ' iPoint 2 gives "0.00", so a lower limit of 1.5 shows as 1.50; iPoint 0 gives "0". The "(全て)"
    ' entry shows both limits as 0.
    Dim sTemp As String = New String("0"c, m_Mst(i).iPoint)
    sTemp = IIf(sTemp = "", "0", "0." & sTemp)

    lbLower.Text = m_Mst(i).sLower.ToString(sTemp)
    lbUpper.Text = m_Mst(i).sUpper.ToString(sTemp)

    NowLoading = True
    WriteLabel()
    WriteGraph()
    NowLoading = False
  End Sub

  ''' <summary>
  ''' The first filter written must start with WHERE and each later one with AND, so the AllShow and
  ''' scale choices decide the keyword in each branch below.
  ''' </summary>
  Public Sub WriteLabel()

    Dim S平均値 As Double           'ＮＷの一時退避場所

    Dim はかりNo As Short
    Dim 標準偏差 As Double
    Dim 記録セット As DAO.Recordset
    累計重量 = 0
    合計個数 = 0
    累計二乗重量 = 0
    MaxValue = 0
    MinValue = 0
    SQLText = "SELECT COUNT(*) AS 合計個数,SUM(NW) AS 累計重量,AVG(NW) AS 平均重量,STDEV(NW) AS 標準偏差," _
                & "SUM (NW^2) AS 累計二乗重量,MAX(NW) AS 最大値,MIN(NW) AS 最小値 "
    SQLText &= "FROM 受信データ "

    If AllShow = False Then
      ' The range starts at 日付 and ends before 日付 plus one OLE date unit, which is one day.
      SQLText &= "WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & DateTime.FromOADate(日付.ToOADate + 1) & "#)"
    End If

    ' No scale filter is added here; はかりNo only picks the number format, from the scale with the
    ' most decimals among the received rows.
    If ComboはかりNo.SelectedIndex = 0 Then
      '全てが選択されている場合
      '受信日時のある最大桁数を求める
      はかりNo = fGetMaxDigitsHakari()
    Else
      はかりNo = ComboはかりNo.SelectedItem
      If AllShow Then
        SQLText &= "WHERE はかりNo = " & はかりNo
      Else
        SQLText &= " AND はかりNo = " & はかりNo
      End If

    End If

    If cbHinmei.SelectedIndex > 0 Then
      If AllShow Then
        If ComboはかりNo.SelectedIndex = 0 Then
          SQLText &= "WHERE MNo = " & m_Mst(cbHinmei.SelectedIndex).iMNo
        Else
          SQLText &= " AND MNo = " & m_Mst(cbHinmei.SelectedIndex).iMNo
        End If
      Else
        SQLText &= " AND MNo = " & m_Mst(cbHinmei.SelectedIndex).iMNo
      End If
    End If

    SQLText &= ";"

    記録セット = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)

    ' An empty field is read as 0, so with no matching rows every total, MaxValue and MinValue are
    ' 0.
    With 記録セット
      合計個数 = IIf(フィールド読み出し("合計個数", 記録セット) = "", "0", フィールド読み出し("合計個数", 記録セット))
      Label合計個数.Text = 合計個数.ToString
      累計重量 = IIf(フィールド読み出し("累計重量", 記録セット) = "", "0", フィールド読み出し("累計重量", 記録セット))
      Label合計値.Text = String.Format(getDSFormat(はかりNo), 累計重量)
      MaxValue = IIf(フィールド読み出し("最大値", 記録セット) = "", "0", フィールド読み出し("最大値", 記録セット))
      Label最大値.Text = String.Format(getDSFormat(はかりNo), MaxValue)
      MinValue = IIf(フィールド読み出し("最小値", 記録セット) = "", "0", フィールド読み出し("最小値", 記録セット))
      Label最小値.Text = String.Format(getDSFormat(はかりNo), MinValue)
      S平均値 = IIf(フィールド読み出し("平均重量", 記録セット) = "", "0", フィールド読み出し("平均重量", 記録セット))
      Label平均値.Text = String.Format(getDSFormat(はかりNo), S平均値)

      If フィールド読み出し("標準偏差", 記録セット) = "" Then
        Label標準偏差.Text = ""
      Else
        標準偏差 = フィールド読み出し("標準偏差", 記録セット)
        Label標準偏差.Text = String.Format("{0:0.00}", 標準偏差)
      End If

      ' 累計二乗重量 lets ReWrite update the standard deviation without a new query.
      If フィールド読み出し("累計二乗重量", 記録セット) <> "" Then
        累計二乗重量 = フィールド読み出し("累計二乗重量", 記録セット)
      End If

    End With
    With 記録セット
      .Close()
    End With
  End Sub

  ''' <summary>
  ''' The bounds are read back from Label最小値 and Label最大値, so those labels must be set before this
  ''' runs. The range is split into bins, each bin is counted by one query column, and the Y axis is
  ''' sized to the largest count.
  ''' </summary>
  Public Sub WriteGraph()

    'グラフを表示するところ

    Dim 記録セット As DAO.Recordset
    Dim 繰り返し As Short   'ハカリ登録数繰り返し
    Dim はかりNoを求める As Short

    Dim 小数点位置 As Short           'はかりの小数点位置
    Dim Yは最大値 As Integer
    Dim Y軸目盛個数 As Integer
    Dim X軸下限 As Single             'Ｘ軸の下限
    Dim X軸上限 As Single             'Ｘ軸の上限
    Dim Ｘの差 As Single
    Dim 下限 As Single
    Dim 上限 As Single

    Dim 幅 As Single
    Dim 区画幅 As Single
    Dim linebit As Single
    Dim 区画個数 As Short
    Dim 対象フィールド As String = ""

    If ComboはかりNo.SelectedIndex = 0 Then
      'はかりNoが「全て」の場合は小数点が最大のはかりに合わせる
      はかりNoを求める = fGetMaxDigitsHakari()
    Else
      'はかりNoを表示の基準とする
      はかりNoを求める = CType(ComboはかりNo.SelectedItem, Short)
    End If

    小数点位置 = はかり情報(はかりNoを求める).小数点位置

    上限 = Val(Label最大値.Text)
    下限 = Val(Label最小値.Text)

    'Ｘの差の最大値
    Ｘの差 = (上限 - 下限) * 10 ^ 小数点位置

    ' Val on the label text means the bounds carry the label's rounding. With bounds 12.00 and
    ' 12.34 and 2 decimals, Ｘの差 is 34, so 幅 = Floor(34 / 16) = 2, 区画幅 = 0.02 and 区画個数 = 17, giving
    ' bins 0 to 17. A range of 16 units or less uses one unit per bin.
    Select Case Ｘの差
      Case 0 To 16
        幅 = 1
      Case Else
        幅 = Floor(Ｘの差 / 16)
    End Select

    '目盛幅を求める

    linebit = 目盛計算(幅) / 10 ^ 小数点位置
    ' In that example 目盛計算(2) returns 2, so ticks fall every 0.02. A tick step finer than the
    ' scale's sScale is raised to sScale.
    If linebit < はかり情報(はかりNoを求める).sScale Then
      linebit = はかり情報(はかりNoを求める).sScale
    End If

    Yは最大値 = 20
    区画幅 = 幅 / 10 ^ 小数点位置
    区画個数 = (上限 - 下限) / 区画幅

    'チャート１

    With Chart
      ' 棒グラフの作成作成

      'すべての棒コレクションを消す
      .ChartGroups(0).ChartData.SeriesList.Clear()

      ' The axis is padded by one bin on each side. When all values are equal it is padded by
      ' three bins, since 区画幅 is then one unit of the last decimal.
      If Ｘの差 <> 0 Then     'X軸が０ではない
        X軸上限 = 上限 + 区画幅
        X軸下限 = 下限 - 区画幅
      Else                    'X軸が０ 

        X軸上限 = 上限 + 区画幅 * 3
        X軸下限 = 下限 - 区画幅 * 3

      End If

      ' Xの最大、最小値セット
      .ChartArea.Axes("X").Max = X軸上限
      .ChartArea.Axes("X").Min = X軸下限
      ' Xのメモリサイズ
      .ChartArea.Axes("X").UnitMinor = linebit
      .ChartArea.Axes("X").UnitMajor = linebit
      ' Yの最大値
      .ChartArea.Axes("Y").Max = Yは最大値
      ' Yの最小値      
      .ChartArea.Axes("Y").Min = 0
      ' Y2の最小値      
      .ChartArea.Axes("Y2").Min = 0
      ' Yのグリッドプロパティ
      .ChartArea.Axes("Y").GridMajor.Visible = True ' グリッドの表示
      .ChartArea.Axes("Y").GridMajor.Pattern = C1.Win.C1Chart.LinePatternEnum.Dash

      ' Bin n counts NW from 下限 + 区画幅 × n up to 0.0001 below the next edge, and is aliased as n so
      ' the loop below can read it back with 繰り返し.ToString. With 下限 12 and 区画幅 0.02, bin 1 covers
      ' 12.02 to 12.0399.
      For 繰り返し = 0 To 区画個数
        対象フィールド &= "COUNT(SWITCH(NW BETWEEN " & 下限 + 区画幅 * 繰り返し & " AND " & 下限 + 区画幅 * (繰り返し + 1) - 0.0001 & "," & 繰り返し & ")) AS " & 繰り返し & ","
      Next
      対象フィールド = 対象フィールド.Substring(0, 対象フィールド.Length - 1) & " "

      ' With AllShow the first scale or product condition opens the WHERE clause; otherwise the
      ' date range opens it and both conditions follow with AND.
      If AllShow Then
        SQLText = "SELECT " & 対象フィールド & " FROM 受信データ"
        If ComboはかりNo.SelectedIndex > 0 Then
          SQLText &= " WHERE はかりNo = " & CStr(はかりNoを求める)
        End If
        If cbHinmei.SelectedIndex > 0 Then
          If ComboはかりNo.SelectedIndex > 0 Then
            SQLText &= " AND MNo = " & m_Mst(cbHinmei.SelectedIndex).iMNo
          Else
            SQLText &= " WHERE MNo = " & m_Mst(cbHinmei.SelectedIndex).iMNo
          End If
        End If
        SQLText &= ";"
      Else
        SQLText = "SELECT " & 対象フィールド & " FROM 受信データ " & _
                  "WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & DateTime.FromOADate(日付.ToOADate + 1) & "#)"
        If ComboはかりNo.SelectedIndex > 0 Then
          SQLText &= " AND はかりNo = " & CStr(はかりNoを求める)
        End If
        If cbHinmei.SelectedIndex > 0 Then
          SQLText &= " AND MNo = " & m_Mst(cbHinmei.SelectedIndex).iMNo
        End If
        SQLText &= ";"
      End If

      記録セット = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)

      With .ChartGroups(0).ChartData.SeriesList
        .Clear()
      End With
      With .ChartGroups(0).ChartData.SeriesList.AddNewSeries()
        .FillStyle.Color1 = Color.FromArgb(128, 128, 255)

        'ここはコードデータ種類に変わる
        '採用データ無しの場合は全個数を０にする
        .PointData.Length = 区画個数 + 1
        ' Y軸目盛個数 starts at 0 and ends as the largest bin count.
        For 繰り返し = 0 To 区画個数

          Dim 区画内個数 As Integer = フィールド読み出し(繰り返し.ToString, 記録セット)
          If 区画内個数 > Y軸目盛個数 Then
            Y軸目盛個数 = 区画内個数
          End If

          .X(繰り返し) = 下限 + 区画幅 * 繰り返し
          .Y(繰り返し) = 区画内個数

        Next
      End With
      記録セット.Close()

      ' A zero range leaves only bin 0, so a second point with count 0 is appended one bin to the
      ' right.
      If Ｘの差 = 0 Then
        '２個ないと表示されないので・・・
        With .ChartGroups(0).ChartData.SeriesList(0)
          .PointData.Length = .PointData.Length + 1
          .X(1) = 下限 + 区画幅
          .Y(1) = 0
        End With

      End If

      ' Adding ten minus the last digit always moves up: 37 gives 40 and 40 gives 50. From 101 up
      ' the result snaps to a tier, e.g. 137 to 140 to 300. Above 100000 the multiple of ten is
      ' kept.
      If Y軸目盛個数 > Yは最大値 Then
        '単位の大きい場所を切り上げる
        Yは最大値 = Y軸目盛個数 + (10 - CDbl(Y軸目盛個数.ToString.Substring(Y軸目盛個数.ToString.Length - 1)))
        Select Case Yは最大値
          Case 101 To 300
            Yは最大値 = 300
          Case 301 To 500
            Yは最大値 = 500
          Case 501 To 1000
            Yは最大値 = 1000
          Case 1001 To 5000
            Yは最大値 = 5000
          Case 5001 To 10000
            Yは最大値 = 10000
          Case 10001 To 50000
            Yは最大値 = 50000
          Case 50001 To 100000
            Yは最大値 = 100000
        End Select

        '  Yの最大、を変更
        .ChartArea.Axes("Y").Max = Yは最大値
      End If

      ' A maximum of 20 gives minor ticks every 5, major ticks every 10 and grid lines every 5.
      ' Above 100000 no case applies and the earlier spacing stays.
      Select Case Yは最大値
        Case Is <= 100
          '軸目盛
          .ChartArea.Axes("Y").UnitMinor = 5     ' Yの目盛の間隔（小）
          .ChartArea.Axes("Y").GridMajor.Spacing = Yは最大値 / 4 ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMajor = 1 * 10   ' Yの目盛の間隔（大）
        Case 101 To 300
          '軸目盛
          .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 50  ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMinor = 1 * 50  ' Yの目盛の間隔（小）
          .ChartArea.Axes("Y").UnitMajor = 1 * 50  ' Yの目盛の間隔（大）
        Case 301 To 500
          '軸目盛
          .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 50  ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMinor = 1 * 50  ' Y2の目盛の間隔（小）
          .ChartArea.Axes("Y").UnitMajor = 1 * 100  ' Y2の目盛の間隔（大）
        Case 501 To 1000
          '軸目盛
          .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 200  ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMinor = 1 * 200  ' Y2の目盛の間隔（小）
          .ChartArea.Axes("Y").UnitMajor = 1 * 200  ' Y2の目盛の間隔（大）
        Case 1001 To 5000
          '軸目盛
          .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 1000  ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMinor = 1 * 1000  ' Y2の目盛の間隔（小）
          .ChartArea.Axes("Y").UnitMajor = 1 * 1000  ' Y2の目盛の間隔（大）
        Case 5001 To 10000
          '軸目盛
          .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 2000  ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMinor = 1 * 2000  ' Y2の目盛の間隔（小）
          .ChartArea.Axes("Y").UnitMajor = 1 * 2000  ' Y2の目盛の間隔（大）
        Case 10001 To 50000
          '軸目盛
          .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 10000  ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMinor = 1 * 10000   ' Y2の目盛の間隔（小）
          .ChartArea.Axes("Y").UnitMajor = 1 * 10000  ' Y2の目盛の間隔（大）
        Case 50001 To 100000
          '軸目盛
          .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 20000  ' Y2(右)の目盛線
          .ChartArea.Axes("Y").UnitMinor = 1 * 20000   ' Y2の目盛の間隔（小）
          .ChartArea.Axes("Y").UnitMajor = 1 * 20000  ' Y2の目盛の間隔（大）
      End Select
      .Refresh()
    End With

  End Sub

  ''' <summary>
  ''' ReWrite adds one weight NW from scale はかりNo without querying the totals again. A new maximum
  ''' or minimum redraws the whole graph; any other weight raises only its own bar.
  ''' </summary>
  Public Sub ReWrite(ByVal はかりNo As Short, ByVal NW As Double)

    Dim 加算位置 As Short
    Dim 幅 As Decimal
    Dim 区画幅 As Decimal
    Dim 上限 As Double
    Dim 下限 As Double
    Dim 小数点位置 As Short           'はかりの小数点位置
    Dim 区画個数 As Short
    Dim Yの目盛数 As Integer
    Dim Yは最大 As Integer
    Dim 現在の区画位置 As Short
    Dim 系列 As C1.Win.C1Chart.ChartDataSeries

    Dim Xの差 As Double
    Dim 平均値 As Double
    Dim 標準偏差 As Double

    '表示するはかりと一致しない場合は膨らませない
    Dim piMNo As Integer
    piMNo = pfGetCurrentMaster(はかりNo).iMNo
    ' The product is listed even when the filters below then skip the weight.
    sAddHinmeiList(piMNo)

    If ComboはかりNo.SelectedIndex > 0 And はかりNo.ToString <> ComboはかりNo.SelectedItem Then Exit Sub
    ' A scale with no current product (negative iMNo) matches only the "(全て)" product choice.
    If cbHinmei.SelectedIndex > 0 And piMNo < 0 Then Exit Sub
    If cbHinmei.SelectedIndex > 0 And piMNo <> m_Mst(cbHinmei.SelectedIndex).iMNo Then Exit Sub

    ' From here on はかりNo only selects the number format and the decimal count.
    If ComboはかりNo.SelectedIndex = 0 Then
      'すべてが選択されている場合
      '受信日時のある最大桁数を求める
      はかりNo = fGetMaxDigitsHakari()
    End If

    ' With no earlier rows, MinValue and MaxValue are 0 and do not describe the data, so the first
    ' weight reloads everything.
    If 合計個数 = 0 Then
      WriteLabel()
      WriteGraph()
      Exit Sub
    End If

    累計重量 += NW
    合計個数 += 1
    累計二乗重量 += NW ^ 2
    平均値 = 累計重量 / 合計個数

    Label合計値.Text = String.Format(getDSFormat(はかりNo), 累計重量)
    Label平均値.Text = String.Format(getDSFormat(はかりNo), 平均値)

    Label合計個数.Text = 合計個数.ToString

    ' The sample standard deviation comes from the running sums. For weights 10 and 12: Σx² = 244,
    ' n = 2 and mean 11, so 244 − 2 × 121 = 2 and the label shows 1.41. Abs keeps the root real if
    ' rounding makes the difference slightly negative.
    If 合計個数 - 1 > 0 Then
      標準偏差 = Abs(累計二乗重量 / (合計個数 - 1) - 合計個数 / (合計個数 - 1) * 平均値 ^ 2) ^ 0.5
      Label標準偏差.Text = String.Format("{0:0.00}", 標準偏差)
    Else
      Label標準偏差.Text = ""
    End If

    ' The label is written first because WriteGraph takes its bounds from it.
    If NW > MaxValue Then
      'グラフを再表示する
      MaxValue = NW
      Label最大値.Text = String.Format(getDSFormat(はかりNo), MaxValue)
      WriteGraph()
    Else
      If NW < MinValue Then
        MinValue = NW
        Label最小値.Text = String.Format(getDSFormat(はかりNo), MinValue)
        WriteGraph()
      Else
        With Chart

          上限 = Val(Label最大値.Text)
          下限 = Val(Label最小値.Text)

          小数点位置 = はかり情報(はかりNo).小数点位置
          'Ｘの差の最大値
          Xの差 = (上限 - 下限) * 10 ^ 小数点位置

          ' The width is derived exactly as in WriteGraph, so the bin found here matches a bar the
          ' chart already holds.
          Select Case Xの差
            Case 0 To 16
              幅 = 1
            Case Else
              幅 = Floor(Xの差 / 16)
          End Select

          区画幅 = 幅 / 10 ^ 小数点位置

          Yは最大 = .ChartArea.Axes("Y").Max

          区画個数 = (上限 - 下限) / 区画幅

          系列 = .ChartGroups(0).ChartData.SeriesList(0)
          ' 加算位置 stores the bin index plus one, so 0 means no bin matched; such a weight counts in
          ' the labels but in no bar.
          For 現在の区画位置 = 0 To 区画個数
            If NW >= 下限 + 区画幅 * 現在の区画位置 AndAlso NW <= 下限 + 区画幅 * (現在の区画位置 + 1) - 0.0001 Then
              系列.Y(現在の区画位置) += 1
              加算位置 = 現在の区画位置 + 1
              Exit For
            End If
          Next

          If 加算位置 Then
            加算位置 -= 1
            ' A bar above the axis maximum makes the axis grow with the same rounding and tiers as
            ' WriteGraph.
            If 系列.Y(加算位置) > Yは最大 Then
              Yの目盛数 = 系列.Y(加算位置)
              '単位の大きい場所を切り上げる
              Yは最大 = Yの目盛数 + (10 - CDbl((Yの目盛数.ToString).Substring((Yの目盛数.ToString).Length - 1)))
              Select Case Yは最大
                Case 101 To 300
                  Yは最大 = 300
                Case 301 To 500
                  Yは最大 = 500
                Case 501 To 1000
                  Yは最大 = 1000
                Case 1001 To 5000
                  Yは最大 = 5000
                Case 5001 To 10000
                  Yは最大 = 10000
                Case 10001 To 50000
                  Yは最大 = 50000
                Case 50001 To 100000
                  Yは最大 = 100000
              End Select

              ' Yの最大をセット
              .ChartArea.Axes("Y").Max = Yは最大

              Select Case Yは最大
                Case Is <= 100
                  '軸目盛
                  .ChartArea.Axes("Y").UnitMinor = 5     ' Yの目盛の間隔（小）
                  .ChartArea.Axes("Y").GridMajor.Spacing = Yは最大 / 4 ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMajor = 1 * 10   ' Yの目盛の間隔（大）
                Case 101 To 300
                  '軸目盛
                  .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 50  ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMinor = 1 * 50  ' Yの目盛の間隔（小）
                  .ChartArea.Axes("Y").UnitMajor = 1 * 50  ' Yの目盛の間隔（大）
                Case 301 To 500
                  '軸目盛
                  .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 50  ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMinor = 1 * 50  ' Y2の目盛の間隔（小）
                  .ChartArea.Axes("Y").UnitMajor = 1 * 100  ' Y2の目盛の間隔（大）
                Case 501 To 1000
                  '軸目盛
                  .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 200  ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMinor = 1 * 200  ' Y2の目盛の間隔（小）
                  .ChartArea.Axes("Y").UnitMajor = 1 * 200  ' Y2の目盛の間隔（大）
                Case 1001 To 5000
                  '軸目盛
                  .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 1000  ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMinor = 1 * 1000  ' Y2の目盛の間隔（小）
                  .ChartArea.Axes("Y").UnitMajor = 1 * 1000  ' Y2の目盛の間隔（大）
                Case 5001 To 10000
                  '軸目盛
                  .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 2000  ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMinor = 1 * 2000  ' Y2の目盛の間隔（小）
                  .ChartArea.Axes("Y").UnitMajor = 1 * 2000  ' Y2の目盛の間隔（大）
                Case 10001 To 50000
                  '軸目盛
                  .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 10000  ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMinor = 1 * 10000   ' Y2の目盛の間隔（小）
                  .ChartArea.Axes("Y").UnitMajor = 1 * 10000  ' Y2の目盛の間隔（大）
                Case 50001 To 100000
                  '軸目盛
                  .ChartArea.Axes("Y").GridMajor.Spacing = 1 * 20000  ' Y2(右)の目盛線
                  .ChartArea.Axes("Y").UnitMinor = 1 * 20000   ' Y2の目盛の間隔（小）
                  .ChartArea.Axes("Y").UnitMajor = 1 * 20000  ' Y2の目盛の間隔（大）
              End Select
            End If

          End If

        End With
      End If
    End If

  End Sub

  ''' <summary>
  ''' Rounds a step of 目量値 units up to 1, 2, 5 or 10 times its power of ten. For 37, 桁数 becomes 10,
  ''' the patterns are 10, 20, 50 and 100, and 37 falls in 20 To 50, so it returns 50. The first
  ''' matching case wins, so 20 returns 20.
  ''' </summary>
  Private Function 目盛計算(ByVal 目量値 As Integer) As Integer

    '目盛を計算する

    Dim ret As Integer '戻り値
    Dim 桁数 As Integer 'パターンの目量値
    Dim 繰り返し As Short
    Dim パターン(3) As Single   '目量のパターン（０のパターン追加するとグラフが平行移動する）
    Dim ii As Short

    'パターンで目盛が設定できているはず

    桁数 = 1
    パターン(0) = 1
    パターン(1) = 2
    パターン(2) = 5
    パターン(3) = 10

    '目量値の桁数
    繰り返し = Math.Floor(Math.Log(目量値) / Math.Log(10)) + 1
    Do While 繰り返し - 1 <> 0
      桁数 = 桁数 * 10
      繰り返し -= 1
    Loop

    'パターンの目量値に桁数を掛ける
    For ii = 0 To 3
      パターン(ii) = パターン(ii) * 桁数
    Next

    Select Case 目量値
      Case CInt(パターン(0))
        ret = パターン(0)
      Case CInt(パターン(0)) To CInt(パターン(1))
        ret = パターン(1)
      Case CInt(パターン(1)) To CInt(パターン(2))
        ret = パターン(2)
      Case CInt(パターン(2)) To CInt(パターン(3))
        ret = パターン(3)
    End Select

    Return ret

  End Function

  ''' <summary>
  ''' Returns the scale with the most decimals among those with received rows in the current date
  ''' scope. The first row is always taken because iMaxHakariNo starts at 0, and ties keep the
  ''' earlier row. With no rows it returns 0, and a null はかりNo counts as scale 0.
  ''' </summary>
  Private Function fGetMaxDigitsHakari() As Integer

    'ハカリ情報を後ろから更新してゆけば取れるかね

    Dim sTempSQLText As String
    Dim tempレコードセット As DAO.Recordset
    Dim iMaxポイント As Integer = 0
    Dim iMaxHakariNo As Integer
    Dim iWork As Integer

    If AllShow = True Then
      sTempSQLText = "SELECT 受信データ.はかりNo FROM 受信データ GROUP BY 受信データ.はかりNo;"
    Else
      sTempSQLText = "SELECT 受信データ.はかりNo FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & DateTime.FromOADate(日付.ToOADate + 1) & "#) GROUP BY 受信データ.はかりNo;"
    End If

    tempレコードセット = データベース.OpenRecordset(sTempSQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)

    With tempレコードセット

      Do Until .EOF
        iWork = IIf(IsDBNull(.Fields("はかりNo").Value), 0, .Fields("はかりNo").Value)
        If はかり情報(iWork).小数点位置 > iMaxポイント Or iMaxHakariNo = 0 Then
          iMaxポイント = はかり情報(iWork).小数点位置
          iMaxHakariNo = iWork
        End If
        .MoveNext()
      Loop
      .Close()
    End With

    Return iMaxHakariNo

  End Function
  '機能:Listに追加する
  '返値:無し
  '備考:全データの場合には表示してないマスタ情報を入れてしまうので(全て表示の時は全データ対象のハズなので)
  '日付をちゃんと指定しないと(同じはかりNoの方も)、Listにデータだけで、グラフにデータが反映されていない
  '状態になってしまう(同じはかりNoがあったとき。中途半端なグラフデータ)
  Private Sub sCreateHinmeiList()

    ' The list is rebuilt from scratch: the "(全て)" placeholder comes first, then each product
    ' found in 受信データ for the date scope, in MNo order, with null fields read as "" or 0.
    Dim sTempSQLText As String
    Dim tempMstレコードセット As DAO.Recordset
    Dim i As Integer

    Dim iIndex As Integer = 0

    ReDim m_Mst(iIndex)
    m_Mst(iIndex).iMNo = -1
    m_Mst(iIndex).cName = "(全て)"
    m_Mst(iIndex).sLower = 0
    m_Mst(iIndex).sUpper = 0
    m_Mst(iIndex).iPoint = 0

    sTempSQLText = "SELECT マスタデータ.MNo AS MNo, マスタデータ.品名 AS Hinmei, マスタデータ.下限値 AS Lower, マスタデータ.上限値 as Upper, マスタデータ.小数点 as Point "
    ' The inner join keeps only products that appear in received rows and also exist in マスタデータ.
    sTempSQLText &= "FROM 受信データ INNER JOIN マスタデータ ON 受信データ.MNo = マスタデータ.MNo "
    sTempSQLText &= "WHERE 受信データ.MNo Is Not Null "
    If AllShow = False Then
      sTempSQLText &= "AND (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & DateTime.FromOADate(日付.ToOADate + 1) & "#) "
    End If
    sTempSQLText &= "GROUP BY マスタデータ.MNo, マスタデータ.品名, マスタデータ.下限値, マスタデータ.上限値, マスタデータ.小数点 "
    sTempSQLText &= "ORDER BY マスタデータ.MNo;"

    tempMstレコードセット = データベース.OpenRecordset(sTempSQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)

    With tempMstレコードセット

      Do Until .EOF
        iIndex = iIndex + 1
        ReDim Preserve m_Mst(iIndex)
        m_Mst(iIndex).iMNo = CInt(.Fields("MNo").Value)
        m_Mst(iIndex).cName = IIf(IsDBNull(.Fields("Hinmei").Value), "", .Fields("Hinmei").Value)
        m_Mst(iIndex).sLower = IIf(IsDBNull(.Fields("Lower").Value), 0, .Fields("Lower").Value)
        m_Mst(iIndex).sUpper = IIf(IsDBNull(.Fields("Upper").Value), 0, .Fields("Upper").Value)
        m_Mst(iIndex).iPoint = IIf(IsDBNull(.Fields("Point").Value), 0, .Fields("Point").Value)
        .MoveNext()
      Loop

      .Close()

    End With

    cbHinmei.Items.Clear()

    For i = 0 To UBound(m_Mst)
      cbHinmei.Items.Add(m_Mst(i).cName)
    Next

    ' If the index changes, cbHinmei_SelectedIndexChanged fires and redraws with no product
    ' filter.
    cbHinmei.SelectedIndex = 0

  End Sub

  '機能:Listに追加する
  '返値:無し
  '引数:iMNo-MNo
  '備考:Listに無ければ追加する
  Private Sub sAddHinmeiList(ByVal iMNo As Integer)

    Dim i As Integer
    Dim iIndex As Integer
    Dim sTempSQLText As String
    Dim tempMstレコードセット As DAO.Recordset

    ' An iMNo of -1 matches the placeholder at index 0 and returns before any query.
    For i = 0 To UBound(m_Mst)
      If m_Mst(i).iMNo = iMNo Then Exit Sub
    Next

    sTempSQLText = "SELECT * FROM マスタデータ WHERE MNo = " & iMNo.ToString & ";"

    tempMstレコードセット = データベース.OpenRecordset(sTempSQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)

    With tempMstレコードセット

      ' An MNo missing from マスタデータ adds nothing. A new product is appended to m_Mst and cbHinmei
      ' together, so their indexes stay aligned.
      If Not .EOF Then
        iIndex = UBound(m_Mst) + 1
        ReDim Preserve m_Mst(iIndex)
        m_Mst(iIndex).iMNo = CInt(.Fields("MNo").Value)
        m_Mst(iIndex).cName = IIf(IsDBNull(.Fields("品名").Value), "", .Fields("品名").Value)
        m_Mst(iIndex).sLower = IIf(IsDBNull(.Fields("下限値").Value), 0, .Fields("下限値").Value)
        m_Mst(iIndex).sUpper = IIf(IsDBNull(.Fields("上限値").Value), 0, .Fields("上限値").Value)
        m_Mst(iIndex).iPoint = IIf(IsDBNull(.Fields("小数点").Value), 0, .Fields("小数点").Value)
        cbHinmei.Items.Add(m_Mst(iIndex).cName)
      End If

      .Close()

    End With

  End Sub


End Class
