''' <summary>
''' A plain user control that inherits everything from UserControl and adds nothing.
''' </summary>
Public Class UsrC_ArCond_CondExt
    Inherits System.Windows.Forms.UserControl

End Class
