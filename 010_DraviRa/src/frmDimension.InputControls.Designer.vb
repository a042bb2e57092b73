Partial Class frmDimension
    Inherits System.Windows.Forms.Form

    Friend WithEvents labCondutor As System.Windows.Forms.Label
    Friend WithEvents labTipo As System.Windows.Forms.Label
    Friend WithEvents cbdCONDUTOR As System.Windows.Forms.ComboBox
    Friend WithEvents cbdMAN As System.Windows.Forms.ComboBox
    Friend WithEvents labEsquema As System.Windows.Forms.Label
    Friend WithEvents labSMinT As System.Windows.Forms.Label
    Friend WithEvents labLen As System.Windows.Forms.Label
    Friend WithEvents cbdESQUEMA As System.Windows.Forms.ComboBox
    Friend WithEvents cbdSMin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTemperatura As System.Windows.Forms.ComboBox
    Friend WithEvents txtLen As System.Windows.Forms.TextBox
    Friend WithEvents txtTensao As System.Windows.Forms.TextBox
    Friend WithEvents labTTensao As System.Windows.Forms.Label
    Friend WithEvents labTemperatura As System.Windows.Forms.Label
    Friend WithEvents labQTensao As System.Windows.Forms.Label
    Friend WithEvents cmbQTensao As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbMagnetico As System.Windows.Forms.ComboBox
    Friend WithEvents labProtecao As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbdProtecao As System.Windows.Forms.ComboBox
    Friend WithEvents cboDR As System.Windows.Forms.ComboBox
    Friend WithEvents labFator As System.Windows.Forms.Label
    Friend WithEvents txtFator As System.Windows.Forms.TextBox
    Friend WithEvents txtCCircuito As System.Windows.Forms.TextBox
    Friend WithEvents labPresumida As System.Windows.Forms.Label
    Friend WithEvents pctManeira As System.Windows.Forms.PictureBox
    Friend WithEvents cmbUmaVariasCam As System.Windows.Forms.ComboBox
    Friend WithEvents labCONDUTORES As System.Windows.Forms.Label
    Friend WithEvents labCOND As System.Windows.Forms.Label
    Friend WithEvents txtSMin As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labHarmonicas As System.Windows.Forms.Label
    Friend WithEvents txtHarmonicas As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents labEsqAterramento As System.Windows.Forms.Label
    Friend WithEvents cmbEsqAterramento As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_ As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents labNumCircuitos As Label
    Friend WithEvents panNroCircuitos As Panel
    Friend WithEvents txtNroCircuitos As TextBox
    Friend WithEvents panNroCirPCamada As Panel
    Friend WithEvents txtNroCirPCamada As TextBox
    Friend WithEvents Label10 As Label

End Class
