''' <summary>
''' A form class that adds no members or event handlers in this code.
''' </summary>
Public Class frmEstrutura

End Class
