''' <summary>
''' Declares a public class that has no members, fields or behavior.
''' </summary>
Public Class UsrC_ArCond_Ambiente


End Class
