' Keeps the per-scale grids lstHakari in step with the in-memory table m_Hakari after a master
' record is updated or deleted, and copies one scale's whole product list to another scale. Update
' and delete walk all 30 scales and 99 slots, rewrite matching entries, then redraw each row's
' cells and colour style. Copy takes a snapshot of the selected scale's grid into m_CopyNo and
' m_CopyMst and enables Paste. Paste checks that the target scale's specs match the source, then
' writes the snapshot into the target grid. Paste relies on an earlier copy having filled m_CopyNo
' and m_CopyMst.
Option Strict Off
Option Explicit On

Partial Public Class Form_Hinsyu2
    Inherits System.Windows.Forms.Form

    '=========================================
    ' メンバー定義
    '=========================================

    '=========================================
    ' メニュー変更用メンバー
    '=========================================

    ''' <summary>
    ''' 登録
    ''' </summary>
    Private Sub sSetStatusForUpdate(ByVal tMst As T_Master, ByVal iOrgMNo As Integer)
        Dim bEnabled As Boolean
        Dim cStyle As String
        Dim i As Integer
        Dim j As Integer

        ' pfCheckHakariEnabled is checked once per scale against the new limits and point. Slots
        ' holding iOrgMNo take the new record, but on a scale that rejects it they fall back to
        ' the tpHinsyuMemory entry with both flags cleared.
        For i = 1 To 30 Step 1
            bEnabled = pfCheckHakariEnabled(i, tMst.sLower, tMst.sUpper, tMst.iPoint)

            For j = 1 To 99 Step 1

                If m_Hakari(i).tHinban(j).tMst.iMNo = iOrgMNo Then
                    m_Hakari(i).tHinban(j).tMst = tMst
                    If bEnabled = False Then
                        m_Hakari(i).tHinban(j).tMst = tpHinsyuMemory(i).tHinban(j)
                        m_Hakari(i).tHinban(j).bTarget = False
                        m_Hakari(i).tHinban(j).bUnsent = False
                    End If
                End If

                ' Columns 1 to 7 are cleared first, so a slot with a negative iMNo (empty) shows
                ' only the two flag columns, which are always rewritten.
                lstHakari(i).Clear(C1.Win.C1FlexGrid.ClearFlags.Content, lstHakari(i).GetCellRange(j, 1, j, 7))

                If m_Hakari(i).tHinban(j).tMst.iMNo >= 0 Then
                    lstHakari(i).SetData(j, 1, m_Hakari(i).tHinban(j).tMst.iMNo)
                    lstHakari(i).SetData(j, 2, m_Hakari(i).tHinban(j).tMst.cName)
                    lstHakari(i).SetData(j, 3, m_Hakari(i).tHinban(j).tMst.sLower)
                    lstHakari(i).SetData(j, 4, m_Hakari(i).tHinban(j).tMst.sUpper)
                    lstHakari(i).SetData(j, 5, m_Hakari(i).tHinban(j).tMst.iPoint)
                End If
                lstHakari(i).SetData(j, 6, m_Hakari(i).tHinban(j).bTarget)
                lstHakari(i).SetData(j, 7, m_Hakari(i).tHinban(j).bUnsent)

                ' Target (B) takes precedence over unsent (Y), and W is the default. The style
                ' name adds the point value read back from column 5, so an unsent row with point 2
                ' uses CS_COLOR_Y & "2", and that name must exist in the grid's Styles.
                If m_Hakari(i).tHinban(j).bTarget = True Then
                    cStyle = CS_COLOR_B
                Else
                    cStyle = CStr(IIf(m_Hakari(i).tHinban(j).bUnsent = True, CS_COLOR_Y, CS_COLOR_W))
                End If
                cStyle &= fGetInteger(lstHakari(i), j, 5).ToString
                ' The style covers every column up to the last one, not just columns 1 to 7.
                Dim range As C1.Win.C1FlexGrid.CellRange = lstHakari(i).GetCellRange(j, 1, j, lstHakari(i).Cols.Count - 1)
                range.Style = lstHakari(i).Styles(cStyle)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' 削除
    ''' </summary>
    Private Sub sSetStatusForDelete(ByVal tMst As T_Master)
        Dim cStyle As String
        Dim i As Integer
        Dim j As Integer

        ' Unlike an update, every slot on every scale holding the deleted number goes back to its
        ' tpHinsyuMemory entry with no scale check. The redraw below matches the one in
        ' sSetStatusForUpdate.
        For i = 1 To 30 Step 1

            For j = 1 To 99 Step 1

                If m_Hakari(i).tHinban(j).tMst.iMNo = tMst.iMNo Then
                    m_Hakari(i).tHinban(j).tMst = tpHinsyuMemory(i).tHinban(j)
                    m_Hakari(i).tHinban(j).bTarget = False
                    m_Hakari(i).tHinban(j).bUnsent = False
                End If

                lstHakari(i).Clear(C1.Win.C1FlexGrid.ClearFlags.Content, lstHakari(i).GetCellRange(j, 1, j, 7))

                If m_Hakari(i).tHinban(j).tMst.iMNo >= 0 Then
                    lstHakari(i).SetData(j, 1, m_Hakari(i).tHinban(j).tMst.iMNo)
                    lstHakari(i).SetData(j, 2, m_Hakari(i).tHinban(j).tMst.cName)
                    lstHakari(i).SetData(j, 3, m_Hakari(i).tHinban(j).tMst.sLower)
                    lstHakari(i).SetData(j, 4, m_Hakari(i).tHinban(j).tMst.sUpper)
                    lstHakari(i).SetData(j, 5, m_Hakari(i).tHinban(j).tMst.iPoint)
                End If
                lstHakari(i).SetData(j, 6, m_Hakari(i).tHinban(j).bTarget)
                lstHakari(i).SetData(j, 7, m_Hakari(i).tHinban(j).bUnsent)

                If m_Hakari(i).tHinban(j).bTarget = True Then
                    cStyle = CS_COLOR_B
                Else
                    cStyle = CStr(IIf(m_Hakari(i).tHinban(j).bUnsent = True, CS_COLOR_Y, CS_COLOR_W))
                End If
                cStyle &= fGetInteger(lstHakari(i), j, 5).ToString
                Dim range As C1.Win.C1FlexGrid.CellRange = lstHakari(i).GetCellRange(j, 1, j, lstHakari(i).Cols.Count - 1)
                range.Style = lstHakari(i).Styles(cStyle)
            Next j
        Next i
    End Sub

    Private Sub tsmiCopy_Click(sender As Object, e As EventArgs) Handles tsmiCopy.Click
        ' A negative number means no scale is selected, so nothing is captured and Paste keeps its
        ' earlier enabled state.
        m_CopyNo = tpManager.GetHakariNo()
        If m_CopyNo < 0 Then
            Exit Sub
        Else
            Dim tmp As String
            For i As Integer = 1 To 99 Step 1
                ' A missing or blank column 1 marks the slot as empty with -1, the sentinel that
                ' paste treats as empty through its iMNo >= 0 test.
                tmp = CStr(lstHakari(m_CopyNo).GetData(i, 1))
                If IsNothing(tmp) = True Or tmp = "" Then
                    m_CopyMst(i).iMNo = -1
                Else
                    m_CopyMst(i).iMNo = CInt(tmp)
                End If
                m_CopyMst(i).cName = CStr(lstHakari(m_CopyNo).GetData(i, 2))
                m_CopyMst(i).sLower = CSng(lstHakari(m_CopyNo).GetData(i, 3))
                m_CopyMst(i).sUpper = CSng(lstHakari(m_CopyNo).GetData(i, 4))
                m_CopyMst(i).iPoint = CInt(lstHakari(m_CopyNo).GetData(i, 5))
            Next i
            ' Paste is enabled only after the first successful copy, so m_CopyNo and m_CopyMst are
            ' filled before paste can read them.
            tsmiPaste.Enabled = True
        End If
    End Sub

    Private Sub tsmiPaste_Click(sender As Object, e As EventArgs) Handles tsmiPaste.Click
        Dim bCopy As Boolean
        Dim msg As String
        Dim style As String
        Dim i As Integer
        Dim iHakariNo As Integer
        iHakariNo = tpManager.GetHakariNo()
        If iHakariNo < 0 Then
            Exit Sub
        Else
            bCopy = True
            ' The copy is allowed only when the multi-function setting, capacity, scale and
            ' decimal point all equal those of the source scale. Any difference shows a warning
            ' and leaves the target unchanged.
            If はかり情報(iHakariNo).iMultiFunction <> はかり情報(m_CopyNo).iMultiFunction Then bCopy = False
            If はかり情報(iHakariNo).sCapacity <> はかり情報(m_CopyNo).sCapacity Then bCopy = False
            If はかり情報(iHakariNo).sScale <> はかり情報(m_CopyNo).sScale Then bCopy = False
            If はかり情報(iHakariNo).iPoint <> はかり情報(m_CopyNo).iPoint Then bCopy = False
            If bCopy = True Then
                ' Scale numbers are shown as full-width digits, so scale 3 appears as "３" in the
                ' confirmation.
                msg = "はかり" & StrConv(CStr(m_CopyNo), VbStrConv.Wide) & "の品種設定を"
                msg = msg & "はかり" & StrConv(CStr(iHakariNo), VbStrConv.Wide) & "にコピーします。" & vbCrLf
                msg = msg & "よろしいですか？"
                If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Else
                msg = "異なる仕様のはかりにはコピーできません。"
                Call MsgBox(msg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Every target row is cleared, so slots that are empty in the snapshot end up blank.
            ' Filled slots become non-target and unsent and are coloured Y with their point
            ' suffix. Only the grid is written here, and m_Hakari is not touched.
            For i = 1 To 99 Step 1
                lstHakari(iHakariNo).Clear(C1.Win.C1FlexGrid.ClearFlags.Content, lstHakari(iHakariNo).GetCellRange(i, 1, i, 7))
                If m_CopyMst(i).iMNo >= 0 Then
                    lstHakari(iHakariNo).SetData(i, 1, m_CopyMst(i).iMNo)
                    lstHakari(iHakariNo).SetData(i, 2, m_CopyMst(i).cName)
                    lstHakari(iHakariNo).SetData(i, 3, m_CopyMst(i).sLower)
                    lstHakari(iHakariNo).SetData(i, 4, m_CopyMst(i).sUpper)
                    lstHakari(iHakariNo).SetData(i, 5, m_CopyMst(i).iPoint)
                    lstHakari(iHakariNo).SetData(i, 6, False)
                    lstHakari(iHakariNo).SetData(i, 7, True)

                    style = CS_COLOR_Y & fGetInteger(lstHakari(iHakariNo), i, 5).ToString
                    Dim range As C1.Win.C1FlexGrid.CellRange = lstHakari(iHakariNo).GetCellRange(i, 1, i, lstHakari(iHakariNo).Cols.Count - 1)
                    range.Style = lstHakari(iHakariNo).Styles(style)
                End If
            Next i
        End If
    End Sub
End Class
