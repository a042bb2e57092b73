#Const Status = "Production"

''' <summary>
''' Declares no members, so it adds only a type name to this namespace.
''' </summary>
Public Class ClsHardware

End Class
