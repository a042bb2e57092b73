''' <summary>
''' Adds no members of its own, so it behaves as a plain UserControl.
''' </summary>
Public Class UsrC_ArCond_CalorPessoa
    Inherits System.Windows.Forms.UserControl

End Class
