Partial Class 受信メイン
	Inherits System.Windows.Forms.Form

End Class
