' Lets an operator maintain item master records in lstMaster and queue one of them for each
' lstHakari row, then send the queued assignments. lstMaster columns 0–4 hold number, name, lower
' limit, upper limit and a decimal-place count; lstHakari holds the hakari number in column 1, the
' assigned record in columns 2–6, an enabled flag in column 7 and a pending-send flag in column 8.
' Selecting a master row recomputes the enabled flags, clicking a lstHakari row toggles its
' pending assignment, and sending writes successes into tpHinsyuNoMemory. Master edits and deletes
' snapshot lstHakari into m_Hakari first and then rebuild the grid from that snapshot.
Imports C1.Win.C1FlexGrid

Public Class Form_Hinsyu

#Region "変数定義"
    ''' <summary>
    ''' Snapshot of lstHakari filled by sGetStatus, indexed by grid row so element 0 (the header
    ''' row) is unused; sSetStatusForUpdate and sSetStatusForDelete read it, so it must be refreshed
    ''' before either runs.
    ''' </summary>
    Private m_Hakari() As Module1.T_StatusNoMemory
    ''' <summary>
    ''' Current sort state of lstMaster, shared by Load, header clicks and btnAdd_Click so an added
    ''' row is re-sorted the same way.
    ''' </summary>
    Private m_SortCol As Integer
    Private m_SortDir As Integer

#End Region

#Region "Form_Hinsyu_Load"
    Private Sub Form_Hinsyu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        Dim i As Integer

        With lstMaster
            ' Row and Col of -1 leave no cell selected while the grid is filled.
            .Row = -1
            .Col = -1

            ' Styles are named prefix plus a digit 0 to 5 with format F0 to F5, so a decimal-place
            ' count of 2 selects a style whose format shows 12.5 as 12.50; counts outside 0 to 5
            ' have no style.
            For i = 0 To 5
                cs = .Styles.Add(CS_COLOR_W & i.ToString())
                cs.BackColor = Color.White
                cs.Format = "F" & i.ToString
            Next

        End With

        ' Loads the records, then sorts ascending on the number column to match the initial
        ' m_SortCol and m_SortDir.
        Call Module1.pfGetMaster(lstMaster)

        m_SortCol = 0
        m_SortDir = SortFlags.Ascending
        lstMaster.Sort(m_SortDir, m_SortCol)

        With lstHakari
            .Row = -1
            .Col = -1

            ' Each decimal count gets three styles: white for not enabled, yellow for enabled and
            ' blue bold italic for a pending assignment.
            For i = 0 To 5
                cs = .Styles.Add(CS_COLOR_W & i.ToString())
                cs.BackColor = Color.White
                cs.Format = "F" & i.ToString

                cs = .Styles.Add(CS_COLOR_Y & i.ToString())
                cs.BackColor = Color.Yellow
                cs.Format = "F" & i.ToString

                cs = .Styles.Add(CS_COLOR_B & i.ToString())
                cs.BackColor = Color.Blue
                cs.Font = New Font(cs.Font.Name, cs.Font.Size, FontStyle.Italic Or FontStyle.Bold)
                cs.Format = "F" & i.ToString

            Next
        End With

        ' Styles must exist before psSetHakariNoMemory fills the rows, because row styles are
        ' looked up by name.
        Call psSetHakariNoMemory(lstHakari)

    End Sub
#End Region

#Region "Form_Hinsyu_FormClosed"
    Private Sub Form_Hinsyu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        受信メイン.Label表示初期化()
        機種一覧表示質量ラベル値設定()

        ' Refreshes the main form's labels before the form is released, so they reflect any
        ' settings sent here.
        Me.Dispose()

    End Sub
#End Region

    Private Sub lstMaster_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles lstMaster.CellChanged
        Dim cstl As CellStyle

        ' A change to the decimal count restyles the limit columns 2 and 3 so they show that many
        ' decimals.
        If e.Col = 4 Then
            If IsNothing(lstMaster.GetData(e.Row, 4)) = False Then
                cstl = lstMaster.Styles(CS_COLOR_W & fGetInteger(lstMaster, e.Row, 4).ToString())
                lstMaster.SetCellStyle(e.Row, 2, cstl)
                lstMaster.SetCellStyle(e.Row, 3, cstl)
            End If
        End If

    End Sub

    Private Sub lstMaster_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMaster.DoubleClick
        btnUpdate_Click(sender, e)
    End Sub

    Private Sub lstMaster_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstMaster.MouseUp
        Dim lst As C1FlexGrid
        Dim ht As HitTestInfo

        lst = CType(sender, C1FlexGrid)
        ht = lst.HitTest(e.X, e.Y)

        ' Only a left click on the header row (row 0) changes the sort.
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        If ht.Row <> 0 Then
            Return
        End If


        ' With SortFlags.Ascending = 1 and Descending = 2, 3 minus the current value flips between
        ' them; clicking a new column starts ascending.
        If m_SortCol = ht.Column Then
            m_SortDir = 3 - m_SortDir
        Else
            m_SortCol = ht.Column
            m_SortDir = SortFlags.Ascending
        End If

        lstMaster.Sort(CType(m_SortDir, C1.Win.C1FlexGrid.SortFlags), m_SortCol)

    End Sub

    Private Sub lstMaster_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMaster.SelChange
        Dim bEnabled As Boolean
        Dim cStyle As String
        Dim row As Integer
        Dim iHakariNo As Integer
        Dim rng As CellRange
        Dim tMst As Module1.T_Master

        ' Row is -1 while no master row is selected, for example during the forced reselect in
        ' btnDelete_Click.
        If lstMaster.Row < 0 Then
            Exit Sub
        End If

        tMst.iMNo = CType(lstMaster.GetData(lstMaster.Row, 0), Integer)
        tMst.cName = CType(lstMaster.GetData(lstMaster.Row, 1), String)
        tMst.sLower = CType(lstMaster.GetData(lstMaster.Row, 2), Single)
        tMst.sUpper = CType(lstMaster.GetData(lstMaster.Row, 3), Single)
        tMst.iPoint = CType(lstMaster.GetData(lstMaster.Row, 4), Integer)

        ' Row 0 is the header, so data rows start at 1.
        For row = 1 To lstHakari.Rows.Count - 1

            iHakariNo = CType(lstHakari.GetData(row, 1), Integer)

            ' Column 7 records whether this hakari accepts the selected record's limits and
            ' decimal count; lstHakari_MouseUp checks it before allowing an assignment.
            bEnabled = pfCheckHakariEnabled(iHakariNo, tMst.sLower, tMst.sUpper, tMst.iPoint)

            lstHakari.SetData(row, 7, bEnabled)

            ' Pending rows keep their blue style; only the enabled flag is updated for them.
            If lstHakari.GetData(row, 8) Then
                Continue For
            End If

            ' The style suffix uses the row's own decimal count in column 6, not the selected
            ' record's, so the displayed limits keep their format.
            cStyle = IIf(bEnabled, CS_COLOR_Y, CS_COLOR_W) & fGetInteger(lstHakari, row, 6).ToString()
            rng = lstHakari.GetCellRange(row, 1, row, lstHakari.Cols.Count - 1)
            rng.Style = lstHakari.Styles.Item(cStyle)

            ' This is reached only when column 8 was not True, so it turns an empty flag into
            ' False.
            lstHakari.SetData(row, 8, False)

        Next

    End Sub

    Private Sub lstHakari_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstHakari.MouseUp

        Dim lst As C1FlexGrid
        Dim ht As HitTestInfo
        Dim cStyle As String
        Dim rng As CellRange

        Dim row As Integer
        Dim iHakariNo As Integer
        Dim tMst As Module1.T_Master
        Dim bTarget As Boolean
        Dim bEnabled As Boolean

        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        lst = CType(sender, C1FlexGrid)
        ht = lst.HitTest(e.X, e.Y)

        row = ht.Row

        ' Row 0 is the header and a negative row means the click missed the cells.
        If row <= 0 Then
            Return
        End If

        bEnabled = CType(lstHakari.GetData(row, 7), Boolean)
        bTarget = CType(lstHakari.GetData(row, 8), Boolean)
        iHakariNo = CType(lstHakari.GetData(row, 1), Integer)

        ' An assignment needs a selected master row; without one the click does nothing.
        If lstMaster.Row <= 0 Then
            Return
        End If

        tMst.iMNo = CType(lstMaster.GetData(lstMaster.Row, 0), Integer)
        tMst.cName = CType(lstMaster.GetData(lstMaster.Row, 1), String)
        tMst.sLower = CType(lstMaster.GetData(lstMaster.Row, 2), Single)
        tMst.sUpper = CType(lstMaster.GetData(lstMaster.Row, 3), Single)
        tMst.iPoint = CType(lstMaster.GetData(lstMaster.Row, 4), Integer)

        ' A pending row clicked again is either switched to a different selected record or
        ' reverted.
        If bTarget = True Then

            ' Reassigns only when the selected record is enabled here and differs from the pending
            ' one; clicking with the same record, or a record not enabled here, cancels the
            ' pending assignment.
            If bEnabled And tMst.iMNo <> lstHakari.GetData(row, 2) Then
                lstHakari.SetData(row, 2, tMst.iMNo)
                lstHakari.SetData(row, 3, tMst.cName)
                lstHakari.SetData(row, 4, tMst.sLower)
                lstHakari.SetData(row, 5, tMst.sUpper)
                lstHakari.SetData(row, 6, tMst.iPoint)
                cStyle = CS_COLOR_B & fGetInteger(lstHakari, row, 6).ToString()
            Else
                ' Reverting clears the pending record and shows the setting last stored for this
                ' hakari, or leaves the cells blank when the stored number is not above 0.
                lstHakari.Clear(ClearFlags.Content, lstHakari.GetCellRange(row, 2, row, 6))
                If tpHinsyuNoMemory(iHakariNo).tHinban(1).iMNo > 0 Then
                    lstHakari.SetData(row, 2, tpHinsyuNoMemory(iHakariNo).tHinban(1).iMNo)
                    lstHakari.SetData(row, 3, tpHinsyuNoMemory(iHakariNo).tHinban(1).cName)
                    lstHakari.SetData(row, 4, tpHinsyuNoMemory(iHakariNo).tHinban(1).sLower)
                    lstHakari.SetData(row, 5, tpHinsyuNoMemory(iHakariNo).tHinban(1).sUpper)
                    lstHakari.SetData(row, 6, tpHinsyuNoMemory(iHakariNo).tHinban(1).iPoint)
                End If
                lstHakari.SetData(row, 8, False)
                cStyle = IIf(bEnabled, CS_COLOR_Y, CS_COLOR_W) & fGetInteger(lstHakari, row, 6).ToString()
            End If

        Else
            ' A row not yet pending can only be marked when column 7 says the selected record is
            ' enabled for it.
            If bEnabled = False Then
                Return
            End If

            lstHakari.SetData(row, 2, tMst.iMNo)
            lstHakari.SetData(row, 3, tMst.cName)
            lstHakari.SetData(row, 4, tMst.sLower)
            lstHakari.SetData(row, 5, tMst.sUpper)
            lstHakari.SetData(row, 6, tMst.iPoint)

            ' Column 8 True is what btnSend_Click uses to pick the rows to transmit.
            lstHakari.SetData(row, 8, True)
            cStyle = CS_COLOR_B & fGetInteger(lstHakari, row, 6).ToString()
        End If

        ' The style is applied after the data so its suffix comes from the new decimal count in
        ' column 6.
        rng = lstHakari.GetCellRange(row, 1, row, lstHakari.Cols.Count - 1)
        rng.Style = lstHakari.Styles.Item(cStyle)

    End Sub

    Private Sub lstHakari_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles lstHakari.CellChanged
        Dim cstl As CellStyle
        Dim cStyle As String

        ' Mirrors lstMaster_CellChanged for the limit columns 4 and 5, choosing blue for pending,
        ' yellow for enabled and white otherwise.
        If e.Col = 6 Then
            If (IsNothing(lstHakari.GetData(e.Row, 6))) = False Then
                If lstHakari.GetData(e.Row, 8) Then
                    cStyle = CS_COLOR_B
                ElseIf lstHakari.GetData(e.Row, 7) Then
                    cStyle = CS_COLOR_Y
                Else
                    cStyle = CS_COLOR_W
                End If

                cstl = lstHakari.Styles(cStyle & fGetInteger(lstHakari, e.Row, 6).ToString())
                lstHakari.SetCellStyle(e.Row, 4, cstl)
                lstHakari.SetCellStyle(e.Row, 5, cstl)
            End If
        End If

    End Sub


    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' Mode 0 opens the dialog for a new record; it returns its result through bpMstResult and
        ' tpMst.
        Form_HinsyuMaster.m_Mode = 0
        Form_HinsyuMaster.ShowDialog()

        If bpMstResult = False Then
            Return
        Else
            lstMaster.Rows.Count += 1
            lstMaster.SetData(lstMaster.Rows.Count - 1, 0, tpMst.iMNo)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 1, tpMst.cName)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 2, tpMst.sLower)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 3, tpMst.sUpper)
            lstMaster.SetData(lstMaster.Rows.Count - 1, 4, tpMst.iPoint)

            ' Re-sorting with the saved column and direction places the appended row where the
            ' current order expects it.
            lstMaster.Sort(m_SortDir, m_SortCol)
        End If

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        Dim row As Integer
        Dim iOrgMNo As Integer

        row = lstMaster.Row

        If row <= 0 Then
            Return
        End If

        ' The snapshot is taken before the dialog so sSetStatusForUpdate can rebuild lstHakari
        ' from it after the edit.
        Call sGetStatus()

        tpMst.iMNo = CType(lstMaster.GetData(row, 0), Integer)
        tpMst.cName = CType(lstMaster.GetData(row, 1), String)
        tpMst.sLower = CType(lstMaster.GetData(row, 2), Single)
        tpMst.sUpper = CType(lstMaster.GetData(row, 3), Single)
        tpMst.iPoint = CType(lstMaster.GetData(row, 4), Integer)

        ' The original number is kept because the dialog may change it, and sSetStatusForUpdate
        ' finds assigned rows by the old number.
        iOrgMNo = tpMst.iMNo
        Form_HinsyuMaster.m_Mode = 1
        Form_HinsyuMaster.ShowDialog()

        If bpMstResult = False Then
            Return
        End If

        Call sSetStatusForUpdate(tpMst, iOrgMNo)

        ' The edited row is written back in place without re-sorting, so it may sit out of order
        ' until the next sort.
        lstMaster.SetData(row, 0, tpMst.iMNo)
        lstMaster.SetData(row, 1, tpMst.cName)
        lstMaster.SetData(row, 2, tpMst.sLower)
        lstMaster.SetData(row, 3, tpMst.sUpper)
        lstMaster.SetData(row, 4, tpMst.iPoint)

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim row As Integer

        row = lstMaster.Row

        If row <= 0 Then
            Return
        End If

        ' DefaultButton2 makes Cancel the default, so pressing Enter does not delete.
        If MsgBox("選択したマスタデータを削除しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel Then
            Return
        End If

        Call sGetStatus()

        tpMst.iMNo = CType(lstMaster.GetData(row, 0), Integer)
        tpMst.cName = CType(lstMaster.GetData(row, 1), String)
        tpMst.sLower = CType(lstMaster.GetData(row, 2), Single)
        tpMst.sUpper = CType(lstMaster.GetData(row, 3), Single)
        tpMst.iPoint = CType(lstMaster.GetData(row, 4), Integer)

        ' When pfDeleteMaster returns False, both grids are left unchanged.
        If pfDeleteMaster(tpMst) = False Then
            Return
        End If

        Call sSetStatusForDelete(tpMst)

        lstMaster.RemoveItem(row)

        ' After removal the next record takes the same index; setting Row to -1 and back forces a
        ' selection change so lstMaster_SelChange recomputes the enabled flags for it.
        If row = lstMaster.Row Then
            lstMaster.Row = -1
            lstMaster.Row = row
        End If

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Dim bSts As Boolean
        Dim row, iHakariNo As Integer
        Dim tMst As Module1.T_Master
        Dim rng As CellRange
        Dim bTarget As Boolean = False

        ' With no pending row the send does nothing, and the cursor and form state are not
        ' touched.
        For row = 1 To lstHakari.Rows.Count - 1
            If CType(lstHakari.GetData(row, 8), Boolean) Then
                bTarget = True
            End If
        Next

        If bTarget = False Then
            Exit Sub
        End If

        ' The form is disabled for the whole send loop, including the retry prompts, and
        ' re-enabled only after it.
        Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        '通信中でないなら、開始メイン
        If 通信中 = False Then
            受信メイン.通信開始メイン()

        End If

        bSts = True

        ' Each pass of this loop tries every row still pending; bSts becomes True when any row
        ' fails.
        Do While bSts = True


            bSts = False

            For row = 1 To lstHakari.Rows.Count - 1

                ' Rows sent in an earlier pass have column 8 False, so a retry resends only the
                ' failed ones.
                If lstHakari.GetData(row, 8) = False Then
                    Continue For
                End If

                tMst.iMNo = CType(lstHakari.GetData(row, 2), Integer)
                tMst.cName = CType(lstHakari.GetData(row, 3), String)
                tMst.sLower = CType(lstHakari.GetData(row, 4), Single)
                tMst.sUpper = CType(lstHakari.GetData(row, 5), Single)
                tMst.iPoint = CType(lstHakari.GetData(row, 6), Integer)

                iHakariNo = CType(lstHakari.GetData(row, 1), Integer)

                ' A return of 0 that is also stored is treated as success. Any other value, or a
                ' failed store, keeps the row for the next pass.
                If pfSendSetting(iHakariNo, 1, tMst) = 0 Then
                    If pfUpdateHakariSettings(False, iHakariNo, 1, tMst.iMNo) = False Then
                        bSts = True
                        Continue For
                    End If
                    ' Slot 1 is used in every call here, so the stored setting matches what
                    ' lstHakari_MouseUp and the status rebuilders revert to.
                    tpHinsyuNoMemory(iHakariNo).tHinban(1) = tMst
                    ' Clearing the pending flag and dropping the blue style marks the row as sent.
                    lstHakari.SetData(row, 8, False)
                    rng = lstHakari.GetCellRange(row, 1, row, lstHakari.Cols.Count - 1)
                    rng.Style = lstHakari.Styles.Item(IIf(lstHakari.GetData(row, 7), CS_COLOR_Y, CS_COLOR_W) & tMst.iPoint.ToString())
                Else
                    bSts = True
                End If

            Next

            If bSts = True Then

                If MsgBox("送信が完了しました。" & vbCrLf & _
                          "設定できなかったはかりがあります。もう一度送信しますか？", _
                          MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Answering Yes repeats the pass; answering No, or a pass with no failures,
                    ' leaves the loop.
                    Continue Do
                End If

            Else
                MsgBox("送信が完了しました。", MsgBoxStyle.Information)

            End If

            Exit Do

        Loop

        ' The cursor and form are restored only after the loop ends, whether every row succeeded
        ' or the operator stopped retrying.
        Cursor.Current = Cursors.Default
        Me.Enabled = True

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns 0 for an empty cell, so a row without a decimal count uses the style whose suffix is
    ''' 0.
    ''' </summary>
    Private Function fGetInteger(ByVal lst As C1FlexGrid, ByVal row As Integer, ByVal col As Integer) As Integer

        If IsNothing(lst.GetData(row, col)) Then
            Return 0
        Else
            Return lst.GetData(row, col)
        End If

    End Function

    Private Sub sGetStatus()
        Dim row As Integer

        ' The array upper bound equals the last grid row, so snapshot indexes line up with
        ' lstHakari rows.
        ReDim m_Hakari(lstHakari.Rows.Count - 1)

        For row = 1 To UBound(m_Hakari)
            m_Hakari(row).iHakari = CType(lstHakari.GetData(row, 1), Integer)
            ' A row with no assigned number is stored as cleared, with both flags False.
            If IsNothing(lstHakari.GetData(row, 2)) Then
                Call psClearMaster(m_Hakari(row).tMst)
                m_Hakari(row).bEnabled = False
                m_Hakari(row).bTarget = False
            Else
                m_Hakari(row).tMst.iMNo = CType(lstHakari.GetData(row, 2), Integer)
                m_Hakari(row).tMst.cName = CType(lstHakari.GetData(row, 3), String)
                m_Hakari(row).tMst.sLower = CType(lstHakari.GetData(row, 4), Single)
                m_Hakari(row).tMst.sUpper = CType(lstHakari.GetData(row, 5), Single)
                m_Hakari(row).tMst.iPoint = CType(lstHakari.GetData(row, 6), Integer)

                m_Hakari(row).bEnabled = CType(lstHakari.GetData(row, 7), Boolean)
                m_Hakari(row).bTarget = CType(lstHakari.GetData(row, 8), Boolean)
            End If
        Next
    End Sub

    Private Sub sSetStatusForUpdate(ByVal tMst As Module1.T_Master, ByVal iOrgMNo As Integer)
        Dim row As Integer
        Dim cstlNm As String
        Dim rng As CellRange

        For row = 1 To UBound(m_Hakari)

            ' Rows holding the edited record by its original number take the edited values,
            ' including a changed number.
            If m_Hakari(row).tMst.iMNo = iOrgMNo Then
                m_Hakari(row).tMst = tMst
            End If

            ' Every row's enabled flag is recomputed against the edited record, which is the one
            ' selected in lstMaster.
            m_Hakari(row).bEnabled = pfCheckHakariEnabled(m_Hakari(row).iHakari, tMst.sLower, tMst.sUpper, tMst.iPoint)

            ' A pending assignment of the edited record that is no longer enabled is dropped, and
            ' the row reverts to its stored setting, for example after the limits are narrowed out
            ' of that hakari's range.
            If m_Hakari(row).tMst.iMNo = tMst.iMNo And _
               m_Hakari(row).bEnabled = False And _
               m_Hakari(row).bTarget = True Then

                m_Hakari(row).bTarget = False
                m_Hakari(row).tMst = tpHinsyuNoMemory(m_Hakari(row).iHakari).tHinban(1)

            End If

            ' Columns 2 to 8 are cleared and rewritten from the snapshot; a negative record number
            ' leaves columns 2 to 6 blank.
            lstHakari.Clear(ClearFlags.Content, lstHakari.GetCellRange(row, 2, row, 8))
            If m_Hakari(row).tMst.iMNo >= 0 Then
                lstHakari.SetData(row, 2, m_Hakari(row).tMst.iMNo)
                lstHakari.SetData(row, 3, m_Hakari(row).tMst.cName)
                lstHakari.SetData(row, 4, m_Hakari(row).tMst.sLower)
                lstHakari.SetData(row, 5, m_Hakari(row).tMst.sUpper)
                lstHakari.SetData(row, 6, m_Hakari(row).tMst.iPoint)
            End If
            lstHakari.SetData(row, 7, m_Hakari(row).bEnabled)
            lstHakari.SetData(row, 8, m_Hakari(row).bTarget)

            ' Style choice matches the rest of the form: blue for pending, otherwise yellow when
            ' enabled and white when not.
            If m_Hakari(row).bTarget Then
                cstlNm = CS_COLOR_B
            Else
                cstlNm = IIf(m_Hakari(row).bEnabled, CS_COLOR_Y, CS_COLOR_W)
            End If
            cstlNm &= fGetInteger(lstHakari, row, 6).ToString()

            rng = lstHakari.GetCellRange(row, 1, row, lstHakari.Cols.Count - 1)
            rng.Style = lstHakari.Styles.Item(cstlNm)

        Next

    End Sub

    Private Sub sSetStatusForDelete(ByVal tMst As Module1.T_Master)
        Dim row As Integer
        Dim cstlNm As String
        Dim rng As CellRange

        For row = 1 To UBound(m_Hakari)

            ' Any row holding the deleted number reverts to its stored setting and is marked
            ' neither enabled nor pending.
            If m_Hakari(row).tMst.iMNo = tMst.iMNo Then
                m_Hakari(row).tMst = tpHinsyuNoMemory(m_Hakari(row).iHakari).tHinban(1)
                m_Hakari(row).bEnabled = False
                m_Hakari(row).bTarget = False
            End If

            ' The rebuild is the same as in sSetStatusForUpdate, so rows untouched by the delete
            ' are rewritten with their snapshot values.
            lstHakari.Clear(ClearFlags.Content, lstHakari.GetCellRange(row, 2, row, 8))
            If m_Hakari(row).tMst.iMNo >= 0 Then
                lstHakari.SetData(row, 2, m_Hakari(row).tMst.iMNo)
                lstHakari.SetData(row, 3, m_Hakari(row).tMst.cName)
                lstHakari.SetData(row, 4, m_Hakari(row).tMst.sLower)
                lstHakari.SetData(row, 5, m_Hakari(row).tMst.sUpper)
                lstHakari.SetData(row, 6, m_Hakari(row).tMst.iPoint)
            End If
            lstHakari.SetData(row, 7, m_Hakari(row).bEnabled)
            lstHakari.SetData(row, 8, m_Hakari(row).bTarget)

            If m_Hakari(row).bTarget Then
                cstlNm = CS_COLOR_B
            Else
                cstlNm = IIf(m_Hakari(row).bEnabled, CS_COLOR_Y, CS_COLOR_W)
            End If
            cstlNm &= fGetInteger(lstHakari, row, 6).ToString()

            rng = lstHakari.GetCellRange(row, 1, row, lstHakari.Cols.Count - 1)
            rng.Style = lstHakari.Styles.Item(cstlNm)

        Next

    End Sub


End Class
