' A settings dialog that loads display, aggregation-start-time, data-retention and scale options
' into its controls on Load, and writes them back when the set button is pressed. The values
' themselves are kept outside this form. Cmd設定_Click checks the retention days and the field
' selection, turns the controls into those values, and saves them with システム設定ファイル書出. It then
' closes and refreshes the reception forms. The other handlers enable the date picker, the
' past-data check box and the retention box only while the option that governs each one is
' selected.
Imports VB = Microsoft.VisualBasic
Friend Class 設定
	Inherits System.Windows.Forms.Form
	
	
	Private Sub Check過去データ表示_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check過去データ表示.CheckStateChanged
		
		If Check過去データ表示.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            DateTimePicker.Enabled = False
        Else
            DateTimePicker.Enabled = True
		End If
		
	End Sub
	
	Private Sub Cmdキャンセル_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdキャンセル.Click
        Close()
    End Sub

    Private Sub Cmd設定_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd設定.Click

        Dim bp全受信表示 As Boolean
        Dim dp日付 As Date
        Dim bp_DecideLH As Boolean

        ' Keep the old date, colouring flag and all-show flag so that, after saving, the code can
        ' tell whether the reception list has to be rewritten.
        dp日付 = 日付
        bp_DecideLH = DecideLH
        bp全受信表示 = AllShow
        ' The 60-day limit, and a box that holds no number, are checked even when deletion is off,
        ' because the text box keeps its value while disabled.
        If Not IsNumeric(Text保存日数.Text) OrElse CDbl(Text保存日数.Text) > 60 Then
            MessageBox.Show("受信データの削除の日数は60日以内で設定して下さい。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf Val(表示フィールド & 汎用表示フィールド) = 0 Then
            MessageBox.Show("表示・書出項目を１つ以上選択してください。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' The combo indices equal the hour and minute because Load fills the lists with 0–23
            ' and 0–59, so indices 7 and 5 build the start time "07:05".
            If CheckLatestData.Checked = True Then
                最新表示 = 1
            Else
                最新表示 = 0
            End If
            集計開始時刻 = CDate(String.Format("{0:00}", Combo時.SelectedIndex) & ":" & String.Format("{0:00}", Combo分.SelectedIndex))
            If OptAllShow.Checked = True Then
                AllShow = True
                PastView = False
            Else
                AllShow = False
                ' A chosen past day gets the picker's date plus the start time as OLE days, so a
                ' picked date with a 07:05 start becomes that date at 07:05.
                If Check過去データ表示.CheckState = System.Windows.Forms.CheckState.Checked Then     '引数の新しい日付を適応するにチェック
                    PastView = True
                    日付 = System.DateTime.FromOADate(DateTimePicker.Value.Date.ToOADate + 集計開始時刻.ToOADate)
                Else
                    ' The current aggregation day is Now minus the start time, truncated to a
                    ' whole day, plus the start time again. At 03:00 with a 07:05 start, the
                    ' subtraction lands on the previous day at 19:55, Int keeps that day, and 日付
                    ' becomes the previous day at 07:05.
                    PastView = False
                    日付 = System.DateTime.FromOADate(Int(Now.ToOADate - 集計開始時刻.ToOADate) + 集計開始時刻.ToOADate)
                End If
            End If
            If Optionデータ削除あり.Checked = True Then
                ' A value of 0 leaves 保存日数 unchanged, and only "deletion off" stores 0, which Load
                ' reads back as deletion off.
                If CShort(Text保存日数.Text) >= 1 Then
                    保存日数 = CShort(Text保存日数.Text)
                End If
            ElseIf Optionデータ削除なし.Checked = True Then
                保存日数 = 0
            End If

            bpHakariMemory = optHakariMemory.Checked
            DecideLH = CheckDecideLH.Checked
            BeepLH = CheckBeepLH.Checked

            システム設定ファイル書出(iniファイル名)

            ' The refresh test compares against the values kept at the start, so the list is
            ' rewritten only when one of those three settings changed.
            Close()
            '各表再表示（更新されるたびに呼ばれる）
            If (日付 <> dp日付 Or DecideLH <> bp_DecideLH Or bp全受信表示 <> AllShow) AndAlso 受信リスト.Visible Then
                受信リスト.全受信データ書込()
            End If
            受信メイン.Label表示初期化()

            機種一覧表示質量ラベル値設定()
        End If
    End Sub

    Private Sub 設定_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        If 最新表示 = 1 Then
            CheckLatestData.Checked = True
        End If

        If AllShow = True Then
            OptAllShow.Checked = True
            Check過去データ表示.Enabled = False
        Else
            OptDayShow.Checked = True
            Check過去データ表示.Enabled = True
        End If

        '日付の設定
        DateTimePicker.Value = 日付.Date

        If PastView = False Then
            Check過去データ表示.CheckState = System.Windows.Forms.CheckState.Unchecked       '過去データ表示有り／無し
            DateTimePicker.Enabled = False
        Else
            Check過去データ表示.CheckState = System.Windows.Forms.CheckState.Checked
            DateTimePicker.Enabled = True
        End If

        ' A negative 保存日数 selects neither retention option.
        If 保存日数 = 0 Then
            Optionデータ削除なし.Checked = True
            Text保存日数.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            Text保存日数.Enabled = False
        ElseIf 保存日数 > 0 Then
            Optionデータ削除あり.Checked = True
            Text保存日数.BackColor = System.Drawing.Color.White
            Text保存日数.Text = 保存日数.ToString
            Text保存日数.Enabled = True
        End If

        Combo時.Items.Clear()
        Combo分.Items.Clear()
        For i = 0 To 23 Step 1
            Combo時.Items.Add(i.ToString)
        Next
        For i = 0 To 59 Step 1
            Combo分.Items.Add(i.ToString)
        Next

        ' This depends on the lists being filled just above; setting SelectedIndex before that
        ' would be out of range.
        Combo時.SelectedIndex = 集計開始時刻.Hour
        Combo分.SelectedIndex = 集計開始時刻.Minute

        'はかりに記憶
        If bpHakariMemory = True Then
            optHakariMemory.Checked = True
        Else
            optHakariNoMemory.Checked = True
        End If
        '適量範囲外の色付け設定
        If DecideLH Then
            CheckDecideLH.Checked = True
        Else
            CheckDecideLH.Checked = False
        End If
        '適量範囲外音設定
        If BeepLH Then
            CheckBeepLH.Checked = True
        Else
            CheckBeepLH.Checked = False
        End If
    End Sub

    Private Sub Optionデータ削除あり_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionデータ削除あり.CheckedChanged
        ' The handler fires on both check and uncheck, and acts only for the button that became
        ' checked.
        If eventSender.Checked Then
            Text保存日数.BackColor = System.Drawing.Color.White
            Text保存日数.Enabled = True
        End If
    End Sub

    Private Sub Optionデータ削除なし_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionデータ削除なし.CheckedChanged
        If eventSender.Checked Then
            Text保存日数.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            Text保存日数.Enabled = False
        End If
    End Sub

    Private Sub Text保存日数_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text保存日数.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Digits, backspace (8) and delete (127) pass through. Enter (13) and every other
        ' character are set to 0 and then marked handled, so they never reach the box.
        If KeyAscii <> 8 And KeyAscii <> 13 And KeyAscii <> 127 Then
            If KeyAscii < Asc("0") Or KeyAscii > Asc("9") Then  '0～9の範囲外でないか
                KeyAscii = 0                                    '何もしない
            End If
        ElseIf KeyAscii = 13 Then
            KeyAscii = 0                                        '何もしない
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text保存日数_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text保存日数.Leave
        ' Leaving the box empty restores 30, which keeps the IsNumeric check in Cmd設定_Click from
        ' rejecting a cleared box.
        If Text保存日数.Text = "" Then
            Text保存日数.Text = "30"
        End If
    End Sub

    ''' <summary>
    ''' The picker is enabled only in per-day mode with past data checked, which matches the rule
    ''' applied in Load.
    ''' </summary>
    Private Sub OptAllShow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptAllShow.CheckedChanged
        If OptAllShow.Checked Then
            Check過去データ表示.Enabled = False
            DateTimePicker.Enabled = False
        Else
            Check過去データ表示.Enabled = True
            If Check過去データ表示.Checked Then
                DateTimePicker.Enabled = True
            End If
        End If
    End Sub

End Class
