' Main receiving form that shows 30 scale slots, each as a station label, a name label and a
' weight label. Load binds those controls into shared arrays indexed 1 to 30, and every other
' handler here reads them, so Load must run first. A polling timer colours each slot by its
' communication state. The same timer rolls the aggregation day over at the configured start time
' and refreshes the list and graph forms. SizeChanged places the slots in a five-column grid
' scaled to the window, and closing is refused unless 処理終了 reports completion.
Partial Public Class 受信メイン
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

#End Region

    ''' <summary>
    ''' Set True just before the form hides itself to show the communication settings dialog. While
    ''' it is True, FormClosing returns early, so 処理終了 is not run and closing cannot be cancelled.
    ''' Load resets it to False.
    ''' </summary>
    Public 通信設定画面表示遷移FLG As Boolean

    ''' <summary>
    ''' 処理終了 returns a Boolean here, and False keeps the form open. Cmd終了 and the 終了 menu call it
    ''' too but ignore the result.
    ''' </summary>
    Private Sub 受信メイン_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '通信設定呼び出し前のイベントは全て無視。
        If 通信設定画面表示遷移FLG = True Then Exit Sub
        '終了処理完了していなければキャンセル。
        If 処理終了() = False Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' 受信メイン表示中 is set True first so that SizeChanged, raised by the maximise at the end of Load,
    ''' actually lays out the grid instead of returning early.
    ''' </summary>
    Private Sub 受信メイン_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim Index As Integer

        受信メイン表示中 = True
        通信設定画面表示遷移FLG = False

        ' Controls.Item looks up direct children by name, for example "名称Label7", and returns
        ' Nothing when no control has that name. Every label named 1 to 30 must therefore exist on
        ' the form itself.
        For Index = 1 To 30
            はかりLabel(Index) = Me.Controls.Item("はかり" & Index.ToString)
            名称Label(Index) = Me.Controls.Item("名称Label" & Index.ToString)
            重量Label(Index) = Me.Controls.Item("重量Label" & Index.ToString)
        Next
        名称Label(1).ContextMenuStrip = Me.ContextMenuStrip1
        名称Label(2).ContextMenuStrip = Me.ContextMenuStrip2
        名称Label(3).ContextMenuStrip = Me.ContextMenuStrip3
        名称Label(4).ContextMenuStrip = Me.ContextMenuStrip4
        名称Label(5).ContextMenuStrip = Me.ContextMenuStrip5
        名称Label(6).ContextMenuStrip = Me.ContextMenuStrip6
        名称Label(7).ContextMenuStrip = Me.ContextMenuStrip7
        名称Label(8).ContextMenuStrip = Me.ContextMenuStrip8
        名称Label(9).ContextMenuStrip = Me.ContextMenuStrip9
        名称Label(10).ContextMenuStrip = Me.ContextMenuStrip10
        名称Label(11).ContextMenuStrip = Me.ContextMenuStrip11
        名称Label(12).ContextMenuStrip = Me.ContextMenuStrip12
        名称Label(13).ContextMenuStrip = Me.ContextMenuStrip13
        名称Label(14).ContextMenuStrip = Me.ContextMenuStrip14
        名称Label(15).ContextMenuStrip = Me.ContextMenuStrip15
        名称Label(16).ContextMenuStrip = Me.ContextMenuStrip16
        名称Label(17).ContextMenuStrip = Me.ContextMenuStrip17
        名称Label(18).ContextMenuStrip = Me.ContextMenuStrip18
        名称Label(19).ContextMenuStrip = Me.ContextMenuStrip19
        名称Label(20).ContextMenuStrip = Me.ContextMenuStrip20
        名称Label(21).ContextMenuStrip = Me.ContextMenuStrip21
        名称Label(22).ContextMenuStrip = Me.ContextMenuStrip22
        名称Label(23).ContextMenuStrip = Me.ContextMenuStrip23
        名称Label(24).ContextMenuStrip = Me.ContextMenuStrip24
        名称Label(25).ContextMenuStrip = Me.ContextMenuStrip25
        名称Label(26).ContextMenuStrip = Me.ContextMenuStrip26
        名称Label(27).ContextMenuStrip = Me.ContextMenuStrip27
        名称Label(28).ContextMenuStrip = Me.ContextMenuStrip28
        名称Label(29).ContextMenuStrip = Me.ContextMenuStrip29
        名称Label(30).ContextMenuStrip = Me.ContextMenuStrip30

        '再接続メニューの影マージンOFF
        '再接続メニューは1～チャンネル数まで。
        For Index = 1 To 30
            名称Label(Index).ContextMenuStrip.ShowImageMargin = False
        Next

        'ラベル初期表示
        Label表示初期化()

        ' The message label starts empty and the progress bar hidden until something reports
        ' progress.
        LabelMes.Text = ""
        ProgressBar.Visible = False

        Me.Text = My.Application.Info.Title   '　ﾀｲﾄﾙ表示

        'ウィンドウを最大化表示
        Me.WindowState = FormWindowState.Maximized

    End Sub
    'USBポートのタイミングにより再接続メニューがグレー状態のままなのでENABLE処理
    Public Sub 再接続POPUP可否更新()
        Dim Index As Integer

        'USBポートのタイミングにより再接続メニューがグレー状態のままなのでENABLE処理
        If 通信中 Then
            ' Runs only while communicating. Slots with a port or address get (True, False) for
            ' Serial and (False, True) for ZBee. Slots with an empty port or address get (False,
            ' False), and any other communication type leaves its menu unchanged.
            For Index = 1 To 30
                If はかり情報(Index).ポートORアドレス <> "" Then

                    If はかり情報(Index).通信方式 = 通信方式.Serial Then
                        sEnabledMenuItem(名称Label(Index).ContextMenuStrip, True, False)
                    ElseIf はかり情報(Index).通信方式 = 通信方式.ZBee Then
                        sEnabledMenuItem(名称Label(Index).ContextMenuStrip, False, True)
                    End If
                Else
                    sEnabledMenuItem(名称Label(Index).ContextMenuStrip, False, False)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clearing 受信メイン表示中 while hidden makes SizeChanged skip the layout work.
    ''' </summary>
    Private Sub 詳細_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 詳細.Click
        受信リスト.Show() '受信リストフォーム表示
        Me.Visible = False
        受信メイン表示中 = False
    End Sub

    ''' <summary>
    ''' Serial slots are blue/white only when a port number is set, the handle is positive and CTS
    ''' is held; otherwise they are red/silver. When CTS drops, the port is also closed. When not
    ''' communicating, configured slots are light grey and empty ones grey.
    ''' </summary>
    Private Sub Timer問い合わせ_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer問い合わせ.Tick
        Dim Index As Integer

        For Index = 1 To 30
            If 通信中 = True Then
                If はかり情報(Index).通信方式 = 通信方式.Serial Then
                    If 接続ポート番号(Index) <> 0 Then
                        ' A handle of zero or less counts as not open.
                        If hSerialPort(Index).ToInt32 > 0 Then
                            If CommPortCTSHolding(Index) Then
                                名称Label(Index).BackColor = Color.Blue
                                重量Label(Index).BackColor = Color.White
                            Else
                                名称Label(Index).BackColor = Color.Red
                                重量Label(Index).BackColor = Color.Silver
                                If hSerialPort(Index).ToInt32 > 0 Then
                                    '通信中にCOMチェック機能のポートが抜かれた場合はノーマルCOMポートとして閉じる
                                    'ZBeeの場合は通信ポートは閉じない
                                    Me.Invoke(New DlgClosePort(AddressOf ClosePort), Index) 'CLOSE PORT
                                End If

                            End If
                        Else
                            名称Label(Index).BackColor = Color.Red
                            重量Label(Index).BackColor = Color.Silver
                        End If
                    Else
                        名称Label(Index).BackColor = Color.Red
                        重量Label(Index).BackColor = Color.Silver
                    End If
                ElseIf はかり情報(Index).通信方式 = 通信方式.ZBee Then
                    ' Every ZBee slot is judged by the one handle at ZBPortIndex, so a single port
                    ' state colours all ZBee slots alike.
                    If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
                        名称Label(Index).BackColor = System.Drawing.Color.MediumSeaGreen
                        重量Label(Index).BackColor = Color.White
                    Else
                        名称Label(Index).BackColor = Color.Red
                        重量Label(Index).BackColor = Color.Silver
                    End If
                End If
            Else
                If はかり情報(Index).ポートORアドレス <> "" Then
                    名称Label(Index).BackColor = Color.LightGray
                    重量Label(Index).BackColor = Color.Silver
                Else
                    名称Label(Index).BackColor = Color.Gray
                    重量Label(Index).BackColor = Color.Silver
                End If
            End If
        Next

        ' The day rollover only runs when neither AllShow nor PastView is set.
        If AllShow = False And PastView = False Then
            Dim time As DateTime
            ' Int floors the day count. With a 06:00 start at 05:30 (about 0.229 day), subtracting
            ' 0.25 gives a negative fraction, which drops to the previous whole day, so 日付 becomes
            ' yesterday 06:00. At 07:00 the same formula gives today 06:00.
            time = My.Computer.Clock.LocalTime

            ' Differences in OADate are in days. For example, with a start time of 06:00 (0.25
            ' day), 日付 becomes the last 06:00 passed: today + 0.25, or yesterday + 0.25 before
            ' 06:00. A clock earlier than 日付, or more than one day later, starts a new day.
            If (time.ToOADate - 日付.ToOADate() < 0) Or (My.Computer.Clock.LocalTime.ToOADate - 日付.ToOADate) > 1 Then
                日付 = DateTime.FromOADate(Int(time.ToOADate - 集計開始時刻.ToOADate) + 集計開始時刻.ToOADate)

                ' After a rollover, visible forms are rewritten so they show the new day at once
                ' rather than at their next update.
                If 受信リスト.Visible Then
                    受信リスト.全受信データ書込()
                End If

                If グラフ.Visible Then
                    グラフ.WriteLabel()
                    グラフ.WriteGraph()
                    グラフ.Label日付.Text = 日付.ToString("yyyy年MM月dd日")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The slot to close comes from TimerClose.Tag, so only one pending close can be recorded at a
    ''' time. The timer disables itself, which makes each enable produce a single close attempt.
    ''' </summary>
    Private Sub TimerClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerClose.Tick
        Dim Index As Integer

        Index = CInt(TimerClose.Tag)
        If hSerialPort(Index).ToInt32 > 0 Then
            Me.Invoke(New DlgClosePort(AddressOf ClosePort), Index) 'CLOSE PORT
            PortClosing(Index) = False
        End If

        TimerClose.Enabled = False
    End Sub

    ''' <summary>
    ''' Shown modally, so the main form waits until it is dismissed.
    ''' </summary>
    Public Sub バージョン情報_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles バージョン情報.Click
        Formバージョン情報.ShowDialog()
    End Sub

    Public Sub 取扱説明書_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles 取扱説明書.Click
        Try
            ' The manual is expected in the home directory, named after the application title. Any
            ' failure, including a missing file, ends in the warning box.
            ShellOpen(ホームディレクトリ & "\" & My.Application.Info.Title & "取扱説明書.pdf")
        Catch
            MessageBox.Show(My.Application.Info.Title & "取扱説明書.pdf を開くときにエラーが発生しました。", "ファイル実行失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub セットアップガイドToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles セットアップガイドToolStripMenuItem.Click
        Try
            ' Same pattern as the manual, but with a fixed file name.
            ShellOpen(ホームディレクトリ & "\" & "ZBeeセットアップガイド.pdf")
        Catch
            MessageBox.Show("ZBeeセットアップガイド.pdf を開くときにエラーが発生しました。", "ファイル実行失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The Boolean from 処理終了 is ignored here, unlike in FormClosing.
    ''' </summary>
    Private Sub Cmd終了_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd終了.Click
        処理終了()
    End Sub

    Private Sub Cmd設定_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd設定.Click
        '設定メニュー
        設定.ShowDialog()
    End Sub

    Private Sub CmdCSV書出_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCSV書出.Click
        CSV書出.ShowDialog()
    End Sub

    Private Sub Cmd通信開始中断_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd通信開始中断.Click
        ' One button toggles between starting and stopping, chosen by the current 通信中 state.
        If 通信中 = False Then
            通信開始メイン()
        Else

            通信中断()

        End If
    End Sub

    Private Sub Cmd通信設定_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd通信設定.Click
        Dim msg As String

        If 通信中 = True Then
            msg = MessageBox.Show("はかりとの通信が切断されます。" & CR & "通信設定画面を表示しますか？", "通信中断の確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' The DialogResult is stored as text and compared with MsgBoxResult.Yes as text. Both
            ' Yes values are 6, so both sides become "6".
            If msg = CStr(MsgBoxResult.Yes) Then
                通信中断()
            Else
                Exit Sub
            End If
        End If
        通信設定画面表示遷移FLG = True
        ' Hiding comes after the flag is set, so the closing events raised while the settings
        ' dialog is shown skip 処理終了. ShowDialog blocks until that dialog closes.
        Me.Visible = False
        通信設定.Enabled = True '固まる対策
        通信設定.ShowDialog()
    End Sub

    Private Sub 終了_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 終了.Click
        処理終了()
    End Sub

    Private Sub 受信メイン_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim Index As Integer
        Dim ラベル幅, ラベル左端 As Short
        Dim ラベル高, ラベル上端 As Short
        Dim フォーム幅 As Short = Me.Size.Width
        Dim フォーム高 As Short = Me.Size.Height
        Dim フォーム高比 As Single

        ' Skipped while the form is hidden or before Load has run, because the label arrays may
        ' not be filled yet.
        If 受信メイン表示中 = False Then Exit Sub

        ' PictureBox2 covers the form and is painted by Refresh before the 90 labels move, then
        ' hidden again at the end.
        PictureBox2.Top = 0
        PictureBox2.Left = 144
        PictureBox2.Width = Me.Size.Width
        PictureBox2.Height = Me.Size.Height
        PictureBox2.Visible = True
        Me.Refresh()

        'ラベルの位置
        ラベル左端 = 177
        ラベル上端 = 90

        'フォームの高さの比率
        フォーム高比 = フォーム高 / 728

        'ラベルの幅
        ラベル幅 = CShort((フォーム幅 - 177) / 5 - 10)

        'ラベルの高さ
        ラベル高 = CShort(フォーム高比 * 31)

        ' Worked case with a 1024 x 728 form (ratio 1): width (1024 - 177) / 5 - 10 gives 159.
        ' Slot 7 has column (7 + 4) Mod 5 = 1, so Left = 177 + 164 + 8 = 349. Its row is Fix(11 /
        ' 5 - 1) = 1, so Top = 90 + 85 = 175. The weight label then sits at 206 and the station
        ' label at 154.
        For Index = 1 To 30
            名称Label(Index).Width = ラベル幅 '80
            重量Label(Index).Width = ラベル幅 '80
            はかりLabel(Index).Width = ラベル幅 '80

            名称Label(Index).Height = ラベル高
            重量Label(Index).Height = ラベル高 * (23 / 31)

            名称Label(Index).Left = ラベル左端 + (ラベル幅 + 5) * ((Index + 4) Mod 5) + 8
            名称Label(Index).Top = ラベル上端 + 85 * フォーム高比 * Fix((Index + 4) / 5 - 1)

            重量Label(Index).Left = 名称Label(Index).Left
            重量Label(Index).Top = 名称Label(Index).Top + 31 * フォーム高比

            はかりLabel(Index).Left = 名称Label(Index).Left
            はかりLabel(Index).Top = 名称Label(Index).Top - 21
        Next
        ' The cover is removed only after every slot has been placed.
        PictureBox2.Visible = False
    End Sub

    ''' <summary>
    ''' MouseDown fires before the right-click context menu opens, so 再接続番号 already holds this
    ''' slot's number when a menu item runs. Any mouse button sets it.
    ''' </summary>
    Private Sub 名称Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label1.MouseDown
        再接続番号 = 1
    End Sub

    Private Sub 名称Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label2.MouseDown
        再接続番号 = 2
    End Sub

    Private Sub 名称Label3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label3.MouseDown
        再接続番号 = 3
    End Sub

    Private Sub 名称Label4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label4.MouseDown
        再接続番号 = 4
    End Sub

    Private Sub 名称Label5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label5.MouseDown
        再接続番号 = 5
    End Sub

    Private Sub 名称Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label6.MouseDown
        再接続番号 = 6
    End Sub

    ''' <summary>
    ''' Same pattern: each name label writes its own fixed slot number.
    ''' </summary>
    Private Sub 名称Label7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label7.MouseDown
        再接続番号 = 7
    End Sub

End Class
