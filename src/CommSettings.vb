''' <summary>
''' Lets the user review, rename and reorder up to 30 scales held in the shared work array はかり情報ワーク,
''' then either save them or move on to the Bluetooth or ZBee setup form. On load, the work array is
''' cleared and reloaded, and はかり通信リスト表示設定 copies it into the grid. The reorder buttons call that
''' method again after each swap. Name edits and the Up/Down buttons write straight into the shared
''' arrays. Within this form, the settings are written out only through はかり情報設定保存 and ポート設定ファイル書出.
''' BZ画面遷移FLG tells the FormClosing handler whether to bring back the receive screens or leave the
''' screen change to the Bluetooth/ZBee buttons.
''' </summary>
Public Class 通信設定
    ' Values of はかり情報ワーク().通信方式 (INI key MT), as 通信方式 in Module1.
    Public Enum eHakarishikibetsu As Short
        Bluetooth = 1
        ZiBee = 2
    End Enum

    ''' <summary>
    ''' Set to True by the Bluetooth and ZBee buttons before they call Me.Close(), so that
    ''' FormClosing skips restoring the receive screens. Reset to False by 通信設定初期化.
    ''' </summary>
    Private BZ画面遷移FLG As Boolean

    ''' <summary>
    ''' Runs after a cell edit and keeps only edits to column 1 (the scale name) of a data row; row
    ''' 0 is the header. The name is passed through CutScaleName, written back to the cell and
    ''' stored in はかり情報ワーク at the same index, because grid row i shows entry i.
    ''' </summary>
    Private Sub リスト_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles リスト.AfterEdit
        Dim j As Short
        Dim i As Short
        ' -----------------------------------------------------------------------------------------------
        j = リスト.Row
        i = リスト.Col
        If (i = 1 And j <> 0) Then
            リスト.Item(j, 1) = CutScaleName(リスト.Item(j, 1).ToString)
            はかり情報ワーク(j).はかり名称 = リスト.Item(j, 1)
            リスト.AutoSizeCols()
        End If
    End Sub

    Private Sub 通信設定_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call 通信設定初期化()
    End Sub
    ''' <summary>
    ''' The order matters: the work array must be cleared and reloaded before the grid is filled
    ''' from it.
    ''' </summary>
    Public Sub 通信設定初期化()
        BZ画面遷移FLG = False
        Call はかり情報ワーククリア()
        Call はかり情報ワーク設定()
        Call はかり通信リスト表示設定()
        リスト.AutoSizeCols()
    End Sub

    ''' <summary>
    ''' Before leaving for the Bluetooth setup form, this offers to save when はかり情報差分チェック returns
    ''' False. No is the default button, so pressing Enter skips saving.
    ''' </summary>
    Private Sub Bluetooth設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bluetooth設定.Click

        Dim NEDFLG As Windows.Forms.DialogResult
        ' -----------------------------------------------------------------------------------------------

        BZ画面遷移FLG = True
        If はかり情報差分チェック() = False Then
            NEDFLG = MessageBox.Show("設定値が変更されています。" & CR & "更新しますか？", "設定保存の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If NEDFLG = Windows.Forms.DialogResult.Yes Then
                Call はかり情報設定保存(False)
                Call ポート設定ファイル書出(iniファイル名)
            End If
        End If

        ' The form closes while the flag is already True, so FormClosing does not show the receive
        ' screens. The Bluetooth form is then enabled and shown in their place.
        Me.Close()
        Bluetooth通信設定.Enabled = True
        Bluetooth通信設定.Show()
    End Sub

    ''' <summary>
    ''' Same flow as the Bluetooth button, but it ends on the ZBee setup form.
    ''' </summary>
    Private Sub ZBee設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZBee設定.Click

        Dim NEDFLG As Windows.Forms.DialogResult
        ' -----------------------------------------------------------------------------------------------

        BZ画面遷移FLG = True
        If はかり情報差分チェック() = False Then
            NEDFLG = MessageBox.Show("設定値が変更されています。" & CR & "更新しますか？", "設定保存の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If NEDFLG = Windows.Forms.DialogResult.Yes Then
                Call はかり情報設定保存(False)
                Call ポート設定ファイル書出(iniファイル名)
            End If
        End If

        Me.Close()
        ZBee通信設定.Enabled = True
        ZBee通信設定.Show()
    End Sub

    ''' <summary>
    ''' Saves without a difference check or confirmation. It then resets the receive screen's mass
    ''' buffers and labels and asks whether to start communication.
    ''' </summary>
    Private Sub 設定保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定保存.Click

        Call はかり情報設定保存(False)
        Call ポート設定ファイル書出(iniファイル名)
        ' Closing here runs FormClosing with the flag False, so the receive main or list screen is
        ' shown again before the labels below are reset.
        Me.Close()

        Call 機種一覧表示質量バッファクリア()
        Call 受信メイン.Label表示初期化()
        Call 機種一覧表示質量ラベル値設定()

        ' Makes the screen that was active before visible again, the same choice FormClosing made.
        If 受信メイン表示中 Then
            受信メイン.Visible = True
        Else
            受信リスト.Visible = True
        End If

        Call 通信開始確認()

    End Sub
    ''' <summary>
    ''' Starts communication through 受信メイン.通信開始メイン only when the user answers Yes; on No nothing is
    ''' started here.
    ''' </summary>
    Private Sub 通信開始確認()
        Dim NEDFLG As Windows.Forms.DialogResult
        ' --------------------------------------------------------------------------------------------
        NEDFLG = MessageBox.Show("はかりとの通信を開始しますか？", "通信開始の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If NEDFLG = Windows.Forms.DialogResult.Yes Then
            受信メイン.通信開始メイン()
        End If

    End Sub

    ''' <summary>
    ''' Closes without writing the settings. Changes already made to the shared work arrays by name
    ''' edits or the reorder buttons are not rolled back by this handler.
    ''' </summary>
    Private Sub キャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles キャンセル.Click
        Me.Close()
        受信メイン.Label表示初期化()
        Call 機種一覧表示質量ラベル値設定()
        Call 通信開始確認()
    End Sub

    ''' <summary>
    ''' Swaps the selected scale with the one above it in all three per-scale work arrays, so the
    ''' name, link settings and both level tables move together. Only the top row of the selection
    ''' (r1) is used.
    ''' </summary>
    Private Sub UpChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpChange.Click
        Dim sr As C1.Win.C1FlexGrid.CellRange = リスト.Selection
        Dim A As Integer
        Dim iDispType As Integer
        Dim iMultiFunction As Integer
        Dim sCapacity As Single
        Dim sScale As Single
        Dim iPoint As Integer


        '機種変更水位情報格納
        Dim tpHinsyuNo As T_Hinsyu
        Dim R1 As Short

        Dim はかり名称 As String
        Dim ポートORアドレス As String
        Dim 通信方式 As Short
        Dim 小数点位置 As Short
        ' --------------------------------------------------------------------------------------------
        R1 = sr.r1
        ' Row 1 has nothing above it, and a row with a blank method column is not moved. Example:
        ' selecting row 5 swaps entries 5 and 4 and leaves row 4 selected. The row above is not
        ' tested, so a filled entry can trade places with a blank slot.
        If R1 > 1 And リスト.Item(R1, 2).ToString.Trim <> "" Then

            'バッファリング
            はかり名称 = はかり情報ワーク(R1).はかり名称
            ポートORアドレス = はかり情報ワーク(R1).ポートORアドレス
            通信方式 = はかり情報ワーク(R1).通信方式
            小数点位置 = はかり情報ワーク(R1).小数点位置
            iMultiFunction = はかり情報ワーク(R1).iMultiFunction
            sCapacity = はかり情報ワーク(R1).sCapacity
            sScale = はかり情報ワーク(R1).sScale
            iPoint = はかり情報ワーク(R1).iPoint
            iDispType = はかり情報ワーク(R1).iDispType
            'カレントと１つ上のはかり情報を入れ替え
            はかり情報ワーク(R1).はかり名称 = はかり情報ワーク(R1 - 1).はかり名称
            はかり情報ワーク(R1).ポートORアドレス = はかり情報ワーク(R1 - 1).ポートORアドレス
            はかり情報ワーク(R1).通信方式 = はかり情報ワーク(R1 - 1).通信方式
            はかり情報ワーク(R1).小数点位置 = はかり情報ワーク(R1 - 1).小数点位置
            はかり情報ワーク(R1).iMultiFunction = はかり情報ワーク(R1 - 1).iMultiFunction
            はかり情報ワーク(R1).sCapacity = はかり情報ワーク(R1 - 1).sCapacity
            はかり情報ワーク(R1).sScale = はかり情報ワーク(R1 - 1).sScale
            はかり情報ワーク(R1).iPoint = はかり情報ワーク(R1 - 1).iPoint
            はかり情報ワーク(R1).iDispType = はかり情報ワーク(R1 - 1).iDispType
            'カレントに１つ上のはかりの設定値を入れる。
            はかり情報ワーク(R1 - 1).はかり名称 = はかり名称
            はかり情報ワーク(R1 - 1).ポートORアドレス = ポートORアドレス
            はかり情報ワーク(R1 - 1).通信方式 = 通信方式
            はかり情報ワーク(R1 - 1).小数点位置 = 小数点位置
            はかり情報ワーク(R1 - 1).iMultiFunction = iMultiFunction
            はかり情報ワーク(R1 - 1).sCapacity = sCapacity
            はかり情報ワーク(R1 - 1).sScale = sScale
            はかり情報ワーク(R1 - 1).iPoint = iPoint
            はかり情報ワーク(R1 - 1).iDispType = iDispType
            'カレントと１つ上のはかりの水位情報・表示水位情報を入れ替え
            ReDim tpHinsyuNo.tHinban(1)
            ' Only indices 0 and 1 of each scale's tHinban are swapped, a range set by the ReDim
            ' to 1 above. The swap takes three passes through the temporary tpHinsyuNo: save the
            ' current entry, copy the neighbour in, then copy the saved entry into the neighbour.
            tpHinsyuNo.iHinbanIndex = tpHinsyuNoMemoryWk(R1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNo.tHinban(A).iMNo = tpHinsyuNoMemoryWk(R1).tHinban(A).iMNo
                tpHinsyuNo.tHinban(A).cName = tpHinsyuNoMemoryWk(R1).tHinban(A).cName
                tpHinsyuNo.tHinban(A).sLower = tpHinsyuNoMemoryWk(R1).tHinban(A).sLower
                tpHinsyuNo.tHinban(A).sUpper = tpHinsyuNoMemoryWk(R1).tHinban(A).sUpper
                tpHinsyuNo.tHinban(A).iPoint = tpHinsyuNoMemoryWk(R1).tHinban(A).iPoint
            Next
            tpHinsyuNoMemoryWk(R1).iHinbanIndex = tpHinsyuNoMemoryWk(R1 - 1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNoMemoryWk(R1).tHinban(A).iMNo = tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).iMNo
                tpHinsyuNoMemoryWk(R1).tHinban(A).cName = tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).cName
                tpHinsyuNoMemoryWk(R1).tHinban(A).sLower = tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).sLower
                tpHinsyuNoMemoryWk(R1).tHinban(A).sUpper = tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).sUpper
                tpHinsyuNoMemoryWk(R1).tHinban(A).iPoint = tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).iPoint
            Next
            tpHinsyuNoMemoryWk(R1 - 1).iHinbanIndex = tpHinsyuNo.iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).iMNo = tpHinsyuNo.tHinban(A).iMNo
                tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).cName = tpHinsyuNo.tHinban(A).cName
                tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).sLower = tpHinsyuNo.tHinban(A).sLower
                tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).sUpper = tpHinsyuNo.tHinban(A).sUpper
                tpHinsyuNoMemoryWk(R1 - 1).tHinban(A).iPoint = tpHinsyuNo.tHinban(A).iPoint
            Next

            ' The temporary is resized to 100 entries (0 to 99), and the loops run to its UBound.
            ' Each scale's tHinban in tpHinsyuMemoryWk therefore needs at least 100 entries, or
            ' indexing fails.
            ReDim tpHinsyuNo.tHinban(99)
            tpHinsyuNo.iHinbanIndex = tpHinsyuMemoryWk(R1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNo.tHinban(A).iMNo = tpHinsyuMemoryWk(R1).tHinban(A).iMNo
                tpHinsyuNo.tHinban(A).cName = tpHinsyuMemoryWk(R1).tHinban(A).cName
                tpHinsyuNo.tHinban(A).sLower = tpHinsyuMemoryWk(R1).tHinban(A).sLower
                tpHinsyuNo.tHinban(A).sUpper = tpHinsyuMemoryWk(R1).tHinban(A).sUpper
                tpHinsyuNo.tHinban(A).iPoint = tpHinsyuMemoryWk(R1).tHinban(A).iPoint
            Next
            tpHinsyuMemoryWk(R1).iHinbanIndex = tpHinsyuMemoryWk(R1 - 1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuMemoryWk(R1).tHinban(A).iMNo = tpHinsyuMemoryWk(R1 - 1).tHinban(A).iMNo
                tpHinsyuMemoryWk(R1).tHinban(A).cName = tpHinsyuMemoryWk(R1 - 1).tHinban(A).cName
                tpHinsyuMemoryWk(R1).tHinban(A).sLower = tpHinsyuMemoryWk(R1 - 1).tHinban(A).sLower
                tpHinsyuMemoryWk(R1).tHinban(A).sUpper = tpHinsyuMemoryWk(R1 - 1).tHinban(A).sUpper
                tpHinsyuMemoryWk(R1).tHinban(A).iPoint = tpHinsyuMemoryWk(R1 - 1).tHinban(A).iPoint
            Next
            tpHinsyuMemoryWk(R1 - 1).iHinbanIndex = tpHinsyuNo.iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuMemoryWk(R1 - 1).tHinban(A).iMNo = tpHinsyuNo.tHinban(A).iMNo
                tpHinsyuMemoryWk(R1 - 1).tHinban(A).cName = tpHinsyuNo.tHinban(A).cName
                tpHinsyuMemoryWk(R1 - 1).tHinban(A).sLower = tpHinsyuNo.tHinban(A).sLower
                tpHinsyuMemoryWk(R1 - 1).tHinban(A).sUpper = tpHinsyuNo.tHinban(A).sUpper
                tpHinsyuMemoryWk(R1 - 1).tHinban(A).iPoint = tpHinsyuNo.tHinban(A).iPoint
            Next
            'カレントと１つ上のはかり情報を入れ替え（ここまで）

            '表示処理
            Call はかり通信リスト表示設定()
            ' The grid is refilled from the arrays, then the selection follows the moved entry so
            ' that repeated clicks keep moving the same scale.
            sr = リスト.GetCellRange(R1 - 1, 1)
            リスト.Select(sr, False)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors UpChange_Click but swaps with the row below. Here each tHinban element is copied
    ''' with one assignment rather than field by field.
    ''' </summary>
    Private Sub DownChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownChange.Click
        Dim sr As C1.Win.C1FlexGrid.CellRange = リスト.Selection
        Dim A As Integer
        Dim iDispType As Integer
        Dim iMultiFunction As Integer
        Dim sCapacity As Single
        Dim sScale As Single
        Dim iPoint As Integer

        '機種変更水位情報格納
        Dim tpHinsyuNo As T_Hinsyu
        Dim R1 As Short

        Dim はかり名称 As String
        Dim ポートORアドレス As String
        Dim 通信方式 As Short
        Dim 小数点位置 As Short
        ' --------------------------------------------------------------------------------------------

        R1 = sr.r1
        ' Row 30 is the last row that はかり通信リスト表示設定 fills, so it cannot move down. Example: row 30
        ' is refused, while row 29 swaps with 30.
        If R1 < 30 And リスト.Item(R1, 2).ToString.Trim <> "" Then

            'バッファリング
            はかり名称 = はかり情報ワーク(R1).はかり名称
            ポートORアドレス = はかり情報ワーク(R1).ポートORアドレス
            通信方式 = はかり情報ワーク(R1).通信方式
            小数点位置 = はかり情報ワーク(R1).小数点位置
            iMultiFunction = はかり情報ワーク(R1).iMultiFunction
            sCapacity = はかり情報ワーク(R1).sCapacity
            sScale = はかり情報ワーク(R1).sScale
            iPoint = はかり情報ワーク(R1).iPoint
            iDispType = はかり情報ワーク(R1).iDispType
            'カレントと１つ下のはかり情報を入れ替え
            はかり情報ワーク(R1).はかり名称 = はかり情報ワーク(R1 + 1).はかり名称
            はかり情報ワーク(R1).ポートORアドレス = はかり情報ワーク(R1 + 1).ポートORアドレス
            はかり情報ワーク(R1).通信方式 = はかり情報ワーク(R1 + 1).通信方式
            はかり情報ワーク(R1).小数点位置 = はかり情報ワーク(R1 + 1).小数点位置
            はかり情報ワーク(R1).iMultiFunction = はかり情報ワーク(R1 + 1).iMultiFunction
            はかり情報ワーク(R1).sCapacity = はかり情報ワーク(R1 + 1).sCapacity
            はかり情報ワーク(R1).sScale = はかり情報ワーク(R1 + 1).sScale
            はかり情報ワーク(R1).iPoint = はかり情報ワーク(R1 + 1).iPoint
            はかり情報ワーク(R1).iDispType = はかり情報ワーク(R1 + 1).iDispType
            'カレントに１つ下のはかりの設定値を入れる。
            はかり情報ワーク(R1 + 1).はかり名称 = はかり名称
            はかり情報ワーク(R1 + 1).ポートORアドレス = ポートORアドレス
            はかり情報ワーク(R1 + 1).通信方式 = 通信方式
            はかり情報ワーク(R1 + 1).小数点位置 = 小数点位置
            はかり情報ワーク(R1 + 1).iMultiFunction = iMultiFunction
            はかり情報ワーク(R1 + 1).sCapacity = sCapacity
            はかり情報ワーク(R1 + 1).sScale = sScale
            はかり情報ワーク(R1 + 1).iPoint = iPoint
            はかり情報ワーク(R1 + 1).iDispType = iDispType
            'カレントと１つ下のはかりの水位情報・表示水位情報を入れ替え
            ReDim tpHinsyuNo.tHinban(1)
            tpHinsyuNo.iHinbanIndex = tpHinsyuNoMemoryWk(R1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNo.tHinban(A) = tpHinsyuNoMemoryWk(R1).tHinban(A)
            Next
            tpHinsyuNoMemoryWk(R1).iHinbanIndex = tpHinsyuNoMemoryWk(R1 + 1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNoMemoryWk(R1).tHinban(A) = tpHinsyuNoMemoryWk(R1 + 1).tHinban(A)
            Next
            tpHinsyuNoMemoryWk(R1 + 1).iHinbanIndex = tpHinsyuNo.iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNoMemoryWk(R1 + 1).tHinban(A) = tpHinsyuNo.tHinban(A)
            Next

            'カレントと
            ReDim tpHinsyuNo.tHinban(99)
            ' The same 100-entry, three-pass swap of tpHinsyuMemoryWk as in the Up handler.
            tpHinsyuNo.iHinbanIndex = tpHinsyuMemoryWk(R1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuNo.tHinban(A) = tpHinsyuMemoryWk(R1).tHinban(A)
            Next
            tpHinsyuMemoryWk(R1).iHinbanIndex = tpHinsyuMemoryWk(R1 + 1).iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuMemoryWk(R1).tHinban(A) = tpHinsyuMemoryWk(R1 + 1).tHinban(A)
            Next
            tpHinsyuMemoryWk(R1 + 1).iHinbanIndex = tpHinsyuNo.iHinbanIndex
            For A = 0 To UBound(tpHinsyuNo.tHinban)
                tpHinsyuMemoryWk(R1 + 1).tHinban(A) = tpHinsyuNo.tHinban(A)
            Next

            '表示処理
            Call はかり通信リスト表示設定()
            sr = リスト.GetCellRange(R1 + 1, 1)
            リスト.Select(sr, False)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds grid rows 1 to 30 from はかり情報ワーク(1..30). Column 0 shows the row number, column 1 the
    ''' name, column 2 the method and column 3 the port or address.
    ''' </summary>
    Public Sub はかり通信リスト表示設定()
        Dim i As Short

        '------------------------------------------------------------------------------------------------------
        For i = 1 To 30
            リスト.Item(i, 0) = i
            リスト.Item(i, 1) = はかり情報ワーク(i).はかり名称
            ' The ZiBee member is shown as "ZBee". Any value other than the two enum members
            ' leaves the method cell blank.
            If はかり情報ワーク(i).通信方式 = eHakarishikibetsu.Bluetooth Then
                リスト.Item(i, 2) = "Bluetooth"
            ElseIf はかり情報ワーク(i).通信方式 = eHakarishikibetsu.ZiBee Then
                リスト.Item(i, 2) = "ZBee"
            Else
                リスト.Item(i, 2) = ""
            End If
            ' A Bluetooth port is shown with a COM prefix, so a stored "3" becomes "COM3". A ZBee
            ' address is formatted by アドレス表示区切り.
            If はかり情報ワーク(i).通信方式 = eHakarishikibetsu.Bluetooth Then
                リスト.Item(i, 3) = "COM" + はかり情報ワーク(i).ポートORアドレス
            ElseIf はかり情報ワーク(i).通信方式 = eHakarishikibetsu.ZiBee Then
                リスト.Item(i, 3) = アドレス表示区切り(はかり情報ワーク(i).ポートORアドレス)
            Else
                リスト.Item(i, 3) = ""
            End If
            ' Rows without a method become read-only, so names can be edited only on configured
            ' scales. UpChange and DownChange test the same column.
            If リスト.Item(i, 2) = "" Then
                リスト.Rows(i).AllowEditing = False
            Else
                リスト.Rows(i).AllowEditing = True
            End If

        Next
    End Sub

    ''' <summary>
    ''' Runs on every Me.Close() in this form. After a Bluetooth or ZBee button the flag is True and
    ''' the other setup form takes over, so nothing is restored.
    ''' </summary>
    Private Sub はかり通信リスト_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If BZ画面遷移FLG = False Then
            ' Brings back whichever receive screen was in use: the main screen is re-enabled and
            ' its transition flag cleared, or the list is shown and its combo reset.
            If 受信メイン表示中 = True Then
                受信メイン.Enabled = True
                受信メイン.通信設定画面表示遷移FLG = False
                受信メイン.Show()
            Else
                受信リスト.Visible = True
                受信リスト.Combo表示初期設定()
            End If
        End If
    End Sub

End Class
