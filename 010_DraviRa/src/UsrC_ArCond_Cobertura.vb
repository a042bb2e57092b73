''' <summary>
''' An empty UserControl subclass that declares no fields, methods or events.
''' </summary>
Public Class UsrC_ArCond_Cobertura
    Inherits System.Windows.Forms.UserControl

End Class
