Partial Class 受信メイン
    Inherits System.Windows.Forms.Form

    Public WithEvents Cmd通信設定 As System.Windows.Forms.Button
    Public WithEvents CmdCSV書出 As System.Windows.Forms.Button
    Public WithEvents Cmd終了 As System.Windows.Forms.Button
    Public WithEvents Cmd設定 As System.Windows.Forms.Button
    Public WithEvents 詳細 As System.Windows.Forms.Button
End Class
