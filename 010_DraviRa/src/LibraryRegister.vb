Public Class LibraryRegister

End Class
