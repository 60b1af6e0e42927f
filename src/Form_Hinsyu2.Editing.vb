' Event handlers for a form that assigns master records from lstMaster to numbered rows on thirty
' per-scale grids (lstHakari1 to lstHakari30, one per tab) and then sends the checked rows out. A
' record moves from lstMaster to a lstHakari grid by drag and drop; it moves to Form_HinsyuMaster
' and back through the shared tpMst, and bpMstResult reports whether that dialog was confirmed. In
' each lstHakari grid, columns 1 to 5 hold the master number, name, lower, upper and point values,
' column 6 marks a row to send and column 7 marks a row as unsent. sGetStatus copies every grid
' into m_Hakari, and it is called before the master update and delete steps use that snapshot.
' Sending goes through pfSendSetting and pfUpdateHakariSettings, one row at a time, and stops at
' the first failure.
Option Explicit On

Imports C1.Win.C1FlexGrid

Partial Public Class Form_Hinsyu2
    Inherits System.Windows.Forms.Form

    Private Sub lstHakari_CellChanged(ByVal sender As Object, ByVal e As RowColEventArgs) Handles lstHakari1.CellChanged, lstHakari2.CellChanged, lstHakari3.CellChanged, lstHakari4.CellChanged, lstHakari5.CellChanged, lstHakari6.CellChanged, lstHakari7.CellChanged, lstHakari8.CellChanged, lstHakari9.CellChanged, lstHakari10.CellChanged, lstHakari11.CellChanged, lstHakari12.CellChanged, lstHakari13.CellChanged, lstHakari14.CellChanged, lstHakari15.CellChanged, lstHakari16.CellChanged, lstHakari17.CellChanged, lstHakari18.CellChanged, lstHakari19.CellChanged, lstHakari20.CellChanged, lstHakari21.CellChanged, lstHakari22.CellChanged, lstHakari23.CellChanged, lstHakari24.CellChanged, lstHakari25.CellChanged, lstHakari26.CellChanged, lstHakari27.CellChanged, lstHakari28.CellChanged, lstHakari29.CellChanged, lstHakari30.CellChanged

        Dim st As CellStyle
        Dim cStyle As String

        ' Only a change to the point column (5) restyles the row, for example after a drop pastes
        ' a new record. Changes to columns 6 and 7 alone leave the colour as it is.
        If e.Col = 5 Then

            If IsNothing(sender.GetData(e.Row, 5)) Then Exit Sub

            ' The style prefix is chosen by priority: send-marked (column 6) gives B, otherwise
            ' unsent (column 7) gives Y, otherwise W. For example, point 2 with column 6 False and
            ' column 7 True picks CS_COLOR_Y & "2".
            If sender.GetData(e.Row, 6) Then
                cStyle = CS_COLOR_B
            Else
                cStyle = IIf(sender.GetData(e.Row, 7), CS_COLOR_Y, CS_COLOR_W)
            End If

            ' The style name is the prefix followed by the point value, so the grid must already
            ' have a style for every prefix and point pair that can occur.
            st = sender.Styles(cStyle & fGetInteger(sender, e.Row, 5).ToString)
            sender.SetCellStyle(e.Row, 3, st)
            sender.SetCellStyle(e.Row, 4, st)

        End If

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Form_HinsyuMaster.m_Mode = EN_MODE.Add
        Form_HinsyuMaster.ShowDialog()

        ' OKが押されたら
        If bpMstResult Then
            ' The record is appended as a new last row and then re-sorted with the current
            ' m_SortDir and m_SortCol, so it may not stay at the bottom.
            lstMaster.Rows.Count += 1
            lstMaster.SetData(lstMaster.Rows.Count - 1, 0, tpMst.iMNo)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 1, tpMst.cName)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 2, tpMst.sLower)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 3, tpMst.sUpper)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 4, tpMst.iPoint)
            lstMaster.Sort(m_SortDir, m_SortCol)
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        Dim iOrgMNo As Integer
        Dim iRow As Integer = lstMaster.Row

        ' A row of -1 means nothing is selected in lstMaster.
        If iRow < 0 Then Return

        ' 選択された行を取得して、データビューへコピー
        sGetStatus()

        ' tpMst is loaded from the selected row before the dialog opens, so Form_HinsyuMaster in
        ' Update mode starts from these values.
        tpMst.iMNo = lstMaster.GetData(iRow, 0)
        tpMst.cName = lstMaster.GetData(iRow, 1)
        tpMst.sLower = lstMaster.GetData(iRow, 2)
        tpMst.sUpper = lstMaster.GetData(iRow, 3)
        tpMst.iPoint = lstMaster.GetData(iRow, 4)

        ' The master number is saved before the dialog because the dialog may change tpMst.iMNo.
        ' sSetStatusForUpdate receives both the old and the new number.
        iOrgMNo = tpMst.iMNo
        Form_HinsyuMaster.m_Mode = EN_MODE.Update
        Form_HinsyuMaster.ShowDialog()

        ' OKが押されたら
        If bpMstResult Then

            sSetStatusForUpdate(tpMst, iOrgMNo)

            lstMaster.SetData(iRow, 0, tpMst.iMNo)
            lstMaster.SetData(iRow, 1, tpMst.cName)
            lstMaster.SetData(iRow, 2, tpMst.sLower)
            lstMaster.SetData(iRow, 3, tpMst.sUpper)
            lstMaster.SetData(iRow, 4, tpMst.iPoint)

            ' Setting Row to -1 first makes the second assignment an actual change of row, so the
            ' grid treats the same row as newly selected with its edited values.
            lstMaster.Row = -1
            lstMaster.Row = iRow

        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim iRow As Integer = lstMaster.Row

        If iRow < 0 Then Return

        If MsgBox("選択したマスタデータを削除しますか？", vbOKCancel + vbQuestion + vbDefaultButton2) = MsgBoxResult.Cancel Then Exit Sub

        sGetStatus()
        ' The delete path converts each cell explicitly, so an empty or non-numeric cell fails
        ' here, before pfDeleteMaster is called.
        tpMst.iMNo = CInt(lstMaster.GetData(iRow, 0))
        tpMst.cName = CStr(lstMaster.GetData(iRow, 1))
        tpMst.sLower = CSng(lstMaster.GetData(iRow, 2))
        tpMst.sUpper = CSng(lstMaster.GetData(iRow, 3))
        tpMst.iPoint = CInt(lstMaster.GetData(iRow, 4))

        If pfDeleteMaster(tpMst) Then
            sSetStatusForDelete(tpMst)
            ' The grid row is removed only when pfDeleteMaster succeeds; if it fails, the list is
            ' left unchanged.
            lstMaster.RemoveItem(iRow)

            ' After RemoveItem, the row below moves up into iRow. If the current row is still
            ' iRow, it is reset through -1 so that the moved-up row counts as newly selected.
            If iRow = lstMaster.Row Then
                lstMaster.Row = -1
                lstMaster.Row = iRow
            End If
        End If

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Dim i As Integer
        Dim sMsg As String = ""
        Dim bSend As Boolean = False
        Dim stCell As CellRange
        Dim nResult As Integer
        Dim tMst As T_Master

        ' GetTabPageNumber gives a zero-based number for the selected tab, and a negative value
        ' stops the send. Adding 1 turns it into the one-based scale index, so 0 becomes scale 1
        ' and lstHakari(1).
        Dim HakariNo As Integer = tpManager.GetTabPageNumber(tcHakari.SelectedIndex)
        If HakariNo < 0 Then
            Exit Sub
        End If
        HakariNo += 1

        ' 選択行が無ければ送信をしない
        For i = 1 To lstHakari(HakariNo).Rows.Count - 1
            ' Row 0 is the header, so scanning starts at row 1. A single row with column 6 set is
            ' enough to go on.
            If lstHakari(HakariNo).GetData(i, 6) Then bSend = True
        Next
        If bSend = False Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        ' The form stays disabled for the whole loop so that the grids cannot change while rows
        ' are being sent.
        Me.Enabled = False

        ' 通信中でなければ
        If 通信中 = False Then
            ' 通信を開始します
            受信メイン.通信開始メイン()
        End If

        ' 設定する
        For i = 1 To lstHakari(HakariNo).Rows.Count - 1

            If lstHakari(HakariNo).GetData(i, 6) = False Then Continue For

            tMst.iMNo = lstHakari(HakariNo).GetData(i, 1)
            tMst.cName = lstHakari(HakariNo).GetData(i, 2)
            tMst.sLower = lstHakari(HakariNo).GetData(i, 3)
            tMst.sUpper = lstHakari(HakariNo).GetData(i, 4)
            tMst.iPoint = lstHakari(HakariNo).GetData(i, 5)

            ' A return of 0 means success. In the message, -1 is shown as a timeout, 1 as a CAN
            ' reply, and any other nonzero value as an EOT reply.
            nResult = pfSendSetting(HakariNo, i, tMst)

            If nResult <> 0 Then

                sMsg = "はかりNo" & HakariNo.ToString & "（" & はかり情報(HakariNo).ポートORアドレス & "）に正しく設定できませんでした。" & vbCrLf
                sMsg &= "品番：" & i.ToString & " [" & IIf(nResult = -1, "タイムアウト", IIf(nResult = 1, "CAN受信", "EOT受信")) & "]"
                MsgBox(sMsg, vbCritical)
                ' The loop stops at the first failed row. Rows sent before it have already been
                ' cleared and restyled, and rows after it keep their send marks.
                Exit For
            Else
                If Not pfUpdateHakariSettings(True, HakariNo, i, tMst.iMNo) Then
                    sMsg = "はかり別設定情報の更新に失敗しました。"
                    Exit For
                End If

                ' The in-memory copy is updated only once the slot is both sent and stored.
                tpHinsyuMemory(HakariNo).tHinban(i) = tMst
                ' Clearing both flags and restyling the row with the W prefix shows the row as
                ' sent and no longer pending.
                lstHakari(HakariNo).SetData(i, 6, False)
                lstHakari(HakariNo).SetData(i, 7, False)
                stCell = lstHakari(HakariNo).GetCellRange(i, 1, i, lstHakari(HakariNo).Cols.Count - 1)
                stCell.Style = lstHakari(HakariNo).Styles(CS_COLOR_W & tMst.iPoint.ToString)

            End If
        Next

        ' 全行設定チェックの場合
        If sMsg = "" Then
            ' The completion message appears only if no failure text was stored.
            MsgBox("送信が完了しました。", vbInformation)
        End If

        Cursor.Current = Cursors.Default
        Me.Enabled = True

    End Sub

    Private Sub btnAllSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSend.Click

        Dim i As Integer
        Dim sMsg As String = ""
        Dim bSend As Boolean = False
        Dim stCell As CellRange
        Dim nResult As Integer
        Dim tMst As T_Master

        Dim HakariNo As Integer = tpManager.GetTabPageNumber(tcHakari.SelectedIndex)
        If HakariNo < 0 Then
            Exit Sub
        End If
        HakariNo += 1

        ' 登録ありのものを選択する
        For i = 1 To lstHakari(HakariNo).Rows.Count - 1
            ' Every row that has a master number in column 1 is marked for sending and painted
            ' with the B style, whatever its earlier flags were. Empty rows are skipped.
            If IsNothing(lstHakari(HakariNo).GetData(i, 1)) = False Then
                lstHakari(HakariNo).SetData(i, 6, True)
                stCell = lstHakari(HakariNo).GetCellRange(i, 1, i, lstHakari(HakariNo).Cols.Count - 1)
                ' The point value in column 5 is read with ToString rather than fGetInteger, so
                ' this needs a value in that cell for each row that has a master number.
                stCell.Style = lstHakari(HakariNo).Styles(CS_COLOR_B & lstHakari(HakariNo).GetData(i, 5).ToString)
                bSend = True
            End If
        Next

        ' 選択行が無ければ送信を中止する
        If bSend = False Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        ' 通信中でなければ
        If 通信中 = False Then
            ' 通信を開始します
            受信メイン.通信開始メイン()
        End If

        ' 設定する
        For i = 1 To lstHakari(HakariNo).Rows.Count - 1

            ' From here on the steps match btnSend_Click, but every registered row takes part.
            If lstHakari(HakariNo).GetData(i, 6) = False Then Continue For

            tMst.iMNo = lstHakari(HakariNo).GetData(i, 1)
            tMst.cName = lstHakari(HakariNo).GetData(i, 2)
            tMst.sLower = lstHakari(HakariNo).GetData(i, 3)
            tMst.sUpper = lstHakari(HakariNo).GetData(i, 4)
            tMst.iPoint = lstHakari(HakariNo).GetData(i, 5)

            nResult = pfSendSetting(HakariNo, i, tMst)

            If nResult <> 0 Then

                sMsg = "はかりNo" & HakariNo.ToString & "（" & はかり情報(HakariNo).ポートORアドレス & "）に正しく設定できませんでした。" & vbCrLf
                sMsg &= "品番：" & i.ToString & " [" & IIf(nResult = -1, "タイムアウト", IIf(nResult = 1, "CAN受信", "EOT受信")) & "]"
                MsgBox(sMsg, vbCritical)
                Exit For
            Else
                If Not pfUpdateHakariSettings(True, HakariNo, i, tMst.iMNo) Then
                    sMsg = "はかり別設定情報の更新に失敗しました。"
                    Exit For
                End If

                ' The in-memory copy is updated only after both the send and the stored update
                ' succeed for this row.
                tpHinsyuMemory(HakariNo).tHinban(i) = tMst
                lstHakari(HakariNo).SetData(i, 6, False)
                lstHakari(HakariNo).SetData(i, 7, False)
                stCell = lstHakari(HakariNo).GetCellRange(i, 1, i, lstHakari(HakariNo).Cols.Count - 1)
                stCell.Style = lstHakari(HakariNo).Styles(CS_COLOR_W & tMst.iPoint.ToString)

            End If
        Next

        ' 全行設定チェックの場合
        If sMsg = "" Then
            MsgBox("送信が完了しました。", vbInformation)
        End If

        Cursor.Current = Cursors.Default
        Me.Enabled = True

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()
    End Sub

    Private Sub lstMaster_MouseDown(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles lstMaster.BeforeMouseDown

        Dim ht As HitTestInfo
        Dim lstGrid As C1FlexGrid = DirectCast(sender, C1FlexGrid)

        ' The hit test runs before the button check; only the left button goes on to a drag or an
        ' edit.
        ht = lstGrid.HitTest(e.X, e.Y)

        If e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub

        ' A value of 0 is the header row and -1 is outside the rows.
        If ht.Row <= 0 Then Exit Sub        ' ヘッダの場合or列外なら抜ける

        Select Case e.Clicks            ' イベントを判断
            Case 1                      ' 単クリックなら
                ' A single click starts the drag at once, so selecting a row and dragging it are
                ' the same gesture.
                m_DragNo = ht.Row       ' ドラッグする行を保持

                ' Selects the whole row so that lstGrid.Clip carries all five master columns.
                lstGrid.Select(m_DragNo, 0, m_DragNo, lstGrid.Cols.Count - 1, False)

                ' lstGrid.Clip gives the selected cells as text. That string is the only data
                ' lstHakari_DragDrop reads back.
                lstGrid.DoDragDrop(lstGrid.Clip, DragDropEffects.Move)
            Case 2
                ' A double-click opens the edit dialog for the row under the cursor, passing on
                ' the mouse arguments as the event arguments.
                btnUpdate_Click(sender, e)
            Case Else
                Exit Select
        End Select

    End Sub

    Private Sub lstHakari_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstHakari1.DragOver, lstHakari2.DragOver, lstHakari3.DragOver, lstHakari4.DragOver, lstHakari5.DragOver, lstHakari6.DragOver, lstHakari7.DragOver, lstHakari8.DragOver, lstHakari9.DragOver, lstHakari10.DragOver, lstHakari11.DragOver, lstHakari12.DragOver, lstHakari13.DragOver, lstHakari14.DragOver, lstHakari15.DragOver, lstHakari16.DragOver, lstHakari17.DragOver, lstHakari18.DragOver, lstHakari19.DragOver, lstHakari20.DragOver, lstHakari21.DragOver, lstHakari22.DragOver, lstHakari23.DragOver, lstHakari24.DragOver, lstHakari25.DragOver, lstHakari26.DragOver, lstHakari27.DragOver, lstHakari28.DragOver, lstHakari29.DragOver, lstHakari30.DragOver
        ' Any drag over a scale grid is accepted as a move. The data is checked only when it is
        ' read in lstHakari_DragDrop.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstHakari_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstHakari1.DragDrop, lstHakari2.DragDrop, lstHakari3.DragDrop, lstHakari4.DragDrop, lstHakari5.DragDrop, lstHakari6.DragDrop, lstHakari7.DragDrop, lstHakari8.DragDrop, lstHakari9.DragDrop, lstHakari10.DragDrop, lstHakari11.DragDrop, lstHakari12.DragDrop, lstHakari13.DragDrop, lstHakari14.DragDrop, lstHakari15.DragDrop, lstHakari16.DragDrop, lstHakari17.DragDrop, lstHakari18.DragDrop, lstHakari19.DragDrop, lstHakari20.DragDrop, lstHakari21.DragDrop, lstHakari22.DragDrop, lstHakari23.DragDrop, lstHakari24.DragDrop, lstHakari25.DragDrop, lstHakari26.DragDrop, lstHakari27.DragDrop, lstHakari28.DragDrop, lstHakari29.DragDrop, lstHakari30.DragDrop

        Dim cStyle As String
        Dim st As CellRange
        Dim Row As Integer

        Dim lstGrid As C1FlexGrid = DirectCast(sender, C1FlexGrid)

        Dim htl As HitTestInfo
        ' The DragEventArgs coordinates are in screen space, so they are converted to grid
        ' coordinates before the hit test.
        htl = lstGrid.HitTest(lstGrid.PointToClient(New Point(e.X, e.Y)).X, lstGrid.PointToClient(New Point(e.X, e.Y)).Y)

        Row = htl.Row                                                      ' ドラッグ行
        ' Row 0 is the header, and -1 means the drop was below the last row.
        If Row <= 0 Then Exit Sub
        ' Selecting from column 1 means that the five pasted master values (lstMaster columns 0 to
        ' 4) fill columns 1 to 5 of the target row.
        lstGrid.Select(Row, 1, Row, lstGrid.Cols.Count - 1, False)

        lstGrid.Clip = CType(e.Data.GetData(GetType(String)), String)

        '       強制的にチェックを入れる
        lstGrid.SetData(Row, 6, True)
        lstGrid.SetData(Row, 7, True)

        ' The row is restyled after the flags are set, so it also replaces any style that
        ' lstHakari_CellChanged gave columns 3 and 4 while column 5 was being pasted.
        cStyle = CS_COLOR_B & fGetInteger(sender, Row, 5).ToString
        st = sender.GetCellRange(Row, 1, Row, sender.Cols.Count - 1)
        st.Style = sender.Styles(cStyle)

    End Sub

    ''' <summary>
    ''' Returns 0 for an empty cell, so rows that have no point value still form a valid style name,
    ''' such as prefix &amp; "0".
    ''' </summary>
    Private Function fGetInteger(ByVal lst As C1FlexGrid, ByVal row As Integer, ByVal col As Integer) As Integer

        If IsNothing(lst.GetData(row, col)) Then
            Return 0
        End If

        Return CInt(lst.GetData(row, col))

    End Function

    ''' <summary>
    ''' While a drag hovers over a tab header, that tab is selected, so a record can be dropped on
    ''' any scale's grid without letting go.
    ''' </summary>
    Private Sub tcHakari_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tcHakari.DragOver

        Dim CurrentTabIndex As Integer

        CurrentTabIndex = fTabIndexFromPoint(tcHakari.PointToClient(New Point(e.X, e.Y)))

        If CurrentTabIndex < 0 Then Exit Sub
        Dim tPage As TabPage

        ' The header position is mapped to a page through tpManager. A Nothing result leaves the
        ' current tab selected.
        tPage = tpManager.GetTabPage(CurrentTabIndex)

        If IsNothing(tPage) Then Exit Sub
        tcHakari.SelectedTab = tPage

    End Sub

    ''' <summary>
    ''' The point must be in tcHakari client coordinates. The result is -1 when no tab header
    ''' contains it, for example over the page body.
    ''' </summary>
    Private Function fTabIndexFromPoint(ByVal point As Point) As Integer

        Dim i As Integer

        For i = 0 To tcHakari.TabPages.Count - 1
            If tcHakari.GetTabRect(i).Contains(point) Then Return i
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Snapshots all thirty grids into m_Hakari, rows 1 to 99 each, so every lstHakari grid must
    ''' have at least 100 rows including the header.
    ''' </summary>
    Private Sub sGetStatus()

        Dim iRow As Integer
        Dim iHakariNo As Integer

        For iHakariNo = 1 To 30

            For iRow = 1 To 99

                ' A slot with no master number is cleared and both of its flags are set to False,
                ' so stale data from an earlier snapshot does not remain.
                If IsNothing(lstHakari(iHakariNo).GetData(iRow, 1)) Then
                    psClearMaster(m_Hakari(iHakariNo).tHinban(iRow).tMst)
                    m_Hakari(iHakariNo).tHinban(iRow).bTarget = False
                    m_Hakari(iHakariNo).tHinban(iRow).bUnsent = False
                    Continue For
                End If

                m_Hakari(iHakariNo).tHinban(iRow).tMst.iMNo = CInt(lstHakari(iHakariNo).GetData(iRow, 1))
                m_Hakari(iHakariNo).tHinban(iRow).tMst.cName = CStr(lstHakari(iHakariNo).GetData(iRow, 2))
                m_Hakari(iHakariNo).tHinban(iRow).tMst.sLower = CSng(lstHakari(iHakariNo).GetData(iRow, 3))
                m_Hakari(iHakariNo).tHinban(iRow).tMst.sUpper = CSng(lstHakari(iHakariNo).GetData(iRow, 4))
                m_Hakari(iHakariNo).tHinban(iRow).tMst.iPoint = CInt(lstHakari(iHakariNo).GetData(iRow, 5))
                ' CBool treats an empty flag cell as False, so slots that were never marked read
                ' as neither target nor unsent.
                m_Hakari(iHakariNo).tHinban(iRow).bTarget = CBool(lstHakari(iHakariNo).GetData(iRow, 6))
                m_Hakari(iHakariNo).tHinban(iRow).bUnsent = CBool(lstHakari(iHakariNo).GetData(iRow, 7))

            Next

        Next

    End Sub

End Class
