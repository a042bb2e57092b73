Public Class UsrCGeneral
    Inherits System.Windows.Forms.UserControl

End Class
