Partial Class frmCores
	Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer "
	
	Public WithEvents _Image1_13 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_23 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_33 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_43 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_53 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_63 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_73 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_83 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_93 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_103 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_113 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_123 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_133 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_143 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_153 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_163 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_173 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_183 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_193 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_203 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_213 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_223 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_233 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_243 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_15 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_25 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_35 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_45 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_55 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_65 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_75 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_85 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_95 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_105 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_115 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_125 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_135 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_145 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_155 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_165 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_175 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_185 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_195 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_205 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_215 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_225 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_235 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_245 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_17 As System.Windows.Forms.PictureBox
#End Region 
End Class
