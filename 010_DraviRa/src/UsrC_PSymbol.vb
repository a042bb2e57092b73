''' <summary>
''' An empty user control subclass with nothing beyond the UserControl base.
''' </summary>
Public Class UsrC_PSymbol
    Inherits System.Windows.Forms.UserControl

End Class
