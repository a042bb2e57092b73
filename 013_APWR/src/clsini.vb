''' <summary>
''' Empty class with no members; it declares only the type.
''' </summary>
Public Class clsini


End Class
