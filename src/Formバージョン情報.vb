''' <summary>
''' バージョン情報: the program's title, version and copyright, opened from the menus of 受信メイン and 受信リスト.
''' </summary>
Public Class Formバージョン情報
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four controls are created as field initializers, so they already exist when New
    ''' positions them and adds them to Controls.
    ''' </summary>
    Friend WithEvents LabelTitle As New System.Windows.Forms.Label
    Friend WithEvents LabelVersion As New System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As New System.Windows.Forms.Label
    Friend WithEvents OKButton As New System.Windows.Forms.Button

    Public Sub New()
        Me.Text = "バージョン情報"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ClientSize = New System.Drawing.Size(320, 150)
        LabelTitle.SetBounds(20, 15, 280, 20)
        LabelVersion.SetBounds(20, 40, 280, 20)
        LabelCopyright.SetBounds(20, 65, 280, 20)
        OKButton.SetBounds(220, 110, 80, 28)
        OKButton.Text = "OK"
        ' With DialogResult OK the button closes the dialog when the form is shown with
        ' ShowDialog, and AcceptButton lets Enter press it.
        OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AcceptButton = OKButton
        Me.Controls.AddRange(New System.Windows.Forms.Control() {LabelTitle, LabelVersion, LabelCopyright, OKButton})
    End Sub

    Private Sub Formバージョン情報_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The texts are filled on Load from the running assembly's information, not fixed in New.
        LabelTitle.Text = My.Application.Info.Title
        LabelVersion.Text = "バージョン " & My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
    End Sub

    ''' <summary>
    ''' Close is called here too, so the button also closes the form when it is shown with Show.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
