Public Class UsrC_Info
    Inherits System.Windows.Forms.UserControl

End Class
