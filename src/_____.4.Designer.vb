Partial Class 受信メイン
    Inherits System.Windows.Forms.Form

    Public WithEvents Cmd通信開始中断 As System.Windows.Forms.Button
End Class
