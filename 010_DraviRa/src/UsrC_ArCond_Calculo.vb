''' <summary>
''' A bare user control with no members beyond what UserControl provides.
''' </summary>
Public Class UsrC_ArCond_Calculo
    Inherits System.Windows.Forms.UserControl

End Class
