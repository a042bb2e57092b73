''' <summary>
''' Declares no members, leaving all layout and behavior to the UserControl base.
''' </summary>
Public Class UsrC_ArCond_Conforto
    Inherits System.Windows.Forms.UserControl

End Class
