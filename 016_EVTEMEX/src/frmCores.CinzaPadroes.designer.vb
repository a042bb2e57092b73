Partial Class frmCores
    Inherits System.Windows.Forms.Form

    Public WithEvents _Image1_252 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_253 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_254 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_255 As System.Windows.Forms.PictureBox
    Public WithEvents fraCinza As System.Windows.Forms.GroupBox
    Public WithEvents _Image1_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_2 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_3 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_4 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_5 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_6 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_7 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_8 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_9 As System.Windows.Forms.PictureBox
    Public WithEvents fraPadroes As System.Windows.Forms.GroupBox
    Public WithEvents labCor As System.Windows.Forms.Label
    Public WithEvents _Image1_0 As System.Windows.Forms.PictureBox
End Class
