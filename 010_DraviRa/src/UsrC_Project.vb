Public Class UsrC_Project
    Inherits System.Windows.Forms.UserControl

End Class
