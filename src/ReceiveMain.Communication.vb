' Handles the communication side of the main receive form, covering reconnecting a serial scale,
' reading and parsing incoming frames, and starting or stopping communication. A label mouse-down
' stores a scale number in 再接続番号. The reconnect menu items reopen that scale's serial port and arm
' a one-shot timer that reports whether the reconnect worked. The receive timer runs 計測データ受信 on
' the form's thread, where each open port's text is added to a buffer in 受信プロトコル and each complete
' line is checked, split into fields, saved and shown. Stopping is done by 通信中断, which closes idle
' ports at once and flags ports that still have data in PortClosing, so that the receive method
' closes them later.
Option Strict Off
Option Explicit On

Partial Public Class 受信メイン
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Stores this label's scale number for the reconnect menu and its timer, which both read
	''' 再接続番号; the handlers below do the same for labels 9 through 30, so the menu acts on the label
	''' most recently pressed.
	''' </summary>
	Private Sub 名称Label8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label8.MouseDown
        再接続番号 = 8
    End Sub
	
	Private Sub 名称Label9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label9.MouseDown
        再接続番号 = 9
	End Sub
	
	Private Sub 名称Label10_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label10.MouseDown
        再接続番号 = 10
	End Sub
	
	Private Sub 名称Label11_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label11.MouseDown
        再接続番号 = 11
	End Sub
	
	Private Sub 名称Label12_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label12.MouseDown
        再接続番号 = 12
	End Sub
	
	Private Sub 名称Label13_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label13.MouseDown
        再接続番号 = 13
	End Sub
	
	Private Sub 名称Label14_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label14.MouseDown
        再接続番号 = 14
	End Sub
	
	Private Sub 名称Label15_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label15.MouseDown
        再接続番号 = 15
	End Sub
	
	Private Sub 名称Label16_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label16.MouseDown
        再接続番号 = 16
	End Sub
	
	Private Sub 名称Label17_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label17.MouseDown
        再接続番号 = 17
	End Sub
	
	Private Sub 名称Label18_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label18.MouseDown
        再接続番号 = 18
	End Sub
	
	Private Sub 名称Label19_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label19.MouseDown
        再接続番号 = 19
	End Sub
	
	Private Sub 名称Label20_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label20.MouseDown
        再接続番号 = 20
	End Sub
	
	Private Sub 名称Label21_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label21.MouseDown
        再接続番号 = 21
	End Sub
	
	Private Sub 名称Label22_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label22.MouseDown
        再接続番号 = 22
	End Sub
	
	Private Sub 名称Label23_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label23.MouseDown
        再接続番号 = 23
	End Sub
	
	Private Sub 名称Label24_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label24.MouseDown
        再接続番号 = 24
	End Sub
	
	Private Sub 名称Label25_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label25.MouseDown
        再接続番号 = 25
	End Sub
	
	Private Sub 名称Label26_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label26.MouseDown
        再接続番号 = 26
	End Sub
	
	Private Sub 名称Label27_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label27.MouseDown
        再接続番号 = 27
	End Sub
	
	Private Sub 名称Label28_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label28.MouseDown
        再接続番号 = 28
	End Sub
	
	Private Sub 名称Label29_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label29.MouseDown
        再接続番号 = 29
	End Sub
	
	Private Sub 名称Label30_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 名称Label30.MouseDown
        再接続番号 = 30
	End Sub

    ''' <summary>
    ''' All listed menu items share this handler and ignore which item was clicked, because the
    ''' target comes only from 再接続番号; only serial scales are reopened, and any other connection type
    ''' does nothing.
    ''' </summary>
    Private Sub 再接続ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 再接続ToolStripMenuItem.Click, ToolStripMenuItem1.Click, ToolStripMenuItem2.Click, ToolStripMenuItem3.Click, ToolStripMenuItem4.Click, ToolStripMenuItem6.Click, ToolStripMenuItem7.Click, ToolStripMenuItem8.Click, ToolStripMenuItem9.Click, ToolStripMenuItem10.Click, ToolStripMenuItem11.Click, ToolStripMenuItem12.Click, ToolStripMenuItem13.Click, ToolStripMenuItem14.Click, ToolStripMenuItem15.Click, ToolStripMenuItem16.Click, ToolStripMenuItem17.Click, ToolStripMenuItem18.Click, ToolStripMenuItem19.Click, ToolStripMenuItem20.Click, ToolStripMenuItem21.Click, ToolStripMenuItem22.Click, ToolStripMenuItem23.Click, ToolStripMenuItem24.Click, ToolStripMenuItem25.Click, ToolStripMenuItem26.Click, ToolStripMenuItem27.Click, ToolStripMenuItem28.Click, ToolStripMenuItem29.Click, ToolStripMenuItem5.Click
        ' Any runtime error in the port calls resumes at the next statement instead of leaving the
        ' handler.
        On Error Resume Next

        ' A running Timer再接続 means an earlier reconnect has not been checked yet, so a second
        ' click is ignored until the tick disables the timer.
        If Timer再接続.Enabled Then Exit Sub

        If はかり情報(再接続番号).通信方式 = 通信方式.Serial Then
            ' A port number of 0 for this slot is treated as nothing to reconnect.
            If 接続ポート番号(再接続番号) = 0 Then Exit Sub

            ' A handle value above zero is treated as an open port, so it is closed before
            ' CommPortOpen reopens it.
            If hSerialPort(再接続番号).ToInt32 > 0 Then
                ClosePort(再接続番号)
            End If

            CommPortOpen(再接続番号, 通信方式.Serial, はかり情報(再接続番号).ポートORアドレス)
            ' The tick handler checks the reopened port once, after the timer interval has passed.
            Timer再接続.Enabled = True

        End If

    End Sub

	''' <summary>
	''' One-shot check after a reconnect: the same failure message is shown when the handle is not
	''' above zero, or when it is but CommPortCTSHolding returns False.
	''' </summary>
	Private Sub Timer再接続_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer再接続.Tick
        Dim MesBuf As String

        ' Disabling first makes the check run only once and lets the reconnect menu accept clicks
        ' again.
        Timer再接続.Enabled = False
        If はかり情報(再接続番号).通信方式 = 通信方式.Serial Then
            If 接続ポート番号(再接続番号) = 0 Then Exit Sub

            If hSerialPort(再接続番号).ToInt32 > 0 Then
                If CommPortCTSHolding(再接続番号) = False Then
                    'ERRID:SJ0339 2015/10/01 START
                    MesBuf = "再接続に失敗しました。" & CR & " はかりNo." & 再接続番号 & " の電源が入ってない可能性があります。"
                    'ERRID:SJ0339 2015/10/01 END
                    MessageBox.Show(MesBuf, "再接続の失敗", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)
                End If

            Else
                'ERRID:SJ0339 2015/10/01 START
                MesBuf = "再接続に失敗しました。" & CR & " はかりNo." & 再接続番号 & " の電源が入ってない可能性があります。"
                'ERRID:SJ0339 2015/10/01 END
                MessageBox.Show(MesBuf, "再接続の失敗", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Invoke runs 計測データ受信 on the thread that owns the form and waits for it to finish, so its
    ''' label, list and graph updates happen on that thread.
    ''' </summary>
    Private Sub TimerRcv_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRcv.Tick
        Invoke(New DlgDataReceive(AddressOf 計測データ受信), New Object() {(sender), (e)})
    End Sub

    ''' <summary>
    ''' For each port index 0 to 30 with an open handle, reads whatever ReadFile returns and adds it
    ''' to that port's buffer in 受信プロトコル. When the new chunk holds an end code, it loops over every
    ''' complete line in the buffer. On the ZBee port, a 16-character address after the first code
    ''' maps the line to a scale number; on any other port, the port index is the scale number. Each
    ''' line is checked for sequence, ETX and BCC, split at commas and saved, and its weight and
    ''' unit are shown. The final loop closes ports that were flagged while they still held data.
    ''' </summary>
    Private Sub 計測データ受信(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any runtime error, such as a Substring beyond the end of a short line, resumes at the
        ' next statement, so the loop carries on instead of leaving the method.
        On Error Resume Next

        Dim idx As Integer
        Dim destIndex As Integer
        ' In VB the upper bound is inclusive, so this buffer holds 65537 bytes, and its whole
        ' length is passed to ReadFile.
        Dim TmpByteBuff(65536) As Byte
        Dim RcvStr As String
        Dim ReadLength, rc, y As Integer
        Dim RcvTimes As Short
        Dim 単位文字 As String = ""
        'NZ1 Add start 2016/02/05 NZ1
        Dim オフセット As Short
        Dim RcvCnt As Short
        Dim 質量文字列 As String
        'NZ1 Add end 2016/02/05 NZ1

        For idx = 0 To 30

            If hSerialPort(idx).ToInt32 > 0 Then

                If CommPortByteRead(idx) = 0 Then
                    Continue For
                End If

                ' ReadFile returns nonzero on success and puts the byte count in ReadLength; code
                ' page 1252 maps one byte to one character, so the later string offsets are byte
                ' offsets into the received data.
                rc = ReadFile(hSerialPort(idx), TmpByteBuff, TmpByteBuff.Length, ReadLength, IntPtr.Zero)
                If rc Then
                    If ReadLength > 0 Then
                        'tExATFunc.GetStringからTmpByte()をSJIS解釈すると、「あ」などのマルチバイト文字で欠けが発生するので、CP1252としてから復元する
                        RcvStr = System.Text.Encoding.GetEncoding(1252).GetString(TmpByteBuff, 0, ReadLength)

                        受信プロトコル(idx) = 受信プロトコル(idx) & RcvStr
                        '受信データログ
                        Call psDebugLog(可視化(RcvStr), "RCV")

                        'ERRID:TG2 2014/05/28 START
                        Dim flgGet As Boolean = False
                        ' Only the newly read chunk is tested for an end code, so the loop over
                        ' buffered lines starts only on a read that itself contains CR (or, on the
                        ' ZBee port, ACK, CAN or EOT); the log line records the whole buffer.
                        If CheckEndFlag(idx, RcvStr) Then
                            WriteRcvLog(Now.ToString("HH:mm:ss") & "," & 受信プロトコル(idx))
                            flgGet = True    '(単にList表示するか否か)
                        End If
                        If flgGet Then
                            'ERRID:TG2 2014/05/28 END

                            While ExistTerminalCode(idx)

                                ' On the ZBee port, a positive result from fJudgeCommand is
                                ' treated as a response code rather than data.
                                If idx = ZBPortIndex Then
                                    rc = fJudgeCommand(受信プロトコル(idx))
                                    If rc > 0 Then
                                        '受信プロトコルのcursorを先頭コードに移動
                                        受信プロトコル(idx) = SetStartStr(受信プロトコル(idx), SYN)
                                        ' The text is copied from SYN before pfCutACKCANEOT
                                        ' shortens the buffer, so the address check below sees the
                                        ' uncut reply.
                                        RcvStr = 受信プロトコル(idx)
                                        '応答コード(ACK.CAN,EOT)までカット
                                        受信プロトコル(idx) = pfCutACKCANEOT(受信プロトコル(idx), rc)

                                        ' The address sits at characters 1 to 16 after one leading
                                        ' code, so a reply shorter than 18 characters cannot hold
                                        ' a full header.
                                        If RcvStr.Length < 18 Then
                                            'アドレス長エラー
                                            psDebugLog("Data length error：" & 可視化(RcvStr), "ERR")
                                            Continue While
                                        End If
                                        ' VB evaluates this as (address = header) = False, so the
                                        ' reply is rejected when the upper-cased addresses differ,
                                        ' and case does not matter.
                                        If cpZBeeAddress.ToUpper = RcvStr.Substring(1, 16).ToUpper = False Then
                                            'アドレスエラー
                                            psDebugLog("Address error：" & 可視化(RcvStr), "ERR")
                                            Continue While
                                        End If

                                        ' ipResponse is set only after both checks pass; Continue
                                        ' While tests the buffer again for any further end codes.
                                        ipResponse = rc
                                        Continue While

                                    Else
                                        ' When no response code is found, a stray leading CR is
                                        ' removed, and the loop ends while no CR remains, leaving
                                        ' the partial line in the buffer for the next read.
                                        If 受信プロトコル(idx).Length > 0 Then
                                            If 受信プロトコル(idx).Substring(0, 1) = CR Then
                                                受信プロトコル(idx) = CutCR(受信プロトコル(idx))        '初めてのCRは余分なCRが付いている場合があるので削除する
                                            End If
                                        End If

                                        If 受信プロトコル(idx).IndexOf(CR) = -1 Then
                                            Exit While
                                        End If
                                    End If
                                End If

                                If idx = ZBPortIndex Then
                                    'ATTENTION:ESC E送信後ACKを返さない仕様がある為、１秒後のタイムアウトを待たずに速やかに切断する
                                    TimerResend.Enabled = False
                                    ' The exact reply ESC E CR empties the buffer and flags the
                                    ' port, so the close loop at the end of this method closes it
                                    ' once the port has no more data.
                                    If 受信プロトコル(idx) = ESC & "E" & CR Then
                                        受信プロトコル(idx) = ""
                                        PortClosing(idx) = True '閉じる
                                    End If

                                    ' While ZBee接続情報更新Flg is set, a buffer that contains ESC "1"
                                    ' is cut to start there and given to ZBee通信設定 whole; the
                                    ' buffer is then emptied, so that text is never parsed as a
                                    ' weight line.
                                    If ZBee接続情報更新Flg Then
                                        If SetStartStr(受信プロトコル(idx), ESC & "1") <> "" Then
                                            受信プロトコル(idx) = SetStartStr(受信プロトコル(idx), ESC & "1")
                                            ZBee通信設定.ZBee接続情報更新メイン(受信プロトコル(idx))
                                            受信プロトコル(idx) = ""

                                            Continue While

                                        End If
                                    End If

                                    '有効データの先頭にカーソル移動
                                    受信プロトコル(idx) = SetStartSYN(受信プロトコル(idx))
                                    'ヘッダー(1+16+1)有？
                                    'ERRID:SJ0366 2015/09/25 STR
                                    If StrLenToCR(受信プロトコル(idx)) > 18 Then
                                        'If まとめて受信等がなくControlCodeのみならこれでLOOPしているはず
                                        If 通信はかり検索Flg Then
                                            ' In scale search mode, a True result means the line
                                            ' was used to register or report an address and is
                                            ' dropped; a False result, which comes back for an
                                            ' address that is already registered, lets the line be
                                            ' parsed as a normal weight line.
                                            If ZBeeアドレス検索受信(受信プロトコル(idx)) = True Then
                                                受信プロトコル(idx) = CutCR(受信プロトコル(idx))
                                                Continue While
                                            End If
                                        End If

                                        ' Searches scale slots 1 to 30 for the header address; on
                                        ' a match, destIndex becomes that slot, and RcvStr keeps
                                        ' the text from index 17, which drops the leading code and
                                        ' the 16 address characters.
                                        Dim flgFound As Boolean = False
                                        Dim strACDRESS As String
                                        strACDRESS = 受信プロトコル(idx).Substring(1, 16).ToUpper
                                        RcvStr = ""
                                        For y = 1 To 30
                                            If はかり情報(y).ポートORアドレス = strACDRESS Then
                                                RcvStr = 受信プロトコル(idx).Substring(17)  '0は含めない
                                                受信プロトコル(idx) = CutCR(受信プロトコル(idx))
                                                'ZBee通信設定のはかりNo特定
                                                destIndex = y
                                                flgFound = True
                                                Exit For
                                            End If
                                        Next
                                        ' When no slot has this address, the line is still removed
                                        ' from the buffer.
                                        If flgFound = False Then
                                            受信プロトコル(idx) = CutCR(受信プロトコル(idx))
                                        End If

                                    Else
                                        'ZBeeヘッダー部ごとに受信していると考えられる整合性が不十分なデータは、捨てる
                                        受信プロトコル(idx) = CutCR(受信プロトコル(idx))
                                        RcvStr = ""
                                    End If

                                Else    'ZBee通信ポート以外
                                    ' On a non-ZBee port, a leading CR is removed first, so a
                                    ' buffer such as CR + line + CR yields the line and not an
                                    ' empty piece.
                                    If 受信プロトコル(idx).Length > 0 Then
                                        If 受信プロトコル(idx).Substring(0, 1) = CR Then
                                            受信プロトコル(idx) = CutCR(受信プロトコル(idx))        '初めてのCRは余分なCRが付いている場合があるので削除する
                                        End If
                                    End If
                                    If 受信プロトコル(idx).IndexOf(CR) = -1 Then
                                        Exit While
                                    End If
                                    ' RcvStr takes the whole buffer, which may hold later lines
                                    ' too; the splitting below stops at the first CR, and CutCR
                                    ' removes one line from the buffer.
                                    RcvStr = 受信プロトコル(idx)
                                    受信プロトコル(idx) = CutCR(受信プロトコル(idx))

                                    ' Serial ports map one-to-one to scales, so the port index is
                                    ' the scale number.
                                    destIndex = idx

                                    ' Lines shorter than 8 characters have already been cut from
                                    ' the buffer and are discarded here.
                                    If RcvStr.Length < 8 Then
                                        'ZBeeヘッダー部ごとに受信していると考えられる整合性が不十分なデータは、捨てる
                                        Continue While
                                    End If
                                    'ERRID:SJ0366 2015/09/25 END
                                End If

                                'プロトコルのコントロールコードをデータ終端STXに統一する
                                RcvStr = SetStartStr(RcvStr, SOH)

                                ' The third character is read with Val as a send counter, and a
                                ' non-digit gives 0. For example, with LastRcvTimes 3 and the last
                                ' line saved, a new 3 is skipped as a resend and a 4 is processed;
                                ' if the last line was not saved, a 3 is processed again.
                                RcvTimes = Val(RcvStr.Substring(2, 1))
                                If LastRcvTimes(destIndex) = 0 Then   'iArrayLastRcvTimes は、はかり情報Index(01~30)で比較
                                    LastRcvTimes(destIndex) = RcvTimes
                                    DataSaved(destIndex) = False
                                ElseIf RcvTimes <= LastRcvTimes(destIndex) Then
                                    If DataSaved(destIndex) Then
                                        LastRcvTimes(destIndex) = RcvTimes
                                        Continue While
                                    Else
                                        LastRcvTimes(destIndex) = RcvTimes
                                    End If
                                Else
                                    LastRcvTimes(destIndex) = RcvTimes
                                    DataSaved(destIndex) = False
                                End If

                                ' A line without ETX is logged with its scale number and skipped.
                                If RcvStr.IndexOf(ETX) = -1 Then
                                    WriteRcvLog(Now.ToString("HH:mm:ss") & ",ETXエラー,はかりNo=" & CStr(destIndex) & CR)
                                    'ETXエラー
                                    Continue While
                                Else
                                    ' CheckBCC is given the text from the start through ETX, and
                                    ' the single character after ETX as the check character; a
                                    ' mismatch is logged and the line is skipped.
                                    If CheckBCC(RcvStr.Substring(0, RcvStr.IndexOf(ETX) + 1), RcvStr.Substring(RcvStr.IndexOf(ETX) + 1, 1)) = False Then
                                        WriteRcvLog(Now.ToString("HH:mm:ss") & ",BCCエラー,はかりNo=" & CStr(destIndex) & CR)
                                        Continue While
                                    End If

                                    If RcvStr.Substring(RcvStr.IndexOf(ETX) + 1, 1) = CR Then
                                        If 受信プロトコル(idx).Length > 0 Then
                                            受信プロトコル(idx) = CutCR(受信プロトコル(idx))        '初めてのCRは余分なCRが付いている場合があるので削除する
                                        End If
                                    End If

                                End If

                                '中央のZS40用　1番目にはかりNO.を要求している場合、それに応じて直前のデータを削除する　2016.01.04
                                If RcvStr.IndexOf("ZS40") <> -1 Then
                                    ' ZS40 before the first CR marks a delete request, not a
                                    ' weight line: the previous record is deleted at most once per
                                    ' save, since DelEnabled is set True again only after DB書込,
                                    ' and the line is then skipped.
                                    If RcvStr.IndexOf("ZS40") < RcvStr.IndexOf(CR) Then
                                        If DelEnabled(destIndex) Then
                                            '直前データ削除
                                            Call 直前データ削除(destIndex)
                                            DelEnabled(destIndex) = False
                                        End If
                                        Continue While
                                    End If
                                End If

                                'プロトコルをカンマ単位に分割
                                For y = 1 To 128  '分割配列クリア
                                    分割プロトコルデータ(y) = ""
                                Next

                                ' After STX is removed, RcvCnt scans the text with 1-based
                                ' positions up to CR, and each comma closes a field from オフセット to
                                ' RcvCnt-1, which is trimmed. For "NW+0012.50 kg,CD03," CR, the
                                ' fields are "NW+0012.50 kg" and "CD03"; only text followed by a
                                ' comma is stored.
                                RcvStr = SetStartStr(RcvStr, STX)
                                RcvStr = RcvStr.Substring(1) ' STXは除く
                                オフセット = 1
                                y = 1
                                RcvCnt = 1

                                ' The scan also stops at the end of the string, so a line with no
                                ' CR is scanned only to its last character.
                                Do Until RcvStr.Substring(RcvCnt - 1, 1) = CR
                                    If RcvStr.Substring(RcvCnt - 1, 1) = "," Then
                                        分割プロトコルデータ(y) = RcvStr.Substring(オフセット - 1, RcvCnt - オフセット).Trim
                                        オフセット = RcvCnt + 1
                                        y = y + 1
                                    End If
                                    RcvCnt = RcvCnt + 1
                                    If RcvCnt > RcvStr.Length Then
                                        Exit Do
                                    End If
                                Loop

                                質量文字列 = ""

                                'NW(通信ID)
                                RcvCnt = 1
                                ' The field scans stop at the first empty entry, because the array
                                ' was cleared to "" above. The NW field gives its characters 2 to
                                ' 9 without spaces; for example, "NW+0012.50 kg" gives "+0012.50".
                                While 分割プロトコルデータ(RcvCnt) <> ""
                                    If 分割プロトコルデータ(RcvCnt).Substring(0, 2) = "NW" Then
                                        質量文字列 = 分割プロトコルデータ(RcvCnt).Substring(2, 8).Replace(" ", "")
                                        SetDecimalSepa(destIndex, 質量文字列)
                                        Exit While
                                    End If
                                    RcvCnt = RcvCnt + 1
                                End While

                                '重量文字を一旦取り出し
                                RcvCnt = 1
                                ' For each field whose first two characters match a header flagged
                                ' with 重量FLG in ヘッダ管理情報, the last two characters are the unit. A
                                ' trimmed "kg" sets 単位変換 to 2, and " g" trims to "g" and sets it
                                ' to 1. Exit While leaves only the header loop, so the last weight
                                ' field in the line decides the unit.
                                While 分割プロトコルデータ(RcvCnt) <> ""
                                    y = 1
                                    ' The header table is scanned from entry 1 until the first
                                    ' empty header.
                                    While ヘッダ管理情報(y).ヘッダ <> ""  'NW1 Add 2016/04/25
                                        If 分割プロトコルデータ(RcvCnt).Substring(0, 2) = ヘッダ管理情報(y).ヘッダ Then  'NW1 Add 2016/04/25
                                            If ヘッダ管理情報(y).重量FLG Then
                                                単位文字 = 分割プロトコルデータ(RcvCnt).Substring(分割プロトコルデータ(RcvCnt).Length - 2, 2)
                                                Select Case 単位文字.Trim
                                                    Case "g"  'NZ1 Add 2016/11/01
                                                        単位変換 = 1
                                                    Case "kg"
                                                        単位変換 = 2
                                                    Case "t"
                                                        単位変換 = 3
                                                    Case "lb"
                                                        単位変換 = 4
                                                    Case "oz"
                                                        単位変換 = 5
                                                    Case ""
                                                        単位変換 = 0
                                                    Case Else
                                                        単位変換 = 0
                                                End Select
                                                Exit While
                                            End If
                                        End If
                                        y = y + 1  'NW1 Add 2016/04/25
                                    End While
                                    RcvCnt = RcvCnt + 1
                                End While

                                '機種一覧表示でデータから機種反映の確認
                                If bpHakariMemory Then
                                    RcvCnt = 1
                                    While 分割プロトコルデータ(RcvCnt) <> ""
                                        ' With bpHakariMemory set, characters 2 and 3 of the first
                                        ' CD field are parsed as an integer index for this scale;
                                        ' for example, "CD03" gives 3.
                                        If 分割プロトコルデータ(RcvCnt).Substring(0, 2) = "CD" Then
                                            tpHinsyuMemory(destIndex).iHinbanIndex = CInt(分割プロトコルデータ(RcvCnt).Substring(2, 2).Trim)
                                            Exit While
                                        End If
                                        RcvCnt = RcvCnt + 1
                                    End While
                                End If

                                'バックアップデータベース出力---------------------------------------------
                                Call DB書込(destIndex)
                                '--------------------------------------------------------------------------
                                DataSaved(destIndex) = True
                                ' After the record is written, DataSaved makes a resend with the
                                ' same or a lower counter be skipped, and DelEnabled allows one
                                ' ZS40 delete.
                                DelEnabled(destIndex) = True
                                受信後処理 = 1

                                質量データ機種一覧書込み(destIndex, 質量文字列, 単位文字)

                                機種一覧表示質量バッファ(destIndex) = 質量文字列 & 単位文字
                                ' Nothing is shown while PastView is True. The list is refreshed
                                ' only when it is visible, its BackgroundWorker1 is idle, and
                                ' 表示はかり番号 is 0 or this scale; the graph is sent the weight
                                ' converted with CDbl only when the weight text is not empty.
                                If PastView = False Then
                                    If 受信リスト.Visible Then
                                        If 受信リスト.BackgroundWorker1.IsBusy = False Then 'バックグラウンドが現在ビジー状態かどうかを示す値を取得する。 'ERRID:SJ0001 2013/09/05
                                            If 表示はかり番号 = 0 Then
                                                Call 受信データ書込()
                                            ElseIf 表示はかり番号 = destIndex Then
                                                Call 受信データ書込()
                                            End If
                                        End If
                                    End If
                                    If グラフ.Visible Then
                                        If 質量文字列 <> "" Then
                                            グラフ.ReWrite(destIndex, CDbl(質量文字列))
                                        End If
                                    End If
                                End If

                            End While    '受信データ複数連続受信対応
                        End If
                    End If
                End If    '質量値・応答値受信判定
            End If    'ポートオープンフラグtrue
        Next

        ' Deferred close: a port flagged in PortClosing, with CommPortByteRead returning 0 and a
        ' handle above zero, starts TimerClose with a 1 ms interval and the port index in Tag; if
        ' several ports qualify in one pass, Tag is left holding the last index.
        For idx = 0 To 30
            If PortClosing(idx) Then
                If CommPortByteRead(idx) = 0 Then
                    If hSerialPort(idx).ToInt32 > 0 Then
                        TimerClose.Interval = 1
                        TimerClose.Tag = idx.ToString
                        TimerClose.Enabled = True
                    End If
                End If
            End If
        Next

        Exit Sub

    End Sub

    ''' <summary>
    ''' Handles a line seen in scale search mode, with the address upper-cased from characters 1 to
    ''' 16. If a work slot already has the address, the ZBee通信設定 list row with that slot number is
    ''' selected and False is returned. The loop does not stop at the first match, so the last
    ''' matching row is selected. Otherwise the address goes into the first work slot with an empty
    ''' address and True is returned. When all 30 slots are in use, a message is shown and True is
    ''' still returned.
    ''' </summary>
    Private Function ZBeeアドレス検索受信(ByVal 受信プロトコル As String) As Boolean
        Dim i, y As Integer
        Dim strACDRESS As String

        strACDRESS = 受信プロトコル.Substring(1, 16).ToUpper

        For i = 1 To 30
            If はかり情報ワーク(i).ポートORアドレス = strACDRESS Then
                'ZBee通信設定のはかりNo特定
                For y = 1 To ZBee通信設定.リスト.Rows.Count - 1
                    If ZBee通信設定.リスト.Item(y, 0).ToString = i.ToString Then
                        ZBee通信設定.リスト.Row = y
                    End If
                Next
                ZBeeアドレス検索受信 = False
                Exit Function
            End If
        Next

        'ADD 2015/01/28 SJ0128 STR =========================================================
        Dim 登録はかり名 As String
        ' The new name is 登録はかり名称 followed by the slot number. If はかり名称重複チェック rejects it, the
        ' suffixes "-1" to "-30" are tried in order; for slot 4, the names tried are ...4, then
        ' ...4-1, ...4-2 and so on.
        For i = 1 To 30
            If はかり情報ワーク(i).ポートORアドレス = "" Then
                登録はかり名 = 登録はかり名称 & i.ToString
                If はかり名称重複チェック(登録はかり名) Then
                    はかり情報ワーク(i).はかり名称 = 登録はかり名称 & i.ToString
                Else
                    For y = 1 To 30
                        登録はかり名 = 登録はかり名称 & i.ToString & "-" & y.ToString
                        If はかり名称重複チェック(登録はかり名) Then
                            はかり情報ワーク(i).はかり名称 = 登録はかり名
                            Exit For
                        End If
                    Next
                End If

                'ADD 2015/01/28 SJ0128 END =========================================================
                はかり情報ワーク(i).ポートORアドレス = strACDRESS
                はかり情報ワーク(i).通信方式 = 通信方式.ZBee   'NZ1 Add 2016/01/01
                はかり情報ワーク(i).iMultiFunction = 0
                はかり情報ワーク(i).sCapacity = 0
                はかり情報ワーク(i).sScale = 0
                はかり情報ワーク(i).iPoint = 0
                はかり情報ワーク(i).iDispType = 0

                ' The address list is rebuilt only after all the new slot's fields are set, so it
                ' shows the finished entry.
                Call ZBee通信設定.ZBeeアドレスリスト設定()

                ZBeeアドレス検索受信 = True
                Exit Function
            End If
        Next
        ' Reached only when every slot 1 to 30 has an address; True is still returned, so the
        ' caller drops the line.
        MessageBox.Show("これ以上はかりを登録できません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ZBeeアドレス検索受信 = True
        Exit Function

    End Function

    ''' <summary>
    ''' Tests only the string passed in. On the ZBee port, CR, ACK, CAN or EOT counts as an end
    ''' code; on any other port, only CR does.
    ''' </summary>
    Private Function CheckEndFlag(ByVal ComIndex As Integer, ByVal str As String) As Boolean
        'データの終端が含まれているか？
        If ComIndex = ZBPortIndex Then
            'ERRID:TG2 2014/05/28 START
            If str.IndexOf(CR) <> -1 Or str.IndexOf(ACK) <> -1 Or str.IndexOf(CAN) <> -1 Or str.IndexOf(EOT) <> -1 Then
                CheckEndFlag = True
            Else
                CheckEndFlag = False
            End If

        Else
            If str.IndexOf(CR) <> -1 Then
                CheckEndFlag = True
            Else
                CheckEndFlag = False
            End If

        End If
    End Function

    ''' <summary>
    ''' Applies the same end-code test as CheckEndFlag to the port's whole buffer, and its result
    ''' keeps the line loop in 計測データ受信 running.
    ''' </summary>
    Private Function ExistTerminalCode(ByVal ComIndex As Integer) As Boolean
        'データの終端が含まれているか？
        If ComIndex = ZBPortIndex Then
            If 受信プロトコル(ComIndex).IndexOf(CR) <> -1 Or 受信プロトコル(ComIndex).IndexOf(ACK) <> -1 Or 受信プロトコル(ComIndex).IndexOf(CAN) <> -1 Or 受信プロトコル(ComIndex).IndexOf(EOT) <> -1 Then
                ExistTerminalCode = True
            Else
                ExistTerminalCode = False
            End If

        Else
            If 受信プロトコル(ComIndex).IndexOf(CR) <> -1 Then
                ExistTerminalCode = True
            Else
                ExistTerminalCode = False
            End If

        End If
    End Function

    ''' <summary>
    ''' Toggles communication according to 通信中. Starting calls 通信開始, colours each configured slot by
    ''' its connection type, and starts polling and sets the button only when at least one slot has
    ''' an address. Stopping closes ports 1 to 30 through Invoke, zeroes their port numbers and then
    ''' calls 通信中断.
    ''' </summary>
    Public Sub 通信開始メイン()
        Dim i As Integer
        Dim ComPortExists As Boolean
        '重量と名称のバックカラー(ComPortExists)

        If 通信中 = False Then
            '通信開始
            Call 通信開始()

            ' This check runs after 通信開始 has already been called; when it fails, the method
            ' returns before polling starts and before 通信中 is set.
            ComPortExists = False
            For i = 1 To 30
                If はかり情報(i).ポートORアドレス <> "" Then
                    ComPortExists = True
                    Select Case はかり情報(i).通信方式
                        Case 通信方式.Serial
                            名称Label(i).BackColor = Color.Blue
                            重量Label(i).BackColor = Color.White
                        Case 通信方式.ZBee
                            名称Label(i).BackColor = Color.MediumSeaGreen
                            重量Label(i).BackColor = Color.White
                        Case Else
                    End Select
                End If
            Next

            If ComPortExists = False Then
                MessageBox.Show("通信可能なポートがありません", My.Application.Info.Title, MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
                通信中 = False
                Exit Sub
            End If
        Else
            '通信中断
            For i = 1 To 30
                If hSerialPort(i).ToInt32 > 0 Then
                    ' ClosePort is called through Invoke so that it runs on the form's thread.
                    Invoke(New DlgClosePort(AddressOf ClosePort), New Object() {(i)})
                    接続ポート番号(i) = 0
                End If
            Next
            ' The rest of the stop (the coordinator, the button, polling) is 通信中断's.
            Call 通信中断()
            Exit Sub

        End If

        'タイマーカスタム化に対応 2015/03/20
        Timer問い合わせ.Interval = 5000
        ' Polling every 5000 ms is started once communication starts.
        Timer問い合わせ.Enabled = True

        ' The button now offers stopping; the receive list's copy of the button is kept the same
        ' only while that list is visible.
        Cmd通信開始中断.Text = "通信中断"
        Cmd通信開始中断.BackColor = Color.FromArgb(204, 0, 1)
        Cmd通信開始中断.ForeColor = Color.White

        If 受信リスト.Visible Then
            受信リスト.Cmd通信開始中断.Text = "通信中断"
            受信リスト.Cmd通信開始中断.BackColor = Color.FromArgb(204, 0, 1)
            受信リスト.Cmd通信開始中断.ForeColor = Color.White
        End If
        通信中 = True
    End Sub

    ''' <summary>
    ''' Stops communication. If the ZBee port is open, ESC E CR is sent and TimerTimeOut is started
    ''' with ZBTimeOut and an empty Tag, while the visible form is disabled with a waiting message.
    ''' While 通信中, each open port with data still waiting is flagged for the receive loop to close,
    ''' and the rest are closed at once. Finally, the labels and button are reset, polling stops and
    ''' the receive buffers are cleared.
    ''' </summary>
    Public Sub 通信中断()
        Dim i As Integer

        If ZBeeポートOpenFlg = True Then
            If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
                CommPortSend(ZBPortIndex, ESC & "E" & CR)
                ' The resend timer is stopped here because, per the existing note, ESC E may get
                ' no ACK.
                TimerResend.Enabled = False 'ATTENTION:ESC E送信後ACKを返さない仕様がある為

                WriteRcvLog(Now.ToString("HH:mm:ss") & ",E送信," _
                & 受信プロトコル(ZBPortIndex) & CR)

                ' Clearing the flag at once means a repeated call does not send ESC E again.
                ZBeeポートOpenFlg = False
                TimerTimeOut.Interval = ZBTimeOut
                TimerTimeOut.Tag = ""
                TimerTimeOut.Enabled = True

                ' Whichever of the two forms is visible is disabled, so nothing can be done during
                ' the wait.
                If Me.Visible = True Then
                    Me.Enabled = False
                    LabelMes.Text = "ZBee用COMポートを閉じています。しばらくお待ちください。"
                Else
                    受信リスト.Enabled = False
                    受信リスト.LabelMes.Text = "ZBee用COMポートを閉じています。しばらくお待ちください。"
                End If
            End If

        End If

        If 通信中 Then
            For i = 1 To 30
                If hSerialPort(i).ToInt32 > 0 Then
                    '受信データ確認
                    If CommPortByteRead(i) > 0 Then
                        ' The port stays open and is closed later by the final loop of 計測データ受信,
                        ' once it reports no data.
                        PortClosing(i) = True
                    Else
                        Invoke(New DlgClosePort(AddressOf ClosePort), New Object() {(i)})
                    End If
                End If
                接続ポート番号(i) = 0
            Next

        End If

        Cmd通信開始中断.Text = "通信開始"
        Cmd通信開始中断.BackColor = Color.FromArgb(168, 210, 160)
        Cmd通信開始中断.ForeColor = Color.Black

        For i = 1 To 30
            If はかり情報(i).ポートORアドレス <> "" Then
                名称Label(i).BackColor = Color.LightGray
                重量Label(i).BackColor = Color.Silver
            Else
                名称Label(i).BackColor = Color.Gray
                重量Label(i).BackColor = Color.Silver
            End If
        Next
        通信中 = False

        Timer問い合わせ.Enabled = False
        Call 受信プロトコル配列クリア()

    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default button. On Yes, communication is stopped
    ''' first. If the ZBee handle is still above zero afterwards, TimerTimeOut's Tag is set to "End"
    ''' and the function returns without ending; otherwise End stops the program at once. No value
    ''' is ever assigned, so every path that returns gives False.
    ''' </summary>
    Public Function 処理終了() As Boolean
        Dim StrBuf As String
        Dim MesBuf As String
        Dim 戻り値 As DialogResult

        '処理終了(Exit)
        MesBuf = My.Application.Info.Title & "を終了します。" & CR & "よろしいですか？"
        StrBuf = My.Application.Info.Title & "終了確認"

        戻り値 = MessageBox.Show(MesBuf, StrBuf, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        Select Case 戻り値
            Case DialogResult.Yes
                If 通信中 Then
                    Call 通信中断()

                    If hSerialPort(ZBPortIndex).ToInt32 > 0 Then
                        TimerTimeOut.Tag = "End"
                        Exit Function
                    End If
                End If

                End
                '処理終了(Exit)

            Case DialogResult.No
                Exit Function
        End Select
    End Function

End Class
