Namespace WSCodeAuto2018

    ''' <summary>
    ''' The licence service proxy (Library_ObviNix.WsFreeCode.Service, all operations) at this
    ''' program's address.
    ''' </summary>
    Public Class Service
        Inherits Library_ObviNix.WsFreeCode.Service

        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.APWR_WSCodeAuto2018_Service
        End Sub
    End Class

End Namespace
