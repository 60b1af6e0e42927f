' Shows one grid row per column of the 受信データ table, from index ヘッダ開始列 onward, next to its header
' settings, plus a checklist of general display items, and writes user changes back to the
' database and the INI file. Load fills the grid from the table definition and from ヘッダ管理情報, and
' grid row n pairs with ヘッダ管理情報(n) and with the nth record of 受信データヘッダ情報. In advanced mode a
' yellow blank entry row sits at the bottom: Add turns it into a real column and Delete removes
' one. Save and Cancel both reload the header file and refresh 受信リスト before closing.
Imports C1.Win.C1FlexGrid

Public Class 表示項目選択
    ''' <summary>
    ''' True when 受信データ has reached 254 fields, so no blank entry row exists. BeforeEdit then
    ''' restricts every row instead of all but the last.
    ''' </summary>
    Private ヘッダ管理一覧リストMaxFlg As Boolean   '最大ヘッダ数表示時判定用フラグ
    ''' <summary>
    ''' Gates the add and delete buttons, the yellow entry row and the hidden columns. Nothing in
    ''' this class changes it from False.
    ''' </summary>
    Private AdvancedMode As Boolean = False 'trueだとヘッダ追加機能が使える

    ''' <summary>
    ''' Leaves only the fixed header row before filling. The "Disable" style is given a String data
    ''' type so that cells using it can hold "" in an otherwise Boolean column.
    ''' </summary>
    Private Sub 表示項目選択_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        リスト.Rows.Count = 1

        リスト.Cols(3).DataType = GetType(DataTypes)    'データ型
        リスト.Cols(4).DataType = GetType(Boolean)      '重量フラグ
        リスト.Cols(5).DataType = GetType(Boolean)      '表示
        リスト.Cols(6).DataType = GetType(Boolean)      '合計処理
        リスト.Cols(7).DataType = GetType(Boolean)      '合計可能

        リスト.Styles.Add("Disable")
        リスト.Styles("Disable").DataType = GetType(String)

        '// テーブルからヘッダー列をとってリストに表示
        Call ヘッダ管理一覧リスト表示()

        ' 表示フィールド holds one '0'/'1' character per general item, in list order. For example, "101"
        ' with three items checks the first and the third. The value "0" skips restoring the
        ' checks entirely.
        List表示フィールド.Items.Clear()       '汎用表示条件　ヘッダー名称のセット
        For intCnt1 As Integer = 0 To 基本項目数 - 1
            List表示フィールド.Items.Add(表示項目名(intCnt1))
        Next

        If 表示フィールド <> "0" Then
            For intCnt1 As Integer = 1 To 基本項目数
                If 表示フィールド.Substring(intCnt1 - 1, 1) = "1" Then
                    List表示フィールド.SetItemChecked(intCnt1 - 1, True)
                End If
            Next
        End If

        ' With advanced mode off, the buttons are hidden, Save and Cancel move up into the freed
        ' space, and the name, type, weight and summable columns are hidden. The meaning column is
        ' made read-only.
        If AdvancedMode = False Then
            'ヘッダ追加機能のサポートをしていないので手動データ入力は無効とする
            ヘッダ追加.Visible = False
            選択ヘッダ削除.Visible = False
            設定保存.Top = 305
            キャンセル.Top = 365

            リスト.Cols(1).Visible = False
            リスト.Cols(3).Visible = False
            リスト.Cols(4).Visible = False
            リスト.Cols(7).Visible = False

            リスト.Cols(2).AllowEditing = False

        End If

        リスト.AutoSizeCols()

    End Sub

    '// ==================================================================================
    '//      ヘッダ項目追加時のイベント処理　ヘッダ追加と後処理とデータベース処理
    '// ==================================================================================
    Private Sub ヘッダ追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘッダ追加.Click
        ' Validates the last grid row, which is the entry row, adds the column to 受信データ and
        ' appends a record to 受信データヘッダ情報. It then either opens a new entry row or marks the list
        ' as full, and finally saves all rows.
        Dim table As DAO.TableDef
        Dim rs As DAO.Recordset
        Dim myStyle As CellStyle
        Dim myCntA As Integer
        Dim myRow As Short

        table = データベース.TableDefs("受信データ")

        myRow = リスト.Rows.Count - 1

        ' The duplicate check covers only the rows above the entry row. The name checks must pass
        ' before any database change happens.
        For myCntA = 1 To myRow - 1
            If リスト(myCntA, 1) = リスト(myRow, 1) Then
                MessageBox.Show("既に存在する「ヘッダ」名称です。")
                Exit Sub
            End If
        Next

        If リスト(myRow, 1) = "" Then
            MessageBox.Show("追加行に「ヘッダ」情報が設定されていません。")
            Exit Sub
        End If
        If リスト(myRow, 1).ToString.Length <> 2 Then
            MessageBox.Show("「ヘッダ」名は2文字で入力してください。")
            Exit Sub
        End If

        ' Both the 2-character name and a data type are required, because DB列追加 creates the field
        ' from these two values.
        If リスト(myRow, 3) Is Nothing OrElse リスト(myRow, 3).ToString = "" Then
            MessageBox.Show("追加行に「データ型」情報が設定されていません。")
            Exit Sub

        Else

            'データベースファイルに列追加
            データベース.Close()
            データベース最適化("\ReceivedData.mdb")
            ' The database is closed and compacted, then reopened and relinked, before the field
            ' is added. The TableDef is fetched again because the earlier reference belongs to the
            ' closed database.
            Call DBファイル設定()
            Call SetLinkTable()

            table = データベース.TableDefs("受信データ")
            If DB列追加("受信データ", リスト(myRow, 1), リスト(myRow, 3)) = False Then
                Exit Sub
            End If

            '行毎ヘッダ情報設定
            myStyle = リスト.Styles.Add("White")
            ' White marks the row as committed. Its values are copied into ヘッダ管理情報 at the same
            ' index, which keeps grid row n and entry n aligned.
            myStyle.BackColor = Color.White
            リスト.Rows(myRow).Style = myStyle

            ヘッダ管理情報(myRow).ヘッダ = リスト(myRow, 1)
            ヘッダ管理情報(myRow).意味 = リスト(myRow, 2)
            ヘッダ管理情報(myRow).重量FLG = リスト(myRow, 4)
            ヘッダ管理情報(myRow).表示 = リスト(myRow, 5)
            ヘッダ管理情報(myRow).合計処理 = リスト(myRow, 6)
            ヘッダ管理情報(myRow).合計可能 = リスト(myRow, 7)


            ' "受信データヘッダ情報"テーブルにデータ追加
            SQLText = "SELECT * FROM 受信データヘッダ情報;"
            ' AddNew appends the new header record after the existing ones. This keeps record
            ' order matching grid row order, which Delete and the save routine rely on.
            rs = データベース.OpenRecordset(SQLText, [Type]:=DAO.RecordsetTypeEnum.dbOpenDynaset, Options:=DAO.RecordsetOptionEnum.dbSeeChanges, LockEdit:=DAO.LockTypeEnum.dbOptimistic)
            With rs
                .AddNew()
                .Fields("ヘッダ").Value = リスト(myRow, 1)
                .Fields("意味").Value = リスト(myRow, 2)
                .Fields("重量フラグ").Value = リスト(myRow, 4)
                .Fields("表示").Value = リスト(myRow, 5)
                .Fields("合計処理").Value = リスト(myRow, 6)
                .Fields("合計可能").Value = リスト(myRow, 7)

                .Update()
                .Close()
            End With

            ' Below 254 fields a new yellow entry row is added and the count excludes it. For
            ' example, with the header row, 4 real rows and the new entry row, Rows.Count is 6 and
            ' the count is 4. At the limit no entry row is added and the count is Rows.Count - 1.
            If table.Fields.Count < 254 Then
                myRow = myRow + 1
                リスト.AddItem(myRow.ToString)
                リスト.Rows(myRow).AllowEditing = True
                myStyle = リスト.Styles.Add("Yellow")
                myStyle.BackColor = Color.Yellow
                リスト.Rows(myRow).Style = myStyle

                ヘッダ管理情報数 = リスト.Rows.Count - 2

                ヘッダ管理一覧リストMaxFlg = False
                リスト.TopRow = リスト.Rows.Count - 1
            Else

                ヘッダ管理情報数 = リスト.Rows.Count - 1

                ヘッダ管理一覧リストMaxFlg = True
            End If

            ' Saving here writes every row's meaning, display and summation flags, not only the
            ' new row.
            Call ヘッダ管理一覧設定保存()

        End If
    End Sub

    '// ==================================================================================
    '//      ヘッダ項目削除時のイベント処理　ヘッダ追加とデータベース処理
    '// ==================================================================================
    Private Sub 選択ヘッダ削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 選択ヘッダ削除.Click
        ' Removes the selected header from the header-info table, from 受信データ and from the grid. It
        ' then shifts the later ヘッダ管理情報 entries up one place and renumbers the grid.
        Dim rs As DAO.Recordset
        Dim table As DAO.TableDef
        Dim myStyle As CellStyle
        Dim myRow As Integer
        Dim myCnt As Integer

        ヘッダ管理一覧リストMaxFlg = False
        table = データベース.TableDefs("受信データ")
        ' Row 0 is the fixed header. The last row may be deleted only when the table is at 254
        ' fields, since otherwise it is the blank entry row.
        If リスト.Row < 1 Or (リスト.Row >= リスト.Rows.Count - 1 And table.Fields.Count <> 254) Then
            Exit Sub
        End If

        myRow = リスト.Row

        ' "受信データヘッダ情報"テーブルからデータ削除
        SQLText = "SELECT * FROM 受信データヘッダ情報;"
        rs = データベース.OpenRecordset(SQLText, [Type]:=DAO.RecordsetTypeEnum.dbOpenDynaset, Options:=DAO.RecordsetOptionEnum.dbSeeChanges, LockEdit:=DAO.LockTypeEnum.dbOptimistic)
        With rs
            ' Moves from the first record by myRow - 1, so grid row 3 deletes the third record.
            ' This assumes the recordset order equals the grid order.
            .Move(myRow - 1)
            .Delete()
            .Close()
        End With

        'データベースファイルの列削除
        If DB列削除("受信データ", リスト(myRow, 1)) = False Then
            MessageBox.Show("データベースファイルのデータ削除時にエラーが発生しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        リスト.RemoveItem(myRow)

        ' Each entry from myRow onward takes the values of the next one, closing the gap left by
        ' the removed row.
        For myCnt = myRow To リスト.Rows.Count - 1
            ヘッダ管理情報(myCnt).ヘッダ = ヘッダ管理情報(myCnt + 1).ヘッダ
            ヘッダ管理情報(myCnt).意味 = ヘッダ管理情報(myCnt + 1).意味
            ヘッダ管理情報(myCnt).重量FLG = ヘッダ管理情報(myCnt + 1).重量FLG
            ヘッダ管理情報(myCnt).表示 = ヘッダ管理情報(myCnt + 1).表示
            ヘッダ管理情報(myCnt).合計処理 = ヘッダ管理情報(myCnt + 1).合計処理
            ヘッダ管理情報(myCnt).合計可能 = ヘッダ管理情報(myCnt + 1).合計可能
        Next

        ' Exactly 253 fields means the table was full before this delete. The entry row that was
        ' absent at the limit is therefore restored.
        If table.Fields.Count = 253 Then
            myRow = リスト.Rows.Count
            リスト.AddItem(myRow.ToString)
            myStyle = リスト.Styles.Add("Yellow")
            myStyle.BackColor = Color.Yellow
            リスト.Rows(myRow).Style = myStyle

        End If

        ' Column 0 holds the 1-based row number and is rewritten so it stays continuous after the
        ' removal.
        For myCnt = 1 To リスト.Rows.Count - 1
            リスト(myCnt, 0) = myCnt
        Next

        ヘッダ管理情報数 = リスト.Rows.Count - 2    'No 行とブランク行(1行)
    End Sub

    '// =====================================================================================
    '//      キャンセルボタン処理　設定保存せず閉じる。ヘッダ情報ファイルから再読込する
    '// =====================================================================================
    Private Sub キャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles キャンセル.Click

        ヘッダ管理設定ファイル読込()
        ' Cancel discards grid edits by reloading the header settings from file, then redraws the
        ' received-data list if it is open.
        If 受信リスト.Visible = True Then
            受信リスト.全受信データ書込()
        End If
        Me.Close()
    End Sub

    '// ===========================================================================================
    '//      表示・計算項目設定時のイベント処理　チェックボックス外して閉じる動作時の関連処理
    '// ===========================================================================================
    Private Sub 設定保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定保存.Click

        ' Requires at least one checked general item or one grid row with 表示 set. Otherwise
        ' nothing would be displayed.
        If CheckCheckBox() = False Then
            MessageBox.Show("少なくとも1つ以上の項目にチェックを入れてください。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ヘッダ管理一覧設定保存()

        '汎用表示項目の設定保存
        表示フィールド = ""
        ' Rebuilds the '0'/'1' string in list order, the same format that Load parses. It is
        ' stored under key FD in the System section of the INI file.
        For intCnt1 As Integer = 0 To 基本項目数 - 1
            Select Case List表示フィールド.GetItemChecked(intCnt1)
                Case False
                    表示フィールド = 表示フィールド & "0"
                Case True
                    表示フィールド = 表示フィールド & "1"
            End Select
        Next

        WritePrivateProfileString("System", "FD", 表示フィールド, iniファイル名)

        ヘッダ管理設定ファイル読込()
        If 受信リスト.Visible = True Then
            受信リスト.全受信データ書込()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Blocks edits that the grid would otherwise allow. The Try swallows the error when a column-6
    ''' cell is Nothing and ToString fails.
    ''' </summary>
    Private Sub リスト_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles リスト.BeforeEdit
        Dim intRowMax As Integer
        Dim intRowIDX As Integer
        Dim intColIDX As Integer

        ' Without the entry row, every row up to Rows.Count - 1 is restricted. Otherwise the last
        ' row is left free so new headers can be typed in.
        If ヘッダ管理一覧リストMaxFlg = True Then
            intRowMax = リスト.Rows.Count - 1
        Else
            intRowMax = リスト.Rows.Count - 2
        End If
        '重量処理フラグ　を「Text型」　は設定不許可
        If e.Col = 6 Then
            Try
                ' Column 6 cells blanked with "" by the disable logic cannot be edited.
                If リスト(e.Row, e.Col).ToString = "" Then
                    e.Cancel = True
                End If
            Catch
            End Try

        End If

        ' For existing rows, only columns 2, 5, 6 and 7 stay editable, so name, type and weight
        ' flag cannot be changed after a column exists.
        For intRowIDX = 1 To intRowMax
            For intColIDX = 1 To リスト.Cols.Count
                If intColIDX <> 2 And intColIDX <> 5 And intColIDX <> 6 And intColIDX <> 7 Then
                    If e.Row.Equals(intRowIDX) And e.Col.Equals(intColIDX) Then
                        e.Cancel = True
                    End If
                End If
            Next
        Next
    End Sub

    '// ===============================================================================================
    '//      ヘッダ行のデータ型を「Text型」の処理確認するため　再描画時にエラートラップを実装
    '// ===============================================================================================
    Private Sub リスト_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles リスト.AfterEdit

        ' After column 6 is edited, it is forced back to False when the row's type is empty, Text型
        ' or Date型. This way only numeric columns keep a summation flag.
        If e.Col = 6 Then
            ' *****   データ型情報が無かった場合、””NULL文字が返されれば、””NULL文字として処理する

            If String.IsNullOrEmpty(リスト(e.Row, 3)) = False Then
                ' *****   データ型は「Text型」で重量処理フラグは「真（１）」は不許可
                If リスト(e.Row, 3).ToString = "Text型" Or リスト(e.Row, 3).ToString = "Date型" Then
                    リスト(e.Row, e.Col) = False
                End If
            Else
                リスト(e.Row, e.Col) = False
            End If
        End If

        リスト.AutoSizeCols()
    End Sub

    ''' <summary>
    ''' Walks the fields of 受信データ from index ヘッダ開始列 - 1, one grid row per field. It shows each
    ''' field's name, its DAO type as a label, and the ヘッダ管理情報 settings at the same row number.
    ''' </summary>
    Private Sub ヘッダ管理一覧リスト表示()
        Dim table As DAO.TableDef
        Dim strData型 As String
        Dim Col型 As Short
        Dim strName As String
        Dim myCol As Integer
        Dim myRow As Integer
        Dim myStyle As CellStyle
        Dim myCellRange As CellRange

        table = データベース.TableDefs("受信データ")
        myRow = 1
        ' For example, with ヘッダ開始列 = 3 and 10 fields, fields 2 to 9 become rows 1 to 8, and
        ' ヘッダ管理情報数 becomes 10 - 3 + 1 = 8.
        For myCol = ヘッダ開始列 To table.Fields.Count
            strName = table.Fields(myCol - 1).Name
            リスト.AddItem(myRow.ToString)  '行数のコントロール
            リスト(myRow, 0) = myRow
            リスト(myRow, 1) = strName
            Col型 = table.Fields(myCol - 1).Type

            ' Any DAO type other than the six listed gets an empty label. BeforeEdit and AfterEdit
            ' then treat it as a non-numeric type.
            Select Case Col型
                Case DAO.DataTypeEnum.dbText
                    strData型 = "Text型"
                Case DAO.DataTypeEnum.dbSingle
                    strData型 = "Single型"
                Case DAO.DataTypeEnum.dbInteger
                    strData型 = "Integer型"
                Case DAO.DataTypeEnum.dbLong
                    strData型 = "Long型"
                Case DAO.DataTypeEnum.dbDate
                    strData型 = "Date型"
                Case DAO.DataTypeEnum.dbDouble
                    strData型 = "Double型"
                Case Else
                    strData型 = ""
            End Select

            リスト(myRow, 3) = strData型

            リスト(myRow, 2) = ヘッダ管理情報(myRow).意味
            リスト(myRow, 4) = ヘッダ管理情報(myRow).重量FLG
            リスト(myRow, 5) = ヘッダ管理情報(myRow).表示
            リスト(myRow, 6) = ヘッダ管理情報(myRow).合計処理
            リスト(myRow, 7) = ヘッダ管理情報(myRow).合計可能

            ' Column 6 stays usable only for numeric types whose 合計可能 is True. All other rows get
            ' the Disable style and "", which later reads as False on save.
            If Col型 = DAO.DataTypeEnum.dbSingle Or Col型 = DAO.DataTypeEnum.dbInteger Or Col型 = DAO.DataTypeEnum.dbLong Or Col型 = DAO.DataTypeEnum.dbDouble Then
                If ヘッダ管理情報(myRow).合計可能 = False Then         '// 新規追加フィールドを組み込んだフィールド名を合計可能状態に戻しておく(非表示処理)
                    myCellRange = リスト.GetCellRange(myRow, 6)
                    myCellRange.Style = リスト.Styles("Disable")
                    リスト(myRow, 6) = ""
                End If
            Else
                'Col型 = 10(Text型) には「重量計算」はさせない
                myCellRange = リスト.GetCellRange(myRow, 6)
                myCellRange.Style = リスト.Styles("Disable")
                リスト(myRow, 6) = ""
            End If
            myRow = myRow + 1
        Next

        table = データベース.TableDefs("受信データ")
        ' The yellow entry row is added only in advanced mode. MaxFlg follows the 254-field limit
        ' regardless of mode.
        If table.Fields.Count <> 254 Then
            If AdvancedMode Then
                リスト.AddItem(myRow.ToString)  '行数のコントロール
                myStyle = リスト.Styles.Add("Yellow")
                myStyle.BackColor = Color.Yellow
                リスト.Rows(myRow).Style = myStyle
            End If

            ヘッダ管理一覧リストMaxFlg = False
        Else
            ヘッダ管理一覧リストMaxFlg = True
        End If

        ヘッダ管理情報数 = table.Fields.Count - ヘッダ開始列 + 1  'No 行とブランク行(1行)
    End Sub

    ''' <summary>
    ''' Returns True on the first checked general item or the first grid row whose 表示 column is
    ''' True. It returns False only when neither is found.
    ''' </summary>
    Private Function CheckCheckBox() As Boolean
        Dim i As Short

        For i = 0 To List表示フィールド.Items.Count - 1
            If List表示フィールド.GetItemChecked(i) = True Then
                CheckCheckBox = True
                Exit Function
            End If
        Next i
        For i = 1 To リスト.Rows.Count - 1
            If リスト(i, 5) = True Then
                CheckCheckBox = True
                Exit Function
            End If
        Next i

        CheckCheckBox = False
    End Function

    ''' <summary>
    ''' Copies meaning and display into ヘッダ管理情報 for the first ヘッダ管理情報数 rows. It then edits every
    ''' record of 受信データヘッダ情報 in order, pairing record k with grid row k.
    ''' </summary>
    Private Sub ヘッダ管理一覧設定保存()
        Dim rs As DAO.Recordset
        Dim i As Integer
        Dim cnt As Integer

        For i = 1 To ヘッダ管理情報数
            ヘッダ管理情報(i).意味 = リスト(i, 2)
            ヘッダ管理情報(i).表示 = リスト(i, 5)
        Next i

        汎用表示フィールド = ""
        SQLText = "SELECT * FROM 受信データヘッダ情報;"
        rs = データベース.OpenRecordset(SQLText, [Type]:=DAO.RecordsetTypeEnum.dbOpenDynaset, Options:=DAO.RecordsetOptionEnum.dbSeeChanges, LockEdit:=DAO.LockTypeEnum.dbOptimistic)

        With rs
            ' 汎用表示フィールド is rebuilt with one '0'/'1' per record from the 表示 column. An empty table
            ' leaves it as "".
            If .RecordCount <> 0 Then

                cnt = 1
                Do Until .EOF
                    If リスト(cnt, 5) = 0 Then
                        汎用表示フィールド = 汎用表示フィールド & "0"
                    Else
                        汎用表示フィールド = 汎用表示フィールド & "1"
                    End If
                    .Edit()
                    .Fields("意味").Value = リスト(cnt, 2).ToString
                    .Fields("表示").Value = リスト(cnt, 5)
                    ' A disabled column-6 cell holds "" rather than a Boolean, so it is stored as
                    ' False.
                    If リスト(cnt, 6).ToString = "" Then
                        .Fields("合計処理").Value = False
                    Else
                        .Fields("合計処理").Value = リスト(cnt, 6)
                    End If

                    .Fields("合計可能").Value = リスト(cnt, 7)
                    .Update()
                    cnt = cnt + 1
                    .MoveNext()
                Loop
            End If
            .Close()
        End With
    End Sub
End Class
