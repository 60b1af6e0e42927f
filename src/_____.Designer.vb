<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 受信メイン
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Timer問い合わせ As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
#End Region 

    Public 通信設定画面表示遷移FLG As Boolean
End Class
