' Stand-in for the suite's dialog components that are not in this repository (the .NET parts
' APWRIDIM, APWRLOGCAL and APWRPAED, and the COM type libraries APWRTHOMEU2018, AENGETHOM2018,
' APWRVBA2018, APWRDBMG and APWRSQUA2018): only the members the plug-in calls, each returning as the
' dialog does when it is closed with nothing chosen (Nothing), so the callers go on with their own code.

Namespace APWRIDIM
    Public Class CDialogIDIM
        Public Function DoModal() As Object
            Return Nothing
        End Function
    End Class
End Namespace

Namespace APWRLOGCAL
    Public Class CDialogEletroCalhas
        Public Function DoModal() As Object
            Return Nothing
        End Function
    End Class
End Namespace

Namespace APWRPAED
    Public Class CDialogapwrpaed
        Public Function DoModal() As Object
            Return Nothing
        End Function
    End Class
End Namespace

Namespace APWRTHOMEU2018
    Public Class cDialogVBA
        Public Function Load_ApwrThom() As Object
            Return Nothing
        End Function
    End Class
End Namespace

Namespace AENGETHOM2018
    Public Class CDialogThomeu
        Public Function DoModal() As Object
            Return Nothing
        End Function
    End Class
End Namespace

Namespace APWRVBA2018
    Public Class cDialogVBA
        Public Function Load_ApwrDbMg() As Object
            Return Nothing
        End Function
        Public Function Load_ApwrSqua() As Object
            Return Nothing
        End Function
        Public Function Load_ApwrDimensionamento() As Object
            Return Nothing
        End Function
    End Class
End Namespace

Namespace APWRDBMG
    Public Class CDialogDBManager
        Public Function DoModal() As Object
            Return Nothing
        End Function
    End Class
End Namespace

Namespace APWRSQUA2018
    Public Class CDialogSomaQuadros
        Public Function DoModal() As Object
            Return Nothing
        End Function
    End Class
End Namespace
