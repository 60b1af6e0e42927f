' Drives the main form's display of slots 1 to 30 and the per-slot context menus that pick a
' display type. The display type is stored in はかり情報 and written to the INI file. Label表示初期化 fills
' the labels from はかり情報 and then syncs the menu check marks. Two timers handle the coordinator
' link: one closes the port and the other repeats a status query. fJudgeCommand sorts a received
' reply by the byte found at a fixed offset after the first SYN.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class 受信メイン
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A slot counts as configured only when its ポートORアドレス is non-empty. Configured slots show
    ''' their name and the pfGetHinsyuDisplay text on a LightGray background. Unconfigured slots
    ''' show only "No.n" on Gray. In both cases the weight label is cleared.
    ''' </summary>
    Public Sub Label表示初期化()

        Dim i As Short
        For i = 1 To 30
            If はかり情報(i).ポートORアドレス <> "" Then
                はかりLabel(i).Text = "No." & CStr(i) & " " & はかり情報(i).はかり名称
                名称Label(i).Text = pfGetHinsyuDisplay(i)
                重量Label(i).Text = ""
            Else
                はかりLabel(i).Text = "No." & CStr(i)
                名称Label(i).Text = ""
                重量Label(i).Text = ""
            End If

            If はかり情報(i).ポートORアドレス <> "" Then
                名称Label(i).BackColor = System.Drawing.Color.LightGray
                重量Label(i).BackColor = System.Drawing.Color.Silver
            Else
                名称Label(i).BackColor = System.Drawing.Color.Gray
                重量Label(i).BackColor = System.Drawing.Color.Silver
            End If
        Next

        ' The menu check marks are refreshed from each slot's iDispType only after the labels are
        ' filled.
        sInitMenuItem()
        再接続POPUP可否更新()

    End Sub
    Private Sub Buttonグラフ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Buttonグラフ.Click


        グラフ.ShowDialog()

    End Sub
    Private Sub Cmd表示項目_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd表示項目.Click

        '数量、重量、己棒数選択ダイアログ表示
        表示項目選択.ShowDialog()

    End Sub
    Private Sub TimerTimeOut_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerTimeOut.Tick

        'タイムアウトタイマーTiner
        Invoke(New DlgClosePort(AddressOf ClosePort), New Object() {ZBPortIndex})
        TimerTimeOut.Enabled = False

    End Sub
    Private Sub TimerResend_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerResend.Tick

        'ZBEE状態問い合わせの再送タイマーTiner
        Call CommPortSend(ZBPortIndex, ESC & "S" & CR)
        ResendCnt = ResendCnt + 1
        ' Starting from 0, the ticks take the count to 1, 2 and 3. On the third send the timer
        ' stops and the warning is shown once.
        If ResendCnt >= 3 Then
            TimerResend.Enabled = False
            MessageBox.Show("ZBeeのコーディネータと通信ができません。" & CR & "コーディネータの電源が入り、正しく通信ケーブルが接続されているか確認してください。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub
    Private Sub cmd品種設定_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd品種設定.Click


        ' bpHakariMemory alone decides which of the two setting dialogs opens. Both open modally.
        If bpHakariMemory Then
            Form_Hinsyu2.ShowDialog()
        Else
            Form_Hinsyu.ShowDialog()
        End If

    End Sub
    Private Sub ToolStripMenuItem_Check1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2_Check1.Click, ToolStripMenuItem1_Check1.Click, ToolStripMenuItem6_Check1.Click, ToolStripMenuItem7_Check1.Click, ToolStripMenuItem5_Check1.Click, ToolStripMenuItem4_Check1.Click, ToolStripMenuItem3_Check1.Click, ToolStripMenuItem9_Check1.Click, ToolStripMenuItem8_Check1.Click, ToolStripMenuItem14_Check1.Click, ToolStripMenuItem13_Check1.Click, ToolStripMenuItem12_Check1.Click, ToolStripMenuItem11_Check1.Click, ToolStripMenuItem10_Check1.Click, ToolStripMenuItem18_Check1.Click, ToolStripMenuItem17_Check1.Click, ToolStripMenuItem16_Check1.Click, ToolStripMenuItem15_Check1.Click, ToolStripMenuItem21_Check1.Click, ToolStripMenuItem20_Check1.Click, ToolStripMenuItem19_Check1.Click, ToolStripMenuItem22_Check1.Click, ToolStripMenuItem26_Check1.Click, ToolStripMenuItem25_Check1.Click, ToolStripMenuItem24_Check1.Click, ToolStripMenuItem23_Check1.Click, ToolStripMenuItem29_Check1.Click, ToolStripMenuItem28_Check1.Click, ToolStripMenuItem27_Check1.Click, ToolStripMenuItem30_Check1.Click
        ' All 30 Check1 items share this handler. The slot comes from 再接続番号, not from sender, so
        ' 再接続番号 must already hold the number of the slot whose menu was opened. Check1 maps to
        ' iDispType 0.
        Call sCheckMenuItem(sender)
        はかり情報(再接続番号).iDispType = 0
        名称Label(再接続番号).Text = pfGetHinsyuDisplay(再接続番号)

        'INIファイル更新
        Call WritePrivateProfileString("Port", "DT" & 再接続番号.ToString, はかり情報(再接続番号).iDispType.ToString, iniファイル名)

    End Sub
    Private Sub ToolStripMenuItem_Check2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2_Check2.Click, ToolStripMenuItem1_Check2.Click, ToolStripMenuItem6_Check2.Click, ToolStripMenuItem7_Check2.Click, ToolStripMenuItem5_Check2.Click, ToolStripMenuItem4_Check2.Click, ToolStripMenuItem3_Check2.Click, ToolStripMenuItem9_Check2.Click, ToolStripMenuItem8_Check2.Click, ToolStripMenuItem14_Check2.Click, ToolStripMenuItem13_Check2.Click, ToolStripMenuItem12_Check2.Click, ToolStripMenuItem11_Check2.Click, ToolStripMenuItem10_Check2.Click, ToolStripMenuItem18_Check2.Click, ToolStripMenuItem17_Check2.Click, ToolStripMenuItem16_Check2.Click, ToolStripMenuItem15_Check2.Click, ToolStripMenuItem21_Check2.Click, ToolStripMenuItem20_Check2.Click, ToolStripMenuItem19_Check2.Click, ToolStripMenuItem22_Check2.Click, ToolStripMenuItem26_Check2.Click, ToolStripMenuItem25_Check2.Click, ToolStripMenuItem24_Check2.Click, ToolStripMenuItem23_Check2.Click, ToolStripMenuItem29_Check2.Click, ToolStripMenuItem28_Check2.Click, ToolStripMenuItem27_Check2.Click, ToolStripMenuItem30_Check2.Click
        ' Same as the Check1 handler, but Check2 maps to iDispType 1. It also relies on 再接続番号 for
        ' the slot.
        Call sCheckMenuItem(sender)
        はかり情報(再接続番号).iDispType = 1
        名称Label(再接続番号).Text = pfGetHinsyuDisplay(再接続番号)

        'INIファイル更新
        Call WritePrivateProfileString("Port", "DT" & 再接続番号.ToString, はかり情報(再接続番号).iDispType.ToString, iniファイル名)

    End Sub
    Private Sub ToolStripMenuItem_Check3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2_Check3.Click, ToolStripMenuItem1_Check3.Click, ToolStripMenuItem6_Check3.Click, ToolStripMenuItem7_Check3.Click, ToolStripMenuItem5_Check3.Click, ToolStripMenuItem4_Check3.Click, ToolStripMenuItem3_Check3.Click, ToolStripMenuItem9_Check3.Click, ToolStripMenuItem8_Check3.Click, ToolStripMenuItem14_Check3.Click, ToolStripMenuItem13_Check3.Click, ToolStripMenuItem12_Check3.Click, ToolStripMenuItem11_Check3.Click, ToolStripMenuItem10_Check3.Click, ToolStripMenuItem18_Check3.Click, ToolStripMenuItem17_Check3.Click, ToolStripMenuItem16_Check3.Click, ToolStripMenuItem15_Check3.Click, ToolStripMenuItem21_Check3.Click, ToolStripMenuItem20_Check3.Click, ToolStripMenuItem19_Check3.Click, ToolStripMenuItem22_Check3.Click, ToolStripMenuItem26_Check3.Click, ToolStripMenuItem25_Check3.Click, ToolStripMenuItem24_Check3.Click, ToolStripMenuItem23_Check3.Click, ToolStripMenuItem29_Check3.Click, ToolStripMenuItem28_Check3.Click, ToolStripMenuItem27_Check3.Click, ToolStripMenuItem30_Check3.Click
        ' Check3 maps to iDispType 2. The label text is rebuilt right away, so it reflects the new
        ' type without a full refresh.
        Call sCheckMenuItem(sender)
        はかり情報(再接続番号).iDispType = 2
        名称Label(再接続番号).Text = pfGetHinsyuDisplay(再接続番号)

        'INIファイル更新
        Call WritePrivateProfileString("Port", "DT" & 再接続番号.ToString, はかり情報(再接続番号).iDispType.ToString, iniファイル名)

    End Sub
    ''' <summary>
    ''' Gives radio-button behaviour within one menu. Only the clicked item stays checked, and every
    ''' other ToolStripMenuItem with the same Owner is unchecked. Because Option Strict is Off,
    ''' sender is resolved by late binding.
    ''' </summary>
    Private Sub sCheckMenuItem(ByVal sender As Object)
        Dim i As Integer

        For i = 0 To sender.Owner.Items.Count - 1
            ' An exact type comparison skips separators and any other item types, which have no
            ' Checked property to set.
            If sender.Owner.Items(i).GetType Is GetType(System.Windows.Forms.ToolStripMenuItem) Then
                sender.Owner.Items(i).Checked = sender.Owner.Items(i).Equals(sender) 'チェックオン
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Every one of the 30 名称Label controls must have a ContextMenuStrip, or the inner loop fails
    ''' on a null menu. Items are matched by name. For example, slot 7's items must be named
    ''' ToolStripMenuItem7_Check1 to _Check3.
    ''' </summary>
    Private Sub sInitMenuItem()
        Dim i As Integer, j As Integer
        Dim oContextMenu As System.Windows.Forms.ContextMenuStrip
        Dim oMenu As System.Windows.Forms.ToolStripMenuItem

        For i = 1 To 30
            oContextMenu = 名称Label(i).ContextMenuStrip

            For j = 0 To oContextMenu.Items.Count - 1
                If oContextMenu.Items.Item(j).GetType Is GetType(System.Windows.Forms.ToolStripMenuItem) Then
                    oMenu = oContextMenu.Items.Item(j)

                    ' Exactly one of the three items ends up checked when iDispType is 0, 1 or 2.
                    ' Any other value leaves all three unchecked.
                    If oMenu.Name = "ToolStripMenuItem" & i.ToString & "_Check1" Then
                        oMenu.Checked = (はかり情報(i).iDispType = 0)  'チェックオン
                    End If
                    If oMenu.Name = "ToolStripMenuItem" & i.ToString & "_Check2" Then
                        oMenu.Checked = (はかり情報(i).iDispType = 1)  'チェックオン
                    End If
                    If oMenu.Name = "ToolStripMenuItem" & i.ToString & "_Check3" Then
                        oMenu.Checked = (はかり情報(i).iDispType = 2)  'チェックオン
                    End If
                End If
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Items are matched by their visible Text, not by name, so renaming a caption stops it from
    ''' being toggled. bReconnect drives only "再接続". bDisp drives "品名", "下限値" and "上限値".
    ''' </summary>
    Private Sub sEnabledMenuItem(ByVal oContextMenu As System.Windows.Forms.ContextMenuStrip, ByVal bReconnect As Boolean, ByVal bDisp As Boolean)
        Dim i As Integer
        Dim oMenu As System.Windows.Forms.ToolStripMenuItem

        For i = 0 To oContextMenu.Items.Count - 1
            If oContextMenu.Items.Item(i).GetType Is GetType(System.Windows.Forms.ToolStripMenuItem) Then
                oMenu = oContextMenu.Items.Item(i)

                If oMenu.Text = "再接続" Then oMenu.Enabled = bReconnect
                If oMenu.Text = "品名" Then oMenu.Enabled = bDisp
                If oMenu.Text = "下限値" Then oMenu.Enabled = bDisp
                If oMenu.Text = "上限値" Then oMenu.Enabled = bDisp
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Returns 0 when there is no usable reply. It returns 1 for ACK, 2 for CAN and 3 for EOT, and
    ''' 0 for any other byte at the ACK position.
    ''' </summary>
    Private Function fJudgeCommand(ByVal cData As String) As Integer
        Dim iResult As Integer
        Dim index As Integer
        Dim cACK As String

        iResult = 0

        ' Anything shorter than 18 characters, or with fewer than 18 from its first SYN, cannot
        ' hold a full reply frame, so it is treated as no command (0).
        If cData.Length < 18 Then
            fJudgeCommand = 0
        Else
            ' Only the first SYN occurrence is used, even if the data holds several frames.
            index = cData.IndexOf(SYN)
            ' The ACK byte sits 17 characters after the SYN. For example, a SYN at index 2 in a
            ' 20-character string reads index 19. The same SYN in a 19-character string gives 19
            ' >= 19, so the result is 0.
            If index = -1 Or index + 17 >= cData.Length Then
                fJudgeCommand = 0
            Else
                ' 4byte SYN + 12 byte 無線LAN ADDR + 1byte ACK(ESC)
                cACK = cData.Substring(index + 17, 1)

                Select Case cACK
                    Case ACK
                        ' M->CのACK
                        iResult = 1
                    Case CAN
                        iResult = 2
                    Case EOT
                        iResult = 3
                End Select

                fJudgeCommand = iResult
            End If
        End If
    End Function

    ''' <summary>
    ''' Its parameters match a standard event handler, so a receive handler can be passed to Invoke
    ''' through it.
    ''' </summary>
    Public Delegate Sub DlgDataReceive(ByVal sender As Object, ByVal e As System.EventArgs)
End Class
