Partial Class frmCores
    Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer"

    Public WithEvents _Image1_236 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_246 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_14 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_24 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_34 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_44 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_54 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_64 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_74 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_84 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_94 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_104 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_114 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_124 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_134 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_144 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_154 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_164 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_174 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_184 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_194 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_204 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_214 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_224 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_234 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_244 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_12 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_22 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_32 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_42 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_52 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_62 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_72 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_82 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_92 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_102 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_112 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_122 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_132 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_142 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_152 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_162 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_172 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_182 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_192 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_202 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_212 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_222 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_232 As System.Windows.Forms.PictureBox
#End Region 
End Class
