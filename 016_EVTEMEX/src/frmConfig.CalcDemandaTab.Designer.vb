Partial Class frmConfig
	Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer"
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents labTLinLeg As System.Windows.Forms.Label
	Public WithEvents labLayerLeg As System.Windows.Forms.Label
	Public WithEvents labCorLeg As System.Windows.Forms.Label
	Public WithEvents Frame18 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage8 As System.Windows.Forms.TabPage
	Public WithEvents cmdCorCalcDemanda As System.Windows.Forms.Button
	Public WithEvents cmdTLinCalcDemanda As System.Windows.Forms.Button
	Public WithEvents txtLayerBorCalcDemanda As System.Windows.Forms.TextBox
	Public WithEvents txtLayerTitCalcDemanda As System.Windows.Forms.TextBox
	Public WithEvents txtLayerTxtCalcDemanda As System.Windows.Forms.TextBox
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Image10 As System.Windows.Forms.PictureBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents labCorTxtCalcDemanda As System.Windows.Forms.Label
	Public WithEvents labTLinTxtCalcDemanda As System.Windows.Forms.Label
	Public WithEvents labTLinBorCalcDemanda As System.Windows.Forms.Label
	Public WithEvents labTLinTitCalcDemanda As System.Windows.Forms.Label
	Public WithEvents labCorBorCalcDemanda As System.Windows.Forms.Label
	Public WithEvents labCorTitCalcDemanda As System.Windows.Forms.Label
	Public WithEvents Frame22 As System.Windows.Forms.GroupBox
	Public WithEvents txtTituloCalcDemanda As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame21 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage9 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
#End Region 
End Class
