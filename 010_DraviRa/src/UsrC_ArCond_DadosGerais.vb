''' <summary>
''' Declares a public class that defines no members or behavior here.
''' </summary>
Public Class UsrC_ArCond_DadosGerais

End Class
