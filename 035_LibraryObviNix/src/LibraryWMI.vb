
''' <summary>
''' Informações da máquina obtidas pelo WMI (Win32_ComputerSystem e Win32_OperatingSystem)
''' </summary>
Public Class LibraryWMI

    Public Manufacturer As String = ""
    Public Model As String = ""
    Public SystemType As String = ""
    Public OSVersion As String = ""
    Public WindowsDirectory As String = ""

    ''' <summary>
    ''' Each loop overwrites the fields for every instance returned, so the last instance wins. With
    ''' no instances, the fields keep their empty defaults.
    ''' </summary>
    Public Sub New()
        For Each Obj As ManagementObject In New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem").Get()
            Manufacturer = Obj("Manufacturer").ToString
            Model = Obj("Model").ToString
            SystemType = Obj("SystemType").ToString
        Next
        For Each Obj As ManagementObject In New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem").Get()
            OSVersion = Obj("Version").ToString
            WindowsDirectory = Obj("WindowsDirectory").ToString
        Next
    End Sub

End Class
