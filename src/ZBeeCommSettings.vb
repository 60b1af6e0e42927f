' Edits the ZBee settings for scales: it lists the serial ports not already used by a scale and
' shows, in a grid, every scale in the working copy はかり情報ワーク whose communication method is ZBee.
' Grid edits are written straight back into that working copy, keyed by the scale number held in
' column 0. The buttons open the chosen port to start or stop scale registration, send a
' connection check whose reply reaches ZBee接続情報更新メイン, delete a scale, or save. Shared flags and
' ZBeeポート番号 are changed here and reset on closing, and the port number is restored unless the user
' saved.
Imports System.IO.Ports
Imports System.Text.RegularExpressions
Imports DRAVEVIA.Module1

Public Class ZBee通信設定

    Public Enum eMultiFunction
        定量計量
        チェッカ
        その他
    End Enum

    ''' <summary>
    ''' Maps a display name to its enum value; any name other than the first two gives その他.
    ''' </summary>
    Private Function fGetMultiFunctionIndex(ByVal cFunctionName As String) As Integer

        Select Case cFunctionName
            Case "定量計量"
                fGetMultiFunctionIndex = eMultiFunction.定量計量
            Case "チェッカ"
                fGetMultiFunctionIndex = eMultiFunction.チェッカ
            Case Else
                fGetMultiFunctionIndex = eMultiFunction.その他
        End Select

    End Function

    ''' <summary>
    ''' Inverse of fGetMultiFunctionIndex, used to fill column 4; any integer other than the first
    ''' two enum values shows as その他.
    ''' </summary>
    Private Function fGetMultiFunctionName(ByVal iFunctionIndex As Integer) As String

        Select Case iFunctionIndex
            Case eMultiFunction.定量計量
                fGetMultiFunctionName = "定量計量"
            Case eMultiFunction.チェッカ
                fGetMultiFunctionName = "チェッカ"
            Case Else
                fGetMultiFunctionName = "その他"
        End Select

    End Function


    '通信設定終了時にポート番号を復元するために元々の番号を記憶
    Private OrgZBport As Integer
    '設定を保存するか否か
    Private Save As Boolean = False

    '補正レベル用のスタイル
    Private m_CStyle(5) As C1.Win.C1FlexGrid.CellStyle

    ''' <summary>
    ''' Row 0 is the header, so every branch skips it, and column 0 of an edited row gives the index
    ''' into はかり情報ワーク.
    ''' </summary>
    Private Sub リスト_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles リスト.AfterEdit

        Dim row As Int16 = リスト.Row
        Dim col As Int16 = リスト.Col

        If col = 1 And row <> 0 Then
            リスト.Item(row, 1) = CutScaleName(リスト.Item(row, 1).ToString)
            はかり情報ワーク(CInt(リスト.Item(row, 0).ToString)).はかり名称 = リスト.Item(row, 1).ToString
            リスト.AutoSizeCols()
        End If

        If col = 4 And row <> 0 Then
            はかり情報ワーク(CInt(リスト.Item(row, 0).ToString)).iMultiFunction = CType(リスト.GetData(row, 4), Integer)
        End If

        ' Capacity is read from the displayed text rather than the raw value, so it is stored
        ' rounded to the row's decimal style.
        If col = 5 And row <> 0 Then
            はかり情報ワーク(CInt(リスト.Item(row, 0).ToString)).sCapacity = CType(リスト.GetDataDisplay(row, 5), Single)
        End If
        If col = 6 And row <> 0 Then
            はかり情報ワーク(CInt(リスト.Item(row, 0).ToString)).sScale = CType(リスト.GetDataDisplay(row, 6), Single)
        End If

        ' Decimal places are clamped to 0..3 and select Style0..Style3 for columns 5 and 6;
        ' capacity and scale are then re-read through that format, so 12.345 with 1 decimal place
        ' is stored as 12.3.
        If col = 7 And row <> 0 Then

            If リスト.GetData(row, 7) < 0 Then
                リスト.SetData(row, 7, 0)
            End If
            If リスト.GetData(row, 7) > 3 Then
                リスト.SetData(row, 7, 3)
            End If

            Dim Style1 As C1.Win.C1FlexGrid.CellStyle = リスト.Styles("Style" + リスト.Item(row, 7).ToString)
            リスト.SetCellStyle(row, 5, Style1)
            リスト.SetCellStyle(row, 6, Style1)

            はかり情報ワーク(CInt(リスト.Item(row, 0).ToString)).sCapacity = CType(リスト.GetDataDisplay(row, 5), Single)
            はかり情報ワーク(CInt(リスト.Item(row, 0).ToString)).sScale = CType(リスト.GetDataDisplay(row, 6), Single)
            はかり情報ワーク(CInt(リスト.Item(row, 0).ToString)).iPoint = CType(リスト.GetData(row, 7), Integer)

        End If

    End Sub
    Private Sub ZBee通信設定_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i, n As Integer
        Dim j As Integer
        Dim sCOMnumber As Integer
        Dim COMnumber(4096) As Integer
        Dim temp As String
        Dim strArray() As String
        Dim exist As Boolean

        はかり情報ワーククリア()
        Call はかり情報ワーク設定()

        'はじめにZBee用ポートに現在使われているポート番号を表示
        Dim bFind As Boolean = False

        ' Creates Style0..Style5, each with a fixed-point format of j decimals, which the column 7
        ' handling looks up by name.
        For j = 0 To UBound(m_CStyle)
            m_CStyle(j) = リスト.Styles.Add("Style" + j.ToString)
            m_CStyle(j).Format = "F" + j.ToString()
        Next j

        リスト.Cols(4).ComboList = String.Empty
        リスト.Cols(4).DataType = GetType(eMultiFunction)
        リスト.Cols(4).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        リスト.Cols(4).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

        ' Kept so FormClosing can put the port number back when the form closes without saving.
        OrgZBport = ZBeeポート番号

        For i = 1 To 4096
            COMnumber(i) = 0
        Next
        strArray = SerialPort.GetPortNames()
        i = 1
        For Each port As String In strArray

            ' Drops the first three characters and any non-digits, so "COM12" gives 12; a name
            ' with no digits is skipped. Slot 0 is unused and the value 0 marks the end of the
            ' list.
            temp = Regex.Replace(port.ToString.Substring(3), "[^0-9]", "")
            If temp = "" Then
            Else
                COMnumber(i) = Integer.Parse(temp)
                i = i + 1
            End If

        Next

        '昇順に並び変え
        For i = 1 To 4096
            ' Swapping whenever COMnumber(i) < COMnumber(n) over all filled n gives ascending
            ' order; for example [5, 2]: at i=2, n=1 the values swap to [2, 5].
            If COMnumber(i) = 0 Then Exit For
            For n = 1 To 4096
                If COMnumber(n) = 0 Then Exit For
                If COMnumber(i) < COMnumber(n) Then
                    sCOMnumber = COMnumber(i)
                    COMnumber(i) = COMnumber(n)
                    COMnumber(n) = sCOMnumber
                End If
            Next
        Next

        n = 0

        '現在存在するポート表示
        For i = 1 To 4096
            If COMnumber(i) = 0 Then Exit For

            exist = False
            ' A port is hidden when any of the 30 scales stores that number as its port or
            ' address.
            For j = 1 To 30
                If はかり情報ワーク(j).ポートORアドレス = COMnumber(i).ToString Then
                    exist = True
                    Exit For
                End If
            Next
            If Not exist Then
                ZBee用ポートCmb.Items.Add("COM" & COMnumber(i))
                ' n counts only the items added, so it matches the combo index of the port just
                ' added.
                If ZBeeポート番号 = COMnumber(i).ToString Then
                    bFind = True
                    ZBee用ポートCmb.SelectedIndex = n
                End If
                n = n + 1
            End If

        Next
        If Not bFind Then
            ZBee用ポートCmb.SelectedIndex = -1

        End If

        Call はかり情報ワーク設定()
        ZBeeアドレスリスト設定()
        リスト.AutoSizeCols()
        メッセージ.Text = ""

    End Sub

    ''' <summary>
    ''' Builds 30 empty rows on the first call only, clears their content and locks them all, then
    ''' packs the ZBee scales into consecutive rows from row 1, unlocking only the rows that are
    ''' filled. Each row's column 0 keeps its original scale number, so gaps in はかり情報ワーク never
    ''' appear in the grid.
    ''' </summary>
    Public Sub ZBeeアドレスリスト設定()
        Dim i As Integer
        Dim j As Int16

        If リスト.Rows.Count = 1 Then
            For i = 1 To 30
                リスト.AddItem(i.ToString)
                リスト.Item(i, 0) = ""
                リスト.Item(i, 1) = ""
                リスト.Item(i, 2) = ""
                リスト.Item(i, 3) = ""
            Next
        End If

        '既存エリア クリア
        リスト.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, リスト.GetCellRange(1, 0, リスト.Rows.Count - 1, リスト.Cols.Count - 1))

        For i = 1 To 30
            リスト.Rows(i).AllowEditing = False
        Next

        j = 1
        For i = 1 To 30
            ' Starting and finishing an edit on column 7 moves the cursor to (j, 7), so リスト.Row
            ' and リスト.Col in リスト_AfterEdit point at this row and the decimal style is applied to
            ' it.
            If はかり情報ワーク(i).通信方式 = 通信方式.ZBee Then
                リスト.Item(j, 0) = i
                リスト.Item(j, 1) = はかり情報ワーク(i).はかり名称
                リスト.Item(j, 2) = アドレス表示区切り(はかり情報ワーク(i).ポートORアドレス)
                リスト.Item(j, 4) = fGetMultiFunctionName(はかり情報ワーク(i).iMultiFunction)
                リスト.Item(j, 5) = はかり情報ワーク(i).sCapacity
                リスト.Item(j, 6) = はかり情報ワーク(i).sScale
                リスト.Item(j, 7) = はかり情報ワーク(i).iPoint
                リスト.Rows(j).AllowEditing = True

                リスト.StartEditing(j, 7)
                リスト.FinishEditing()
                j = j + 1
            End If
        Next

    End Sub
    '-----------------------------------------------------------------------
    '--ボタン類----------------------------------------------------------------
    '-----------------------------------------------------------------------
    Private Sub 通信はかり検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通信はかり検索.Click

        ' Both this button and 接続確認 need a port in the combo before opening anything.
        If ZBee用ポートCmb.Text.Trim = "" Then
            MessageBox.Show("ZBeeで使用するCOMポートが選択されていません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The button toggles on ZBee通信確認Flg: the first press closes any open handle on the 受信メイン
        ' thread, reopens the port and disables the other buttons; the next press stops
        ' registration.
        If Not ZBee通信確認Flg Then

            If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
                受信メイン.Invoke(New DlgClosePort(AddressOf ClosePort), ZBPortIndex)
            End If

            ' ZBeeポート番号 already holds the combo's selection, because the combo's change handler
            ' writes it.
            CommPortOpen(ZBPortIndex, 通信方式.ZBee, ZBeeポート番号.ToString)
            If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
                メッセージ.Text = "ZBeeはかり登録中．．．"
                通信はかり検索Flg = True
            End If

            ZBee通信確認Flg = True
            接続確認.Enabled = False
            選択はかり削除.Enabled = False
            通信はかり検索.Text = "はかり登録停止"
        Else
            If hSerialPort(ZBPortIndex).ToInt32 > 0 Then

                ' ESC "E" CR is also sent on closing; the resend timer is stopped with it, and the
                ' UI thread waits 300 ms before the flags are cleared.
                CommPortSend(ZBPortIndex, ESC & "E" & CR)
                受信メイン.TimerResend.Enabled = False
                System.Threading.Thread.Sleep(300) '300ms
            End If

            メッセージ.Text = ""
            通信はかり検索Flg = False
            ZBee通信確認Flg = False
            接続確認.Enabled = True
            選択はかり削除.Enabled = True
            通信はかり検索.Text = "はかり登録開始"
        End If

        受信プロトコル配列クリア()

    End Sub
    Private Sub 設定保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定保存.Click

        ' Tells FormClosing to keep the new port number instead of restoring the original.
        Save = True
        If ZBee用ポートCmb.Text <> "" Then
            ' Skips the "COM" prefix that every combo item carries.
            ZBeeポート番号 = ZBee用ポートCmb.Text.Substring(3)
        End If

        はかり情報設定保存(True)
        ポート設定ファイル書出(iniファイル名)
        機種一覧表示質量バッファクリア()

        通信はかり検索Flg = False
        ' Closing runs FormClosing, which clears the shared flags.
        Me.Close()

    End Sub
    Private Sub 選択はかり削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 選択はかり削除.Click
        Dim r As C1.Win.C1FlexGrid.CellRange = リスト.Selection
        Dim No As Int16

        ' Takes the first row of the selection; an empty or blank scale number means no scale is
        ' on that row.
        If IsNothing((リスト(r.r1, 0))) Then
            Exit Sub
        End If

        If リスト(r.r1, 0).ToString.Trim = "" Then
            Exit Sub
        End If

        No = CType(リスト(r.r1, 0), Int16)

        はかり情報ワーク(No).はかり名称 = ""
        はかり情報ワーク(No).ポートORアドレス = ""
        はかり情報ワーク(No).通信方式 = 0
        はかり情報ワーク(No).小数点位置 = 0
        はかり情報ワーク(No).iMultiFunction = 0
        はかり情報ワーク(No).sCapacity = 0
        はかり情報ワーク(No).sScale = 0
        はかり情報ワーク(No).iPoint = 0
        はかり情報ワーク(No).iDispType = 0
        ' The product memories for this scale number are cleared along with the record fields.
        psClearHinsyuNoMemory(tpHinsyuNoMemoryWk(No))
        psClearHinsyuMemory(tpHinsyuMemoryWk(No))

        ' Rebuilding the grid moves the rows below the deleted scale up by one.
        Call ZBeeアドレスリスト設定()

    End Sub
    Private Sub キャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles キャンセル.Click

        Me.Close()

    End Sub
    Private Sub 接続確認_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 接続確認.Click

        If ZBee用ポートCmb.Text.Trim = "" Then
            MessageBox.Show("ZBeeで使用するCOMポートが選択されていません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
            受信メイン.Invoke(New DlgClosePort(AddressOf ClosePort), ZBPortIndex)
        End If

        CommPortOpen(ZBPortIndex, 通信方式.ZBee, ZBeeポート番号)

        If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
            メッセージ.Text = "ZBee通信確認中．．．"
            ' The integer 1 is joined as the character "1"; the reply is handled by ZBee接続情報更新メイン,
            ' which clears this flag and enables the buttons again.
            CommPortSend(ZBPortIndex, ESC & 1 & CR)
            ZBee接続情報更新Flg = True
            通信はかり検索.Enabled = False
            選択はかり削除.Enabled = False
            接続確認.Enabled = False
        Else
            ' The flag is not set and the buttons stay enabled, so the user can retry.
            MessageBox.Show("シリアルポートがオープンできませんでした。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        受信プロトコル配列クリア()

    End Sub
    '接続確認を行ったユニット番号のアドレスリストを更新
    Public Sub ZBee接続情報更新メイン(ByVal 受信データ As String)

        'データの次位置をアドレス(16文字)+半角スペース(1文字)+アドレス(16文字)+半角スペース(1文字)+...
        Dim 受信アドレス(30) As String
        ' The first two characters of the reply are dropped before the addresses are split out.
        Dim i, n As Integer

        For i = 1 To 30
            受信アドレス(i) = ""
        Next

        受信データ = 受信データ.Substring(2)

        For i = 1 To 30

            ' Addresses are read at a 17-character stride, taking the first 16 characters of each,
            ' and only while a full 17 characters remain. For example, a remaining length of 35
            ' (two addresses, each with its space, and CR) yields two addresses and stops at the third.
            If 17 * i > 受信データ.Length Then Exit For

            受信アドレス(i) = 受信データ.Substring(17 * (i - 1), 16)
        Next

        ' Each listed scale starts as NG and becomes OK when its stored address matches any
        ' received address, ignoring case; the loop stops at the first row with no scale number.
        For i = 1 To 30
            'リストの最後の行まできたら終了
            If IsNothing(リスト.Item(i, 0)) OrElse リスト.Item(i, 0).ToString.Trim = "" Then Exit For

            リスト.Item(i, 3) = "NG"

            For n = 1 To 30
                'アドレスが一致していればOK
                If はかり情報ワーク(CType(リスト.Item(i, 0), Integer)).ポートORアドレス.ToUpper = 受信アドレス(n).ToUpper Then
                    リスト.Item(i, 3) = "OK"
                    Exit For
                End If
            Next

        Next

        メッセージ.Text = ""
        ' Ends the check started by 接続確認 and enables the buttons that it disabled.
        ZBee接続情報更新Flg = False
        通信はかり検索.Enabled = True
        接続確認.Enabled = True
        選択はかり削除.Enabled = True

    End Sub

    ''' <summary>
    ''' Closing always clears the shared flags, sends the stop command if the port is open, and
    ''' hands control back to 通信設定, which is enabled, shown and initialised again.
    ''' </summary>
    Private Sub ZBee通信設定_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        メッセージ.Text = ""
        ZBee接続情報更新Flg = False
        ZBee通信確認Flg = False
        通信はかり検索Flg = False

        If Not Save Then
            'ZBeeポート番号の値を復元する
            ZBeeポート番号 = OrgZBport
        End If

        ' Matches the stop step of 通信はかり検索 but without the 300 ms wait.
        If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
            CommPortSend(ZBPortIndex, ESC & "E" & CR)
            受信メイン.TimerResend.Enabled = False
        End If

        通信設定.Enabled = True
        通信設定.Show()
        通信設定.通信設定初期化()

    End Sub

    ''' <summary>
    ''' Each combo item is "COM" plus a number, so dropping three characters leaves only the port
    ''' number.
    ''' </summary>
    Private Sub ZBee用ポートCmb_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZBee用ポートCmb.SelectedValueChanged
        ZBeeポート番号 = ZBee用ポートCmb.Text.Substring(3)
    End Sub

End Class
