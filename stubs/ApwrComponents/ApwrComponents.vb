' Stand-in for the suite's dialog components that are not in this repository (the .NET parts
' APWRIDIM, APWRLOGCAL and APWRPAED, and the COM type libraries APWRTHOMEU2018, AENGETHOM2018,
' APWRVBA2018, APWRDBMG and APWRSQUA2018): only the members the plug-in calls, each failing as on a
' machine where the component is not installed.

Friend Module NotInstalled
    Friend Function Fail(ByVal Component As String) As Exception
        Return New NotSupportedException("Componente " & Component & " não instalado.")
    End Function
End Module

Namespace APWRIDIM
    Public Class CDialogIDIM
        Public Function DoModal() As Object
            Throw Fail("APWRIDIM")
        End Function
    End Class
End Namespace

Namespace APWRLOGCAL
    Public Class CDialogEletroCalhas
        Public Function DoModal() As Object
            Throw Fail("APWRLOGCAL")
        End Function
    End Class
End Namespace

Namespace APWRPAED
    Public Class CDialogapwrpaed
        Public Function DoModal() As Object
            Throw Fail("APWRPAED")
        End Function
    End Class
End Namespace

Namespace APWRTHOMEU2018
    Public Class cDialogVBA
        Public Function Load_ApwrThom() As Object
            Throw Fail("APWRTHOMEU2018")
        End Function
    End Class
End Namespace

Namespace AENGETHOM2018
    Public Class CDialogThomeu
        Public Function DoModal() As Object
            Throw Fail("AENGETHOM2018")
        End Function
    End Class
End Namespace

Namespace APWRVBA2018
    Public Class cDialogVBA
        Public Function Load_ApwrDbMg() As Object
            Throw Fail("APWRVBA2018")
        End Function
        Public Function Load_ApwrSqua() As Object
            Throw Fail("APWRVBA2018")
        End Function
        Public Function Load_ApwrDimensionamento() As Object
            Throw Fail("APWRVBA2018")
        End Function
    End Class
End Namespace

Namespace APWRDBMG
    Public Class CDialogDBManager
        Public Function DoModal() As Object
            Throw Fail("APWRDBMG")
        End Function
    End Class
End Namespace

Namespace APWRSQUA2018
    Public Class CDialogSomaQuadros
        Public Function DoModal() As Object
            Throw Fail("APWRSQUA2018")
        End Function
    End Class
End Namespace
