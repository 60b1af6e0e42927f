' Shows the received weighing records in a grid, for all scales or for one chosen scale, and hosts
' buttons that open the related dialogs and start or stop communication through 受信メイン. Every
' reload goes through 全受信データ書込, which locks the form and starts BackgroundWorker1. The worker runs
' AllDataWriteExecute, which walks a filtered, time-ordered query and adds each row and its
' over/under style on the form's thread through Invoke. RunWorkerCompleted then unlocks the form,
' and deletion rebuilds the same query so grid rows line up with record offsets. Option Strict Off
' lets the flag strings convert to numbers implicitly.
Option Strict Off
Option Explicit On

Friend Class 受信リスト
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only while the Load handler runs, so the combo's SelectedIndexChanged handler skips
    ''' saving and reloading while Combo表示初期設定 fills the combo.
    ''' </summary>
    Dim フォームロード As Boolean

    'CSV書出画面表示
    Private Sub CmdCSV書出_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCSV書出.Click
        CSV書出.ShowDialog()
    End Sub

    '設定ボタン
    Private Sub Cmd設定_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd設定.Click
        設定.ShowDialog()
    End Sub

    '通信設定ボタン
    Private Sub Cmd通信設定_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd通信設定.Click
        Dim resp As String

        If 通信中 Then
            ' Yes stops communication first; any other answer leaves the handler with nothing
            ' changed.
            resp = MessageBox.Show("はかりとの通信が切断されます。" & CR & _
                                   "通信設定画面を表示しますか？", _
                                   "通信中断の確認", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2)

            Select Case resp
                Case MsgBoxResult.Yes
                    受信メイン.通信中断()
                Case Else
                    Exit Sub
            End Select
        End If

        受信メイン.通信設定画面表示遷移FLG = True
        Me.Visible = False
        LabelMes.Text = ""
        Cmd通信開始中断.Text = "通信開始"
        Cmd通信開始中断.BackColor = System.Drawing.Color.FromArgb(168, 210, 160)
        Cmd通信開始中断.ForeColor = System.Drawing.Color.Black

        通信設定.Enabled = True
        通信設定.ShowDialog()
    End Sub
    Private Sub cmd品種設定_Click(sender As Object, e As EventArgs) Handles cmd品種設定.Click
        ' bpHakariMemory picks which of the two variety dialogs is shown.
        If bpHakariMemory = True Then
            Form_Hinsyu2.ShowDialog()
        Else
            Form_Hinsyu.ShowDialog()
        End If
    End Sub
    'はかり追加削除コンボボックス
    Private Sub Combo表示_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo表示.SelectedIndexChanged
        ' Selecting an item fires this event during Load as well; the guard stops that from
        ' writing the ini file and loading the data a second time, since Load already does both.
        If Not フォームロード Then
            はかり名称表示Label.Text = はかり情報(表示はかり配列(Combo表示.SelectedIndex)).はかり名称
            ' Index 0 maps to scale 0, meaning all scales; the setting is saved and the grid
            ' reloaded only when the chosen scale really changes.
            If 表示はかり番号 <> 表示はかり配列(Combo表示.SelectedIndex) Then
                表示はかり番号 = 表示はかり配列(Combo表示.SelectedIndex)
                表示はかり設定ファイル書出(iniファイル名)
                全受信データ書込()
            End If
        End If
    End Sub

    'バージョン情報表示
    Public Sub バージョン情報_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles バージョン情報.Click
        Formバージョン情報.ShowDialog()
    End Sub

    '受信リスト画面終了
    Private Sub Cmd終了_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd終了.Click
        Me.Close()
    End Sub

    Private Sub 受信リスト_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Text = My.Application.Info.Title

        Me.WindowState = FormWindowState.Maximized
        受信メイン.通信設定画面表示遷移FLG = False

        フォームロード = True

        LabelMes.Text = ""

        ' Order matters: the combo is filled while フォームロード is True, and the grid is loaded once
        ' after it.
        Combo表示初期設定()
        全受信データ書込()

        ' The toggle button is drawn red with "通信中断" while communicating, and green with "通信開始"
        ' otherwise.
        If 通信中 Then
            Cmd通信開始中断.Text = "通信中断"
            Cmd通信開始中断.BackColor = System.Drawing.Color.FromArgb(204, 0, 1)
            Cmd通信開始中断.ForeColor = System.Drawing.Color.White
        Else
            Cmd通信開始中断.Text = "通信開始"
            Cmd通信開始中断.BackColor = System.Drawing.Color.FromArgb(168, 210, 160)
            Cmd通信開始中断.ForeColor = System.Drawing.Color.Black
        End If

        フォームロード = False
        受信メイン表示中 = False
    End Sub

    ''' <summary>
    ''' Rebuilds 表示はかり配列 so each combo index maps to a scale number. For example, if only scales 2
    ''' and 5 have names, the items are "全て", "No.2", "No.5" and the array holds 0, 2, 5 at indexes
    ''' 0 to 2.
    ''' </summary>
    Public Sub Combo表示初期設定()
        Dim intI As Integer
        Dim intSel As Integer

        '表示はかりマッピングとコンボボックスの初期化
        For intI = 0 To 30
            表示はかり配列(intI) = 0
        Next

        Combo表示.Items.Clear()
        Combo表示.Items.Add("全て")
        intSel = 0
        For intI = 1 To 30
            If "" <> はかり情報(intI).はかり名称 Then
                intSel = intSel + 1
                表示はかり配列(intSel) = intI
                Combo表示.Items.Add("No." & CStr(intI))
            End If
        Next

        'はかり番号設定
        If 表示はかり番号 = 0 Then
            Combo表示.SelectedIndex = 0
        Else
            Combo表示.SelectedIndex = Combo表示.FindStringExact("No." & CStr(表示はかり番号))
            ' A saved scale number whose name is now empty is not listed, so FindStringExact
            ' returns -1; the view then falls back to all scales and that choice is saved.
            If Combo表示.SelectedIndex < 0 Then
                Combo表示.SelectedIndex = 0
                表示はかり番号 = 0
                表示はかり設定ファイル書出(iniファイル名)
            End If
        End If

        はかり名称表示Label.Text = はかり情報(表示はかり配列(Combo表示.SelectedIndex)).はかり名称

    End Sub

    '選択データ削除ボタン
    Private Sub Cmd削除_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd削除.Click
        Dim RS As DAO.Recordset
        Dim 削除位置 As Integer
        Dim k As Integer
        Dim respons As String
        ' Nothing is deleted when no data row is current.
        If VSFG.Row < 1 Then
            Exit Sub
        End If

        With VSFG.Selection

            Dim 開始行 As Integer
            Dim 終了行 As Integer

            開始行 = .r1
            終了行 = .r2
            respons = MessageBox.Show("選択している受信データを削除しますか？", _
                "削除の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Select Case respons
                Case MsgBoxResult.No
                    Exit Sub
            End Select


            削除位置 = 開始行 - 1
            For k = 開始行 To 終了行
                ' These filters and the ordering mirror AllDataWriteExecute; if they differ,
                ' offsets point at records other than the ones selected.
                If 表示はかり番号 = 0 Then
                    If AllShow Then
                        SQLText = "SELECT 受信日時 FROM 受信データ ORDER BY 受信日時;"
                    Else
                        ' The date window runs from 日付 up to but not including one day later,
                        ' because adding 1 to an OLE Automation date adds exactly one day.
                        SQLText = "SELECT 受信日時 FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & Date.FromOADate(日付.ToOADate + 1) & "#) ORDER BY 受信日時;"
                    End If
                Else
                    If AllShow Then
                        SQLText = "SELECT 受信日時 FROM 受信データ WHERE はかりNo = " & CStr(表示はかり番号) & " ORDER BY 受信日時;"
                    Else
                        SQLText = "SELECT 受信日時 FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & Date.FromOADate(日付.ToOADate + 1) & "# AND はかりNo = " & CStr(表示はかり番号) & ") ORDER BY 受信日時;"
                    End If
                End If
                RS = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)
                With RS
                    ' MoveLast before MoveFirst fills the dynaset, so Move reaches the wanted
                    ' offset.
                    .MoveLast()
                    .MoveFirst()
                    .Move(削除位置)
                    .Delete()
                    .Close()
                End With
            Next
            全受信データ書込()
        End With
    End Sub

    Public Sub 取扱説明書_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 取扱説明書.Click

        Try
            ' The manual is looked up in the home directory as the application title followed by
            ' "取扱説明書.pdf"; any failure to open it shows a warning instead.
            ShellOpen(ホームディレクトリ & "\" & My.Application.Info.Title & "取扱説明書.pdf")
        Catch
            MessageBox.Show(My.Application.Info.Title & "取扱説明書.pdf を開くときにエラーが発生しました。", "ファイル実行失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    '通信設定画面のヘルプ
    Private Sub セットアップガイドの参照SToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles セットアップガイドの参照SToolStripMenuItem.Click
        Try
            ShellOpen(ホームディレクトリ & "\" & "ZBeeセットアップガイド.pdf")
        Catch
            MessageBox.Show("ZBeeセットアップガイド.pdf を開くときにエラーが発生しました。", "ファイル実行失敗", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

    ''' <summary>
    ''' The main form is made visible before this form closes, so FormClosing sees it visible and
    ''' lets the close go ahead instead of ending the program.
    ''' </summary>
    Private Sub Cmd機種一覧_Click(sender As Object, e As EventArgs) Handles Cmd機種一覧.Click
        受信メイン表示中 = True
        機種一覧表示質量ラベル値設定()
        受信メイン.Enabled = True
        受信メイン.Visible = True
        Me.Close()
    End Sub

    Private Sub 受信リスト_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' When the main form is hidden, this list is the only window left, so closing it is
        ' cancelled and handed to 受信メイン.処理終了.
        If 受信メイン.Visible = False Then
            受信メイン.処理終了()
            e.Cancel = True
        End If
    End Sub

    '通信中断、開始ボタン
    Private Sub Cmd通信開始中断_Click(sender As Object, e As EventArgs) Handles Cmd通信開始中断.Click
        ' The button switches to its stop look only if 通信開始メイン actually left 通信中 set to True.
        If Not 通信中 Then
            受信メイン.通信開始メイン()
            If 通信中 Then
                Cmd通信開始中断.Text = "通信中断"
                Cmd通信開始中断.BackColor = System.Drawing.Color.FromArgb(204, 0, 1)
                Cmd通信開始中断.ForeColor = System.Drawing.Color.White
            End If
        Else
            受信メイン.通信中断()
            Cmd通信開始中断.Text = "通信開始"
            Cmd通信開始中断.BackColor = System.Drawing.Color.FromArgb(168, 210, 160)
            Cmd通信開始中断.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    Private Sub Cmd表示項目_Click(sender As Object, e As EventArgs) Handles Cmd表示項目.Click
        表示項目選択.ShowDialog()
    End Sub

    Private Sub 受信リスト_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        Dim GamenSize As Short
        ' The label's left edge comes from the form width. For example, a width of 1000 gives (823
        ' / 2) - 52.5 + 177 - 21 = 515.
        GamenSize = Me.Size.Width
        受信データLabel.Left = (GamenSize - 177) / 2 - 105 / 2 + 177 - 21
    End Sub

    Private Sub Buttonグラフ_Click(sender As Object, e As EventArgs) Handles Buttonグラフ.Click
        グラフ.ShowDialog()

    End Sub

    Private Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        受信メイン.処理終了()
    End Sub

    ''' <summary>
    ''' Disabling the form and the combo keeps this form's own controls from starting a second load
    ''' while the worker is busy; RunWorkerCompleted enables them again.
    ''' </summary>
    Public Sub 全受信データ書込()

        Me.Enabled = False

        'ロック
        VSFG.Clear()           '全データ削除
        受信リスト初期設定()

        ' The two flag strings are joined and read as a number, so a string made only of zeros
        ' means no column is chosen, and the grid stays empty with the form unlocked.
        If (表示フィールド + 汎用表示フィールド) = 0 Then
            'ボタンのロック開放
            Me.Enabled = True
            Exit Sub
        End If

        ProgressBar.Value = 0
        ProgressBar.Visible = True
        LabelMes.Text = "データベースの読み込み中です。しばらくお待ちください。"
        Me.Refresh()

        ' Redraw stays off while rows are added and is turned back on in RunWorkerCompleted.
        VSFG.Redraw = False
        Combo表示.Enabled = False

        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        AllDataWriteExecute()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        '完成
        VSFG.Redraw = True
        ' The grid scrolls to its last row only for the refresh that follows a reception while
        ' 最新表示 is 1; 受信後処理 is then cleared, so other refreshes keep the current position.
        If (最新表示 = 1 And 受信後処理 = 1) Then
            VSFG.TopRow = VSFG.Rows.Count - 1
        End If
        VSFG.AutoSizeCols()
        受信後処理 = 0
        ProgressBar.Visible = False
        LabelMes.Text = ""
        Me.Enabled = True
        Combo表示.Enabled = True
        ' An exception thrown inside DoWork shows up here in e.Error, after the form has already
        ' been restored.
        If e.Error IsNot Nothing Then
            MessageBox.Show("データベースの読み込み中にエラーが発生しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub AllDataWriteExecute()
        Dim RS As DAO.Recordset
        Dim i, RSCnt, iTof As Integer
        Dim ReadCnt As Integer
        Dim HakariNo As String
        Dim MNo As String
        Dim iWork As Short
        Dim VData As Object
        Dim Jyuyo As String
        Dim Datebuf As Date
        Dim TimeBuf As Date
        Dim Tani As String

        ' Builds the same four filter variants as Cmd削除, from the scale choice and the AllShow
        ' flag, so both see the records in the same order.
        If 表示はかり番号 = 0 Then
            If AllShow Then
                SQLText = "SELECT * FROM 受信データ ORDER BY 受信日時;"
            Else
                SQLText = "SELECT * FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & Date.FromOADate(日付.ToOADate + 1) & "#) ORDER BY 受信日時;"
            End If
        Else
            If AllShow Then
                SQLText = "SELECT * FROM 受信データ WHERE はかりNo = " & CStr(表示はかり番号) & " ORDER BY 受信日時;"
            Else
                SQLText = "SELECT * FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & Date.FromOADate(日付.ToOADate + 1) & "#) AND はかりNo = " & CStr(表示はかり番号) & " ORDER BY 受信日時;"
            End If
        End If

        Jyuyo = ""
        RS = データベース.OpenRecordset(SQLText, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges, DAO.LockTypeEnum.dbOptimistic)

        With RS
            If .RecordCount <> 0 Then
                .MoveLast()
                RSCnt = .RecordCount
                .MoveFirst()
                ' Skips as many records as the grid already has rows past the first, so each
                ' record lines up with the grid row it fills. This runs on the worker thread, so
                ' the grid is read, filled and styled on the form's thread through Invoke.
                .Move(Me.Invoke(New Func(Of Integer)(Function() VSFG.Rows.Count)) - 1)


                Do Until .EOF

                    HakariNo = フィールド読み出し("はかりNo", RS)

                    ' The current row count is the index of the row about to be added; it is shown
                    ' as the row number and tells DecideOverUnder which row to style.
                    i = Me.Invoke(New Func(Of Integer)(Function() VSFG.Rows.Count))

                    '時刻、重量、正味重量、個数の編集
                    Datebuf = CDate(フィールド読み出し("受信日時", RS)).Date
                    ' Keeps only the time of day, by formatting the value as "HH:mm:ss" and
                    ' reading it back as a date.
                    TimeBuf = CDate(CDate(フィールド読み出し("受信日時", RS)).ToString("HH:mm:ss"))

                    Tani = GetUnitStr(フィールド読み出し("単位", RS))
                    MNo = フィールド読み出し("MNo", RS)

                    VData = New Object() {Datebuf, TimeBuf, i, HakariNo, Tani, MNo}
                    ' The first 基本項目数 characters of the joined flag string choose among the six
                    ' fixed values in VData, in order; a "1" adds that value followed by a tab.
                    For iTof = 1 To 基本項目数
                        iWork = (表示フィールド + 汎用表示フィールド).Substring(iTof - 1, 1)
                        If iWork = 1 Then
                            Jyuyo &= VData(iTof - 1) & vbTab
                        End If
                    Next

                    'タイトル名
                    iTof = 1
                    ' 汎用表示フィールド has one flag per header entry starting at entry 1, and the walk
                    ' stops at the first entry with an empty header. Either branch appends that
                    ' field's value.
                    Do While ヘッダ管理情報(iTof).ヘッダ <> ""
                        iWork = 汎用表示フィールド.Substring(iTof - 1, 1)
                        If iWork = 1 Then
                            If ヘッダ管理情報(iTof).重量FLG Then
                                Jyuyo &= .Fields(ヘッダ管理情報(iTof).ヘッダ).Value & vbTab
                            Else
                                Jyuyo &= .Fields(ヘッダ管理情報(iTof).ヘッダ).Value & vbTab
                            End If
                        End If
                        iTof += 1
                    Loop

                    ' Drops the trailing tab, because AddItem splits the text into cells on tabs.
                    Jyuyo = Jyuyo.Substring(0, Jyuyo.Length - 1)
                    ' DecideOverUnder reads the current record inside this Invoke, so MoveNext has
                    ' to come after it.
                    Me.Invoke(New MethodInvoker(Sub()
                                                    VSFG.AddItem(Jyuyo)
                                                    DecideOverUnder(RS, i)
                                                End Sub))
                    .MoveNext()

                    Jyuyo = ""

                    ReadCnt += 1
                    ' Progress is the share of all matching records read so far; for example, 3 of
                    ' 12 reports 25.
                    BackgroundWorker1.ReportProgress(CInt((ReadCnt / RSCnt) * 100))
                Loop
            End If
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Colours a grid row from the record's NW value. When LL and LH both parse, NW above LH gives
    ''' Over and below LL gives Under; for example, LL 90, LH 100 and NW 105 gives Over. If only one
    ''' of them parses, only that side is checked.
    ''' </summary>
    Public Sub DecideOverUnder(ByVal RS As DAO.Recordset, ByVal iRow As Integer)

        Dim Judg1 As Boolean
        Dim Judg2 As Boolean
        Dim Judg3 As Boolean
        Dim Jyuyo As Single
        Dim LH As Single
        Dim LL As Single
        Dim JudgL1 As Boolean
        Dim JudgL2 As Boolean
        Dim PL As Single
        Dim PH As Single

        ' Rows are never styled while DecideLH is False.
        If DecideLH = False Then
            Exit Sub
        End If

        Judg1 = Single.TryParse(フィールド読み出し("NW", RS), Jyuyo)

        Judg2 = Single.TryParse(フィールド読み出し("LL", RS), LL)
        Judg3 = Single.TryParse(フィールド読み出し("LH", RS), LH)


        JudgL1 = Single.TryParse(フィールド読み出し("PL", RS), PL)
        JudgL2 = Single.TryParse(フィールド読み出し("PH", RS), PH)

        If Judg1 = True Then

            If Judg2 = True Then
                If Judg3 = True Then
                    ' Both limits at zero means no limits are set, so the row keeps its default
                    ' style.
                    If LL = 0 And LH = 0 Then
                        Exit Sub
                    End If

                    If Jyuyo > LH Then
                        VSFG.Rows(iRow).Style = VSFG.Styles("Over")
                    ElseIf Jyuyo < LL Then
                        VSFG.Rows(iRow).Style = VSFG.Styles("Under")
                    End If

                Else
                    If Jyuyo < LL Then
                        VSFG.Rows(iRow).Style = VSFG.Styles("Under")
                    End If
                End If
            Else
                If Judg3 = True Then
                    If Jyuyo > LH Then
                        VSFG.Rows(iRow).Style = VSFG.Styles("Over")
                    End If
                Else

                    ' PL and PH are used only when neither LL nor LH parses. The upper bound is PL
                    ' + PH; for example, PL 50 and PH 5 mark 56 as Over and 49 as Under.
                    If JudgL1 = True Then

                        If JudgL2 = True Then

                            ' Zero for both PL and PH means no target is set, so the row is left
                            ' unstyled.
                            If PL = 0 And PH = 0 Then
                                Exit Sub
                            End If
                            If Jyuyo > PL + PH Then

                                VSFG.Rows(iRow).Style = VSFG.Styles("Over")
                            ElseIf Jyuyo < PL Then

                                VSFG.Rows(iRow).Style = VSFG.Styles("Under")
                            End If
                        Else
                            ' Without a parsable PH, only the Under check against PL applies.
                            If Jyuyo < PL Then

                                VSFG.Rows(iRow).Style = VSFG.Styles("Under")
                            End If
                        End If
                    End If

                End If
            End If

        End If

    End Sub

End Class
