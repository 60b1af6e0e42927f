Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Export form for received scale data. Two check grids choose which days and which scale numbers
''' to export, and the two split check boxes pick one of four writers. Each writer builds its DAO
''' queries from the checked rows, writes Shift_JIS CSV files next to the name chosen in the save
''' dialog, and, when the delete option is set, removes the exported records afterwards.
''' </summary>
Public Class CSV書出

	''' <summary>
	''' Scratch range shared by the four select-all and select-none handlers. Each handler sets it
	''' before use, so nothing carries over between clicks.
	''' </summary>
	Dim Rg As C1.Win.C1FlexGrid.CellRange

	''' <summary>
	''' Unchecks column 0 of every data row in one range assignment. Row 0 is the header, so a grid
	''' that holds only the header is left as it is.
	''' </summary>
	Private Sub Cmd日付OFF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd日付OFF.Click
		VSFG日付.Row = 0
		VSFG日付.Col = 0
		If VSFG日付.Rows.Count > 1 Then
			Rg = VSFG日付.GetCellRange(1, 0, VSFG日付.Rows.Count - 1, 0)
			Rg.Checkbox = C1.Win.C1FlexGrid.CheckEnum.Unchecked
		End If
	End Sub

	''' <summary>
	''' Same as Cmd日付OFF_Click, but checks every date row.
	''' </summary>
	Private Sub Cmd日付ON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd日付ON.Click
		VSFG日付.Row = 0
		VSFG日付.Col = 0
		If VSFG日付.Rows.Count > 1 Then
			Rg = VSFG日付.GetCellRange(1, 0, VSFG日付.Rows.Count - 1, 0)
			Rg.Checkbox = C1.Win.C1FlexGrid.CheckEnum.Checked
		End If
	End Sub


	''' <summary>
	''' Same range approach as the date handlers, applied to the scale grid: unchecks every scale
	''' row.
	''' </summary>
	Private Sub CmdはかりOFF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdはかりOFF.Click
		VSFGはかり.Row = 0
		VSFGはかり.Col = 0
		If VSFGはかり.Rows.Count > 1 Then
			Rg = VSFGはかり.GetCellRange(1, 0, VSFGはかり.Rows.Count - 1, 0)
			Rg.Checkbox = C1.Win.C1FlexGrid.CheckEnum.Unchecked
		End If
	End Sub

	''' <summary>
	''' Checks every scale row, using the same range from row 1 to the last row.
	''' </summary>
	Private Sub CmdはかりON_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdはかりON.Click
		VSFGはかり.Row = 0
		VSFGはかり.Col = 0
		If VSFGはかり.Rows.Count > 1 Then
			Rg = VSFGはかり.GetCellRange(1, 0, VSFGはかり.Rows.Count - 1, 0)
			Rg.Checkbox = C1.Win.C1FlexGrid.CheckEnum.Checked
		End If
	End Sub


	''' <summary>
	''' Disposing on close means the next showing runs Load again, so both grids are rebuilt from
	''' the database.
	''' </summary>
	Private Sub CSV書出_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Me.Dispose()

	End Sub

	''' <summary>
	''' The grids are filled before anything else, because ForceExport looks for rows to check in
	''' them. When the graph screen is visible, the export runs straight away from Load without
	''' waiting for a button.
	''' </summary>
	Private Sub CSV書出_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Call WriteVSFG()

		' The stored settings use 1 for on and any other value for off, and each check box
		' reflects its setting.
		CheckBoxDayDiv.Checked = (CSVDayDiv = 1)
		CheckBoxScaleDiv.Checked = (CSVSclDiv = 1)
		CheckBoxDel.Checked = (データ削除 = 1)

		'グラフのエクスポートの場合は強制書出。はかりNo選択されていればそれで書出
		If グラフ.Visible = True Then Call ForceExport()

	End Sub

	''' <summary>
	''' Closes without exporting or saving any setting.
	''' </summary>
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Both grids need at least one checked row before the save dialog opens. The query builders
	''' strip a trailing " OR " from the lists built from the checked rows, so an empty list would
	''' fail there.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		Dim ii As Short
		Dim bCheckFlg As Boolean

		'日付選択の確認
		bCheckFlg = False
		' The search stops at the first checked date. The scale loop below keeps scanning after a
		' hit, but it reaches the same result.
		For ii = 1 To VSFG日付.Rows.Count - 1
			If VSFG日付.GetCellCheck(ii, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
				bCheckFlg = True
				Exit For
			End If
		Next ii
		If bCheckFlg = False Then
			MessageBox.Show("出力する内容を選択してください。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If

		'はかりNo選択の確認
		bCheckFlg = False
		For ii = 1 To VSFGはかり.Rows.Count - 1
			If VSFGはかり.GetCellCheck(ii, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
				bCheckFlg = True
			End If
		Next ii
		If bCheckFlg = False Then
			MessageBox.Show("出力する内容を選択してください。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If

		'保存ダイアログの前準備
		Call SaveCSV()

	End Sub

	''' <summary>
	''' Asks for the output name, copies the check boxes into the shared settings, runs the export
	''' and then stores the folder. Nothing is written when the dialog is cancelled.
	''' </summary>
	Public Sub SaveCSV()

		Dim sFileName As String
		Dim NowTime As String


		' The suggested file name is the current local time as fourteen digits (year to second),
		' so each suggestion differs from the last.
		NowTime = VB.Now.ToString("yyyyMMddHHmmss")
		' The folder used last time is offered if it still exists. Otherwise the home folder is
		' offered.
		If System.IO.Directory.Exists(保存ディレクトリ) = True Then
			SaveFileDialog1.InitialDirectory = 保存ディレクトリ
		Else
			SaveFileDialog1.InitialDirectory = ホームディレクトリ
		End If
		SaveFileDialog1.FileName = NowTime
		SaveFileDialog1.Filter = "CSV (カンマ区切り) (*.csv)|*.csv"
		SaveFileDialog1.DefaultExt = "*.csv"
		SaveFileDialog1.RestoreDirectory = True
		If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

			sFileName = SaveFileDialog1.FileName

			' Only the text after the last dot is compared, ignoring case. For example, "data.Csv"
			' passes, while "data.txt" gets the error message and nothing is exported.
			If sFileName.Substring(sFileName.LastIndexOf(".")).ToUpper() = ".CSV" Then

				' The shared settings must be set before the export, because CSV書出処理実行 and the
				' writers read these globals, not the check boxes.
				CSVDayDiv = VB.IIf(CheckBoxDayDiv.Checked = True, 1, 0)
				CSVSclDiv = VB.IIf(CheckBoxScaleDiv.Checked = True, 1, 0)
				データ削除 = VB.IIf(CheckBoxDel.Checked = True, 1, 0)

				Call CSV書出処理実行()
				' The grids are rebuilt after the export, since deleting exported records can
				' remove whole days or scale numbers from the lists.
				Call WriteVSFG()

				保存ディレクトリ = System.IO.Path.GetDirectoryName(sFileName)
				' The folder of the chosen file becomes the next starting folder, and it is
				' written to the settings file each time.
				Call 保存先設定ファイル書出(iniファイル名)
				' From the graph screen, the split options in memory are the forced ones set by
				' ForceExport, so the system settings are not written in that case.
				If グラフ.Visible = False Then
					Call システム設定ファイル書出(iniファイル名)
				End If

			Else
				MessageBox.Show("認識できないファイル形式です。", "ファイル名エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End If

		End If
	End Sub

	''' <summary>
	''' Chooses the writer from the two settings: 1 and 1 gives one file per day and scale, 1 and 0
	''' one file per day, 0 and 1 one file per scale, and 0 and 0 a single file. Any other value
	''' exports nothing.
	''' </summary>
	Public Sub CSV書出処理実行()

		' Repaints the form before the long export starts.
		Me.Refresh()

		Select Case CSVDayDiv
			Case 1
				Select Case CSVSclDiv
					Case 1
						Call CSV日付はかりNo分割書出()
					Case 0
						Call CSV日付分割書出()
				End Select
			Case 0
				Select Case CSVSclDiv
					Case 1
						Call CSVはかりNo分割書出()
					Case 0
						Call CSV一括書出()
				End Select
		End Select
    End Sub

    ''' <summary>
    ''' Writes every selected record into the single chosen file, in time order, with a running
    ''' number starting at 1.
    ''' </summary>
    Public Sub CSV一括書出()
        '日時で並び替えたCSV出力

        Dim i As Integer
        Dim MesForm As System.Windows.Forms.Form
        Dim ProBar As System.Windows.Forms.ProgressBar
        Dim LabelMes As System.Windows.Forms.Label
        Dim skey As String             ' Key文字列
        Dim Rs As DAO.Recordset
        Dim NowDate As Date            '絞込み用日時
        Dim sUnit As String
        Dim sMNo As String

        Dim tTime As Date              '出力時刻(Time)
        Dim sTime As String            '出力時刻(String)

        Dim rec As String
        Dim 基本項目値 As Object
        Dim sw As System.IO.StreamWriter

        Dim fld As Integer
        Dim iTotalCnt As Integer
        Dim intProgress As Integer

        rec = ""
        iTotalCnt = 0
        On Error GoTo Err_

        ' Progress goes to whichever receiving screen is visible: the main screen if it is shown,
        ' otherwise the list screen.
        If 受信メイン.Visible = True Then
            ProBar = 受信メイン.ProgressBar
            LabelMes = 受信メイン.LabelMes
            MesForm = 受信メイン
        Else
            ProBar = 受信リスト.ProgressBar
            LabelMes = 受信リスト.LabelMes
            MesForm = 受信リスト
        End If

        ProBar.Visible = True
        ProBar.Value = 0
        LabelMes.Text = "受信データをCSVファイルに書き出しています。しばらくお待ちください。"
        MesForm.Refresh()

        SQLText = GetCSVSQL()
        ' The same query GetCSVSQL builds for counting is used here, so the count and the rows
        ' written agree.
        Rs = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        rec = ""
        With Rs
            If .RecordCount <> 0 Then
                ' A DAO dynaset may report only the records it has visited so far. Moving to the
                ' last record first makes RecordCount the full total used for progress.
                .MoveLast()
                iTotalCnt = .RecordCount
                .MoveFirst()

                ' The second argument False overwrites any existing file with the same name.
                sw = New System.IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                sw.WriteLine(GetHeaderStr())

                Do Until .EOF
                    ' The same time stamp is read twice: once cut to the calendar day for the date
                    ' column, and once formatted as HH:mm:ss for the time column.
                    NowDate = フィールド読み出し("受信日時", Rs)
                    NowDate = NowDate.Date '時刻は切捨て
                    tTime = フィールド読み出し("受信日時", Rs)
                    sTime = tTime.ToString("HH:mm:ss")                                      '時刻表示
                    skey = フィールド読み出し("はかりNo", Rs)                                       ' キー項目
                    sUnit = GetUnitStr(フィールド読み出し("単位", Rs))                             '単位
                    sMNo = フィールド読み出し("MNo", Rs)                                       'MNo
                    i = i + 1                                                              '連番

                    基本項目値 = {NowDate, sTime, i, skey, sUnit, sMNo}
                    ' The concatenated flag string holds one "1" or "0" per column. The first
                    ' 基本項目数 flags select from the six base values, in the order date, time,
                    ' number, scale number, unit and MNo, so 基本項目数 cannot exceed six. For example,
                    ' flags "1101" output date, time and scale number but skip the number.
                    For fld = 1 To 基本項目数
                        If CShort((表示フィールド & 汎用表示フィールド).Substring(fld - 1, 1)) = 1 Then
                            rec = rec & 基本項目値(fld - 1) & ","
                        End If
                    Next fld

                    fld = 1
                    ' The flags after the base ones map to ヘッダ管理情報 entries from index 1 on, and
                    ' the list ends at the first empty header. For each flag set to "1", the value
                    ' comes from the database column with that header's name.
                    Do While ヘッダ管理情報(fld).ヘッダ <> ""
                        If CShort((表示フィールド & 汎用表示フィールド).Substring(fld + 基本項目数 - 1, 1)) = 1 Then
                            rec = rec & Rs.Fields(ヘッダ管理情報(fld).ヘッダ).Value & ","
                        End If
                        fld = fld + 1
                    Loop

                    ' Each value is followed by a comma, so the last character is cut off. This
                    ' needs at least one column enabled, or the cut fails and the error handler
                    ' runs.
                    rec = rec.Substring(0, rec.Length - 1)
                    sw.WriteLine(rec)

                    .MoveNext()
                    rec = ""
                    intProgress = intProgress + 1
                    ' Progress is a percentage of the total. For example, 50 records written out
                    ' of 200 sets the bar to 25.
                    ProBar.Value = intProgress / iTotalCnt * 100
                Loop

                sw.Close()
                ' Deletion walks the same recordset again from its first record, after the file is
                ' closed. Only the records just written are removed.
                If データ削除 = 1 Then
                    .MoveFirst()
                    Do Until .EOF
                        .Delete()
                        .MoveNext()
                    Loop
                End If
                MessageBox.Show("データ書き出しが完了しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The receiving list is refreshed only when records were deleted.
                If データ削除 = 1 Then
                    Call 受信リスト更新()
                End If
            Else
                MessageBox.Show("受信データがありません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
        Rs.Close()
        Rs = Nothing
        ProBar.Visible = False
        LabelMes.Text = ""
        Exit Sub
' Any failure above lands here. The file and the recordset are closed if they were opened, the
' progress display is hidden, and a message is shown.
Err_:
        If sw IsNot Nothing Then sw.Close()
        If Rs IsNot Nothing Then Rs.Close()
        ProBar.Visible = False
        LabelMes.Text = ""
        MessageBox.Show("データ書き出し中にエラーが発生しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Writes one file per checked scale. Each file has a totals block first, then that scale's
    ''' records for all checked days in time order.
    ''' </summary>
    Public Sub CSVはかりNo分割書出()
        'はかりNoで分割し日時で並び替えたCSV出力


        Dim i As Integer
        Dim fld As Short
        Dim MesForm As System.Windows.Forms.Form
        Dim ProBar As System.Windows.Forms.ProgressBar
        Dim LabelMes As System.Windows.Forms.Label
        Dim skey As String             ' Key文字列
        Dim Rs As DAO.Recordset
        Dim Rs2 As DAO.Recordset
        Dim NowDate As Date            '絞込み用日時
        Dim DayDateSQL As String
        Dim Scl, sclStr As String
        Dim sUnit As String
        Dim sMNo As String
        Dim sFileName As String

        Dim tTime As Date              '出力時刻(Time)
        Dim sTime As String            '出力時刻(String)

        Dim rec As String
        Dim 基本項目値 As Object
        Dim sw As System.IO.StreamWriter
        Dim iTotalCnt As Integer
        Dim intProgress As Integer
        Dim iRow As Integer

        rec = ""
        DayDateSQL = ""
        sclStr = ""
        iTotalCnt = 0

        On Error GoTo Err_

        If 受信メイン.Visible = True Then
            ProBar = 受信メイン.ProgressBar
            LabelMes = 受信メイン.LabelMes
            MesForm = 受信メイン
        Else
            ProBar = 受信リスト.ProgressBar
            LabelMes = 受信リスト.LabelMes
            MesForm = 受信リスト
        End If

        ProBar.Visible = True
        ProBar.Value = 0
        LabelMes.Text = "受信データをCSVファイルに書き出しています。しばらくお待ちください。"
        MesForm.Refresh()

        'はかりNo毎に出力する
        iTotalCnt = GetSelCnt
        ' Builds the day filter once for all scales: one 24-hour range per checked date, joined
        ' with OR, with the final " OR " (four characters) removed.
        For iRow = 1 To VSFG日付.Rows.Count - 1
            If VSFG日付.GetCellCheck(iRow, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                NowDate = CDate(VSFG日付(iRow, 2).ToString)
                NowDate = System.DateTime.FromOADate(NowDate.ToOADate + 集計開始時刻.ToOADate)
                DayDateSQL = DayDateSQL & "(受信日時 >= #" & NowDate & "# AND 受信日時 < #" & System.DateTime.FromOADate(NowDate.ToOADate + 1) & "#) OR "
            End If
        Next
        '最後の OR をかき消す
        DayDateSQL = DayDateSQL.Substring(0, DayDateSQL.Length - 4)
        SQLText = GetCSVSQL()
        Rs = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        Rs.Close()

        ' Each checked scale gets its own query and file. A scale with no records in the chosen
        ' days produces no file.
        For iRow = 1 To VSFGはかり.Rows.Count - 1
            If VSFGはかり.GetCellCheck(iRow, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                Scl = VSFGはかり(iRow, 1).ToString
                sclStr = "はかりNo = " & Scl
                SQLText = "SELECT * FROM 受信データ WHERE (" & DayDateSQL & ") AND (" & sclStr & ") ORDER BY 受信日時;"
                Rs = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
                With Rs
                    If .RecordCount <> 0 Then
                        ' The running number restarts at 1 in each file.
                        i = 0
                        sFileName = SaveFileDialog1.FileName
                        ' The file name is the chosen name without its last four characters, plus
                        ' the scale number and name, plus the original extension. For example,
                        ' "out.csv" with scale 3 named "A" gives "out_はかりNo3_A.csv".
                        sw = New System.IO.StreamWriter(sFileName.Substring(0, sFileName.Length - 4) & "_はかりNo" & Scl & "_" & はかり情報(CInt(Scl)).はかり名称 & sFileName.Substring(sFileName.Length - 4), False, System.Text.Encoding.GetEncoding("shift_jis"))
                        sw.WriteLine("計量集計結果")
                        sw.WriteLine("データ名,合計値")
                        ' A sum line is written for each header marked for totals, scanning at
                        ' most 255 entries and stopping at the first empty header. The sum uses
                        ' the same day and scale filter as the records below it.
                        For fld = 1 To 255
                            If ヘッダ管理情報(fld).ヘッダ = "" Then
                                Exit For
                            End If
                            If ヘッダ管理情報(fld).合計処理 = True Then
                                SQLText = "SELECT SUM(" & ヘッダ管理情報(fld).ヘッダ & ") AS A FROM 受信データ WHERE (" & DayDateSQL & ") AND (" & sclStr & ");"
                                Rs2 = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
                                ' An empty result from the sum (no values to add) is written as 0.
                                sw.WriteLine(ヘッダ管理情報(fld).意味 & "," & VB.IIf(フィールド読み出し("A", Rs2) = "", "0", フィールド読み出し("A", Rs2)))
                                Rs2.Close()
                            End If
                        Next fld

                        ' Two blank lines separate the totals block from the column header line
                        ' and the records.
                        sw.WriteLine("")
                        sw.WriteLine("")
                        sw.WriteLine(GetHeaderStr())

                        Do Until .EOF
                            NowDate = フィールド読み出し("受信日時", Rs)
                            NowDate = NowDate.Date '時刻は切捨て
                            tTime = フィールド読み出し("受信日時", Rs)
                            sTime = tTime.ToString("HH:mm:ss")                                      '時刻表示
                            skey = フィールド読み出し("はかりNo", Rs)                                       ' キー項目
                            sUnit = GetUnitStr(フィールド読み出し("単位", Rs))                             '単位
                            sMNo = フィールド読み出し("MNo", Rs)                                       'MNo
                            i = i + 1                                                              '連番

                            基本項目値 = {NowDate, sTime, i, skey, sUnit, sMNo}
                            For fld = 1 To 基本項目数
                                If CShort((表示フィールド & 汎用表示フィールド).Substring(fld - 1, 1)) = 1 Then
                                    rec = rec & 基本項目値(fld - 1) & ","
                                End If
                            Next fld

                            fld = 1
                            Do While ヘッダ管理情報(fld).ヘッダ <> ""
                                If CShort((表示フィールド & 汎用表示フィールド).Substring(fld + 基本項目数 - 1, 1)) = 1 Then
                                    rec = rec & Rs.Fields(ヘッダ管理情報(fld).ヘッダ).Value & ","
                                End If
                                fld = fld + 1
                            Loop

                            rec = rec.Substring(0, rec.Length - 1)
                            sw.WriteLine(rec)

                            .MoveNext()
                            rec = ""
                            intProgress = intProgress + 1
                            ' iTotalCnt counts all selected records across every file, and
                            ' intProgress is not reset per file, so the bar fills once over the
                            ' whole run.
                            ProBar.Value = intProgress / iTotalCnt * 100
                        Loop
                        sw.Close()
                        If データ削除 = 1 Then '選択すると削除も行う
                            .MoveFirst()
                            Do Until .EOF
                                .Delete()
                                .MoveNext()
                            Loop
                        End If
                    End If
                    .Close()
                End With
            End If
        Next iRow

        ' Any non-zero count is treated as true. The completion message appears when the selection
        ' had records at all, even if some scales had none.
        If iTotalCnt Then
            MessageBox.Show("データ書き出しが完了しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If データ削除 = 1 Then
                Call 受信リスト更新()
            End If
        Else
            MessageBox.Show("受信データがありません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ProBar.Visible = False
        LabelMes.Text = ""
        Exit Sub

' The error path closes the file if one was opened and clears the progress display.
Err_:
        If sw IsNot Nothing Then sw.Close()
        ProBar.Visible = False
        LabelMes.Text = ""
        MessageBox.Show("データ書き出し中にエラーが発生しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Writes one file per checked day. Each file holds every checked scale for that day, in time
    ''' order, with no totals block.
    ''' </summary>
    Public Sub CSV日付分割書出()
        '日付ごとに分割しCSV出力
        Dim i As Integer
        Dim MesForm As System.Windows.Forms.Form
        Dim ProBar As System.Windows.Forms.ProgressBar
        Dim LabelMes As System.Windows.Forms.Label
        Dim skey As String             ' Key文字列
        Dim Rs As DAO.Recordset
        Dim NowDate As Date            '絞込み用日時
        Dim SclDateSQL As String
        Dim Scl As String
        Dim sUnit As String
        Dim sMNo As String
        Dim sFileName As String

        Dim tTime As Date              '出力時刻(Time)
        Dim sTime As String            '出力時刻(String)

        Dim rec As String
        Dim 基本項目値 As Object
        Dim sw As System.IO.StreamWriter
        Dim iTotalCnt As Integer
        Dim intProgress As Integer
        Dim fld As Short
        Dim DayDateSQL As String
        Dim iRow As Integer

        rec = ""
        DayDateSQL = ""
        SclDateSQL = ""
        Scl = ""
        iTotalCnt = 0
        On Error GoTo Err_

        If 受信メイン.Visible = True Then
            ProBar = 受信メイン.ProgressBar
            LabelMes = 受信メイン.LabelMes
            MesForm = 受信メイン
        Else
            ProBar = 受信リスト.ProgressBar
            LabelMes = 受信リスト.LabelMes
            MesForm = 受信リスト
        End If

        ProBar.Visible = True
        ProBar.Value = 0
        LabelMes.Text = "受信データをCSVファイルに書き出しています。しばらくお待ちください。"
        MesForm.Refresh()

        ' The total comes from the combined query, so progress covers all per-day files together.
        iTotalCnt = GetSelCnt
        ' The scale filter is the same for every day, so it is built once as an OR list of scale
        ' numbers, with the final " OR " removed.
        For iRow = 1 To VSFGはかり.Rows.Count - 1
            If VSFGはかり.GetCellCheck(iRow, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                Scl = VSFGはかり(iRow, 1).ToString
                SclDateSQL = SclDateSQL & "はかりNo = " & Scl & " OR "
            End If
        Next iRow
        SclDateSQL = SclDateSQL.Substring(0, SclDateSQL.Length - 4)
        ' For each checked day, the filter covers the 24 hours starting at that day's start time.
        For iRow = 1 To VSFG日付.Rows.Count - 1
            If VSFG日付.GetCellCheck(iRow, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                NowDate = CDate(VSFG日付(iRow, 2).ToString)
                NowDate = System.DateTime.FromOADate(NowDate.ToOADate + 集計開始時刻.ToOADate)

                ' Unlike the per-scale writer, here DayDateSQL is replaced on each pass rather
                ' than added to, so each query sees only one day.
                DayDateSQL = "受信日時 >= #" & NowDate & "# AND 受信日時 < #" & System.DateTime.FromOADate(NowDate.ToOADate + 1) & "#"
                SQLText = "SELECT * FROM 受信データ WHERE (" & DayDateSQL & ") AND (" & SclDateSQL & ") ORDER BY 受信日時;"
                Rs = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
                With Rs
                    If .RecordCount <> 0 Then
                        i = 0
                        sFileName = SaveFileDialog1.FileName
                        ' The checked date is added to the file name as yyMMdd, before the
                        ' extension. For example, "out.csv" becomes "out_" plus the six digits
                        ' plus ".csv".
                        sw = New System.IO.StreamWriter(sFileName.Substring(0, sFileName.Length - 4) & "_" & CDate(VSFG日付(iRow, 2).ToString).ToString("yyMMdd") & sFileName.Substring(sFileName.Length - 4), False, System.Text.Encoding.GetEncoding("shift_jis"))
                        sw.WriteLine(GetHeaderStr())

                        Do Until .EOF
                            NowDate = フィールド読み出し("受信日時", Rs)
                            NowDate = NowDate.Date '時刻は切捨て
                            tTime = フィールド読み出し("受信日時", Rs)
                            sTime = tTime.ToString("HH:mm:ss")                                      '時刻表示
                            skey = フィールド読み出し("はかりNo", Rs)                                       ' キー項目
                            sUnit = GetUnitStr(フィールド読み出し("単位", Rs))                             '単位
                            sMNo = フィールド読み出し("MNo", Rs)                                       'MNo
                            i = i + 1                                                              '連番

                            基本項目値 = {NowDate, sTime, i, skey, sUnit, sMNo}
                            For fld = 1 To 基本項目数
                                If CShort((表示フィールド & 汎用表示フィールド).Substring(fld - 1, 1)) = 1 Then
                                    rec = rec & 基本項目値(fld - 1) & ","
                                End If
                            Next fld

                            fld = 1
                            Do While ヘッダ管理情報(fld).ヘッダ <> ""
                                If CShort((表示フィールド & 汎用表示フィールド).Substring(fld + 基本項目数 - 1, 1)) = 1 Then
                                    rec = rec & Rs.Fields(ヘッダ管理情報(fld).ヘッダ).Value & ","
                                End If
                                fld = fld + 1
                            Loop

                            rec = rec.Substring(0, rec.Length - 1)
                            sw.WriteLine(rec)

                            .MoveNext()
                            rec = ""
                            intProgress = intProgress + 1
                            ProBar.Value = intProgress / iTotalCnt * 100
                        Loop
                        sw.Close()
                        If データ削除 = 1 Then '選択すると削除も行う
                            .MoveFirst()
                            Do Until .EOF
                                .Delete()
                                .MoveNext()
                            Loop
                        End If
                    End If
                    .Close()
                End With
            End If
        Next iRow

        If iTotalCnt Then
            MessageBox.Show("データ書き出しが完了しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If データ削除 = 1 Then
                Call 受信リスト更新()
            End If
        Else
            MessageBox.Show("受信データがありません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ProBar.Visible = False
        LabelMes.Text = ""
        Exit Sub

Err_:
        If sw IsNot Nothing Then sw.Close()
        ProBar.Visible = False
        LabelMes.Text = ""
        MessageBox.Show("データ書き出し中にエラーが発生しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    ''' <summary>
    ''' Writes one file for each pair of checked day and checked scale that has records. Each file
    ''' has the same totals block as the per-scale writer.
    ''' </summary>
    Public Sub CSV日付はかりNo分割書出()
        '日付とはかりNoごとに分割しCSV出力
        Dim i As Integer
        Dim MesForm As System.Windows.Forms.Form
        Dim ProBar As System.Windows.Forms.ProgressBar
        Dim LabelMes As System.Windows.Forms.Label
        Dim skey As String             ' Key文字列
        Dim Rs As DAO.Recordset
        Dim Rs2 As DAO.Recordset
        Dim NowDate As Date            '絞込み用日時
        Dim DayDateSQL As String
        Dim SclDateSQL As String
        Dim Scl As String
        Dim sUnit As String
        Dim sMNo As String
        Dim sFileName As String

        Dim tTime As Date              '出力時刻(Time)
        Dim sTime As String            '出力時刻(String)

        Dim rec As String
        Dim 基本項目値 As Object
        Dim sw As System.IO.StreamWriter
        Dim iTotalCnt As Integer
        Dim intProgress As Integer
        Dim j, fld As Short
        Dim iRow As Integer

        rec = ""
        DayDateSQL = ""
        SclDateSQL = ""
        Scl = ""
        iTotalCnt = 0
        On Error GoTo Err_

        If 受信メイン.Visible = True Then
            ProBar = 受信メイン.ProgressBar
            LabelMes = 受信メイン.LabelMes
            MesForm = 受信メイン
        Else
            ProBar = 受信リスト.ProgressBar
            LabelMes = 受信リスト.LabelMes
            MesForm = 受信リスト
        End If

        ProBar.Visible = True
        ProBar.Value = 0
        LabelMes.Text = "受信データをCSVファイルに書き出しています。しばらくお待ちください。"
        MesForm.Refresh()

        iTotalCnt = GetSelCnt

        ' The outer loop is over days and the inner loop over scales. Files for one day are
        ' therefore written scale by scale before the next day begins.
        For iRow = 1 To VSFG日付.Rows.Count - 1
            '選択されている日付単位で取得
            If VSFG日付.GetCellCheck(iRow, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                NowDate = CDate(VSFG日付(iRow, 2).ToString)
                NowDate = System.DateTime.FromOADate(NowDate.ToOADate + 集計開始時刻.ToOADate)
                DayDateSQL = "受信日時 >= #" & NowDate & "# AND 受信日時 < #" & System.DateTime.FromOADate(NowDate.ToOADate + 1) & "#"
                '日付ごとにはかりNo別にSQL実行
                For j = 1 To VSFGはかり.Rows.Count - 1
                    If VSFGはかり.GetCellCheck(j, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                        Scl = VSFGはかり(j, 1).ToString
                        SclDateSQL = "はかりNo = " & Scl
                        SQLText = "SELECT * FROM 受信データ WHERE (" & DayDateSQL & ") AND (" & SclDateSQL & ") ORDER BY 受信日時;"
                        Rs = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
                        With Rs
                            If .RecordCount <> 0 Then
                                i = 0
                                sFileName = SaveFileDialog1.FileName
                                ' The file name carries the scale number, the scale name and the
                                ' date. For example, "out.csv" with scale 3 named "A" gives
                                ' "out_はかりNo3_A_" plus the yyMMdd date plus ".csv".
                                sw = New System.IO.StreamWriter(sFileName.Substring(0, sFileName.Length - 4) & "_はかりNo" & Scl & "_" & はかり情報(CInt(Scl)).はかり名称 & "_" & CDate(VSFG日付(iRow, 2).ToString).ToString("yyMMdd") & sFileName.Substring(sFileName.Length - 4), False, System.Text.Encoding.GetEncoding("shift_jis"))
                                sw.WriteLine("計量集計結果")
                                sw.WriteLine("データ名,合計値")
                                For fld = 1 To 255
                                    If ヘッダ管理情報(fld).ヘッダ = "" Then
                                        Exit For
                                    End If
                                    If ヘッダ管理情報(fld).合計処理 = True Then
                                        SQLText = "SELECT SUM(" & ヘッダ管理情報(fld).ヘッダ & ") AS A FROM 受信データ WHERE (" & DayDateSQL & ") AND (" & SclDateSQL & ");"
                                        Rs2 = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
                                        sw.WriteLine(ヘッダ管理情報(fld).意味 & "," & VB.IIf(フィールド読み出し("A", Rs2) = "", "0", フィールド読み出し("A", Rs2)))
                                        Rs2.Close()
                                    End If
                                Next fld
                                sw.WriteLine("")
                                sw.WriteLine("")
                                sw.WriteLine(GetHeaderStr())

                                Do Until .EOF
                                    NowDate = フィールド読み出し("受信日時", Rs)
                                    NowDate = NowDate.Date '時刻は切捨て
                                    tTime = フィールド読み出し("受信日時", Rs)
                                    sTime = tTime.ToString("HH:mm:ss")                                      '時刻表示
                                    skey = フィールド読み出し("はかりNo", Rs)                                       ' キー項目
                                    sUnit = GetUnitStr(フィールド読み出し("単位", Rs))                             '単位
                                    sMNo = フィールド読み出し("MNo", Rs)                                       'MNo
                                    i = i + 1

                                    基本項目値 = {NowDate, sTime, i, skey, sUnit, sMNo}
                                    For fld = 1 To 基本項目数
                                        If CShort((表示フィールド & 汎用表示フィールド).Substring(fld - 1, 1)) = 1 Then
                                            rec = rec & 基本項目値(fld - 1) & ","
                                        End If
                                    Next fld

                                    fld = 1
                                    Do While ヘッダ管理情報(fld).ヘッダ <> ""
                                        If CShort((表示フィールド & 汎用表示フィールド).Substring(fld + 基本項目数 - 1, 1)) = 1 Then
                                            rec = rec & Rs.Fields(ヘッダ管理情報(fld).ヘッダ).Value & ","
                                        End If
                                        fld = fld + 1
                                    Loop

                                    rec = rec.Substring(0, rec.Length - 1)
                                    sw.WriteLine(rec)

                                    .MoveNext()
                                    rec = ""
                                    intProgress = intProgress + 1
                                    ProBar.Value = intProgress / iTotalCnt * 100
                                Loop
                                sw.Close()
                                If データ削除 = 1 Then '選択すると削除も行う
                                    .MoveFirst()
                                    Do Until .EOF
                                        .Delete()
                                        .MoveNext()
                                    Loop
                                End If
                            End If
                            .Close()
                        End With
                    End If
                Next j
            End If
        Next iRow

        If iTotalCnt Then
            MessageBox.Show("データ書き出しが完了しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If データ削除 = 1 Then
                Call 受信リスト更新()
            End If
        Else
            MessageBox.Show("受信データがありません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ProBar.Visible = False
        LabelMes.Text = ""
        Exit Sub

Err_:
        If sw IsNot Nothing Then sw.Close()
        ProBar.Visible = False
        LabelMes.Text = ""
        MessageBox.Show("データ書き出し中にエラーが発生しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Builds the column header line from the same flag string the record writers use, so the
    ''' headers line up with the values. Names are wrapped in double quotes; the data values are
    ''' not.
    ''' </summary>
    Private Function GetHeaderStr() As String
        '表示しているヘッダーのみ出力するCSV
        Dim sCsv As String = ""
        Dim fld As Short

        For fld = 1 To 基本項目数
            If CShort((表示フィールド & 汎用表示フィールド).Substring(fld - 1, 1)) = 1 Then
                sCsv = sCsv & """" & 表示項目名(fld - 1) & """" & ","
            End If
        Next fld
        fld = 1
        Do While ヘッダ管理情報(fld).ヘッダ <> ""
            If CShort((表示フィールド & 汎用表示フィールド).Substring(fld + 基本項目数 - 1, 1)) = 1 Then
                sCsv = sCsv & """" & ヘッダ管理情報(fld).意味 & ""","
            End If
            fld = fld + 1
        Loop

        ' The trailing comma is cut off, which needs at least one enabled column.
        Return sCsv.Substring(0, sCsv.Length - 1)

    End Function

    ''' <summary>
    ''' Returns a query for all checked days OR-ed together, AND-ed with all checked scale numbers
    ''' OR-ed together, in time order. Both grids need at least one checked row.
    ''' </summary>
    Private Function GetCSVSQL() As String

        Dim NowDate As Date
        Dim DayDateSQL, SclDateSQL, Scl As String
        Dim iRow As Integer

        DayDateSQL = ""
        SclDateSQL = ""

        For iRow = 1 To VSFG日付.Rows.Count - 1
            If VSFG日付.GetCellCheck(iRow, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                NowDate = CDate(VSFG日付(iRow, 2).ToString)
                ' A checked day starts at its date plus the start time. For example, with 集計開始時刻
                ' at 06:00, a checked day covers 06:00 on that date up to 06:00 on the next.
                NowDate = System.DateTime.FromOADate(NowDate.ToOADate + 集計開始時刻.ToOADate)
                DayDateSQL = DayDateSQL & "(受信日時 >= #" & NowDate & "# AND 受信日時 < #" & System.DateTime.FromOADate(NowDate.ToOADate + 1) & "#) OR "
            End If
        Next iRow

        ' Removes the final " OR " (four characters) from the day list.
        DayDateSQL = DayDateSQL.Substring(0, DayDateSQL.Length - 4)

        For iRow = 1 To VSFGはかり.Rows.Count - 1
            If VSFGはかり.GetCellCheck(iRow, 0) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                Scl = VSFGはかり(iRow, 1).ToString
                SclDateSQL = SclDateSQL & "はかりNo = " & Scl & " OR "
            End If
        Next iRow
        SclDateSQL = SclDateSQL.Substring(0, SclDateSQL.Length - 4)
        Return "SELECT * FROM 受信データ WHERE (" & DayDateSQL & ") AND (" & SclDateSQL & ") ORDER BY 受信日時;"

    End Function

    ''' <summary>
    ''' Counts the records the combined query selects, for progress and for the completion check. It
    ''' returns 0 when nothing matches.
    ''' </summary>
    Private Function GetSelCnt() As Long

        Dim Rs As DAO.Recordset

        SQLText = GetCSVSQL()
        Rs = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        With Rs
            If .RecordCount <> 0 Then
                ' Moving to the last record makes DAO report the full count, not only the records
                ' visited so far.
                .MoveLast()
                GetSelCnt = .RecordCount
            Else
                GetSelCnt = 0
            End If
            .Close()
        End With

    End Function

	''' <summary>
	''' Rebuilds both check grids from the received data: one row per distinct day and one per
	''' distinct scale number. All rows start unchecked.
	''' </summary>
	Private Sub WriteVSFG()

		Dim sd As Short
		Dim SclNo As Short

		' Cutting back to the header row clears earlier rows and their checks.
		VSFG日付.Rows.Count = 1
		VSFGはかり.Rows.Count = 1

		VSFG日付(0, 0) = "チェック"
		VSFG日付(0, 1) = "番号"
		VSFG日付(0, 2) = "日付"

		VSFGはかり(0, 0) = "チェック"
		VSFGはかり(0, 1) = "はかりNo"
		VSFGはかり(0, 2) = "はかり名称"

		' The start time is subtracted before taking the whole-day part, which matches the ranges
		' built in GetCSVSQL. With a 06:00 start, a record at 03:00 is listed under the previous
		' day.
		SQLText = "SELECT DISTINCT CDATE(INT(受信日時-#" & 集計開始時刻 & "#)) AS A FROM 受信データ;"
		Dim Rs As DAO.Recordset = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
		With Rs
			If .RecordCount <> 0 Then
				sd = 1
                .MoveLast()
                ' Rows are sized from the full count before filling, and the second sizing
                ' afterwards keeps the grid at the count reached after walking the whole
                ' recordset.
                VSFG日付.Rows.Count = .RecordCount + 1
                .MoveFirst()

				Do Until .EOF
                    VSFG日付(sd, 1) = sd.ToString
                    VSFG日付(sd, 2) = フィールド読み出し("A", Rs)

                    .MoveNext()
                    sd = sd + 1
                Loop
                VSFG日付.Rows.Count = .RecordCount + 1
            End If
            .Close()
        End With
        Rs = Nothing

        SQLText = "SELECT DISTINCT はかりNo AS A FROM 受信データ;"
        Rs = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
        With Rs
            If .RecordCount <> 0 Then
                sd = 1
                ' Here the rows are allocated before the count is known, with room for 1000 scale
                ' numbers. The grid is cut to the real count once the loop ends.
                VSFGはかり.Rows.Count = 1001

                Do Until .EOF
                    SclNo = フィールド読み出し("A", Rs)
                    VSFGはかり(sd, 1) = SclNo
                    ' はかり情報 is indexed by scale number, so the name shown is the one set up for
                    ' that number.
                    VSFGはかり(sd, 2) = はかり情報(SclNo).はかり名称

                    .MoveNext()
                    sd = sd + 1
                Loop
                VSFGはかり.Rows.Count = .RecordCount + 1
            End If
            .Close()
        End With
        Rs = Nothing

    End Sub

    ''' <summary>
    ''' Runs when the graph screen opens this form. It checks the graph's day and scale, forces both
    ''' splits on, exports, and then puts the split settings back.
    ''' </summary>
    Private Sub ForceExport()

        Dim DayDiv, SclDiv As Short
        Dim i, j As Short

        '画面選択の継承
        With グラフ.ComboはかりNo
            For i = 1 To Me.VSFG日付.Rows.Count - 1
                ' The date cell text is compared with the graph's date written as yyyy/MM/dd. Only
                ' the first match is checked, and no match leaves all days unchecked.
                If Me.VSFG日付(i, 2).ToString = 日付.Date.ToString("yyyy/MM/dd") Then
                    Me.VSFG日付.SetCellCheck(i, 0, C1.Win.C1FlexGrid.CheckEnum.Checked)
                    Exit For
                End If
            Next i

            For j = 1 To Me.VSFGはかり.Rows.Count - 1
                '選択なしの場合全てを選択
                If .SelectedIndex = 0 Then
                    Me.VSFGはかり.SetCellCheck(j, 0, C1.Win.C1FlexGrid.CheckEnum.Checked)
                Else
                    If Me.VSFGはかり(j, 1).ToString = .SelectedItem.ToString Then
                        Me.VSFGはかり.SetCellCheck(j, 0, C1.Win.C1FlexGrid.CheckEnum.Checked)
                        Exit For
                    End If
                End If
            Next j
        End With

        ' SaveCSV copies the forced check boxes into CSVDayDiv and CSVSclDiv. Saving and restoring
        ' them here keeps the user's own choice in memory after the export.
        DayDiv = CSVDayDiv
        SclDiv = CSVSclDiv
        Me.CheckBoxDayDiv.Checked = True
        Me.CheckBoxScaleDiv.Checked = True
        SaveCSV()
        CSVDayDiv = DayDiv
        CSVSclDiv = SclDiv
        ' The form closes whether the dialog was confirmed or cancelled.
        Me.Close()

    End Sub

End Class
