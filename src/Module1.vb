' Keeps the global state and shared routines of a program that collects readings from up to 30
' scales. Scales connect either on their own COM port or through one shared ZBee COM port. Main
' runs the startup in a fixed order: log cleanup, database compaction and creation, INI loading,
' purging old rows, then loading the product arrays before the main form appears. Received frames
' are split into 分割プロトコルデータ, stored by DB書込 as one 受信データ row per reading, and shown by 受信データ書込 as
' tab-separated grid rows. Settings live in the INI file and in MasterData.mdb. The settings
' screen edits work copies, which はかり情報設定保存 copies back into the live arrays.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text
Imports DAO

Module Module1

    Public Const 登録はかり名称 As String = "登録はかり"
    ''' <summary>
    ''' DB列削除 starts its field scan at this position, so the first four fields that
    ''' CreateReceivedDataDB puts in 受信データ (受信日時, はかりNo, 単位, MNo) can never be removed.
    ''' </summary>
    Public Const ヘッダ開始列 As Short = 5
    ''' <summary>
    ''' Number of fixed leading display columns, in the same order as 表示初期項目名 in Main. In the
    ''' combined flag string, header columns therefore start at character position 7.
    ''' </summary>
    Public Const 基本項目数 As Short = 6

    ''' <summary>
    ''' Set in Main to the program directory plus the application title and ".ini". SetDecimalSepa
    ''' writes decimal-place changes back to this path.
    ''' </summary>
    Public iniファイル名 As String
    ''' <summary>
    ''' These control-character strings stay empty until 通信定数初期化 fills them, so no frame may be
    ''' built or parsed before Main has called it.
    ''' </summary>
    Public SOH As String
    Public STX As String
    Public ETX As String
    Public EOT As String
    Public ENQ As String
    Public ACK As String
    Public LF As String
    Public CR As String
    Public DC4 As String
    Public NAK As String
    Public RS As String
    Public ESC As String
    Public SYN As String
    Public CAN As String
    ''' <summary>
    ''' Main sets this to False, and 通信開始 sets it to True once every configured port has been tried.
    ''' </summary>
    Public 通信中 As Boolean
    Public データベースファイル名 As String
    ''' <summary>
    ''' One shared DAO handle. The Create routines assign it and close it again. DBファイル設定 finally
    ''' opens MasterData.mdb into it, and SetLinkTable adds linked tables for ReceivedData.mdb, so a
    ''' single handle reaches both files.
    ''' </summary>
    Public データベース As DAO.Database
    Public DAODBEngine_definst As New DAO.DBEngine
    ''' <summary>
    ''' Shared scratch SQL string. Each query routine overwrites it before opening its recordset.
    ''' </summary>
    Public SQLText As String
    ''' <summary>
    ''' Start of the current collection day. Daily queries select 受信日時 in the half-open range from
    ''' 日付 to 日付 plus one day.
    ''' </summary>
    Public 日付 As Date
    ''' <summary>
    ''' Only the time of day matters. It is read from the INI key ST and sets the hour at which a
    ''' collection day begins.
    ''' </summary>
    Public 集計開始時刻 As Date
    ''' <summary>
    ''' DB書込 stores this code in the 単位 column of each new row, and GetUnitStr turns it back into
    ''' text for display.
    ''' </summary>
    Public 単位変換 As Short  '1:g 2:kg 3:t 4:lb 5:oz
    Public ホームディレクトリ As String
    Public 保存ディレクトリ As String
    Public 保存日数 As Short
    Public CSVDayDiv As Short   '1:同一桁 2:別桁
    Public CSVSclDiv As Short   '1:同一桁 2:別桁
    Public データ削除 As Short
    ''' <summary>
    ''' String of "0"/"1" characters, one per fixed column, exactly 基本項目数 long after loading.
    ''' 汎用表示フィールド adds one flag per header row, and the two strings joined index every column that
    ''' can be shown.
    ''' </summary>
    Public 表示フィールド As String
    Public 汎用表示フィールド As String
    ''' <summary>
    ''' Untyped so that Main can assign the six-element name array directly. 受信リスト初期設定 reads it by
    ''' zero-based index.
    ''' </summary>
    Public 表示項目名
    Public 表示項目幅
    Public 最新表示 As Short    ' 0:通常 1:最新行
    Public 受信後処理 As Short  ' 0:通常 1:受信後処理
    ''' <summary>
    ''' 0 shows every scale in the received list. Any other value limits the list and its queries to
    ''' that one scale number.
    ''' </summary>
    Public 表示はかり番号 As Short
    Public LogExp As Short '0:Debug出力なし 1:Debug出力あり
    Public PastView As Boolean     '過去データ表示中True
    Public ResendCnt As Short '再送カウンタ
    ''' <summary>
    ''' Chooses which product array pfGetCurrentMaster reads from: tpHinsyuMemory when True,
    ''' tpHinsyuNoMemory when False.
    ''' </summary>
    Public bpHakariMemory As Boolean
    Public DecideLH As Boolean  'YOT上下限チェック有無True
    Public AllShow As Boolean   'データベース内のデータを一括表示True
    Public BeepLH As Boolean   'YOT上下限チェック結果ブザー有無True

    '通信定数
    Public Const Y_TITLE As String = "DRAVEVIA-Z"
    Public Const T_TITLE As String = "TCW-DATA-TRANSFER"

    ''' <summary>
    ''' COM number of the shared ZBee port. It comes from INI key ZP, which defaults to 1.
    ''' </summary>
    Public ZBeeポート番号 As Integer
    Public Const ZBSpd As Integer = 115200

    ''' <summary>
    ''' Number of rows loaded into ヘッダ管理情報 by ヘッダ管理設定ファイル読込. 受信リスト初期設定 uses it to size the grid.
    ''' </summary>
    Public ヘッダ管理情報数 As Short
    ''' <summary>
    ''' Slot 0 of hSerialPort is reserved for the shared ZBee port. Per-scale serial ports use slots
    ''' 1 to 30, so this slot never collides with a scale number.
    ''' </summary>
    Public Const ZBPortIndex As Short = 0
    ''' <summary>
    ''' Milliseconds that pfGetResponse waits for each reply step in pfSendSetting. It is compared
    ''' against timeGetTime, which counts milliseconds.
    ''' </summary>
    Public Const ZBTimeOut As Integer = 20000
    Public 通信はかり検索Flg As Boolean
    Public 受信メイン表示中 As Boolean
    Public ZBee接続情報更新Flg As Boolean
    Public 再接続番号 As Short
    Public ZBeeポートOpenFlg As Boolean
    Public ZBee通信確認Flg As Boolean
    Public tpMst As T_Master
    Public bpMstResult As Boolean
    ''' <summary>
    ''' pfGetResponse resets this to 0 and then polls it. Other code stores a positive value when a
    ''' reply arrives, and pfGetResponse returns that value minus one.
    ''' </summary>
    Public ipResponse As Integer
    ''' <summary>
    ''' Address of the scale that pfSendSetting is currently talking to. It is copied from ポートORアドレス
    ''' and placed in every ESC W command.
    ''' </summary>
    Public cpZBeeAddress As String

    Public Const CS_COLOR_W As String = "ColorW"
    Public Const CS_COLOR_Y As String = "ColorY"
    Public Const CS_COLOR_B As String = "ColorB"

    ''' <summary>
    ''' Flag and mode values passed straight to the Win32 calls CreateFile, SetCommState,
    ''' GetCommModemStatus and PurgeComm.
    ''' </summary>
    Public Const GENERIC_READ As Integer = &H80000000
    Public Const GENERIC_WRITE As Integer = &H40000000
    Public Const OPEN_EXISTING As Integer = 3
    Public Const FILE_ATTRIBUTE_NORMAL As Integer = 128
    Public Const NOPARITY As Integer = 0
    Public Const ONESTOPBIT As Integer = 0
    Public Const MS_CTS_ON As Integer = &H10
    Public Const MS_DSR_ON As Integer = &H20
    Public Const MS_RING_ON As Integer = &H40
    Public Const MS_RLSD_ON As Integer = &H80
    Public Const PURGE_TXCLEAR As Integer = &H4
    Public Const PURGE_RXCLEAR As Integer = &H8

    ''' <summary>
    ''' Declared with bound 30, so indices 0 to 30 exist. Scale-indexed code uses 1 to 30, and only
    ''' hSerialPort uses index 0 (for the ZBee port).
    ''' </summary>
    Public 受信プロトコル(30) As String
    Public LastRcvTimes(30) As Short
    Public DataSaved(30) As Boolean
    Public DelEnabled(30) As Boolean
    Public はかりLabel(30) As Label
    Public 名称Label(30) As Label
    Public 重量Label(30) As Label
    '計量器管理情報構造体
    Public はかり情報(30) As MesrComInf
    Public はかり情報ワーク(30) As MesrComInf
    ''' <summary>
    ''' Entries 1 to 255 are used. The first entry whose ヘッダ is empty marks the end for the Do While
    ''' loops in DB書込 and 受信データ書込.
    ''' </summary>
    Public ヘッダ管理情報(255) As HeaderInf
    ''' <summary>
    ''' Holds the COM number opened for each serial scale, and 0 when none is open. 通信開始 clears it
    ''' and then refills it.
    ''' </summary>
    Public 接続ポート番号() As Short = New Short(30) {}
    Public 機種一覧表示質量バッファ(30) As String
    ''' <summary>
    ''' Fields of one received frame starting at index 1. DB書込 reads them in order until it reaches
    ''' an entry that is blank after trimming.
    ''' </summary>
    Public 分割プロトコルデータ(128) As String
    Public 表示はかり配列(30) As Integer
    Public PortClosing(30) As Boolean
    ''' <summary>
    ''' Win32 port handles. A value above zero is treated as open, and zero as closed. CommPortOpen
    ''' stores zero on failure, and ClosePort stores zero after closing.
    ''' </summary>
    Public hSerialPort(30) As IntPtr

    Public tpHinsyuNoMemory(30) As T_Hinsyu     '記憶なしの品番保持
    Public tpHinsyuMemory(30) As T_Hinsyu       '記憶ありの品番保持
    Public tpHinsyuNoMemoryWk(30) As T_Hinsyu   '記憶なしの品番保持(設定画面ワーク)
    Public tpHinsyuMemoryWk(30) As T_Hinsyu     '記憶ありの品番保持(設定画面ワーク)

    ''' <summary>
    ''' Matches the Win32 COMMTIMEOUTS layout field for field, because GetCommTimeouts and
    ''' SetCommTimeouts fill and read it directly.
    ''' </summary>
    Public Structure COMMTIMEOUTS
        Public ReadIntervalTimeout As Integer
        Public ReadTotalTimeoutMultiplier As Integer
        Public ReadTotalTimeoutConstant As Integer
        Public WriteTotalTimeoutMultiplier As Integer
        Public WriteTotalTimeoutConstant As Integer
    End Structure

    ''' <summary>
    ''' Matches the Win32 COMSTAT layout. The flag bits are packed into fBitFields, and only cbInQue
    ''' (bytes waiting to be read) is used here.
    ''' </summary>
    Public Structure COMSTAT
        Public fBitFields As Integer
        Public cbInQue As Integer
        Public cbOutQue As Integer
    End Structure

    ''' <summary>
    ''' Matches the Win32 DCB layout. The individual control flags are packed into fBitFields
    ''' instead of being separate fields.
    ''' </summary>
    Public Structure DCB
        Public DCBlength As Integer
        Public BaudRate As Integer
        Public fBitFields As Integer
        Public wReserved As Short
        Public XonLim As Short
        Public XoffLim As Short
        Public ByteSize As Byte
        Public Parity As Byte
        Public StopBits As Byte
        Public XonChar As Byte
        Public XoffChar As Byte
        Public ErrorChar As Byte
        Public EofChar As Byte
        Public EvtChar As Byte
        Public wReserved1 As Short
    End Structure

    ''' <summary>
    ''' Codes accepted by DB列追加, each mapped to the matching DAO field type. Any other value makes
    ''' DB列追加 return False.
    ''' </summary>
    Public Enum DataTypes As Integer
        Text型 = 0
        Single型 = 1
        Double型 = 2
        Integer型 = 3
        Long型 = 4
        Date型 = 5
    End Enum

    ' はかり情報().通信方式 and INI key MT: 1 serial COM port (Bluetooth SPP or USB), 2 ZBee.
    Public Enum 通信方式 As Short
        Serial = 1
        ZBee = 2
    End Enum

    ''' <summary>
    ''' Lets a background caller run ClosePort on the thread that owns 受信メイン through Invoke, because
    ''' ClosePort changes that form's timers and controls.
    ''' </summary>
    Public Delegate Sub DlgClosePort(ByVal PortNo As Integer)

    ''' <summary>
    ''' One row of 受信データヘッダ情報. ヘッダ is both the two-character prefix of a frame field and the name of
    ''' a column in 受信データ, which is how DB書込 and 受信データ書込 find the column.
    ''' </summary>
    Public Structure HeaderInf
        Public ヘッダ As String
        Public 意味 As String
        Public 重量FLG As Boolean
        Public 表示 As Boolean
        Public 合計処理 As Boolean
        Public 合計可能 As Boolean
    End Structure

    ''' <summary>
    ''' Per-scale settings. Each member is stored under [Port] with a key of two letters plus the
    ''' scale number (ID, AD, MT, DS, MF, WE, SI, DP, DT).
    ''' </summary>
    Public Structure MesrComInf
        Public はかり名称 As String
        Public ポートORアドレス As String
        Public 通信方式 As Short
        Public 小数点位置 As Short
        Public iMultiFunction As Integer
        Public sCapacity As Single
        Public sScale As Single
        Public iPoint As Integer
        Public iDispType As Integer
    End Structure

    ''' <summary>
    ''' Product slots of one scale. iHinbanIndex chooses the current slot: the no-memory arrays have
    ''' slots 0 to 1 and use slot 1, while the memory arrays have slots 0 to 99 and start at slot 0.
    ''' </summary>
    Public Structure T_Hinsyu
        Public iHinbanIndex As Integer
        Public tHinban() As T_Master
    End Structure

    ''' <summary>
    ''' One master product row. psClearMaster sets iMNo to -1 to mark an empty slot, and callers
    ''' test for -1 or for a negative value.
    ''' </summary>
    Public Structure T_Master
        Public iMNo As Integer
        Public cName As String
        Public sLower As Single
        Public sUpper As Single
        Public iPoint As Integer
    End Structure

    Public Structure T_Status
        Public tMst As T_Master
        Public bTarget As Boolean
        Public bUnsent As Boolean
    End Structure

    Public Structure T_StatusMemory
        Public tHinban() As T_Status
    End Structure

    Public Structure T_StatusNoMemory
        Public iHakari As Integer
        Public tMst As T_Master
        Public bEnabled As Boolean
        Public bTarget As Boolean
    End Structure

    ''' <summary>
    ''' Closes one handle slot. Only the ZBee slot also stops the resend and timeout timers and
    ''' hands control back to whichever list form is showing.
    ''' </summary>
    Public Sub ClosePort(ByVal PortNo As Integer)
        ' Because the handle is zeroed after closing, a second call for the same slot finds zero
        ' and does nothing.
        If hSerialPort(PortNo).ToInt32 > 0 Then
            CloseHandle(hSerialPort(PortNo))
            hSerialPort(PortNo) = IntPtr.Zero

            If PortNo = ZBPortIndex Then
                If 受信メイン.TimerResend.Enabled Then
                    受信メイン.TimerResend.Enabled = False
                End If
                If 受信メイン.TimerTimeOut.Enabled Then
                    受信メイン.TimerTimeOut.Enabled = False
                    ' A timeout timer tagged "End" makes this close end the whole process with
                    ' End. Any other tag just clears the waiting message and re-enables the form.
                    If 受信メイン.TimerTimeOut.Tag = "End" Then
                        End
                    Else
                        受信メイン.LabelMes.Text = ""
                        ' Only one of the two forms was disabled while waiting, so the Visible
                        ' state of 受信メイン decides which one gets re-enabled.
                        If 受信メイン.Visible Then
                            受信メイン.Enabled = True
                        Else
                            受信リスト.Enabled = True
                            受信リスト.LabelMes.Text = ""
                        End If

                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Every header slot must be emptied, because the scanning loops stop only at the first empty
    ''' ヘッダ. A shorter reload would otherwise leave stale definitions from the previous load after
    ''' the new ones. Slot 0 is never used or cleared.
    ''' </summary>
    Public Sub ヘッダ情報クリア()
        Dim Index As Integer
        For Index = 1 To 255
            ヘッダ管理情報(Index).ヘッダ = ""
            ヘッダ管理情報(Index).意味 = ""
            ヘッダ管理情報(Index).重量FLG = False
            ヘッダ管理情報(Index).表示 = False
            ヘッダ管理情報(Index).合計処理 = False
            ヘッダ管理情報(Index).合計可能 = False
        Next
    End Sub


    ''' <summary>
    ''' Lists the processes that share this process's name. The list includes the current process,
    ''' so an upper bound above zero means at least one other copy is running.
    ''' </summary>
    Function PrevInstance() As Boolean
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            PrevInstance = True
        Else
            PrevInstance = False
        End If
    End Function


    ''' <summary>
    ''' Startup entry point. The order matters: logs and compaction run before any database is
    ''' opened, DBファイル設定 must succeed before SetLinkTable and the INI readers, and the product
    ''' arrays are loaded before 受信メイン is shown.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Dim DSPNum As Integer
        Dim Rec As Recordset
        Dim Ans As String
        ' The order of these six names must match the sWork array in 受信データ書込 and the first six
        ' display flags.
        Dim 表示初期項目名(0 To 5) As String


        If PrevInstance() Then
            MessageBox.Show("既に起動しています。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        通信定数初期化()

        表示初期項目名(0) = "日付"
        表示初期項目名(1) = "時刻"
        表示初期項目名(2) = "シリアル"
        表示初期項目名(3) = "はかりNo"
        表示初期項目名(4) = "単位"
        表示初期項目名(5) = "MNo"
        表示項目名 = 表示初期項目名

        ' The Log folder must exist before DeleteLogFile and psDeleteDebugLog list its files.
        CreateLogFolder()
        DeleteLogFile()
        psDeleteDebugLog()

        データベース最適化("\ReceivedData.mdb")
        データベース最適化("\MasterData.mdb")

        ' Only warns about the size of ReceivedData.mdb. Startup continues whatever the size.
        DBSizeCheck()
        ホームディレクトリ = My.Application.Info.DirectoryPath

        ' False comes back only when the user refuses to create a missing file. Leaving Main then
        ' ends the program, because Application.Run is never reached.
        If DBファイル設定() = False Then
            MessageBox.Show("MDBファイルが作成されませんでした。" & vbCrLf & _
                            "アプリケーションを終了します。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Needs データベース to hold MasterData.mdb, which DBファイル設定 has just opened, so that the
        ' received-data tables can be linked into it.
        SetLinkTable()
        iniファイル名 = ホームディレクトリ & "\" & My.Application.Info.Title & ".ini"
        ポート設定ファイル読込(iniファイル名)
        保存先設定ファイル読込(iniファイル名)
        システム設定ファイル読込(iniファイル名)
        表示はかり設定ファイル読込(iniファイル名)

        ヘッダ管理設定ファイル読込()

        日付 = Date.FromOADate(Int(Now.ToOADate - 集計開始時刻.ToOADate) + 集計開始時刻.ToOADate)
        '保存期間を過ぎたデータを削除する
        If 保存日数 <> 0 Then
            ' 日付 (computed just above) adds the whole days elapsed since 集計開始時刻 to that start
            ' time. For example, with a start of 06:00, a time of 05:00 gives 06:00 of the
            ' previous day. Rows older than 保存日数 days before that moment are deleted one by one
            ' here, and a 保存日数 of 0 keeps everything.
            SQLText = "SELECT 受信日時 FROM 受信データ WHERE 受信日時 < #" & Date.FromOADate(日付.ToOADate - 保存日数) & "# ;"
            Rec = データベース.OpenRecordset(SQLText, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)
            With Rec
                ' An empty result skips the delete loop, and the recordset is closed in either
                ' case.
                If .RecordCount <> 0 Then
                    While Not .EOF
                        .Delete()
                        .MoveNext()
                    End While
                End If
                .Close()
            End With
        End If

        'マスタデータ読込
        Call pfGetHakariNoMemory()
        ' Both product arrays must be filled before the main form paints its labels, because
        ' pfGetHinsyuDisplay reads them.
        Call pfGetHakariMemory()

        受信メイン.Show()
        通信中 = False
        受信メイン.Cmd通信開始中断.Text = "通信開始"
        受信メイン.Cmd通信開始中断.BackColor = Color.FromArgb(168, 210, 160)
        受信メイン.Cmd通信開始中断.ForeColor = Color.Black
        ' The question is asked at the first configured scale only. Either answer leaves the loop,
        ' so the question appears at most once, and never when no scale has a port or address.
        For DSPNum = 1 To 30
            If はかり情報(DSPNum).ポートORアドレス <> "" Then
                Ans = MessageBox.Show("はかりとの通信を開始しますか？", "通信開始の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Select Case Ans
                    ' 6 and 7 are the DialogResult values for Yes and No. Yes clicks the start
                    ' button, which begins communication.
                    Case 6
                        受信メイン.Cmd通信開始中断.PerformClick()
                        Exit For
                    Case 7
                        Exit For
                End Select
            End If
        Next

        ' Starts the message loop on 受信メイン. Main returns only after that form closes.
        Application.Run(受信メイン)
    End Sub

    ''' <summary>
    ''' (Re)opens every configured connection. On Error Resume Next means a failing step is skipped
    ''' and the loop continues with the next scale. Each serial scale gets its own port, while the
    ''' ZBee port is opened once, however many ZBee scales are configured.
    ''' </summary>
    Public Sub 通信開始()
        On Error Resume Next
        Dim i As Integer
        Call 接続ポート番号配列クリア()
        Call 受信プロトコル配列クリア()
        ' Reset so that the first ZBee scale found in this pass reopens the shared port, and later
        ' ZBee scales skip the reopen.
        ZBeeポートOpenFlg = False

        '接続中はかり管理タイマ開始
        受信メイン.Timer問い合わせ.Enabled = True
        For i = 1 To 30
            ' Scales whose 通信方式 is 0 (no MT key set) match neither branch and are not opened.
            If はかり情報(i).通信方式 = 通信方式.Serial Then
                If hSerialPort(i).ToInt32 > 0 Then
                    ' An open port is closed first so that CreateFile can get the device again.
                    ' The call goes through Invoke because ClosePort touches UI objects.
                    Call 受信メイン.Invoke(New DlgClosePort(AddressOf ClosePort), New Object() {i})
                    接続ポート番号(i) = 0
                End If
                Call CommPortOpen(i, 通信方式.Serial, はかり情報(i).ポートORアドレス)

                接続ポート番号(i) = はかり情報(i).ポートORアドレス
            ElseIf はかり情報(i).通信方式 = 通信方式.ZBee Then
                If ZBeeポートOpenFlg = False Then
                    If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
                        Call 受信メイン.Invoke(New DlgClosePort(AddressOf ClosePort), New Object() {ZBPortIndex})
                    End If
                    Call CommPortOpen(ZBPortIndex, 通信方式.ZBee, ZBeeポート番号.ToString())
                    ZBeeポートOpenFlg = True
                End If
            End If
        Next i
        通信中 = True
        ' Runs after 通信中 is set, so the main form's reconnect popup state reflects the new
        ' connections.
        Call 受信メイン.再接続POPUP可否更新()
    End Sub
    ''' <summary>
    ''' Opens \\.\COM plus PortNo into slot Index and sets it up. CommForm decides the error text,
    ''' the speed and the input buffer size. For ZBee it also sends the first ESC S CR command and
    ''' starts the resend timer.
    ''' </summary>
    Public Sub CommPortOpen(ByVal Index As Short, ByVal CommForm As Short, ByVal PortNo As String)

        Dim Result As Boolean
        Dim InBuffSize As Integer = 4096
        Dim outBuffSize As Integer = 2048
        Dim dcb As DCB
        Dim cto As COMMTIMEOUTS


        ' The \\.\ prefix lets CreateFile open COM numbers above 9. Share mode 0 asks for
        ' exclusive access, so a port already held elsewhere fails to open.
        hSerialPort(Index) = CreateFile("\\.\COM" & PortNo, GENERIC_READ Or GENERIC_WRITE, 0, _
        IntPtr.Zero, OPEN_EXISTING, FILE_ATTRIBUTE_NORMAL, IntPtr.Zero)
        'Open the serial port.

        If hSerialPort(Index).ToInt32 = -1 Then
            If CommForm = 通信方式.Serial Then
                MessageBox.Show("はかりNo." & Index & "（COM" & PortNo & "）と通信できません。" & _
                                CR & "はかりの電源が入っているか確認してください。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf CommForm = 通信方式.ZBee Then
                MessageBox.Show("ZBee用ポート（COM" & PortNo & "）を開くときにエラーが発生しました。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            hSerialPort(Index) = IntPtr.Zero
        Else
            ' Reads the current settings first, so every DCB field not set below keeps the
            ' driver's value.
            Result = GetCommState(hSerialPort(Index), dcb)

            If Result = False Then
                MessageBox.Show("Unable to retrieve the current control settings:")
            End If
            Select Case CommForm

                Case 通信方式.Serial
                    ' Both modes use 8 data bits, no parity and one stop bit. Serial runs at 9600
                    ' baud with a 4 KB input buffer, and ZBee at ZBSpd with a 256 KB input buffer.
                    dcb.BaudRate = 9600
                    dcb.ByteSize = 8
                    dcb.Parity = NOPARITY
                    dcb.StopBits = ONESTOPBIT
                    dcb.fBitFields = &H1011
                    InBuffSize = 4096
                    outBuffSize = 2048
                Case 通信方式.ZBee
                    dcb.BaudRate = ZBSpd
                    dcb.ByteSize = 8
                    dcb.Parity = NOPARITY
                    dcb.StopBits = ONESTOPBIT
                    dcb.fBitFields = &H1011
                    InBuffSize = 256 * 1024
                    outBuffSize = 2048
            End Select
            Result = SetCommState(hSerialPort(Index), dcb)
            If Result = False Then
                MessageBox.Show("Unable to reconfigure COM")
            End If
            ' Asks the driver for the input and output buffer sizes chosen above.
            SetupComm(hSerialPort(Index), InBuffSize, outBuffSize)
            Result = GetCommTimeouts(hSerialPort(Index), cto)
            If Result = False Then
                MessageBox.Show("Unable to retrieve current time-out settings")
            End If
            ' Values are in milliseconds. A read returns after a 1 ms gap between bytes, or after
            ' at most 5 ms plus 1 ms per requested byte, so a 100-byte read waits no more than 105
            ' ms. A write may take 100 ms plus 1 ms per byte.
            cto.ReadIntervalTimeout = 1
            cto.ReadTotalTimeoutConstant = 5
            cto.ReadTotalTimeoutMultiplier = 1
            cto.WriteTotalTimeoutConstant = 100
            cto.WriteTotalTimeoutMultiplier = 1
            Result = SetCommTimeouts(hSerialPort(Index), cto)
            If Result = False Then
                MessageBox.Show("Unable to reconfigure the time-out settings")
            End If

            ' Throws away anything already queued in either direction, so old bytes are not taken
            ' for new replies.
            PurgeComm(hSerialPort(Index), (PURGE_TXCLEAR Or PURGE_RXCLEAR))

            If CommForm = 通信方式.ZBee Then
                ' ZBee starts by sending ESC S CR. The resend timer and ResendCnt are started from
                ' zero here, and ClosePort stops the timer again.
                Call CommPortSend(Index, ESC & "S" & CR)
                受信メイン.TimerResend.Enabled = True
                ResendCnt = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes a string to an open slot and does nothing when the handle is zero. Every send is
    ''' written to the debug log through psDebugLog in visible form, whatever LogExp is set to.
    ''' </summary>
    Public Sub CommPortSend(ByVal Index As Short, ByVal Str As String)
        Dim Result As Boolean
        Dim OutBuffer() As Byte
        Dim BitsWritten As Integer

        '転送を開始する通信ポートを選択する
        If hSerialPort(Index).ToInt32 > 0 Then
            Call psDebugLog(可視化(Str), "SND")
            ' Code page 1252 turns each character into one byte, so control characters go out as
            ' single bytes.
            OutBuffer = System.Text.Encoding.GetEncoding(1252).GetBytes(Str)
            Result = WriteFile(hSerialPort(Index), OutBuffer, OutBuffer.Length, BitsWritten, IntPtr.Zero)
        End If
    End Sub

    ''' <summary>
    ''' Returns the number of bytes waiting in the input queue. ClearCommError also clears any
    ''' pending line-error state on the port.
    ''' </summary>
    Public Function CommPortByteRead(ByVal Index As Short) As Integer

        Dim DCOMSTAT As New COMSTAT
        Dim CommErrors As Long
        ClearCommError(hSerialPort(Index), CommErrors, DCOMSTAT)
        '受信したバイト数をbyteに入力
        CommPortByteRead = DCOMSTAT.cbInQue
    End Function

    ''
    ' <summary>
    '  指定されたポートのと通信接続している機器の電源が入っているかを確認します。
    ' </summary>
    ' <param name="Index">ポート番号を指定してください。</param>
    ' <returns>電源が入っている場合、True, 電源が切れている場合、Falseを返します。</returns>
    ''
    Public Function CommPortCTSHolding(ByVal Index As Integer) As Boolean
        ' A closed slot (handle zero or below) gives False without calling the API. Otherwise the
        ' result is just the CTS bit of the modem status.
        Dim ModemStatus As Integer

        If hSerialPort(Index).ToInt32 <= 0 Then
            CommPortCTSHolding = False
            Exit Function
        End If

        Call GetCommModemStatus(hSerialPort(Index), ModemStatus)
        If ModemStatus And MS_CTS_ON Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Must run before any frame is built, parsed or made visible, because every protocol routine
    ''' joins or searches these strings.
    ''' </summary>
    Public Sub 通信定数初期化()
        SOH = Chr(&H1)
        STX = Chr(&H2)
        ETX = Chr(&H3)
        EOT = Chr(&H4)
        ENQ = Chr(&H5)
        ACK = Chr(&H6)
        LF = Chr(&HA)
        CR = Chr(&HD)
        DC4 = Chr(&H14)
        NAK = Chr(&H15)
        RS = Chr(&H1E)
        ESC = Chr(&H1B)
        SYN = Chr(&H16)
        CAN = Chr(&H18)
    End Sub

    ''' <summary>
    ''' Builds only the header row of the received-list grid from the combined flag string. An
    ''' all-zero string such as "000000" converts to the number 0 here, so no column is shown and
    ''' the grid is given no columns.
    ''' </summary>
    Public Sub 受信リスト初期設定()
        Dim i As Integer
        Dim FieldNo As Short
        Dim ColNo As Short
        With 受信リスト.VSFG
            If 表示フィールド & 汎用表示フィールド = 0 Then
                .Cols.Count = 0
            Else
                ' One possible column per flag: the five columns plus one make 基本項目数 (six) fixed
                ' columns, followed by one column per header row.
                .Cols.Count = 5 + ヘッダ管理情報数 + 1
                .AutoResize = True
                For i = 1 To .Cols.Count
                    If (表示フィールド & 汎用表示フィールド).Substring(i - 1, 1) = "" Then
                        Exit For
                    End If
                    ' A flag of 1 adds a column. The title comes from 表示項目名 for the first six
                    ' positions, and from a header's 意味 after that. For example, i = 8 uses header
                    ' entry 2.
                    FieldNo = (表示フィールド & 汎用表示フィールド).Substring(i - 1, 1)
                    If FieldNo = 1 Then
                        If i <= 基本項目数 Then
                            .Item(0, ColNo) = 表示項目名(i - 1)
                        Else
                            .Item(0, ColNo) = ヘッダ管理情報(i - 基本項目数).意味
                        End If
                        ColNo = ColNo + 1
                    End If
                    .Cols(i - 1).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Cols(i - 1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                Next i

                ' The grid shrinks to the number of columns actually shown, leaving only the
                ' header row.
                .Cols.Count = ColNo
                .Rows.Count = 1
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                受信リスト.VSFG.AutoSizeCols()
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
                ' Row height is set after auto-sizing, so it applies to the data rows that 受信データ書込
                ' adds later.
                .Rows.DefaultSize = 21
            End If
        End With
    End Sub

    ''' <summary>
    ''' Creates ReceivedData.mdb with two tables. 受信データ gets the four fixed fields (header columns
    ''' are added later by DB列追加) and an index on 受信日時. 受信データヘッダ情報 gets an index on ヘッダ. On Error
    ''' Resume Next skips any failing step without a message, and the database is closed at the end
    ''' so DBファイル設定 can open the other file.
    ''' </summary>
    Public Sub CreateReceivedDataDB()
        On Error Resume Next
        Dim TD As DAO.TableDef
        Dim 受信日時Fld, はかりNoFld, 単位Fld, MNoFld As DAO.Field
        Dim ヘッダFld, 意味Fld, 重量フラグFld, 表示Fld, 合計処理Fld, 合計可能Fld As DAO.Field

        データベース = DAODBEngine_definst.Workspaces(0).CreateDatabase(My.Application.Info.DirectoryPath & "\ReceivedData.mdb", ";LANGID=0x0409;CP=1252;COUNTRY=0")
        TD = データベース.CreateTableDef("受信データ")
        With TD
            '.CreateField(field Name, type)
            受信日時Fld = .CreateField("受信日時", DAO.DataTypeEnum.dbDate)
            はかりNoFld = .CreateField("はかりNo", DAO.DataTypeEnum.dbInteger)
            単位Fld = .CreateField("単位", DAO.DataTypeEnum.dbInteger)
            ' These four fields are appended first, so they take positions 1 to 4, which DB列削除
            ' relies on through ヘッダ開始列.
            MNoFld = .CreateField("MNo", DAO.DataTypeEnum.dbLong)
            .Fields.Append(受信日時Fld)
            .Fields.Append(はかりNoFld)
            .Fields.Append(単位Fld)
            .Fields.Append(MNoFld)
        End With
        データベース.TableDefs.Append(TD)
        データベース.TableDefs.Refresh()
        データベース.Execute("CREATE INDEX 受信日時Index ON 受信データ (受信日時) ;")

        ' One row per header definition. ヘッダ管理設定ファイル読込 loads this table into ヘッダ管理情報.
        TD = データベース.CreateTableDef("受信データヘッダ情報")
        With TD
            ヘッダFld = .CreateField("ヘッダ", DAO.DataTypeEnum.dbText)
            意味Fld = .CreateField("意味", DAO.DataTypeEnum.dbText)
            重量フラグFld = .CreateField("重量フラグ", DAO.DataTypeEnum.dbBoolean)
            表示Fld = .CreateField("表示", DAO.DataTypeEnum.dbBoolean)
            合計処理Fld = .CreateField("合計処理", DAO.DataTypeEnum.dbBoolean)
            合計可能Fld = .CreateField("合計可能", DAO.DataTypeEnum.dbBoolean)
            .Fields.Append(ヘッダFld)
            .Fields.Append(意味Fld)
            .Fields.Append(重量フラグFld)
            .Fields.Append(表示Fld)
            .Fields.Append(合計処理Fld)
            .Fields.Append(合計可能Fld)
        End With
        データベース.TableDefs.Append(TD)
        データベース.TableDefs.Refresh()
        データベース.Execute("CREATE INDEX ヘッダIndex ON 受信データヘッダ情報 (ヘッダ) ;")

        データベース.Close()

    End Sub

    ''' <summary>
    ''' Creates MasterData.mdb. マスタデータ gets a primary index on MNo, so adding a duplicate MNo fails
    ''' (pfAddMaster catches that). The two per-scale tables each hold one product assignment per
    ''' row (はかりNo, 品番, MNo) and have no index.
    ''' </summary>
    Public Sub CreateMasterDataDB()

        On Error Resume Next
        Dim Fld As DAO.Field
        Dim TD As DAO.TableDef

        データベース = DAODBEngine_definst.Workspaces(0).CreateDatabase(My.Application.Info.DirectoryPath & "\MasterData.mdb", ";LANGID=0x0409;CP=1252;COUNTRY=0")
        TD = データベース.CreateTableDef("マスタデータ")
        With TD
            Fld = .CreateField("MNo", DAO.DataTypeEnum.dbLong)
            .Fields.Append(Fld)
            Fld = .CreateField("品名", DAO.DataTypeEnum.dbText)
            .Fields.Append(Fld)
            Fld = .CreateField("下限値", DAO.DataTypeEnum.dbSingle)
            .Fields.Append(Fld)
            Fld = .CreateField("上限値", DAO.DataTypeEnum.dbSingle)
            .Fields.Append(Fld)
            Fld = .CreateField("小数点", DAO.DataTypeEnum.dbInteger)
            .Fields.Append(Fld)
        End With
        データベース.TableDefs.Append(TD)
        データベース.TableDefs.Refresh()
        データベース.Execute("CREATE INDEX MNoIndex ON マスタデータ (MNo) With Primary;")

        ' Rows read by pfGetHakariNoMemory and rewritten in full by pfWriteHakariSettings.
        TD = データベース.CreateTableDef("はかり別設定_記憶なし")
        With TD
            Fld = .CreateField("はかりNo", DAO.DataTypeEnum.dbInteger)
            .Fields.Append(Fld)
            Fld = .CreateField("品番", DAO.DataTypeEnum.dbInteger)
            .Fields.Append(Fld)
            Fld = .CreateField("MNo", DAO.DataTypeEnum.dbLong)
            .Fields.Append(Fld)
        End With
        データベース.TableDefs.Append(TD)
        データベース.TableDefs.Refresh()

        ' Same layout as the no-memory table. Here 品番 chooses the slot 0 to 99 in tpHinsyuMemory.
        TD = データベース.CreateTableDef("はかり別設定_記憶あり")
        With TD
            Fld = .CreateField("はかりNo", DAO.DataTypeEnum.dbInteger)
            .Fields.Append(Fld)
            Fld = .CreateField("品番", DAO.DataTypeEnum.dbInteger)
            .Fields.Append(Fld)
            Fld = .CreateField("MNo", DAO.DataTypeEnum.dbLong)
            .Fields.Append(Fld)
        End With
        データベース.TableDefs.Append(TD)
        データベース.TableDefs.Refresh()

        データベース.Close()

    End Sub

    ''' <summary>
    ''' Replaces the linked table definitions in the open MasterData.mdb so they point at
    ''' ReceivedData.mdb in the program directory. The old link is deleted before the new one is
    ''' appended, because the names would clash. On Error Resume Next lets the first run go on when
    ''' there is no link to delete.
    ''' </summary>
    Public Sub SetLinkTable()
        On Error Resume Next

        Dim RDTD As DAO.TableDef
        Dim RDHD As DAO.TableDef

        RDTD = データベース.CreateTableDef("受信データ")
        データベース.TableDefs.Delete("受信データ")
        With RDTD
            .SourceTableName = "受信データ"
            ' A Connect string of the form ;Database=path makes the table definition a Jet link to
            ' that file instead of a local table.
            .Connect = ";Database=" & My.Application.Info.DirectoryPath & "\ReceivedData.mdb"
        End With

        RDHD = データベース.CreateTableDef("受信データヘッダ情報")
        データベース.TableDefs.Delete("受信データヘッダ情報")
        With RDHD
            .SourceTableName = "受信データヘッダ情報"
            .Connect = ";Database=" & My.Application.Info.DirectoryPath & "\ReceivedData.mdb"
        End With


        データベース.TableDefs.Append(RDTD)
        データベース.TableDefs.Append(RDHD)
        データベース.TableDefs.Refresh()

    End Sub

    ''' <summary>
    ''' Checks both database files and offers to create any that is missing. It returns False only
    ''' when the user answers No. At the end データベースファイル名 points to MasterData.mdb, which is opened
    ''' shared and writable.
    ''' </summary>
    Public Function DBファイル設定() As Boolean
        Dim 現在のファイル As String
        Dim Ans As MsgBoxResult

        データベースファイル名 = ホームディレクトリ & "\ReceivedData.mdb"
        現在のファイル = "現在設定されているパス " & ホームディレクトリ & " にはデータベースがありません。作成しますか？"
        ' Dir returns the bare file name when the file exists, so any other result, including an
        ' empty one, means the file is missing.
        If Dir(データベースファイル名, vbNormal) <> "ReceivedData.mdb" Then
            Ans = MessageBox.Show(現在のファイル, "データベース作成確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' MsgBoxResult and DialogResult share their numeric values, so the result of
            ' MessageBox.Show matches these cases.
            Select Case Ans
                Case MsgBoxResult.Yes
                    Call CreateReceivedDataDB()
                Case MsgBoxResult.No
                    Return False
            End Select
        End If

        データベースファイル名 = ホームディレクトリ & "\MasterData.mdb"
        現在のファイル = "現在設定されているパス " & ホームディレクトリ & " にはデータベースがありません。作成しますか？"
        If Dir(データベースファイル名, vbNormal) <> "MasterData.mdb" Then
            Ans = MessageBox.Show(現在のファイル, "データベース作成確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Select Case Ans
                Case MsgBoxResult.Yes
                    Call CreateMasterDataDB()
                Case MsgBoxResult.No
                    Return False
            End Select
        End If

        データベース = DAODBEngine_definst.Workspaces(0).OpenDatabase(データベースファイル名, False, False)
        Return True

    End Function

    ''' <summary>
    ''' Appends one 受信データ row for the frame already split into 分割プロトコルデータ. The time, scale number,
    ''' unit code and the current product's MNo are filled first, then one column per recognised
    ''' field. Afterwards DecideOverUnderBeep checks the new row.
    ''' </summary>
    Public Sub DB書込(ByVal Index As Short)

        Dim i As Integer
        Dim j As Integer
        Dim Value As Double
        Dim RecTable As DAO.TableDef
        Dim mst As T_Master
        Dim Rec As Recordset

        RecTable = データベース.TableDefs("受信データ")

        ' The day-range query only supplies an updatable dynaset for AddNew. Its rows are not
        ' read.
        SQLText = "SELECT * FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & Date.FromOADate(日付.ToOADate + 1) & "#) " & _
                    "ORDER BY 受信日時;"

        Rec = データベース.OpenRecordset(SQLText, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

        With Rec
            .AddNew()
            .Fields("受信日時").Value = Now
            .Fields("はかりNo").Value = Index
            .Fields("単位").Value = 単位変換

            mst = pfGetCurrentMaster(Index)
            ' A product slot with iMNo -1 (empty) leaves MNo Null.
            If mst.iMNo >= 0 Then
                .Fields("MNo").Value = mst.iMNo
            End If

            i = 1
            ' Goes through the fields from 1 until the first blank one. Each field is matched to
            ' the first header whose code equals its first two characters, trimmed.
            Do While 分割プロトコルデータ(i).Trim <> ""

                j = 1
                Do While ヘッダ管理情報(j).ヘッダ <> ""
                    ' A field must be longer than two characters after trimming, so a bare code
                    ' with no value is skipped.
                    If ヘッダ管理情報(j).ヘッダ = Mid(分割プロトコルデータ(i), 1, 2).Trim AndAlso 分割プロトコルデータ(i).Trim.Length > 2 Then

                        ' The column type decides the conversion. Each header code must therefore
                        ' exist as a column of 受信データ, because the type is looked up by that name.
                        Select Case RecTable.Fields(ヘッダ管理情報(j).ヘッダ).Type
                            Case DAO.DataTypeEnum.dbText
                                If ヘッダ管理情報(j).重量FLG Then
                                    ' Weight fields also drop their last two characters. For "NW
                                    ' 12.5kg" (9 characters), Mid from 3 for 9-4 = 5 characters
                                    ' gives " 12.5", and trimming gives "12.5".
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = Mid(分割プロトコルデータ(i), 3, 分割プロトコルデータ(i).Length - 4).Trim
                                Else
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = Mid(分割プロトコルデータ(i), 3).Trim
                                End If
                            Case DAO.DataTypeEnum.dbDouble
                                If ヘッダ管理情報(j).重量FLG Then
                                    ' Only this path falls back to 0 on unparsable text. The CDbl,
                                    ' CInt and CDate conversions elsewhere raise an exception out
                                    ' of DB書込 before Update, so that row is not saved.
                                    If Double.TryParse(Mid(分割プロトコルデータ(i), 3, 分割プロトコルデータ(i).Length - 4).Replace(" ", ""), Value) Then
                                        .Fields(ヘッダ管理情報(j).ヘッダ).Value = Value
                                    Else
                                        .Fields(ヘッダ管理情報(j).ヘッダ).Value = 0
                                    End If
                                Else
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CDbl(Mid(分割プロトコルデータ(i), 3).Replace(" ", ""))
                                End If
                            Case DAO.DataTypeEnum.dbSingle
                                If ヘッダ管理情報(j).重量FLG Then
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CDbl(Mid(分割プロトコルデータ(i), 3, 分割プロトコルデータ(i).Length - 4).Replace(" ", ""))
                                Else
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CDbl(Mid(分割プロトコルデータ(i), 3).Replace(" ", ""))
                                End If
                            Case DAO.DataTypeEnum.dbInteger
                                If ヘッダ管理情報(j).重量FLG Then
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CInt(Mid(分割プロトコルデータ(i), 3, 分割プロトコルデータ(i).Length - 4).Replace(" ", ""))
                                Else
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CInt(Mid(分割プロトコルデータ(i), 3).Replace(" ", ""))
                                End If
                            Case DAO.DataTypeEnum.dbLong
                                If ヘッダ管理情報(j).重量FLG Then
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CInt(Mid(分割プロトコルデータ(i), 3, 分割プロトコルデータ(i).Length - 4).Replace(" ", ""))
                                Else
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CInt(Mid(分割プロトコルデータ(i), 3).Replace(" ", ""))
                                End If
                            Case DAO.DataTypeEnum.dbDate
                                If ヘッダ管理情報(j).重量FLG Then
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CDate(Mid(分割プロトコルデータ(i), 3, 分割プロトコルデータ(i).Length - 4).Trim)
                                Else
                                    .Fields(ヘッダ管理情報(j).ヘッダ).Value = CDate(Mid(分割プロトコルデータ(i), 3).Trim)
                                End If
                        End Select
                        ' Stops at the first matching header, so a duplicate code later in ヘッダ管理情報
                        ' is never used.
                        Exit Do
                    End If
                    j = j + 1
                Loop

                i = i + 1
            Loop
            ' Saves the new row. MoveLast then makes the just-added row current, so
            ' DecideOverUnderBeep reads its values.
            .Update(1, False)
            .MoveLast(0)
            Call DecideOverUnderBeep(Rec)
            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Removes the newest row of one scale from the database and, when the live list is showing,
    ''' the matching grid row. This assumes the grid rows are in the same order as 受信日時.
    ''' </summary>
    Public Sub 直前データ削除(ByVal Index As Short)
        Dim cnt As Long

        ' In the all-scales view, rows are counted from the newest one until the first row of this
        ' scale. That count says how far from the bottom the grid row sits: a count of 2 removes
        ' row Rows.Count - 3.
        If Not PastView And 受信リスト.Visible = True And 表示はかり番号 = 0 Then
            SQLText = "SELECT はかりNo FROM 受信データ ORDER BY 受信日時 DESC;"

            Dim Rs_D As Recordset
            Rs_D = データベース.OpenRecordset(SQLText, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

            With Rs_D
                If .RecordCount <> 0 Then
                    While Not .EOF

                        If フィールド読み出し("はかりNo", Rs_D) = Index.ToString Then
                            受信リスト.VSFG.RemoveItem(受信リスト.VSFG.Rows.Count - 1 - cnt)
                            Exit While
                        End If
                        cnt = cnt + 1
                        .MoveNext()
                    End While
                End If
                .Close()
            End With
        End If

        ' Newest first, so the single Delete below removes only the latest row of this scale. A
        ' scale with no rows is left alone.
        SQLText = "SELECT はかりNo FROM 受信データ WHERE はかりNo = " & Index & " ORDER BY 受信日時 DESC;"

        Dim Rec As Recordset
        Rec = データベース.OpenRecordset(SQLText, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

        With Rec

            If .RecordCount <> 0 Then
                .Delete()
            End If

            .Close()

        End With

        ' In a view filtered to this scale, the newest row is always the last grid row.
        If Not PastView And 受信リスト.Visible = True And 表示はかり番号 = Index Then
            受信リスト.VSFG.RemoveItem(受信リスト.VSFG.Rows.Count - 1)
        End If


    End Sub

    ''' <summary>
    ''' Returns the raw field value, or "" for Null, so callers never receive DBNull.
    ''' </summary>
    Public Function フィールド読み出しObj(ByVal フィールド名 As String, ByVal レコードセット As Recordset) As Object
        With レコードセット
            If IsDBNull(.Fields(フィールド名).Value) Then
                フィールド読み出しObj = ""
            Else
                フィールド読み出しObj = .Fields(フィールド名).Value
            End If
        End With
    End Function

    ''' <summary>
    ''' Same as フィールド読み出し but returns a String. Callers convert it back, for example to Boolean from
    ''' "True"/"False" or to Integer from digits.
    ''' </summary>
    Public Function フィールド読み出し(ByVal フィールド名 As String, ByVal レコードセット As Recordset) As String
        With レコードセット
            If IsDBNull(.Fields(フィールド名).Value) Then
                フィールド読み出し = ""
            Else
                フィールド読み出し = .Fields(フィールド名).Value
            End If
        End With
    End Function

    ''' <summary>
    ''' Only Nothing is written as Null. An empty string is stored as an empty string.
    ''' </summary>
    Public Sub フィールド書込(ByVal フィールド名 As String, ByVal 値 As String, ByVal レコードセット As Recordset)
        With レコードセット
            If IsNothing(値) Then
                .Fields(フィールド名).Value = DBNull.Value
            Else
                .Fields(フィールド名).Value = 値
            End If
        End With
    End Sub

    ''' <summary>
    ''' Compacts a database file in the program directory. CompactDatabase writes into tmp.mdb, and
    ''' the compacted copy then replaces the original. A missing file is skipped, and any error
    ''' shows a message and lets startup go on.
    ''' </summary>
    Public Sub データベース最適化(ByVal ファイル名 As String)
        Try
            ' CompactDatabase needs a target file that does not exist yet, so a tmp.mdb left by an
            ' earlier run is removed first.
            If File.Exists(My.Application.Info.DirectoryPath & "\tmp.mdb") Then File.Delete(My.Application.Info.DirectoryPath & "\tmp.mdb")
            If File.Exists(My.Application.Info.DirectoryPath & ファイル名) Then
                DAODBEngine_definst.CompactDatabase(My.Application.Info.DirectoryPath & ファイル名, My.Application.Info.DirectoryPath & "\tmp.mdb")
                File.Delete(My.Application.Info.DirectoryPath & ファイル名)
                File.Move(My.Application.Info.DirectoryPath & "\tmp.mdb", My.Application.Info.DirectoryPath & ファイル名)
            End If
        Catch
            MessageBox.Show(ファイル名 & "の最適化中にエラーが発生しました。" _
            , My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Appends to the received-list grid only the database rows it does not show yet, as
    ''' tab-separated text that follows the display flags. The query follows 表示はかり番号 and AllShow:
    ''' all rows, or only the current day, for every scale or one.
    ''' </summary>
    Public Sub 受信データ書込()
        Dim i As Integer
        Dim HakariNo As String
        Dim MNo As String
        Dim RecCnt As Integer
        Dim UnitStr As String
        Dim TmpDate As Date
        Dim CutDate As Date
        Dim TmpBuf As String
        Dim ColumnDisplayFlag As Short
        Dim sWork As Object
        Dim Rec As Recordset

        ' With every display flag zero there are no grid columns (see 受信リスト初期設定), so nothing is
        ' added.
        If 表示フィールド & 汎用表示フィールド = 0 Then
            Exit Sub
        End If

        受信リスト.VSFG.Redraw = False

        Select Case 表示はかり番号
            Case 0
                If AllShow Then
                    SQLText = "SELECT * FROM 受信データ ORDER BY 受信日時;"
                Else
                    SQLText = "SELECT * FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & Date.FromOADate(日付.ToOADate + 1) & "#) " & _
                            "ORDER BY 受信日時;"
                End If
            Case Else
                If AllShow Then
                    SQLText = "SELECT * FROM 受信データ WHERE はかりNo = " & 表示はかり番号 & " ORDER BY 受信日時;"
                Else
                    SQLText = "SELECT * FROM 受信データ WHERE (受信日時 >= #" & 日付 & "# AND 受信日時 < #" & Date.FromOADate(日付.ToOADate + 1) & "#) " & _
                            "AND はかりNo = " & 表示はかり番号 & " ORDER BY 受信日時;"
                End If
        End Select
        TmpBuf = ""
        Rec = データベース.OpenRecordset(SQLText, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)
        With Rec

            ' MoveLast then MoveFirst fills the dynaset before the relative Move below.
            .MoveLast(0)
            .MoveFirst()

            ' Skips as many records as the grid already has data rows (row 0 is the header). With
            ' a header and five rows, five records are skipped and the sixth record onward is
            ' added.
            .Move(受信リスト.VSFG.Rows.Count - 1)

            While Not .EOF
                HakariNo = フィールド読み出し("はかりNo", Rec)
                ' The row count before AddItem is the index the new row will get. It serves as the
                ' serial-number column and tells DecideOverUnder which row to color.
                RecCnt = 受信リスト.VSFG.Rows.Count
                TmpDate = CDate(フィールド読み出し("受信日時", Rec))
                CutDate = TmpDate.Date
                ' Assigning the "HH:mm:ss" text converts it back to a Date without a calendar
                ' date, so only the time shows when it is joined into the row text.
                TmpDate = TmpDate.ToString("HH:mm:ss")
                UnitStr = GetUnitStr(フィールド読み出し("単位", Rec))
                MNo = フィールド読み出し("MNo", Rec)
                sWork = New Object() {CutDate, TmpDate, RecCnt, HakariNo, UnitStr, MNo}
                ' The fixed columns come from sWork in the same order as 表示初期項目名. A flag of 1 at
                ' position i includes sWork(i - 1).
                For i = 1 To 基本項目数
                    ColumnDisplayFlag = (表示フィールド & 汎用表示フィールド).Substring(i - 1, 1)
                    If ColumnDisplayFlag = 1 Then
                        TmpBuf = TmpBuf & sWork(i - 1) & vbTab
                    End If
                Next
                'ヘッダ項目の表示
                i = 1
                Do While ヘッダ管理情報(i).ヘッダ <> ""
                    ' Header flags follow the six fixed ones, so header i is controlled by
                    ' character i + 基本項目数 of the combined string.
                    ColumnDisplayFlag = (表示フィールド & 汎用表示フィールド).Substring(i + 基本項目数 - 1, 1)
                    If ColumnDisplayFlag = 1 Then
                        TmpBuf = TmpBuf & .Fields(ヘッダ管理情報(i).ヘッダ).Value & vbTab
                    End If
                    i = i + 1
                Loop

                ' Removes the trailing tab left by the last column, because AddItem splits cells
                ' on tabs.
                TmpBuf = TmpBuf.Substring(0, TmpBuf.Length - 1)

                受信リスト.VSFG.AddItem(TmpBuf)

                受信リスト.DecideOverUnder(Rec, RecCnt)
                TmpBuf = ""
                .MoveNext()
            End While
            .Close()
        End With
        受信リスト.VSFG.Redraw = True
        ' Scrolls to the newest row only when 最新表示 is on and the refresh was caused by a
        ' reception. 受信後処理 is cleared below, so later refreshes do not scroll.
        If 最新表示 = 1 And 受信後処理 = 1 Then
            受信リスト.VSFG.TopRow = 受信リスト.VSFG.Rows.Count - 1
        End If
        ' Two rows means a header plus the first data row, so column widths are fitted once to
        ' real data.
        If 受信リスト.VSFG.Rows.Count = 2 Then
            受信リスト.VSFG.AutoSizeCols()
        End If
        受信後処理 = 0
    End Sub

    ''' <summary>
    ''' Reads the 30 per-scale entries and the ZBee port number from [Port]. GetPrivateProfileString
    ''' returns the number of characters copied, and Substring(0, count) removes the padding of the
    ''' fixed-length buffer. Numeric keys default to "0" and are converted implicitly, so a
    ''' non-numeric value raises an error.
    ''' </summary>
    Public Sub ポート設定ファイル読込(ByVal 設定ファイル名 As String)
        Dim i As Integer
        Dim Str As New Compatibility.VB6.FixedLengthString(256)
        Dim DSPNum As Integer

        For i = 1 To 30
            DSPNum = GetPrivateProfileString("Port", "ID" & i, "", Str.Value, 256, 設定ファイル名)


            はかり情報(i).はかり名称 = Str.Value.Substring(0, DSPNum)
            はかり情報(i).はかり名称 = 文字列調整(はかり情報(i).はかり名称).Trim
            ' The port or address text is kept exactly as written, without trimming.
            DSPNum = GetPrivateProfileString("Port", "AD" & i, "", Str.Value, 256, 設定ファイル名)
            はかり情報(i).ポートORアドレス = Str.Value.Substring(0, DSPNum)

            DSPNum = GetPrivateProfileString("Port", "MT" & i, "", Str.Value, 256, 設定ファイル名)
            ' An empty MT value becomes 0, meaning no connection method, and 通信開始 skips such
            ' scales.
            If Str.Value.Substring(0, DSPNum).Trim = "" Then
                はかり情報(i).通信方式 = 0
            Else
                はかり情報(i).通信方式 = Str.Value.Substring(0, DSPNum)
            End If

            DSPNum = GetPrivateProfileString("Port", "DS" & i, "0", Str.Value, 256, 設定ファイル名)
            はかり情報(i).小数点位置 = Str.Value.Substring(0, DSPNum)

            DSPNum = GetPrivateProfileString("Port", "MF" & i, "0", Str.Value, 256, 設定ファイル名)
            はかり情報(i).iMultiFunction = Str.Value.Substring(0, DSPNum)

            DSPNum = GetPrivateProfileString("Port", "WE" & i, "0", Str.Value, 256, 設定ファイル名)
            はかり情報(i).sCapacity = Str.Value.Substring(0, DSPNum)

            DSPNum = GetPrivateProfileString("Port", "SI" & i, "0", Str.Value, 256, 設定ファイル名)
            はかり情報(i).sScale = Str.Value.Substring(0, DSPNum)

            DSPNum = GetPrivateProfileString("Port", "DP" & i, "0", Str.Value, 256, 設定ファイル名)
            はかり情報(i).iPoint = Str.Value.Substring(0, DSPNum)

            DSPNum = GetPrivateProfileString("Port", "DT" & i, "0", Str.Value, 256, 設定ファイル名)

            はかり情報(i).iDispType = Str.Value.Substring(0, DSPNum)

            ' Clears the buffer before the next scale is read.
            Str.Value = ""
        Next
        ' ZP defaults to "1" when the key is missing.
        DSPNum = GetPrivateProfileString("Port", "ZP", "1", Str.Value, 256, 設定ファイル名)
        ZBeeポート番号 = CShort(Str.Value.Substring(0, DSPNum))

    End Sub
    ''' <summary>
    ''' Writes every [Port] key that the reader uses, plus ZP. It then calls pfWriteHakariSettings,
    ''' so the INI file and the product assignment tables are saved together.
    ''' </summary>
    Public Sub ポート設定ファイル書出(ByVal 設定ファイル名 As String)
        Dim i As Integer
        Dim DSPNum As Integer
        Dim ID As String
        Dim Value As String
        For i = 1 To 30
            ID = "ID" & i
            DSPNum = WritePrivateProfileString("Port", ID, はかり情報(i).はかり名称, 設定ファイル名)
            ID = "AD" & i
            DSPNum = WritePrivateProfileString("Port", ID, はかり情報(i).ポートORアドレス, 設定ファイル名)
            ID = "MT" & i
            Value = CStr(はかり情報(i).通信方式)
            DSPNum = WritePrivateProfileString("Port", ID, Value, 設定ファイル名)

            ID = "DS" & i
            Value = CStr(はかり情報(i).小数点位置)
            DSPNum = WritePrivateProfileString("Port", ID, Value, 設定ファイル名)

            ID = "MF" & i
            Value = CStr(はかり情報(i).iMultiFunction)
            DSPNum = WritePrivateProfileString("Port", ID, Value, 設定ファイル名)

            ID = "WE" & i
            Value = CStr(はかり情報(i).sCapacity)
            DSPNum = WritePrivateProfileString("Port", ID, Value, 設定ファイル名)

            ID = "SI" & i
            Value = CStr(はかり情報(i).sScale)
            DSPNum = WritePrivateProfileString("Port", ID, Value, 設定ファイル名)

            ID = "DP" & i
            Value = CStr(はかり情報(i).iPoint)
            DSPNum = WritePrivateProfileString("Port", ID, Value, 設定ファイル名)

            ID = "DT" & i
            Value = CStr(はかり情報(i).iDispType)
            DSPNum = WritePrivateProfileString("Port", ID, Value, 設定ファイル名)
        Next
        ID = "ZP"
        Value = CStr(ZBeeポート番号)
        WritePrivateProfileString("Port", ID, Value, 設定ファイル名)

        ' Rewrites both assignment tables from the live product arrays. Its return value is not
        ' checked here.
        Call pfWriteHakariSettings()

    End Sub

    ''' <summary>
    ''' Loads the header definitions from table 受信データヘッダ情報 (not from the INI file) and rebuilds the
    ''' header part of the display flags. When the table is empty, 汎用表示フィールド keeps its previous
    ''' value and the count becomes 0.
    ''' </summary>
    Public Sub ヘッダ管理設定ファイル読込()
        Dim i As Integer
        Dim Rec As Recordset

        ' Clearing first keeps definitions from an earlier, longer load out of the scanning loops.
        Call ヘッダ情報クリア()

        SQLText = "SELECT * FROM 受信データヘッダ情報;"
        Rec = データベース.OpenRecordset(SQLText, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)
        i = 1
        With Rec
            If .RecordCount <> 0 Then
                汎用表示フィールド = ""
                ' One entry per record, starting at index 1, so header i sits in slot i. The i-th
                ' flag in 汎用表示フィールド matches it.
                While i <= .RecordCount
                    ヘッダ管理情報(i).ヘッダ = フィールド読み出し("ヘッダ", Rec)
                    ヘッダ管理情報(i).意味 = フィールド読み出し("意味", Rec)
                    ヘッダ管理情報(i).重量FLG = フィールド読み出し("重量フラグ", Rec)
                    ヘッダ管理情報(i).表示 = フィールド読み出し("表示", Rec)
                    ヘッダ管理情報(i).合計処理 = フィールド読み出し("合計処理", Rec)
                    ヘッダ管理情報(i).合計可能 = フィールド読み出し("合計可能", Rec)
                    ' The flag string gets "1" for a shown header and "0" for a hidden one, in
                    ' table order.
                    If ヘッダ管理情報(i).表示 Then
                        汎用表示フィールド = 汎用表示フィールド & "1"
                    Else
                        汎用表示フィールド = 汎用表示フィールド & "0"
                    End If
                    i = i + 1
                    .MoveNext()     'この時点でEOFをチェックしてEOFならMoveLast メソッドを使用するまでアクセスされない
                End While
            End If
            .Close()
        End With
        ヘッダ管理情報数 = i - 1
    End Sub

    ''' <summary>
    ''' Reads the save directory from [SaveDir] HD. A key present with an empty value falls back to
    ''' ホームディレクトリ.
    ''' </summary>
    Public Sub 保存先設定ファイル読込(ByVal 設定ファイル名 As String)
        Dim DSPNum As Integer
        Dim Str As New Compatibility.VB6.FixedLengthString(256)

        DSPNum = GetPrivateProfileString("SaveDir", "HD", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            保存ディレクトリ = ホームディレクトリ
        Else
            保存ディレクトリ = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
    End Sub
    ''' <summary>
    ''' Writes the save directory back under the same section and key that the reader uses.
    ''' </summary>
    Public Sub 保存先設定ファイル書出(ByVal 設定ファイル名 As String)
        Dim DSPNum As Integer

        DSPNum = WritePrivateProfileString("SaveDir", "HD", 保存ディレクトリ, 設定ファイル名)

    End Sub

    ''' <summary>
    ''' Reads the scale shown in the received list from [System] DSP. 0 means all scales.
    ''' </summary>
    Public Sub 表示はかり設定ファイル読込(ByVal 設定ファイル名 As String)
        Dim DSPNum As Integer
        Dim Str As New Compatibility.VB6.FixedLengthString(256)

        DSPNum = GetPrivateProfileString("System", "DSP", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            表示はかり番号 = 0
        Else
            表示はかり番号 = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
    End Sub

    Public Sub 表示はかり設定ファイル書出(ByVal 設定ファイル名 As String)
        Dim DSPNum As Integer

        DSPNum = WritePrivateProfileString("System", "DSP", 表示はかり番号.ToString, 設定ファイル名)

    End Sub

    ''' <summary>
    ''' Reads the [System] keys into the global settings. Flag keys hold "1" or "0", which convert
    ''' to True or False under Option Strict Off, matching the IIf values written by システム設定ファイル書出.
    ''' Any other non-numeric value raises an error.
    ''' </summary>
    Public Sub システム設定ファイル読込(ByVal 設定ファイル名 As String)
        Dim i As Short
        Dim DSPNum As Integer
        Dim Str As New Compatibility.VB6.FixedLengthString(256)
        DSPNum = GetPrivateProfileString("System", "DD", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            データ削除 = 0
        Else
            データ削除 = Str.Value.Substring(0, DSPNum)
        End If
        Str.Value = ""

        DSPNum = GetPrivateProfileString("System", "DHN", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            保存日数 = 0
        Else
            保存日数 = Str.Value.Substring(0, DSPNum)
        End If
        Str.Value = ""

        ' ST is a time of day such as "06:00". An empty value is treated as midnight.
        DSPNum = GetPrivateProfileString("System", "ST", "00:00", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            集計開始時刻 = "00:00"
        Else
            集計開始時刻 = Str.Value.Substring(0, DSPNum)
        End If
        Str.Value = ""

        ' FD always ends up exactly 基本項目数 characters long. Longer values are cut and shorter ones
        ' are padded with "1": "101" becomes "101111".
        DSPNum = GetPrivateProfileString("System", "FD", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            For i = 1 To 基本項目数
                表示フィールド = 表示フィールド & "1"
            Next
        ElseIf DSPNum >= 基本項目数 Then
            表示フィールド = Str.Value.Substring(0, DSPNum).Substring(0, 基本項目数)
        Else
            表示フィールド = Str.Value.Substring(0, DSPNum)
            For i = DSPNum + 1 To 基本項目数
                表示フィールド = 表示フィールド & "1"
            Next
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "LT", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            最新表示 = 0
        Else
            最新表示 = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "CDD", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            ' An empty CDD or CSD value becomes 1, while other keys fall back to 0.
            CSVDayDiv = 1
        Else
            CSVDayDiv = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "CSD", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            CSVSclDiv = 1
        Else
            CSVSclDiv = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "LOG", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            LogExp = 0
        Else
            LogExp = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "HK", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            bpHakariMemory = False
        Else
            bpHakariMemory = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "DLH", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            DecideLH = False
        Else
            DecideLH = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "BLH", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            BeepLH = False
        Else
            BeepLH = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
        DSPNum = GetPrivateProfileString("System", "AS", "0", Str.Value, 256, 設定ファイル名)
        If Str.Value.Trim = "" Then
            AllShow = False
        Else
            AllShow = Str.Value.Substring(0, DSPNum)
        End If

        Str.Value = ""
    End Sub
    ''' <summary>
    ''' Writes the [System] keys back. ST uses "HH:mm", which the reader parses again. The flags are
    ''' written as "1" or "0".
    ''' </summary>
    Public Sub システム設定ファイル書出(ByVal 設定ファイル名 As String)
        Dim DSPNum As Integer
        Dim Value As String

        Value = データ削除.ToString
        DSPNum = WritePrivateProfileString("System", "DD", Value, 設定ファイル名)
        Value = 保存日数.ToString
        DSPNum = WritePrivateProfileString("System", "DHN", Value, 設定ファイル名)
        Value = 最新表示.ToString
        DSPNum = WritePrivateProfileString("System", "LT", Value, 設定ファイル名)
        Value = CSVDayDiv.ToString
        DSPNum = WritePrivateProfileString("System", "CDD", Value, 設定ファイル名)
        Value = CSVSclDiv.ToString
        DSPNum = WritePrivateProfileString("System", "CSD", Value, 設定ファイル名)
        Value = 集計開始時刻.ToString("HH:mm")
        DSPNum = WritePrivateProfileString("System", "ST", Value, 設定ファイル名)
        Value = IIf(bpHakariMemory = True, "1", "0")
        DSPNum = WritePrivateProfileString("System", "HK", Value, 設定ファイル名)
        Value = IIf(DecideLH = True, "1", "0")
        DSPNum = WritePrivateProfileString("System", "DLH", Value, 設定ファイル名)
        Value = IIf(BeepLH = True, "1", "0")
        DSPNum = WritePrivateProfileString("System", "BLH", Value, 設定ファイル名)
        Value = IIf(AllShow = True, "1", "0")
        DSPNum = WritePrivateProfileString("System", "AS", Value, 設定ファイル名)

    End Sub

    ''' <summary>
    ''' Drops every NUL character, for example the zero padding of an INI buffer: "AB" followed by
    ''' two NULs becomes "AB".
    ''' </summary>
    Public Function 文字列調整(ByVal 調整文字列 As String) As String
        Dim 作業文字列 As String = ""
        Dim Cnt As Short

        For Cnt = 1 To 調整文字列.Length
            If Asc(調整文字列.Substring(Cnt - 1, 1)) <> 0 Then
                作業文字列 = 作業文字列 & 調整文字列.Substring(Cnt - 1, 1)
            End If
        Next

        文字列調整 = 作業文字列

    End Function

    ''
    ' <summary>
    '  アスキーコードの制御文字を可視化文字に置き換える.
    ' </summary>
    ' <param name="文字列">変換したい文字列を指定してください.</param>
    ' <returns>制御文字を表示できる文字列に変換した文字列が返されます.</returns>
    ''
    Public Function 可視化(ByRef 文字列 As String) As String

        ' Case order matters. Control characters become their names from the table, a space
        ' becomes <SP> before the range case can match it, printable ASCII and half-width katakana
        ' pass unchanged, and anything above "~" becomes two hex digits. For example, character 7F
        ' becomes <7F>.
        Dim 作業文字列 As String
        Dim c As Integer
        Dim str As String

        ' Indexed by character code: entry 0 is NUL and entry 31 is US. Only codes below 32 index
        ' it, so the final "SP" entry is never reached.
        Dim sCtrID As Object = New Object() {"NUL", "SOH", "STX", "ETX", "EOT", "ENQ", "ACK", "BEL", _
                            "BS", "HT", "LF", "VT", "FF", "CR", "SO", "SI", _
                            "DLE", "DC1", "DC2", "DC3", "DC4", "NAK", "SYN", "ETB", _
                            "CAN", "EM", "SUB", "ESC", "FS", "GS", "RS", "US", _
                            "SP"}
        作業文字列 = ""

        For c = 1 To 文字列.Length
            str = 文字列.Substring(c - 1, 1)
            Select Case str
                Case Is < " "
                    作業文字列 = 作業文字列 & "<" & sCtrID(Asc(str)) & ">"
                Case " "
                    作業文字列 = 作業文字列 & "<SP>"
                Case " " To "~", "｡" To "ﾟ"
                    作業文字列 = 作業文字列 & str
                Case Is > "~"
                    作業文字列 = 作業文字列 & "<" & Right("0" & Hex(Asc(str)), 2) & ">"
                Case Else
                    作業文字列 = 作業文字列 & "<??>"
            End Select
        Next

        可視化 = 作業文字列

    End Function
    ''
    ' <summary>
    '  機種一覧表示時の質量データの書き込み.
    ' </summary>
    ' <param name="ネット質量データ">書き込みたい質量データを指定してください.</param>
    ''
    Public Sub 質量データ機種一覧書込み(ByVal はかりNo As Short, ByVal ネット質量データ As String, ByVal 単位 As String)
        ' Updates the tiles only while 受信メイン is the active view. Otherwise the labels are left
        ' alone.
        If 受信メイン表示中 Then
            重量Label(はかりNo).Text = ネット質量データ & 単位
            名称Label(はかりNo).Text = pfGetHinsyuDisplay(はかりNo)
        End If

    End Sub

    ''' <summary>
    ''' Puts a space after every fourth character and trims the trailing one: "ABCDEFGH" becomes
    ''' "ABCD EFGH".
    ''' </summary>
    Public Function アドレス表示区切り(ByVal アドレス文字列 As String) As String
        Dim 作業アドレス文字列 As String
        Dim i As Integer
        Dim Index As Integer
        作業アドレス文字列 = ""
        i = 1
        For Index = 1 To アドレス文字列.Length
            If Index Mod 4 <> 0 Then
                作業アドレス文字列 = 作業アドレス文字列 & アドレス文字列.Substring(Index - 1, 1)
                i = i + 1
            Else
                作業アドレス文字列 = 作業アドレス文字列 & アドレス文字列.Substring(Index - 1, 1) & " "
                i = i + 2
            End If
        Next
        アドレス表示区切り = 作業アドレス文字列.Trim

    End Function

    ''' <summary>
    ''' Copies the live scale settings and product slots into the work copies used by the settings
    ''' screen. The slots are copied field by field, not by assigning arrays, so the work arrays
    ''' keep their own storage. The loop bounds come from the work arrays, which must already be
    ''' sized like the live ones (pfGetHakariNoMemory and pfGetHakariMemory do this).
    ''' </summary>
    Public Sub はかり情報ワーク設定()
        Dim 情報Index As Integer
        Dim 品番Index As Integer
        For 情報Index = 1 To 30
            はかり情報ワーク(情報Index).はかり名称 = はかり情報(情報Index).はかり名称
            はかり情報ワーク(情報Index).ポートORアドレス = はかり情報(情報Index).ポートORアドレス
            はかり情報ワーク(情報Index).通信方式 = はかり情報(情報Index).通信方式
            はかり情報ワーク(情報Index).小数点位置 = はかり情報(情報Index).小数点位置

            'また品によって変わる可能性あり
            はかり情報ワーク(情報Index).iMultiFunction = はかり情報(情報Index).iMultiFunction
            はかり情報ワーク(情報Index).sCapacity = はかり情報(情報Index).sCapacity
            はかり情報ワーク(情報Index).sScale = はかり情報(情報Index).sScale
            はかり情報ワーク(情報Index).iPoint = はかり情報(情報Index).iPoint
            はかり情報ワーク(情報Index).iDispType = はかり情報(情報Index).iDispType

            '記憶なし品番コピー
            tpHinsyuNoMemoryWk(情報Index).iHinbanIndex = tpHinsyuNoMemory(情報Index).iHinbanIndex
            For 品番Index = 0 To UBound(tpHinsyuNoMemoryWk(情報Index).tHinban)
                tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).iMNo = tpHinsyuNoMemory(情報Index).tHinban(品番Index).iMNo
                tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).cName = tpHinsyuNoMemory(情報Index).tHinban(品番Index).cName
                tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).sLower = tpHinsyuNoMemory(情報Index).tHinban(品番Index).sLower
                tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).sUpper = tpHinsyuNoMemory(情報Index).tHinban(品番Index).sUpper
                tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).iPoint = tpHinsyuNoMemory(情報Index).tHinban(品番Index).iPoint
            Next

            '記憶あり品番コピー
            tpHinsyuMemoryWk(情報Index).iHinbanIndex = tpHinsyuMemory(情報Index).iHinbanIndex
            For 品番Index = 0 To UBound(tpHinsyuMemoryWk(情報Index).tHinban)
                tpHinsyuMemoryWk(情報Index).tHinban(品番Index).iMNo = tpHinsyuMemory(情報Index).tHinban(品番Index).iMNo
                tpHinsyuMemoryWk(情報Index).tHinban(品番Index).cName = tpHinsyuMemory(情報Index).tHinban(品番Index).cName
                tpHinsyuMemoryWk(情報Index).tHinban(品番Index).sLower = tpHinsyuMemory(情報Index).tHinban(品番Index).sLower
                tpHinsyuMemoryWk(情報Index).tHinban(品番Index).sUpper = tpHinsyuMemory(情報Index).tHinban(品番Index).sUpper
                tpHinsyuMemoryWk(情報Index).tHinban(品番Index).iPoint = tpHinsyuMemory(情報Index).tHinban(品番Index).iPoint
            Next
        Next

    End Sub

    ''' <summary>
    ''' Copies the work copies back into the live arrays after the settings screen is accepted. With
    ''' bHinsyuClear set, a scale whose iMultiFunction changed has its work product slots cleared
    ''' before they are copied over.
    ''' </summary>
    Public Sub はかり情報設定保存(Optional ByVal bHinsyuClear As Boolean = False)
        Dim 情報Index As Integer
        Dim 品番Index As Integer

        For 情報Index = 1 To 30

            'iniファイル書き込み時扱い
            はかり情報(情報Index).はかり名称 = はかり情報ワーク(情報Index).はかり名称
            はかり情報(情報Index).ポートORアドレス = はかり情報ワーク(情報Index).ポートORアドレス
            はかり情報(情報Index).通信方式 = はかり情報ワーク(情報Index).通信方式
            はかり情報(情報Index).小数点位置 = はかり情報ワーク(情報Index).小数点位置

            ' This comparison must run before iMultiFunction is overwritten a few lines below.
            ' Otherwise the change could not be detected.
            If bHinsyuClear = True And (はかり情報(情報Index).iMultiFunction <> はかり情報ワーク(情報Index).iMultiFunction) Then
                Call psClearHinsyuNoMemory(tpHinsyuNoMemoryWk(情報Index))
                Call psClearHinsyuMemory(tpHinsyuMemoryWk(情報Index))
            End If
            はかり情報(情報Index).iMultiFunction = はかり情報ワーク(情報Index).iMultiFunction
            はかり情報(情報Index).sCapacity = はかり情報ワーク(情報Index).sCapacity
            はかり情報(情報Index).sScale = はかり情報ワーク(情報Index).sScale
            はかり情報(情報Index).iPoint = はかり情報ワーク(情報Index).iPoint
            はかり情報(情報Index).iDispType = はかり情報ワーク(情報Index).iDispType


            '記憶なし品番コピー
            tpHinsyuNoMemory(情報Index).iHinbanIndex = tpHinsyuNoMemoryWk(情報Index).iHinbanIndex
            For 品番Index = 0 To UBound(tpHinsyuNoMemoryWk(情報Index).tHinban)
                tpHinsyuNoMemory(情報Index).tHinban(品番Index).iMNo = tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).iMNo
                tpHinsyuNoMemory(情報Index).tHinban(品番Index).cName = tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).cName
                tpHinsyuNoMemory(情報Index).tHinban(品番Index).sLower = tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).sLower
                tpHinsyuNoMemory(情報Index).tHinban(品番Index).sUpper = tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).sUpper
                tpHinsyuNoMemory(情報Index).tHinban(品番Index).iPoint = tpHinsyuNoMemoryWk(情報Index).tHinban(品番Index).iPoint
            Next

            '記憶あり品番コピー
            tpHinsyuMemory(情報Index).iHinbanIndex = tpHinsyuMemoryWk(情報Index).iHinbanIndex
            For 品番Index = 0 To UBound(tpHinsyuMemoryWk(情報Index).tHinban)
                tpHinsyuMemory(情報Index).tHinban(品番Index).iMNo = tpHinsyuMemoryWk(情報Index).tHinban(品番Index).iMNo
                tpHinsyuMemory(情報Index).tHinban(品番Index).cName = tpHinsyuMemoryWk(情報Index).tHinban(品番Index).cName
                tpHinsyuMemory(情報Index).tHinban(品番Index).sLower = tpHinsyuMemoryWk(情報Index).tHinban(品番Index).sLower
                tpHinsyuMemory(情報Index).tHinban(品番Index).sUpper = tpHinsyuMemoryWk(情報Index).tHinban(品番Index).sUpper
                tpHinsyuMemory(情報Index).tHinban(品番Index).iPoint = tpHinsyuMemoryWk(情報Index).tHinban(品番Index).iPoint
            Next
        Next

    End Sub

    ''' <summary>
    ''' Empties every work setting, and resets every work product slot to the empty marker through
    ''' the two clear routines.
    ''' </summary>
    Public Sub はかり情報ワーククリア()
        Dim 情報Index As Integer
        For 情報Index = 1 To 30
            はかり情報ワーク(情報Index).はかり名称 = ""
            はかり情報ワーク(情報Index).ポートORアドレス = ""
            はかり情報ワーク(情報Index).通信方式 = 0
            はかり情報ワーク(情報Index).小数点位置 = 0
            はかり情報ワーク(情報Index).iMultiFunction = 0
            はかり情報ワーク(情報Index).sCapacity = 0
            はかり情報ワーク(情報Index).sScale = 0
            はかり情報ワーク(情報Index).iPoint = 0
            はかり情報ワーク(情報Index).iDispType = 0

            Call psClearHinsyuNoMemory(tpHinsyuNoMemoryWk(情報Index))
            Call psClearHinsyuMemory(tpHinsyuMemoryWk(情報Index))

        Next
    End Sub

    ''' <summary>
    ''' Fills the 30 rows of the connection-settings grid. All rows are locked first, and only
    ''' configured scales are unlocked. COM ports already in use are removed from the free-port
    ''' list, so the same port is not offered twice.
    ''' </summary>
    Public Sub ポート状態書込()
        Dim i As Integer
        Dim j As Integer
        Dim Rows As Short
        For i = 1 To 30
            Bluetooth通信設定.VSFG.Rows(i).AllowEditing = False
        Next
        Rows = Bluetooth通信設定.VSFG空き.Rows.Count

        For i = 1 To 30
            ' Whether a row counts as configured is taken from the live settings, while the text
            ' shown comes from the work copy.
            If はかり情報(i).ポートORアドレス = "" Then
                Bluetooth通信設定.VSFG(i, 1) = ""
            Else
                Bluetooth通信設定.VSFG(i, 0) = i
                If はかり情報ワーク(i).通信方式 = 通信方式.Serial Then
                    Bluetooth通信設定.VSFG(i, 1) = はかり情報ワーク(i).はかり名称
                    Bluetooth通信設定.VSFG(i, 2) = "COM" & はかり情報ワーク(i).ポートORアドレス
                    ' The For bound is fixed when the loop starts, so the loop exits right after a
                    ' removal. Rows is decremented to keep later scales within the shortened list.
                    For j = 1 To Rows - 1
                        If Bluetooth通信設定.VSFG空き(j, 0) = Bluetooth通信設定.VSFG(i, 2) Then
                            Bluetooth通信設定.VSFG空き.RemoveItem(j)
                            Rows = Rows - 1
                            Exit For
                        End If
                    Next
                Else
                    Bluetooth通信設定.VSFG(i, 1) = はかり情報ワーク(i).はかり名称
                    Bluetooth通信設定.VSFG(i, 2) = "(ZBee用)"
                End If
                Bluetooth通信設定.VSFG.Rows(i).AllowEditing = True
            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns False at the first difference between live and work settings, and True when none is
    ''' found. 小数点位置 and iDispType are not compared.
    ''' </summary>
    Public Function はかり情報差分チェック() As Boolean
        Dim i As Integer
        For i = 1 To 30
            If はかり情報(i).はかり名称 <> はかり情報ワーク(i).はかり名称 Then
                はかり情報差分チェック = False
                Exit Function
            End If
            If はかり情報(i).ポートORアドレス <> はかり情報ワーク(i).ポートORアドレス Then
                はかり情報差分チェック = False
                Exit Function
            End If
            If はかり情報(i).通信方式 <> はかり情報ワーク(i).通信方式 Then
                はかり情報差分チェック = False
                Exit Function
            End If
            If はかり情報(i).iMultiFunction <> はかり情報ワーク(i).iMultiFunction Then
                はかり情報差分チェック = False
                Exit Function
            End If
            If はかり情報(i).sCapacity <> はかり情報ワーク(i).sCapacity Then
                はかり情報差分チェック = False
                Exit Function
            End If
            If はかり情報(i).sScale <> はかり情報ワーク(i).sScale Then
                はかり情報差分チェック = False
                Exit Function
            End If
            If はかり情報(i).iPoint <> はかり情報ワーク(i).iPoint Then
                はかり情報差分チェック = False
                Exit Function
            End If
        Next
        Return True
    End Function
    Public Sub 接続ポート番号配列クリア()
        Dim i As Integer
        For i = 1 To 30
            接続ポート番号(i) = 0
        Next
    End Sub
    Public Sub 機種一覧表示質量バッファクリア()
        Dim i As Integer
        For i = 1 To 30
            機種一覧表示質量バッファ(i) = ""
        Next
    End Sub
    Public Sub 機種一覧表示質量ラベル値設定()
        Dim i As Integer
        For i = 1 To 30
            If はかり情報(i).ポートORアドレス = "" Then
            Else
                重量Label(i).Text = 機種一覧表示質量バッファ(i)
                名称Label(i).Text = pfGetHinsyuDisplay(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False when the name equals any trimmed work name, including the scale currently
    ''' being edited. The name passed in is not trimmed.
    ''' </summary>
    Public Function はかり名称重複チェック(ByVal チェック名称 As String) As Boolean
        Dim i As Integer
        For i = 1 To 30
            If チェック名称 = はかり情報ワーク(i).はかり名称.Trim Then
                Return False
            End If
        Next
        Return True
    End Function
    ''
    ' <summary>
    '  はかり名称のバイト長調整.
    ' </summary>
    ' <param name="Str">処理する文字列を指定してください.</param>
    ' <returns>40byteに調整された文字列を返します.</returns>
    ''
    Public Function CutScaleName(ByVal Str As String) As String
        ' Byte length in Shift_JIS, where half-width characters take 1 byte and full-width
        ' characters take 2.
        Dim bytelen As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(Str)
        Dim i As Integer
        Dim len As Integer
        Dim bytecount As Integer
        If bytelen > 40 Then
            Dim totalcount As Integer
            ' Adds up character byte counts until the total passes 40. i is then the first
            ' character that does not fit. With 21 full-width characters, the total reaches 42 at
            ' i = 20, so 20 characters (40 bytes) are kept.
            For i = 0 To Str.Length
                bytecount = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(Str.Substring(i, 1))
                totalcount = totalcount + bytecount
                If totalcount > 40 Then
                    Exit For
                End If
            Next
            len = i
            CutScaleName = Str.Substring(0, len)
        Else
            CutScaleName = Str
        End If
    End Function

    ''' <summary>
    ''' Adds a column of the chosen DataTypes code to a table in the open database. The string code
    ''' is compared with the enum values through implicit conversion. An unknown code returns False
    ''' without a message, and a DAO error (such as a duplicate column name) shows a message and
    ''' returns False.
    ''' </summary>
    Public Function DB列追加(ByVal テーブル名 As String, ByVal ヘッダ名 As String, ByVal データ型 As String) As Boolean
        Try
            Dim TD As DAO.TableDef
            Dim field As DAO.Field

            TD = データベース.TableDefs(テーブル名)
            Select Case データ型
                Case DataTypes.Text型
                    field = TD.CreateField(ヘッダ名, DAO.DataTypeEnum.dbText)
                Case DataTypes.Single型
                    field = TD.CreateField(ヘッダ名, DAO.DataTypeEnum.dbSingle)
                Case DataTypes.Double型
                    field = TD.CreateField(ヘッダ名, DAO.DataTypeEnum.dbDouble)
                Case DataTypes.Integer型
                    field = TD.CreateField(ヘッダ名, DAO.DataTypeEnum.dbInteger)
                Case DataTypes.Long型
                    field = TD.CreateField(ヘッダ名, DAO.DataTypeEnum.dbLong)
                Case DataTypes.Date型
                    field = TD.CreateField(ヘッダ名, DAO.DataTypeEnum.dbDate)
                Case Else
                    Return False
            End Select
            TD.Fields.Append(field)

            field = Nothing
            TD = Nothing
            Return True
        Catch
            MessageBox.Show("列の追加ができませんでした。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes a header column by name, searching only from position ヘッダ開始列 onward, so the four
    ''' fixed columns stay. If no field matches, the function ends without a Return and gives False,
    ''' the Boolean default. Errors also give False.
    ''' </summary>
    Public Function DB列削除(ByVal テーブル名 As String, ByVal ヘッダ名 As String) As Boolean
        Try
            Dim i As Integer
            Dim TD As DAO.TableDef
            TD = データベース.TableDefs(テーブル名)
            For i = ヘッダ開始列 To TD.Fields.Count
                If ヘッダ名 = TD.Fields(i - 1).Name Then
                    TD.Fields.Delete(ヘッダ名)
                    Return True
                End If
            Next
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the text from the first occurrence of the marker onward, including the marker, or ""
    ''' when it does not occur.
    ''' </summary>
    Public Function SetStartStr(ByVal Str As String, ByVal SeekStartStr As String) As String
        If Str.IndexOf(SeekStartStr) <> -1 Then
            SetStartStr = Str.Substring(Str.IndexOf(SeekStartStr))
        Else
            SetStartStr = ""
        End If
    End Function

    ''' <summary>
    ''' Returns everything after the first CR. Text without a CR gives "". For "AB", CR, "CD" the
    ''' result is "CD".
    ''' </summary>
    Public Function CutCR(ByVal Str As String) As String
        If Str.IndexOf(CR) <> -1 Then
            CutCR = Str.Substring(Str.IndexOf(CR) + 1)
        Else
            CutCR = ""
        End If
    End Function

    ''' <summary>
    ''' Searches for SYN only within the text up to and including the first CR, after removing that
    ''' part's last 16 characters. The SYN found therefore has at least 16 characters behind it
    ''' before the end. The result is the original string from that SYN on, including anything after
    ''' the CR.
    ''' </summary>
    Public Function SetStartSYN(ByVal Str As String) As String
        Dim 作業文字列 As String
        作業文字列 = Str
        If 作業文字列.IndexOf(CR) <> -1 Then
            作業文字列 = 作業文字列.Substring(0, 作業文字列.IndexOf(CR) + 1)
        End If
        If 作業文字列.Length > 16 Then
            作業文字列 = 作業文字列.Substring(0, 作業文字列.Length - 16)
        End If
        Dim 終端位置 As Integer = 作業文字列.LastIndexOf(SYN)
        If 終端位置 <> -1 Then
            SetStartSYN = Str.Substring(終端位置)
        Else
            SetStartSYN = ""
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Same search as SetStartSYN, but returns the 16 characters right after that SYN, in upper
    ''' case.
    ''' </summary>
    Public Function SetAdrStr(ByVal Str As String) As String

        Dim 作業文字列 As String
        作業文字列 = Str
        If 作業文字列.IndexOf(CR) <> -1 Then
            作業文字列 = 作業文字列.Substring(0, 作業文字列.IndexOf(CR) + 1)
        End If
        作業文字列 = 作業文字列.Substring(0, 作業文字列.Length - 16)

        Dim 終端位置 As Integer = 作業文字列.LastIndexOf(SYN)
        If 終端位置 <> -1 Then
            SetAdrStr = 作業文字列.Substring(終端位置 + 1, 16).ToUpper
        Else
            SetAdrStr = ""
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Length up to and including the first CR, or 0 when there is none. For "AB", CR the result is
    ''' 3.
    ''' </summary>
    Public Function StrLenToCR(ByVal Str As String) As Integer
        If Str.IndexOf(CR) <> -1 Then
            StrLenToCR = Str.IndexOf(CR) + 1
        Else
            StrLenToCR = 0
        End If
    End Function

    ''' <summary>
    ''' XORs the character codes of the whole string and compares the result with the code of the
    ''' first character of BCCStr. For "AB", 41 XOR 42 gives 03.
    ''' </summary>
    Public Function CheckBCC(ByVal Str As String, ByVal BCCStr As String) As Boolean
        Dim BCC As Integer
        Dim i As Integer
        For i = 0 To Str.Length - 1
            BCC = BCC Xor Asc(Str.Substring(i, 1))
        Next
        If BCC = Asc(BCCStr) Then
            CheckBCC = True
        Else
            CheckBCC = False
        End If
    End Function

    ''' <summary>
    ''' Counts the digits after the decimal point of a received value: "12.345" gives 6 - 2 - 1 = 3.
    ''' A changed count updates the scale and its INI key DS right away.
    ''' </summary>
    Public Sub SetDecimalSepa(ByVal No As Short, ByVal Str As String)
        Dim result As Short

        If Str.IndexOf(".") <> -1 Then
            result = Str.Length - Str.IndexOf(".") - 1
        Else
            result = 0
        End If
        If はかり情報(No).小数点位置 <> result Then
            はかり情報(No).小数点位置 = result
            WritePrivateProfileString("Port", "DS" & No, result, iniファイル名)
        End If
    End Sub

    ''' <summary>
    ''' Builds a String.Format pattern with the scale's decimal places: 2 gives "{0:0.00}" and 0
    ''' gives "{0:0}".
    ''' </summary>
    Public Function getDSFormat(ByVal No As Short) As String
        Dim i As Short
        Dim Ds As String
        Ds = "0."
        If はかり情報(No).小数点位置 = 0 Then
            getDSFormat = "{0:0}"
        Else
            For i = 1 To はかり情報(No).小数点位置
                Ds = Ds + "0"
            Next i
            getDSFormat = "{0:" + Ds + "}"
        End If
    End Function
    Public Sub 受信プロトコル配列クリア()
        Dim i As Integer

        For i = 1 To 30
            受信プロトコル(i) = ""
        Next

    End Sub

    ''' <summary>
    ''' Maps the stored unit code to its symbol. Any unknown or empty code gives "".
    ''' </summary>
    Public Function GetUnitStr(ByVal UnitCode As String) As String
        Dim UnitStr As String
        Select Case UnitCode
            Case "1"
                UnitStr = "g"
            Case "2"
                UnitStr = "kg"
            Case "3"
                UnitStr = "t"
            Case "4"
                UnitStr = "lb"
            Case "5"
                UnitStr = "oz"
            Case Else
                UnitStr = ""
        End Select
        GetUnitStr = UnitStr

    End Function


    ''' <summary>
    ''' Redraws the received list only when it is visible.
    ''' </summary>
    Public Sub 受信リスト更新()
        If 受信リスト.Visible Then
            受信リスト.全受信データ書込()
        End If
    End Sub

    ''
    ' <summary>
    '  受信時にDebugLog出力が許可されている場合、Debug情報書込み.
    ' </summary>
    ' <param name="Str">debug情報を指定してください.</param>
    ''
    Public Sub WriteRcvLog(ByVal Str As String)
        ' Runs only when LogExp is 1. The text is appended as it is, without a newline, to a
        ' UTF-16 file named after today's date.
        If LogExp = 1 Then
            Dim Log As New StreamWriter(My.Application.Info.DirectoryPath & "\Log\" & My.Computer.Clock.LocalTime.Date.ToString("yyyyMMdd") & ".txt", True, System.Text.Encoding.Unicode)
            Log.Write(Str)
            Log.Close()
        End If
    End Sub

    ''
    ' <summary>
    '  Logファイル保存フォルダの自動作成.
    ' </summary>
    ''
    Public Sub CreateLogFolder()
        ' Creates the Log folder under the program directory if it does not exist.
        If Not Directory.Exists(My.Application.Info.DirectoryPath & "\Log") Then
            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Log")
        End If
    End Sub
    ''
    ' <summary>
    '  Logファイルの最大数を10に設定する.
    ' </summary>
    ''
    Public Sub DeleteLogFile()
        'ディレクトリをセットする
        Dim di As New DirectoryInfo(My.Application.Info.DirectoryPath & "\Log")
        ' Keeps the 10 newest daily .txt logs. Names made of eight digits sort alphabetically in
        ' date order, so after sorting the oldest come first. With 12 files, entries 0 and 1 are
        ' deleted.
        Dim FileAll As New ArrayList()
        Dim FileHit As New ArrayList()
        Dim i As Integer
        '取得するファイルとディレクトリをArrayListに追加
        FileAll.AddRange(di.GetFiles("*.txt", SearchOption.TopDirectoryOnly))
        For i = 0 To FileAll.Count - 1
            If System.Text.RegularExpressions.Regex.IsMatch(FileAll(i).Name, "^[0-9]{8}.txt$") Then
                FileHit.Add(FileAll(i).Name)
            End If
        Next
        FileHit.Sort()
        '検索にヒットしたファイルの中古いファイルを削除
        If FileHit.Count > 10 Then
            For i = 0 To FileHit.Count - 1 - 10
                File.Delete(di.FullName & "\" & FileHit(i).ToString)
            Next
        End If
    End Sub

    ''
    ' <summary>
    '  受信データのファイルサイズが1.8GBを超えている場合ポップアップを表示する.
    ' </summary>
    ''
    Public Sub DBSizeCheck()
        ' The threshold 1800 * 1000 * 1000 is 1,800,000,000 bytes, which still fits in Integer
        ' arithmetic. A missing file is not checked.
        Dim fi As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\ReceivedData.mdb")
        If fi.Exists() Then
            Dim sz As Long = fi.Length()
            If sz > 1800 * 1000 * 1000 Then
                MessageBox.Show( _
                "受信データの容量が" & "1.8GB" & "を超えています。" & CR & "設定画面で受信データの削除をするよう設定してください。", _
                My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub


    ''
    ' <summary>
    '  マスタデータテーブルを配列にコピーする.
    ' </summary>
    ' <returns>成功した場合、trueを失敗した場合、falseを返す.</returns>
    ''
    Public Function pfGetMaster(ByVal lst As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean
        ' Reloads the grid from マスタデータ, keeping header row 0 and adding one row per record with
        ' MNo, name, lower, upper and decimal places in columns 0 to 4. On any error a message is
        ' shown and the result is False.
        Dim strSQL As String
        Dim Rec As Recordset
        Dim bpRC As Boolean = True
        Try
            strSQL = "SELECT * FROM マスタデータ;"
            Rec = データベース.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

            lst.Rows.Count = 1
            While Not Rec.EOF
                lst.Rows.Count += 1
                lst.Item(lst.Rows.Count - 1, 0) = フィールド読み出し("MNo", Rec)
                lst.Item(lst.Rows.Count - 1, 1) = フィールド読み出し("品名", Rec)
                lst.Item(lst.Rows.Count - 1, 2) = フィールド読み出し("下限値", Rec)
                lst.Item(lst.Rows.Count - 1, 3) = フィールド読み出し("上限値", Rec)
                lst.Item(lst.Rows.Count - 1, 4) = フィールド読み出し("小数点", Rec)
                Rec.MoveNext()
            End While
            Rec.Close()
        Catch ex As Exception
            MsgBox("マスタデータテーブルの読み込みに失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
        End Try
        Return bpRC
    End Function

    ''' <summary>
    ''' Rebuilds the no-memory product slots. Each scale gets slots 0 to 1 in both the live and the
    ''' work array, and the live slots are cleared (index 1, MNo -1). Each joined row is then stored
    ''' in the scale's current slot, so 品番 is ignored and a later row for the same scale replaces an
    ''' earlier one.
    ''' </summary>
    Public Function pfGetHakariNoMemory() As Boolean
        Dim strSQL As String
        Dim iHakari As Integer
        Dim iHinban As Integer
        Dim idx As Integer
        Dim Rec As Recordset
        Dim bpRC As Boolean = True

        For idx = 0 To UBound(tpHinsyuNoMemory)
            ReDim tpHinsyuNoMemory(idx).tHinban(1)
            ReDim tpHinsyuNoMemoryWk(idx).tHinban(1)

            psClearHinsyuNoMemory(tpHinsyuNoMemory(idx))
        Next

        Try


            strSQL = "SELECT hak.はかりNo, hak.品番, mst.* "
            ' The inner join skips assignments whose MNo no longer exists in マスタデータ, and leaves
            ' those slots empty.
            strSQL &= "FROM はかり別設定_記憶なし AS hak INNER JOIN マスタデータ AS mst ON hak.MNo=mst.MNo;"
            Rec = データベース.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

            While Not Rec.EOF
                ' はかりNo from the table indexes the array directly. A value outside 0 to 30 raises
                ' an error, which the Catch reports.
                iHakari = フィールド読み出し("はかりNo", Rec)
                iHinban = tpHinsyuNoMemory(iHakari).iHinbanIndex
                tpHinsyuNoMemory(iHakari).tHinban(iHinban).iMNo = フィールド読み出し("MNo", Rec)
                tpHinsyuNoMemory(iHakari).tHinban(iHinban).cName = フィールド読み出し("品名", Rec)
                tpHinsyuNoMemory(iHakari).tHinban(iHinban).sLower = フィールド読み出し("下限値", Rec)
                tpHinsyuNoMemory(iHakari).tHinban(iHinban).sUpper = フィールド読み出し("上限値", Rec)
                tpHinsyuNoMemory(iHakari).tHinban(iHinban).iPoint = フィールド読み出し("小数点", Rec)
                Rec.MoveNext()
            End While
            Rec.Close()
        Catch ex As Exception
            MsgBox("はかり別設定_記憶なしテーブルの読み込みに失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
        End Try

        Return bpRC
    End Function

    ''' <summary>
    ''' Rebuilds the memory product slots with 100 slots (0 to 99) per scale in both the live and
    ''' the work array. Each joined row goes into the slot given by its 品番.
    ''' </summary>
    Public Function pfGetHakariMemory() As Boolean
        Dim strSQL As String
        Dim iHakari As Integer
        Dim iHinban As Integer
        Dim idx As Integer
        Dim Rec As Recordset
        Dim bpRC As Boolean = True


        For idx = 0 To UBound(tpHinsyuMemory)
            ' Work arrays are sized here as well, because はかり情報ワーク設定 copies using their bounds.
            ReDim tpHinsyuMemory(idx).tHinban(99)
            ReDim tpHinsyuMemoryWk(idx).tHinban(99)
            psClearHinsyuMemory(tpHinsyuMemory(idx))
        Next

        Try

            strSQL = "SELECT hak.はかりNo, hak.品番, mst.* "
            strSQL &= "FROM はかり別設定_記憶あり AS hak INNER JOIN マスタデータ AS mst ON hak.MNo=mst.MNo;"
            Rec = データベース.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

            While Not Rec.EOF
                iHakari = フィールド読み出し("はかりNo", Rec)
                iHinban = フィールド読み出し("品番", Rec)
                tpHinsyuMemory(iHakari).tHinban(iHinban).iMNo = フィールド読み出し("MNo", Rec)
                tpHinsyuMemory(iHakari).tHinban(iHinban).cName = フィールド読み出し("品名", Rec)
                tpHinsyuMemory(iHakari).tHinban(iHinban).sLower = フィールド読み出し("下限値", Rec)
                tpHinsyuMemory(iHakari).tHinban(iHinban).sUpper = フィールド読み出し("上限値", Rec)
                tpHinsyuMemory(iHakari).tHinban(iHinban).iPoint = フィールド読み出し("小数点", Rec)
                Rec.MoveNext()
            End While
            Rec.Close()
        Catch ex As Exception
            MsgBox("はかり別設定_記憶ありテーブルの読み込みに失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
        End Try

        Return bpRC
    End Function

    ''' <summary>
    ''' Lists each configured scale with its name and number. When a current product is set, columns
    ''' 2 to 6 get its MNo, name, limits and decimal places, and columns 7 and 8 get False. Scales
    ''' without a product keep those cells empty.
    ''' </summary>
    Public Sub psSetHakariNoMemory(ByVal lst As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim iHakari As Integer
        Dim iHinban As Integer

        lst.Rows.Count = 1
        For iHakari = 1 To 30
            If はかり情報(iHakari).ポートORアドレス = "" Then
            Else
                lst.Rows.Count += 1

                lst.SetData(lst.Rows.Count - 1, 0, はかり情報(iHakari).はかり名称)
                lst.SetData(lst.Rows.Count - 1, 1, iHakari)

                iHinban = tpHinsyuNoMemory(iHakari).iHinbanIndex
                '品番１も登録なし
                If tpHinsyuNoMemory(iHakari).tHinban(iHinban).iMNo = -1 Then
                    '上位項目(No、品名、下限、上限、小数点桁)は空
                    Continue For
                Else
                    lst.SetData(lst.Rows.Count - 1, 2, tpHinsyuNoMemory(iHakari).tHinban(iHinban).iMNo)
                    lst.SetData(lst.Rows.Count - 1, 3, tpHinsyuNoMemory(iHakari).tHinban(iHinban).cName)
                    lst.SetData(lst.Rows.Count - 1, 4, tpHinsyuNoMemory(iHakari).tHinban(iHinban).sLower)
                    lst.SetData(lst.Rows.Count - 1, 5, tpHinsyuNoMemory(iHakari).tHinban(iHinban).sUpper)
                    lst.SetData(lst.Rows.Count - 1, 6, tpHinsyuNoMemory(iHakari).tHinban(iHinban).iPoint)
                    lst.SetData(lst.Rows.Count - 1, 7, False)
                    lst.SetData(lst.Rows.Count - 1, 8, False)

                End If

            End If
        Next


        lst.AutoSizeCols(0, 0, 0)
    End Sub

    ''' <summary>
    ''' Shows one scale's memory products with the grid row number equal to the slot number. The
    ''' grid therefore needs a row for every slot up to 99. Slot 0 is never listed, and content is
    ''' cleared below the header and right of column 0 first.
    ''' </summary>
    Public Sub psSetHakariMemory(ByVal iHakari As Integer, ByVal lst As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim iHinban As Integer

        lst.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, lst.GetCellRange(1, 1, lst.Rows.Count - 1, lst.Cols.Count - 1))

        For iHinban = 1 To UBound(tpHinsyuMemory(iHakari).tHinban)
            If tpHinsyuMemory(iHakari).tHinban(iHinban).iMNo = -1 Then
                Continue For
            Else
                lst.SetData(iHinban, 1, tpHinsyuMemory(iHakari).tHinban(iHinban).iMNo)
                lst.SetData(iHinban, 2, tpHinsyuMemory(iHakari).tHinban(iHinban).cName)
                lst.SetData(iHinban, 3, tpHinsyuMemory(iHakari).tHinban(iHinban).sLower)
                lst.SetData(iHinban, 4, tpHinsyuMemory(iHakari).tHinban(iHinban).sUpper)
                lst.SetData(iHinban, 5, tpHinsyuMemory(iHakari).tHinban(iHinban).iPoint)
                lst.SetData(iHinban, 6, False)
                lst.SetData(iHinban, 7, False)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Adds one master row. A duplicate MNo breaks the primary index and ends up in the Catch,
    ''' which shows a message and returns False.
    ''' </summary>
    Public Function pfAddMaster(ByVal mst As T_Master) As Boolean
        Dim strSQL As String
        Dim bpRC As Boolean = True


        strSQL = "SELECT * FROM マスタデータ;"
        Dim Rec As Recordset
        Rec = データベース.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

        Try
            Rec.AddNew()
            Rec.Fields("MNo").Value = mst.iMNo
            Rec.Fields("品名").Value = mst.cName
            Rec.Fields("下限値").Value = mst.sLower
            Rec.Fields("上限値").Value = mst.sUpper
            Rec.Fields("小数点").Value = mst.iPoint
            Rec.Update(1, False)
        Catch ex As Exception
            MsgBox("マスタデータの追加に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
        End Try
        Rec.Close()
        Return bpRC

    End Function

    ''' <summary>
    ''' Changes the master row found by its old MNo (the MNo itself may change). Both assignment
    ''' tables and the live product slots are then repointed from the old MNo to the new one. A
    ''' failure at any step returns False at once, and later steps are not run.
    ''' </summary>
    Public Function pfUpdateMaster(ByVal mst As T_Master, ByVal iOrgMNo As Integer) As Boolean
        Dim idx As Integer
        Dim iHinban As Integer
        Dim strSQL As String
        Dim bpRC As Boolean = True
        strSQL = "SELECT * FROM マスタデータ WHERE MNo =" & iOrgMNo.ToString & ";"
        Dim Rec As Recordset
        Rec = データベース.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

        Try
            ' When no row has iOrgMNo, Edit raises an error and the Catch reports it.
            Rec.Edit()
            Rec.Fields("MNo").Value = mst.iMNo
            Rec.Fields("品名").Value = mst.cName
            Rec.Fields("下限値").Value = mst.sLower
            Rec.Fields("上限値").Value = mst.sUpper
            Rec.Fields("小数点").Value = mst.iPoint
            Rec.Update(1, False)
        Catch ex As Exception
            MsgBox("マスタデータの更新に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
            Rec.Close()
            GoTo sub_exit
        End Try
        Rec.Close()

        Try
            strSQL = "UPDATE はかり別設定_記憶なし SET MNo=" & mst.iMNo.ToString & " WHERE MNo=" & iOrgMNo.ToString & ";"

            データベース.Execute(strSQL)
        Catch ex As Exception
            MsgBox("はかり別設定(記憶なし)テーブルの更新に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
            GoTo sub_exit
        End Try
        For idx = 0 To UBound(tpHinsyuNoMemory)
            ' Only slot 1 is checked, because that is the only slot the no-memory arrays use.
            If tpHinsyuNoMemory(idx).tHinban(1).iMNo = iOrgMNo Then
                tpHinsyuNoMemory(idx).tHinban(1) = mst
            End If
        Next

        Try
            strSQL = "UPDATE はかり別設定_記憶あり SET MNo=" & mst.iMNo.ToString & " WHERE MNo=" & iOrgMNo.ToString & ";"
            データベース.Execute(strSQL)
        Catch ex As Exception
            MsgBox("はかり別設定(記憶あり)テーブルの更新に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
            GoTo sub_exit
        End Try
        For idx = 0 To UBound(tpHinsyuMemory)
            For iHinban = 0 To UBound(tpHinsyuMemory(idx).tHinban)

                If tpHinsyuMemory(idx).tHinban(iHinban).iMNo = iOrgMNo Then
                    tpHinsyuMemory(idx).tHinban(iHinban) = mst
                End If
            Next
        Next

sub_exit:
        Return bpRC
    End Function

    ''' <summary>
    ''' Deletes the master row and every assignment of its MNo, and empties matching live slots. A
    ''' failed master delete sets False but does not stop the assignment cleanup, while a failed
    ''' table delete stops at once.
    ''' </summary>
    Public Function pfDeleteMaster(ByVal mst As T_Master) As Boolean
        Dim idx As Integer
        Dim iHinban As Integer
        Dim strSQL As String
        Dim bpRC As Boolean = True
        strSQL = "SELECT * FROM マスタデータ WHERE MNo =" & mst.iMNo.ToString & ";"
        Dim Rec As Recordset
        Rec = データベース.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)

        Try
            Rec.Delete()
        Catch ex As Exception
            MsgBox("マスタデータの削除に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
        End Try
        Rec.Close()

        Try
            strSQL = "DELETE FROM はかり別設定_記憶なし WHERE MNo=" & mst.iMNo.ToString & ";"
            データベース.Execute(strSQL)
        Catch ex As Exception
            MsgBox("はかり別設定(記憶なし)テーブルの削除に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
            GoTo sub_exit
        End Try
        For idx = 0 To UBound(tpHinsyuNoMemory)
            If tpHinsyuNoMemory(idx).tHinban(1).iMNo = mst.iMNo Then
                psClearMaster(tpHinsyuNoMemory(idx).tHinban(1))
            End If
        Next

        Try
            strSQL = "DELETE FROM はかり別設定_記憶あり WHERE MNo=" & mst.iMNo.ToString & ";"
            データベース.Execute(strSQL)
        Catch ex As Exception
            MsgBox("はかり別設定(記憶あり)テーブルの更新に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
            GoTo sub_exit
        End Try
        For idx = 0 To UBound(tpHinsyuMemory)
            For iHinban = 0 To UBound(tpHinsyuMemory(idx).tHinban)
                If tpHinsyuMemory(idx).tHinban(iHinban).iMNo = mst.iMNo Then
                    psClearMaster(tpHinsyuMemory(idx).tHinban(iHinban))
                End If
            Next
        Next

sub_exit:
        Return bpRC
    End Function

    ''' <summary>
    ''' Inserts or updates the single row for a (scale, product number) pair in the table chosen by
    ''' memory, so repeated calls never create duplicates.
    ''' </summary>
    Public Function pfUpdateHakariSettings(ByVal memory As Boolean, ByVal hakari As Integer, ByVal hinban As Integer, ByVal mno As Integer) As Boolean
        Dim strSQL As String

        Dim bpRC As Boolean = True

        Dim strTblName As String = IIf(memory, "はかり別設定_記憶あり", "はかり別設定_記憶なし")
        Dim Rec As Recordset
        strSQL = "SELECT * FROM " & strTblName & " WHERE はかりNo=" & hakari.ToString & " AND 品番=" & hinban.ToString & ";"
        Rec = データベース.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges, LockTypeEnum.dbOptimistic)
        Try
            If Rec.EOF Then
                Rec.AddNew()
            Else
                Rec.Edit()
            End If
            Rec.Fields("はかりNo").Value = hakari
            Rec.Fields("品番").Value = hinban
            Rec.Fields("MNo").Value = mno
            Rec.Update(1, False)
        Catch ex As Exception
            MsgBox("はかり別設定情報の更新に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
        End Try
        Rec.Close()
        Return bpRC

    End Function

    ''' <summary>
    ''' The no-memory layout uses slot 1, so the current index is reset to 1.
    ''' </summary>
    Public Sub psClearHinsyuNoMemory(ByRef tHinsyu As T_Hinsyu)
        Dim idx As Integer
        tHinsyu.iHinbanIndex = 1
        For idx = 0 To UBound(tHinsyu.tHinban)
            psClearMaster(tHinsyu.tHinban(idx))
        Next
    End Sub
    ''' <summary>
    ''' The memory layout counts slots from 0, so the current index is reset to 0.
    ''' </summary>
    Public Sub psClearHinsyuMemory(ByRef tHinsyu As T_Hinsyu)
        Dim idx As Integer
        tHinsyu.iHinbanIndex = 0
        For idx = 0 To UBound(tHinsyu.tHinban)
            psClearMaster(tHinsyu.tHinban(idx))
        Next
    End Sub
    Public Sub psClearMaster(ByRef tMst As T_Master)
        ' -1 marks an empty slot. Callers test for -1 or for a negative value before they use a
        ' slot.
        tMst.iMNo = -1
        tMst.cName = ""
        tMst.sLower = 0
        tMst.sUpper = 0
        tMst.iPoint = 0
    End Sub


    ''' <summary>
    ''' Doubles every single quote, so the text can sit inside a quoted SQL literal: "O'K" becomes
    ''' "O''K".
    ''' </summary>
    Public Function pfAddQuotes(ByVal cString As String) As String
        Dim cTemp As String
        Dim chr As String
        Dim Idx As Integer

        cTemp = ""
        For Idx = 1 To Len(cString)
            chr = Mid(cString, Idx, 1)

            If chr = "'" Then
                cTemp = cTemp & chr
            End If

            cTemp = cTemp & chr

        Next

        Return (cTemp)

    End Function

    ''
    ' <summary>
    '  設定画面用の付加情報文字列をセットします.
    ' </summary>
    ' <param name="iHakari">品種情報の表示を希望するはかり番号を指定してください.</param>
    ' <returns>表示する品種情報の文字列が返されます.</returns>
    ''
    Public Function pfGetHinsyuDisplay(ByVal iHakari As Integer) As String
        ' Serial scales, multi-function type 2 and scales without a current product all get "".
        ' Otherwise iDispType 0 shows the name, 1 shows the lower limit, and any other value shows
        ' the upper limit. The prefix is part of the numeric format string, so a lower limit of
        ' 12.5 with 2 decimals gives "下限：12.50".
        Dim cRC As String
        Dim cFormat As String
        Dim tMst As T_Master

        cRC = ""

        If はかり情報(iHakari).通信方式 = 通信方式.Serial Then
            Return cRC
        End If

        If はかり情報(iHakari).iMultiFunction = 2 Then
            Return cRC
        End If

        tMst = pfGetCurrentMaster(iHakari)

        If tMst.iMNo < 0 Then
            Return cRC
        End If

        Select Case はかり情報(iHakari).iDispType
            Case 0
                cRC = tMst.cName
            Case 1
                cFormat = New String("0", tMst.iPoint)
                cFormat = "下限：" & IIf(cFormat = "", "0", "0." & cFormat)
                cRC = tMst.sLower.ToString(cFormat)
            Case Else
                cFormat = New String("0", tMst.iPoint)
                cFormat = "上限：" & IIf(cFormat = "", "0", "0." & cFormat)
                cRC = tMst.sUpper.ToString(cFormat)
        End Select
        Return cRC
    End Function

    ''
    ' <summary>
    '  指定された計量機のカレント品番のマスター情報を返す.
    ' </summary>
    ' <param name="iHakari">データを取得したいはかりNo.を指定してください.</param>
    ' <returns>カレント品番マスターデータ</returns>
    ''
    Public Function pfGetCurrentMaster(ByVal iHakari As Integer) As T_Master

        ' Returns a copy of the scale's current slot from the array chosen by bpHakariMemory. An
        ' empty slot has iMNo -1.
        If bpHakariMemory = True Then
            Return tpHinsyuMemory(iHakari).tHinban(tpHinsyuMemory(iHakari).iHinbanIndex)
        Else
            Return tpHinsyuNoMemory(iHakari).tHinban(tpHinsyuNoMemory(iHakari).iHinbanIndex)
        End If

    End Function

    ''
    ' <summary>
    '  上下限値を送信できるはかりかどうかをチェックする.
    ' </summary>
    Public Function pfCheckHakariEnabled(ByVal index As Integer, ByVal lower As Single, ByVal upper As Single, ByVal point As Integer) As Boolean
        ' All checks must pass: the scale is configured, is not serial, has iMultiFunction other
        ' than 2, has both limits within its capacity, has a positive scale interval, has both
        ' limits that are exact multiples of that interval, and has the same decimal places as the
        ' product.
        pfCheckHakariEnabled = False

        If はかり情報(index).ポートORアドレス = "" Then
            Exit Function
        End If

        If はかり情報(index).通信方式 = 通信方式.Serial Then         'RS232C排反
            Exit Function
        End If

        If はかり情報(index).iMultiFunction = 2 Then
            Exit Function
        End If

        If (はかり情報(index).sCapacity < upper) Or (はかり情報(index).sCapacity < lower) Then '最大秤量値以下かチェック
            Exit Function
        End If

        If はかり情報(index).sScale <= 0 Then
            Exit Function
        End If

        ' Converting to Decimal gives an exact remainder. 0.3 Mod 0.1 is 0 in Decimal, which
        ' binary floating-point Mod would not give.
        If (CDec(upper) Mod CDec(はかり情報(index).sScale)) <> 0 Then
            Exit Function
        End If

        If (CDec(lower) Mod CDec(はかり情報(index).sScale)) <> 0 Then
            Exit Function
        End If

        If point <> はかり情報(index).iPoint Then
            Exit Function
        End If

        pfCheckHakariEnabled = True

    End Function

    ''
    ' <summary>
    '  上下限を送信する.
    ' </summary>
    ' <remarks>チェックが終わっていることを前提としています.</remarks>
    Public Function pfSendSetting(ByVal iHakari As Integer, ByVal iHinban As Integer, ByVal tMst As T_Master) As Integer
        ' Sends the product number, then the lower limit, then the upper limit to one ZBee scale.
        ' Each value goes in its own exchange: ENQ to open, a data frame, then EOT to close, and
        ' every step waits for pfGetResponse. Returns 0 on success and -1 on a timeout. After a
        ' data-step failure a closing EOT is still sent, while a failed EOT returns at once.
        Dim cTempData As String
        Dim cTempPoint As String
        Dim cTempCommand As String
        Dim cTempHead As String
        Dim ipSequence As Integer
        Dim ipRetCode As Integer

        ipSequence = 0
        ipRetCode = 0

        cTempPoint = New String("0", tMst.iPoint)
        ' iPoint 2 gives "0.00", and iPoint 0 gives "0".
        cTempPoint = IIf(cTempPoint = "", "0", "0." & cTempPoint)


        cpZBeeAddress = はかり情報(iHakari).ポートORアドレス
        '2 スレーブ選択



        ipSequence = 1

        cTempCommand = ESC & "W" & cpZBeeAddress & ENQ

        Call CommPortSend(ZBPortIndex, cTempCommand) '1

        ipRetCode = pfGetResponse(ZBTimeOut) '2
        If ipRetCode <> 0 Then
            GoTo gotError
        End If

        'データフレームの作成
        ipSequence = 2
        cTempData = iHinban.ToString("00")
        ' Frame body: "01", two spaces, STX, the two-letter code, the value, a comma and ETX. The
        ' BCC of the body and a CR follow it, with ESC W, the address and SOH SOH in front.
        cTempData = "01  " & STX & "CD" & cTempData & "," & ETX
        cTempCommand = ESC & "W" & cpZBeeAddress & SOH & SOH & cTempData & pfGetBCC(cTempData) & CR
        Call CommPortSend(ZBPortIndex, cTempCommand) '3
        ipRetCode = pfGetResponse(ZBTimeOut) '4
        If ipRetCode <> 0 Then
            GoTo gotError
        End If

        ipSequence = 3
        cTempCommand = ESC & "W" & cpZBeeAddress & EOT
        Call CommPortSend(ZBPortIndex, cTempCommand) '5
        ipRetCode = pfGetResponse(ZBTimeOut)
        If ipRetCode <> 0 Then
            GoTo sub_exit
        End If

        ipSequence = 4
        cTempCommand = ESC & "W" & cpZBeeAddress & ENQ
        Call CommPortSend(ZBPortIndex, cTempCommand) '6
        ipRetCode = pfGetResponse(ZBTimeOut)
        If ipRetCode <> 0 Then
            GoTo gotError
        End If

        ipSequence = 5
        ' iMultiFunction 0 sends the value under PL (and PH for the upper limit). Any other type
        ' uses LL and LH.
        cTempHead = IIf(はかり情報(iHakari).iMultiFunction = 0, "PL", "LL")
        cTempData = tMst.sLower.ToString(cTempPoint)

        If cTempData.Length > 6 Then
            cTempData = cTempData.Substring(0, 6)
        End If

        ' The value is cut to 6 characters and right-aligned in a 6-character field: 12.5 with 2
        ' decimals becomes " 12.50".
        cTempData = Right("      " & cTempData, 6)
        cTempData = "01  " & STX & cTempHead & cTempData & "," & ETX
        cTempCommand = ESC & "W" & cpZBeeAddress & SOH & SOH & cTempData & pfGetBCC(cTempData) & CR
        Call CommPortSend(ZBPortIndex, cTempCommand) '7
        ipRetCode = pfGetResponse(ZBTimeOut) '8
        If ipRetCode <> 0 Then
            GoTo gotError
        End If

        ipSequence = 6
        cTempCommand = ESC & "W" & cpZBeeAddress & EOT
        Call CommPortSend(ZBPortIndex, cTempCommand) '9
        ipRetCode = pfGetResponse(ZBTimeOut)
        If ipRetCode <> 0 Then
            GoTo sub_exit
        End If

        ipSequence = 7
        cTempCommand = ESC & "W" & cpZBeeAddress & ENQ
        Call CommPortSend(ZBPortIndex, cTempCommand) '10
        ipRetCode = pfGetResponse(ZBTimeOut)
        If ipRetCode <> 0 Then
            GoTo gotError
        End If

        ipSequence = 8
        cTempHead = IIf(はかり情報(iHakari).iMultiFunction = 0, "PH", "LH")
        cTempData = tMst.sUpper.ToString(cTempPoint)

        If cTempData.Length > 6 Then
            cTempData = cTempData.Substring(0, 6)
        End If

        cTempData = Right("      " & cTempData, 6)
        cTempData = "01  " & STX & cTempHead & cTempData & "," & ETX
        cTempCommand = ESC & "W" & cpZBeeAddress & SOH & SOH & cTempData & pfGetBCC(cTempData) & CR
        Call CommPortSend(ZBPortIndex, cTempCommand) '11
        ipRetCode = pfGetResponse(ZBTimeOut) '12
        If ipRetCode <> 0 Then
            GoTo gotError
        End If

' The successful path also runs into this block, so every exchange that got past the first ENQ
' ends with EOT. The reply to this EOT does not change the result.
gotError:
        ipSequence = 9
        cTempCommand = ESC & "W" & cpZBeeAddress & EOT
        Call CommPortSend(ZBPortIndex, cTempCommand) '13
        Call pfGetResponse(ZBTimeOut)
sub_exit:
        Return ipRetCode

    End Function

    ''' <summary>
    ''' Clears ipResponse and polls it every 10 ms, pumping messages so that the receive handlers
    ''' can set it. A stored value of 1 returns 0 (success). If nothing arrives within iTimeout
    ''' milliseconds the result is -1.
    ''' </summary>
    Public Function pfGetResponse(ByVal iTimeout As Integer) As Integer
        Dim lpStart As Integer
        ipResponse = 0

        lpStart = timeGetTime()
        Do While (timeGetTime() - lpStart) < iTimeout

            If ipResponse > 0 Then
                pfGetResponse = ipResponse - 1
                Exit Function
            End If

            System.Threading.Thread.Sleep(10) '0.01秒CPUを休ませる.
            Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor '砂時計を表示

        Loop

        pfGetResponse = -1
        Exit Function
    End Function

    ''' <summary>
    ''' XOR of all character codes, returned as one character. For "AB" that is character 03.
    ''' </summary>
    Public Function pfGetBCC(ByVal cData As String) As String
        Dim ipCnt As Integer
        Dim dpData As Byte

        dpData = 0
        For ipCnt = 0 To cData.Length() - 1
            dpData = dpData Xor Asc(cData.Substring(ipCnt, 1))
        Next
        pfGetBCC = Chr(dpData)
    End Function

    Public Function pfCutACKCANEOT(ByVal Str As String, ByVal iType As Integer) As String

        Dim cmd() As Object = {ACK, CAN, EOT}
        Dim sCMD As String

        ' Choose picks from the array by a 1-based position: 1 is ACK, 2 is CAN and 3 is EOT. The
        ' text after the first occurrence of that character is returned, or "" when it is absent.
        sCMD = Choose(iType, cmd)

        If Str.IndexOf(sCMD) <> -1 Then
            pfCutACKCANEOT = Str.Substring(Str.IndexOf(sCMD) + 1)
        Else
            pfCutACKCANEOT = ""
        End If

    End Function

    ''' <summary>
    ''' Replaces both assignment tables with every non-empty live slot, from slot 1 up to each
    ''' array's bound. Slot 0 is never written. The result stays False unless both deletes and all
    ''' inserts succeed.
    ''' </summary>
    Public Function pfWriteHakariSettings() As Boolean
        Dim strSQL As String
        Dim iHakari As Integer
        Dim iHinban As Integer
        Dim bpRC As Boolean

        Try
            strSQL = "DELETE FROM はかり別設定_記憶なし;"
            データベース.Execute(strSQL)
        Catch ex As Exception
            MsgBox("はかり別設定(記憶なし)テーブルの削除に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
            GoTo sub_exit
        End Try
        For iHakari = 1 To 30
            For iHinban = 1 To UBound(tpHinsyuNoMemory(iHakari).tHinban)
                If tpHinsyuNoMemory(iHakari).tHinban(iHinban).iMNo < 0 Then
                Else
                    Try
                        strSQL = "INSERT INTO はかり別設定_記憶なし VALUES "
                        strSQL = strSQL & "(" & iHakari.ToString & "," & iHinban.ToString & "," & tpHinsyuNoMemory(iHakari).tHinban(iHinban).iMNo.ToString & ");"
                        データベース.Execute(strSQL)
                    Catch ex As Exception
                        MsgBox("はかり別設定(記憶なし)テーブルへの追加に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                        bpRC = False
                        GoTo sub_exit
                    End Try
                End If
            Next
        Next

        Try
            strSQL = "DELETE FROM はかり別設定_記憶あり;"
            データベース.Execute(strSQL)
        Catch ex As Exception
            MsgBox("はかり別設定(記憶あり)テーブルの削除に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            bpRC = False
            GoTo sub_exit
        End Try
        For iHakari = 1 To 30
            For iHinban = 1 To UBound(tpHinsyuMemory(iHakari).tHinban)
                If tpHinsyuMemory(iHakari).tHinban(iHinban).iMNo < 0 Then
                Else
                    Try
                        strSQL = "INSERT INTO はかり別設定_記憶あり VALUES "
                        strSQL = strSQL & "(" & iHakari.ToString & "," & iHinban.ToString & "," & tpHinsyuMemory(iHakari).tHinban(iHinban).iMNo.ToString & ");"
                        データベース.Execute(strSQL)
                    Catch ex As Exception
                        MsgBox("はかり別設定(記憶あり)テーブルへの追加に失敗しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                        bpRC = False
                        GoTo sub_exit
                    End Try
                End If
            Next
        Next

        bpRC = True
sub_exit:
        Return bpRC

    End Function

    Public Sub psDebugLog(ByVal cLog As String, ByVal cKind As String)

        Dim writer As StreamWriter

        ' Appends a date-time, kind and text line to today's UTF-16 .log file, whatever LogExp is
        ' set to.
        writer = New StreamWriter(My.Application.Info.DirectoryPath & "\Log\" & My.Computer.Clock.LocalTime.Date.ToString("yyyyMMdd") & ".log", True, System.Text.Encoding.Unicode)
        Call writer.Write(Date.Now.ToString("yyyy/MM/dd HH:mm:ss") + "," + cKind + "," + cLog + vbCrLf)
        writer.Close()


    End Sub
    ''
    ' <summary>
    '  Logファイルの最大数を10に設定する.
    ' </summary>
    ''
    Public Sub psDeleteDebugLog()
        'ディレクトリをセットする
        Dim di As New DirectoryInfo(My.Application.Info.DirectoryPath & "\Log")
        ' Same cleanup as DeleteLogFile, but for the daily .log files: only the 10 newest are
        ' kept.
        Dim FileAll As New ArrayList()
        Dim FileHit As New ArrayList()
        Dim i As Integer
        '取得するファイルとディレクトリをArrayListに追加
        FileAll.AddRange(di.GetFiles("*.log", SearchOption.TopDirectoryOnly))
        For i = 0 To FileAll.Count - 1
            If System.Text.RegularExpressions.Regex.IsMatch(FileAll(i).Name, "^[0-9]{8}.log$") Then
                FileHit.Add(FileAll(i).Name)
            End If
        Next
        FileHit.Sort()
        '検索にヒットしたファイルの中古いファイルを削除
        If FileHit.Count > 10 Then
            For i = 0 To FileHit.Count - 1 - 10
                File.Delete(di.FullName & "\" & FileHit(i).ToString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Beeps when the stored net value NW is outside the row's limits, and only while BeepLH is on.
    ''' Missing or Null fields read as "" and fail to parse. LL/LH take priority: both zero means no
    ''' check, and only one of them means a one-sided check. Otherwise PL is a base and PH a width,
    ''' so PL 100 with PH 5 beeps below 100 or above 105.
    ''' </summary>
    Public Sub DecideOverUnderBeep(ByVal RS As DAO.Recordset)
        Dim value_opt As Boolean
        Dim lower_opt As Boolean
        Dim upper_opt As Boolean
        Dim base_opt As Boolean
        Dim width_opt As Boolean
        Dim value As Single
        Dim lower As Single
        Dim upper As Single
        Dim base_value As Single
        Dim width As Single

        If Not BeepLH Then
            Exit Sub
        End If

        value_opt = Single.TryParse(フィールド読み出し("NW", RS), value)
        lower_opt = Single.TryParse(フィールド読み出し("LL", RS), lower)
        upper_opt = Single.TryParse(フィールド読み出し("LH", RS), upper)

        base_opt = Single.TryParse(フィールド読み出し("PL", RS), base_value)
        width_opt = Single.TryParse(フィールド読み出し("PH", RS), width)

        If value_opt Then
            If lower_opt Then
                If upper_opt Then
                    If lower = 0 And upper = 0 Then
                        Exit Sub
                    End If
                    If value > upper Or value < lower Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    End If
                ElseIf value < lower Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                End If
            ElseIf upper_opt Then
                If value > upper Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                End If
            ElseIf base_opt Then
                If width_opt Then
                    If base_value = 0 And width = 0 Then
                        Exit Sub
                    End If
                    If value > base_value + width Or value < base_value Then
                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                    End If
                ElseIf value < base_value Then
                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
                End If
            End If
        End If

    End Sub

End Module
