' Assigns serial ports to 30 scale slots by dragging port names from the free list VSFG空き onto
' empty rows of VSFG, where each grid row number is also the index into はかり情報ワーク. Load fills the
' free list with sorted COM ports, skips the ZBee port, and adds the slot rows. A drop fills the
' row and its work entry and removes the port from the free list, and the return button reverses
' this. Register saves before closing, and any close brings back the 通信設定 form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Friend Class Bluetooth通信設定
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Free-list row being dragged, set on mouse down and removed once a drop succeeds.
    ''' </summary>
    Dim ドラッグ番号 As Short
    Dim ドラッグ開始はかりNo As Short
    'UPGRADE_WARNING: イベント Cmd_戻す.Click はデザイナで参照されます。 呼び出しをデザイナにコピーしないとデザイナを再表示できません。
    Private Sub Cmd_戻す_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_戻す.Click

        'はかりリストから登録されているはかりの場合
        If VSFG.Item(VSFG.Row, 2) <> "" Then
            ' Only values starting with "COM" go back to the free list, inserted as its first data
            ' row.
            If VSFG.Item(VSFG.Row, 2).ToString.Substring(0, 3).ToUpper = "COM" Then
                VSFG空き.AddItem(VSFG.Item(VSFG.Row, 2), 1)
                VSFG.Item(VSFG.Row, 1) = ""
                VSFG.Item(VSFG.Row, 2) = ""
                VSFG.Rows(VSFG.Row).AllowEditing = False

                'はかり名称
                はかり情報ワーク(VSFG.Row).はかり名称 = ""
                'ポート(またはアドレス)
                はかり情報ワーク(VSFG.Row).ポートORアドレス = ""
                '通信方式
                はかり情報ワーク(VSFG.Row).通信方式 = 0
                '小数点位置
                はかり情報ワーク(VSFG.Row).小数点位置 = 0
                'マルチファンクション(0:通常,1:速度)
                はかり情報ワーク(VSFG.Row).iMultiFunction = 0
                'はかり容量
                はかり情報ワーク(VSFG.Row).sCapacity = 0
                'はかり目盛
                はかり情報ワーク(VSFG.Row).sScale = 0
                'はかり小数位置番号
                はかり情報ワーク(VSFG.Row).iPoint = 0
                '表示タイプ(0:計量ファイル,1:個数カウントファイル)
                はかり情報ワーク(VSFG.Row).iDispType = 0

            End If
        End If

        ' Moves to the next slot so repeated clicks clear successive rows, stopping at slot 30.
        If VSFG.Row < 30 Then
            VSFG.Row = VSFG.Row + 1
        End If

        'ソート
        Dim loop1 As Integer
        Dim idlist1, idlist2 As Short
        Dim lowerPort, higherPort As String
        ' One pass of adjacent swaps on the number after "COM" carries the newly inserted first
        ' row down to its place when the rest is in order, e.g. COM5, COM3, COM7 becomes COM3,
        ' COM5, COM7.
        For loop1 = 1 To VSFG空き.Rows.Count - 2
            idlist1 = CShort(VSFG空き.Item(loop1, 0).ToString.Substring(3, VSFG空き.Item(loop1, 0).ToString.Length - 3))
            idlist2 = CShort(VSFG空き.Item(loop1 + 1, 0).ToString.Substring(3, VSFG空き.Item(loop1 + 1, 0).ToString.Length - 3))
            If idlist1 > idlist2 Then
                lowerPort = "COM" & CStr(idlist2)
                higherPort = "COM" & CStr(idlist1)
                VSFG空き.Item(loop1, 0) = lowerPort
                VSFG空き.Item(loop1 + 1, 0) = higherPort
            End If
        Next

    End Sub

    'UPGRADE_WARNING: イベント Cmdキャンセル.Click はデザイナで参照されます。 呼び出しをデザイナにコピーしないとデザイナを再表示できません。
    Private Sub Cmdキャンセル_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdキャンセル.Click
        Me.Close()
    End Sub

    'UPGRADE_WARNING: イベント Cmd登録.Click はデザイナで参照されます。 呼び出しをデザイナにコピーしないとデザイナを再表示できません。
    Private Sub Cmd登録_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd登録.Click

        はかり情報設定保存(False)
        'ポート状態書込
        ポート設定ファイル書出(iniファイル名)
        機種一覧表示質量バッファクリア()

        ' Closing raises FormClosing, which restores the 通信設定 form.
        Me.Close()

    End Sub

    Private Sub VSFG空き_MouseDown(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles VSFG空き.BeforeMouseDown
        ' マウスが押された時の動作を記述します
        Dim myGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)
        ' 座標からHitTestInfoオブジェクトを取得します
        Dim ht = myGrid.HitTest(e.X, e.Y)
        ' ht.Rowには座標にある行が格納されています
        Dim R As Integer = ht.Row
        ' 選択された行が存在しない場合, ドラッグ処理を行わずに抜けます　
        If R <= 0 Then
            ' Row 0 is the header, and a negative row means the click hit no row.
            Return
        End If

        ドラッグ番号 = CShort(R)
        ' Selecting the whole row makes Clip carry all its columns as the drag data.
        myGrid.Select(R, 0, R, myGrid.Cols.Count - 1, False)
        myGrid.DoDragDrop(myGrid.Clip, DragDropEffects.Move)

    End Sub

    Private Sub VSFG_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles VSFG.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub VSFG_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles VSFG.DragDrop
        Dim myGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)

        ' カーソル座標からコントロール内座標を取得します.
        Dim p As Point = myGrid.PointToClient(New Point(e.X, e.Y))
        ' 座標からHitTestInfoオブジェクトを取得します
        Dim ht = myGrid.HitTest(p.X, p.Y)
        ' ht.Rowには座標にある行が格納されています
        Dim R As Integer = ht.Row

        '空き列の場合
        If VSFG.Item(R, 2) = "" Then
            ' Pasting from column 2 puts the port into the port column and leaves the slot number
            ' intact.
            myGrid.Select(R, 2, R, myGrid.Cols.Count - 1, False)
            myGrid.Clip = e.Data.GetData(GetType(String))
            ' The name is 登録はかり名称 plus the slot number, and the work entry keeps the port without
            ' its first three characters, so "COM4" is stored as "4".
            VSFG.Item(R, 1) = 登録はかり名称 & (VSFG.Item(R, 0)).ToString

            'はかり名称
            はかり情報ワーク(R).はかり名称 = VSFG.Item(R, 1)
            'ポート(または、アドレス)
            はかり情報ワーク(R).ポートORアドレス = (VSFG.Item(R, 2)).ToString.Substring(3)
            '通信方式
            はかり情報ワーク(R).通信方式 = 通信方式.Serial
            'マルチファンクション(0:通常,1:速度)
            はかり情報ワーク(R).iMultiFunction = 0
            'はかり容量
            はかり情報ワーク(R).sCapacity = 0
            'はかり目盛
            はかり情報ワーク(R).sScale = 0
            'はかり小数位置番号
            はかり情報ワーク(R).iPoint = 0
            '表示タイプ(0:計量ファイル,1:個数カウントファイル)
            はかり情報ワーク(R).iDispType = 0

            VSFG.Rows(R).AllowEditing = True
            ' A drop on an occupied row skips this, so the port stays in the free list.
            VSFG空き.RemoveItem(ドラッグ番号)

        End If
        VSFG.AutoSizeCols()

    End Sub

	'UPGRADE_WARNING: Bluetooth通信設定 イベント Bluetooth通信設定.Load に Bluetooth通信設定.Activated が追加されました。
    Private Sub Bluetooth通信設定_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim loop1, loop2, temp As Integer
        ' Index 0 is unused, and a 0 value marks the end of the collected IDs.
        Dim idtable(4096) As Integer
        Dim idstring As String
        Dim portNames() As String

        Call はかり情報ワーククリア()
        Call はかり情報ワーク設定()

        'BTLIST初期化
        portNames = IO.Ports.SerialPort.GetPortNames()

        'シリアルポートIDの取得
        For loop1 = 1 To 4096
            idtable(loop1) = 0
        Next

        loop1 = 1

        For Each port As String In portNames
            ' "COM12" yields 12, and names without digits are skipped.
            idstring = System.Text.RegularExpressions.Regex.Replace(port.ToString.Substring(3), "[^0-9]", "")
            If idstring <> "" Then
                idtable(loop1) = Integer.Parse(idstring)
                loop1 = loop1 + 1
            End If
        Next

        'Sort
        For loop1 = 1 To 4096
            If idtable(loop1) = 0 Then
                Exit For
            End If
            For loop2 = 1 To 4096
                If idtable(loop2) = 0 Then
                    Exit For
                End If
                ' Every pair is compared and swapped when the outer value is smaller, which leaves
                ' the IDs ascending, e.g. 5, 2 becomes 2, 5.
                If idtable(loop1) < idtable(loop2) Then
                    temp = idtable(loop1)
                    idtable(loop1) = idtable(loop2)
                    idtable(loop2) = temp
                End If
            Next
        Next

        'シリアルポートの設定（ZBeeポート非表示）
        For loop1 = 1 To 4096
            If idtable(loop1) = 0 Then
                Exit For
            Else
                If idtable(loop1) <> ZBeeポート番号 Then
                    VSFG空き.AddItem("COM" & idtable(loop1))
                End If
            End If
        Next

        ' Slot numbers 1 to 30 match the work-array indices the other handlers use.
        For loop2 = 1 To 30
            VSFG.AddItem(loop2.ToString)

        Next

        VSFG.AutoSizeCols()

        Call ポート状態書込()

        ' In manual drag mode the MouseDown handler starts the drag itself, and automatic drop
        ' lets VSFG raise DragOver and DragDrop.
        VSFG空き.DragMode = C1.Win.C1FlexGrid.DragModeEnum.Manual
        VSFG.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Automatic
        VSFG.AutoSizeCols()
    End Sub

	Private Sub Bluetooth通信設定_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		My.Forms.通信設定.Enabled = True
		My.Forms.通信設定.Show()
		My.Forms.通信設定.通信設定初期化()

	End Sub
    
    Private Sub VSFG_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles VSFG.AfterEdit
        Dim row, col As Short

        row = CShort(VSFG.Row)
        col = CShort(VSFG.Col)

        ' Column 0 holds the slot number used as the work-array index, so only edits to the name
        ' column are handled.
        If (col = 1) And (row <> 0) Then
            VSFG.Item(row, 1) = CutScaleName(VSFG.Item(row, 1).ToString)
            'はかり名称
            はかり情報ワーク(CInt(VSFG.Item(row, 0).ToString)).はかり名称 = VSFG.Item(row, 1).ToString
            VSFG.AutoSizeCols()

        End If
    End Sub
	
End Class
