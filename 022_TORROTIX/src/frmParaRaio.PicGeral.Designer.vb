Partial Class frmParaRaio
	Inherits System.Windows.Forms.Form

	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label114 As System.Windows.Forms.Label
	Public WithEvents PicGeral As System.Windows.Forms.Panel
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
End Class
