' Gathers machine details from WMI, the registry and My.Computer. GetHDSerialNo returns a logical
' disk's volume serial number, and InfoSystemFull returns an ArrayList of strings whose meaning
' depends on their position. Each InfoSystemFull call overwrites the module field bit.
Imports System.Management

Module ModSystem
    Private bit, VGA As String
    Public Function GetHDSerialNo(ByVal strDrive As String) As String
        ' An empty drive falls back to the Windows directory's letter; for example, a WINDIR of
        ' "C:\Windows" gives "C".
        If strDrive = "" Then
            strDrive = Environment.GetEnvironmentVariable("WINDIR")
            strDrive = strDrive.Substring(0, 1)
        End If

        ' The colon is appended here, so callers pass only the letter.
        Dim mngObj As ManagementObject = New ManagementObject("Win32_LogicalDisk.DeviceID=""" & strDrive & ":""")
        ' Get loads the instance's properties from WMI before VolumeSerialNumber is read.
        mngObj.Get()

        Return mngObj("VolumeSerialNumber").ToString()
    End Function
    Public Function InfoSystemFull() As ArrayList
        Dim managementObjS As ManagementObjectSearcher
        Dim managementObjCollection As ManagementObjectCollection
        Dim manageJson As LibraryWMI

        Dim canva As New ArrayList
        Dim Processor As String = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\Description\System\CentralProcessor\" & "0",
            "Identifier", ""))

        ' Only the first processor's identifier is checked; one containing "x86" is labelled
        ' 32-bit, any other (or none, where the key is absent) 64-bit.
        If Processor.Contains("x86") Then
            bit = "32-bit"
        Else
            bit = "64-bit"
        End If
        '' Informações do sistema
        canva.Add(My.Computer.Info.OSFullName.ToString)
        canva.Add(My.Computer.Info.OSPlatform.ToString)
        canva.Add(My.Computer.Info.OSVersion.ToString)
        canva.Add("Windows bit version: " & bit)
        canva.Add(My.Computer.Name.ToString)
        canva.Add(System.Globalization.CultureInfo.CurrentCulture.DisplayName)
        canva.Add(DateTime.Now.ToLongDateString & ", " & DateTime.Now.ToLongTimeString)

        manageJson = New LibraryWMI

        With manageJson
            ' Indexes 7 to 11 hold LibraryWMI's properties in this order, and the processor count
            ' follows at index 12.
            canva.Add(.Manufacturer)
            canva.Add(.Model)
            canva.Add(.OSVersion)
            canva.Add(.SystemType)
            canva.Add(.WindowsDirectory)
        End With
        canva.Add(Environment.ProcessorCount.ToString)
        managementObjS = New System.Management.ManagementObjectSearcher("Select * from Win32_Processor")
        managementObjCollection = managementObjS.Get

        Return canva
    End Function
End Module
