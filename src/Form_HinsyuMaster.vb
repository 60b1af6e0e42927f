' Edits one master record, adding it when m_Mode is 0 and updating it otherwise; the caller sets
' m_Mode and the shared tpMst before showing the form. Loading fills the controls and clears the
' shared bpMstResult flag; registering validates, saves, and on success copies the record into
' tpMst and closes, so the caller checks both afterwards.
Imports DRAVEVIA.Module1

Public Class Form_HinsyuMaster

    Public m_Mode As Integer

    Private Sub btnRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegist.Click

        Dim typMaster As T_Master

        With typMaster
            .iMNo = nudMNo.Text
            .cName = txName.Text
            .sLower = nudLower.Text
            .sUpper = nudUpper.Text
            .iPoint = nudPoint.Text

            If .cName.Trim = "" Then
                MsgBox("品名を入力してください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
                Exit Sub
            End If


            ' Equal limits pass; only a lower bound above the upper one is rejected.
            If .sLower > .sUpper Then
                MsgBox("下限値が上限値を上回っています。", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
                Exit Sub
            End If


            If m_Mode = 0 Then
                bpMstResult = pfAddMaster(typMaster)

            Else
                ' The record is located by the number it was loaded with, not the one now entered
                ' in nudMNo.
                bpMstResult = pfUpdateMaster(typMaster, tpMst.iMNo)

            End If

            If bpMstResult Then
                tpMst = typMaster
                Me.Close()
            End If
        End With

    End Sub

    Private Sub nudPoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPoint.ValueChanged

        nudLower.DecimalPlaces = nudPoint.Value
        ' For example, 2 places gives two decimals and a step of 1 / 10^2 = 0.01.
        nudLower.Increment = 1 / (10 ^ nudPoint.Value)

        nudUpper.DecimalPlaces = nudPoint.Value
        nudUpper.Increment = 1 / (10 ^ nudPoint.Value)

    End Sub

    Private Sub Form_HinsyuMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If m_Mode = 0 Then
            nudMNo.Value = 0
            txName.Text = ""
            nudLower.Value = 0
            nudUpper.Value = 0
            nudPoint.Value = 0
        Else
            nudMNo.Value = tpMst.iMNo
            txName.Text = tpMst.cName
            nudLower.Value = tpMst.sLower
            nudUpper.Value = tpMst.sUpper
            nudPoint.Value = tpMst.iPoint
        End If

        ' Starts as False so closing through Cancel or the window leaves it reporting no save.
        bpMstResult = False

    End Sub

    Private Sub Form_HinsyuMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Dispose()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

End Class
