#Const Status = "Production"

''' <summary>
''' The hard drive records that LibrarySystem.VolumeSerialNumber fills.
''' </summary>
Public Class ClsHardware

    Public Class HardDrive
        Public Model As String
        Public Type As String
        Public serialNo As String
    End Class

End Class
