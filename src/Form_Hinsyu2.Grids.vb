' Drives a form with one master grid and thirty scale grids, one per tab page. Load gathers the
' numbered labels and grids into the lbHakari and lstHakari arrays and registers white, yellow and
' blue cell styles for 0 to 5 decimal places. It then fills and sorts the master grid, loads each
' scale grid from memory and leaves every tab hidden. Selecting a master row shows only the scales
' that pfCheckHakariEnabled accepts for that row's limits and decimals. In a scale grid, a left
' click toggles a row's column 6 flag and recolours it, and Delete restores a row marked in column
' 7 from tpHinsyuMemory.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Partial Public Class Form_Hinsyu2
    Inherits System.Windows.Forms.Form

    Private Sub Form_Hinsyu2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '########## 機種一覧表示ステータスの初期化 ##########
        Dim bVisibleControls(29) As Boolean

        '########## タブページ内のコントロールの追加 ##########
        Dim cs As CellStyle

        Dim i As Integer
        ' Controls are found by name, so tab pages, labels and grids must be named with suffixes 1
        ' to 30, and the arrays are used with 1-based indexes.
        For i = 1 To 30
            With CType(tcHakari.Controls("tpHakari" & i.ToString), TabPage)
                lbHakari(i) = .Controls("lbhakari" & i.ToString)
                lstHakari(i) = .Controls("lstHakari" & i.ToString)
                lstHakari(i).ContextMenuStrip = cmsHakari
            End With
        Next i

        '########## 機種マスター一覧のヘッダー初期化 ##########
        lstMaster.Row = -1
        lstMaster.Col = -1

        '########## 機種マスター一覧の選択行の背景色をセット ##########
        For i = 0 To 5
            ' Each style key is CS_COLOR_W followed by a decimal count, with format F0 to F5, so a
            ' cell's numeric format can later be picked by appending the row's decimal places.
            cs = lstMaster.Styles.Add(CS_COLOR_W & i.ToString)
            With cs
                .BackColor = Color.White
                .Format = "F" & i.ToString
            End With
        Next i

        '########## 機種マスター一覧に表示 ##########
        pfGetMaster(lstMaster)

        m_SortCol = 0
        m_SortDir = SortFlags.Ascending

        ' The initial sort is column 0 ascending, which the header-click handler then toggles.
        lstMaster.Sort(m_SortDir, m_SortCol)

        '########## グリッドの初期化 ##########
        For i = 1 To 30
            lstHakari(i).Row = -1
            lstHakari(i).Col = -1

            '########## 選択行の背景色を元に戻す ##########
            For j As Integer = 0 To 5
                cs = lstHakari(i).Styles.Add(CS_COLOR_W & j.ToString)
                With cs
                    .BackColor = Color.White
                    .Format = "F" & j.ToString
                End With

                ' The yellow and blue variants differ from white only in background and bold
                ' italic font, and share the same F-format per decimal count.
                cs = lstHakari(i).Styles.Add(CS_COLOR_Y & j.ToString)
                With cs
                    .BackColor = Color.Yellow
                    .Font = New Font(.Font.Name, .Font.Size, FontStyle.Bold Or FontStyle.Italic)
                    .Format = "F" & j.ToString
                End With

                cs = lstHakari(i).Styles.Add(CS_COLOR_B & j.ToString)
                With cs
                    .BackColor = Color.Blue
                    .Font = New Font(.Font.Name, .Font.Size, FontStyle.Bold Or FontStyle.Italic)
                    .Format = "F" & j.ToString
                End With
            Next j

            '########## はかり情報ラベルに値設定 ##########
            lbHakari(i).Text = fGetHakariInfomation(i)

            '########## 行ヘッダーに数字を設定 ##########
            Dim iRow As Integer
            With lstHakari(i)
                ' Row 0 is the header, so data rows are numbered from 1, matching the tHinban
                ' index used by the Delete handler.
                For iRow = 1 To .Rows.Count - 1
                    .SetData(iRow, 0, iRow.ToString)
                Next iRow
            End With

            '########## はかり別機種スタイルに、読み込まれた機種を設定 ##########
            psSetHakariMemory(i, lstHakari(i))

            '########## メモリがスタイルより先に変わる場合に対処 ##########
            ReDim m_Hakari(i).tHinban(99)
        Next i

        '########## 使用可能な「はかり（タブページ）」の設定 ##########
        tpManager = New TabPageManager(tcHakari)
        ' bVisibleControls is still all False, so every scale tab stays hidden until a master row
        ' is selected.
        tpManager.SetTabPageVisible(bVisibleControls)

        '########## コピーペーストの設定 ##########
        tsmiPaste.Enabled = False
    End Sub

    Private Sub Form_Hinsyu2_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '########## ラベル表示初期化 ##########
        受信メイン.Label表示初期化()

        '########## 機種一覧表示質量ラベル値設定 ##########
        Call 機種一覧表示質量ラベル値設定()

        '########## Form_Hinsyuの解放命令 ##########
        Me.Dispose()
    End Sub

    Private Function fGetHakariInfomation(ByVal iHakari As Integer) As String
        '##########################################################################################
        '　機能　：はかり情報を返す関数
        '　戻り値：はかり情報
        '##########################################################################################
        Dim sFormatStr As String

        ' The format string has one zero per decimal place, for example iPoint 2 gives "00" and
        ' then "0.00", so a capacity of 30 reads "30.00". With iPoint 0 it becomes "0".
        sFormatStr = New String("0", はかり情報(iHakari).iPoint)
        sFormatStr = IIf(sFormatStr = "", "0", "0." & sFormatStr)

        fGetHakariInfomation = はかり情報(iHakari).はかり名称

        If はかり情報(iHakari).通信方式 = 通信方式.ZBee Then
            fGetHakariInfomation = fGetHakariInfomation & "（ひょう量："
            fGetHakariInfomation = fGetHakariInfomation _
                & はかり情報(iHakari).sCapacity.ToString(sFormatStr)
            fGetHakariInfomation = fGetHakariInfomation & "、目量："
            fGetHakariInfomation = fGetHakariInfomation _
                & はかり情報(iHakari).sScale.ToString(sFormatStr)
            fGetHakariInfomation = fGetHakariInfomation & "、"
            ' Choose is 1-based, so iMultiFunction 0, 1 and 2 pick the first, second and third
            ' label.
            fGetHakariInfomation = fGetHakariInfomation + Choose(はかり情報(iHakari).iMultiFunction + 1 _
                , "定量計量", "チェッカ", "その他")
            fGetHakariInfomation = fGetHakariInfomation & "）"
        End If
    End Function
#Region "機種マスター用イベントハンドラ"
    Private Sub lstMaster_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles lstMaster.CellChanged
        ' Only edits to column 4 (decimal places) matter, because that value chooses the format of
        ' the limit columns 2 and 3.
        If e.Col <> 4 Then Return

        If IsNothing(lstMaster.GetData(e.Row, 4)) Then Return
        Dim cs As CellStyle
        ' A value of 3 in column 4 picks the style CS_COLOR_W followed by "3", which shows the
        ' lower and upper limits with three decimals.
        cs = lstMaster.Styles(CS_COLOR_W & fGetInteger(lstMaster, e.Row, 4).ToString)
        lstMaster.SetCellStyle(e.Row, 2, cs)
        lstMaster.SetCellStyle(e.Row, 3, cs)
    End Sub

    Private Sub lstMaster_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstMaster.MouseUp
        Dim lstGrid As C1.Win.C1FlexGrid.C1FlexGrid
        Dim HTInfo As C1.Win.C1FlexGrid.HitTestInfo

        '########## 流用 ##########
        lstGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)

        '########## クリックされた場所を判定 ##########
        HTInfo = lstGrid.HitTest(e.X, e.Y)

        ' Only a left click on header row 0 changes the sort.
        If e.Button <> Windows.Forms.MouseButtons.Left OrElse HTInfo.Row <> 0 Then Return

        If m_SortCol = HTInfo.Column Then
            ' Taking the current flag from 3 swaps Ascending and Descending on a repeat click, and
            ' a click on a new column always starts ascending.
            m_SortDir = 3 - m_SortDir
        Else
            m_SortCol = HTInfo.Column
            m_SortDir = SortFlags.Ascending
        End If
        lstMaster.Sort(m_SortDir, m_SortCol)
    End Sub

    Private Sub lstMaster_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMaster.SelChange
        Dim bVisibleControls(29) As Boolean

        ' A negative Row means no master row is selected, so tab visibility is left as it is.
        If lstMaster.Row < 0 Then Return
        tcHakari.Visible = False

        Dim i As Integer
        ' The current scale is read before the tabs are rebuilt and restored afterwards, so the
        ' user stays on the same scale when it remains visible.
        Dim iSelectedHakariNo As Integer = tpManager.GetHakariNo()

        Dim Master As T_Master
        With lstMaster
            Master.iMNo = CInt(.GetData(.Row, 0))
            Master.cName = CStr(.GetData(.Row, 1))
            Master.sLower = CSng(.GetData(.Row, 2))
            Master.sUpper = CSng(.GetData(.Row, 3))
            Master.iPoint = CInt(.GetData(.Row, 4))
        End With

        For i = 1 To 30
            ' Index i-1 maps scale number i (1 to 30) onto the 0-based visibility array. Only the
            ' lower limit, upper limit and decimal places of the master row are checked.
            bVisibleControls(i - 1) = pfCheckHakariEnabled(i, Master.sLower, Master.sUpper, Master.iPoint)
        Next

        tpManager.SetTabPageVisible(bVisibleControls)
        tpManager.SetHakariNo(iSelectedHakariNo)
        tcHakari.Visible = True
    End Sub
#End Region

#Region "機種はかり別用イベントハンドラ"
    Private Sub lstHakari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstHakari2.KeyDown, lstHakari3.KeyDown, lstHakari4.KeyDown, lstHakari5.KeyDown, lstHakari6.KeyDown, lstHakari7.KeyDown, lstHakari9.KeyDown, lstHakari8.KeyDown, lstHakari10.KeyDown, lstHakari11.KeyDown, lstHakari12.KeyDown, lstHakari13.KeyDown, lstHakari14.KeyDown, lstHakari15.KeyDown, lstHakari16.KeyDown, lstHakari17.KeyDown, lstHakari18.KeyDown, lstHakari20.KeyDown, lstHakari19.KeyDown, lstHakari21.KeyDown, lstHakari22.KeyDown, lstHakari23.KeyDown, lstHakari24.KeyDown, lstHakari25.KeyDown, lstHakari26.KeyDown, lstHakari27.KeyDown, lstHakari28.KeyDown, lstHakari29.KeyDown, lstHakari30.KeyDown, lstHakari1.KeyDown
        Const FLEX_COL_ACTIVATION As Integer = 6
        Const FLEX_COL_NULL_ACTIVATION As Integer = 7

        If e.KeyCode <> Keys.Delete Then Return

        Dim iHakariNo As Integer
        ' The selected tab index is turned back into a scale number, because hidden pages shift
        ' the tab indexes. A negative result means no match, and adding 1 makes it 1-based.
        iHakariNo = tpManager.GetTabPageNumber(tcHakari.SelectedIndex)
        If iHakariNo < 0 Then Return
        iHakariNo = iHakariNo + 1

        Dim iRow As Integer
        iRow = sender.Row
        If iRow <= 0 Then Return

        ' Only rows flagged in column 7 are reverted, and other rows ignore Delete.
        If sender.GetData(iRow, FLEX_COL_NULL_ACTIVATION) Then
            sender.Clear(ClearFlags.Content, sender.GetCellRange(iRow, 1, iRow, FLEX_COL_NULL_ACTIVATION))
            ' Columns 1 to 7 are cleared first. Columns 1 to 5 are refilled from memory only when
            ' that slot's iMNo is 0 or more, otherwise the row stays empty.
            If tpHinsyuMemory(iHakariNo).tHinban(iRow).iMNo >= 0 Then
                sender.SetData(iRow, 1, tpHinsyuMemory(iHakariNo).tHinban(iRow).iMNo)
                sender.SetData(iRow, 2, tpHinsyuMemory(iHakariNo).tHinban(iRow).cName)
                sender.SetData(iRow, 3, tpHinsyuMemory(iHakariNo).tHinban(iRow).sLower)
                sender.SetData(iRow, 4, tpHinsyuMemory(iHakariNo).tHinban(iRow).sUpper)
                sender.SetData(iRow, 5, tpHinsyuMemory(iHakariNo).tHinban(iRow).iPoint)
            End If
            sender.SetData(iRow, FLEX_COL_ACTIVATION, False)
            sender.SetData(iRow, FLEX_COL_NULL_ACTIVATION, False)

            ' The whole data row returns to the white style, formatted by the decimal places now
            ' in column 5.
            sender.GetCellRange(iRow, 1, iRow, sender.Cols.Count - 1).Style = sender.Styles(CS_COLOR_W & fGetInteger(sender, iRow, 5).ToString)
        End If
    End Sub

    Private Sub lstHakari_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstHakari10.MouseUp, lstHakari11.MouseUp, lstHakari9.MouseUp, lstHakari8.MouseUp, lstHakari7.MouseUp, lstHakari6.MouseUp, lstHakari5.MouseUp, lstHakari4.MouseUp, lstHakari3.MouseUp, lstHakari2.MouseUp, lstHakari1.MouseUp, lstHakari30.MouseUp, lstHakari29.MouseUp, lstHakari28.MouseUp, lstHakari27.MouseUp, lstHakari26.MouseUp, lstHakari25.MouseUp, lstHakari24.MouseUp, lstHakari23.MouseUp, lstHakari22.MouseUp, lstHakari21.MouseUp, lstHakari20.MouseUp, lstHakari19.MouseUp, lstHakari18.MouseUp, lstHakari17.MouseUp, lstHakari16.MouseUp, lstHakari15.MouseUp, lstHakari14.MouseUp, lstHakari13.MouseUp, lstHakari12.MouseUp
        Const FLEX_COL_ACTIVATION As Integer = 6
        Dim bActivation As Boolean
        Dim sKey As String
        Dim htinfo As C1.Win.C1FlexGrid.HitTestInfo
        Dim lstGrid As C1.Win.C1FlexGrid.C1FlexGrid
        Dim iRow As Integer

        If e.Button <> Windows.Forms.MouseButtons.Left Then Return

        '########## 流用 ##########
        lstGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)

        '########## クリックされた場所を判定 ##########
        htinfo = lstGrid.HitTest(e.X, e.Y)
        iRow = htinfo.Row

        ' Header clicks and rows with nothing in column 1 are ignored.
        If iRow <= 0 OrElse IsNothing(sender.GetData(iRow, 1)) Then Return

        '########## 空行の有効・無効にもよる関係で修正 ##########
        bActivation = CBool(sender.GetData(iRow, FLEX_COL_ACTIVATION))

        ' The style comes from the state before the toggle. A row that was active turns white, or
        ' yellow if column 7 is set, and becomes inactive, while an inactive row turns blue and
        ' becomes active.
        If bActivation Then
            sKey = IIf(CBool(sender.GetData(iRow, 7)), CS_COLOR_Y, CS_COLOR_W)
        Else
            sKey = CS_COLOR_B
        End If
        ' For example, an inactive row with 1 in column 5 gets the key CS_COLOR_B followed by "1",
        ' which is blue with format F1.
        sKey = sKey & fGetInteger(lstGrid, iRow, 5).ToString

        sender.GetCellRange(iRow, 1, iRow, sender.Cols.Count - 1).Style = sender.Styles(sKey)

        '########## 有効・無効設定 ##########
        sender.SetData(iRow, FLEX_COL_ACTIVATION, Not bActivation)
    End Sub
#End Region
End Class
