Partial Class frmCores
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents _Image1_242 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_240 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_230 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_220 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_210 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_200 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_190 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_180 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_170 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_160 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_150 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_140 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_130 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_120 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_110 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_100 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_90 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_80 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_70 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_60 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_50 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_40 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_30 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_20 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_10 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_11 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_21 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_31 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_41 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_51 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_61 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_71 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_81 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_91 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_101 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_111 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_121 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_131 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_141 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_151 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_161 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_171 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_181 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_191 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_201 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_211 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_221 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_231 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_241 As System.Windows.Forms.PictureBox
#End Region 
End Class
