' Reads disk identity information for the machine. VolumeSerialNumber queries WMI for physical
' drives and their media serial numbers, pairs the two result sets by position, and returns the
' serials as text. VolumeSerialNumber_Vb6 formats one volume serial from a native call on the path
' that SystemDir supplies. Failures in the WMI path are reported through LibraryError, using names
' held in ModFrameworkInt.
Imports Galravan.Library.Log
Imports System.Management


Public Class LibrarySystem

    Private WindowsApplication1() As System.STAThreadAttribute

    ''' <summary>
    ''' Error reporter for this instance; the catch in VolumeSerialNumber passes it mVar_NameClass
    ''' and a fixed error code.
    ''' </summary>
    Private LibraryError As New LibraryError
    Private Shared mVar_NameClass As String = "LibrarySystem"


    Private Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" _
        (ByVal lpBuffer As String, ByVal nSize As Long) As Long

    Public Function VolumeSerialNumber() As String

        Dim HD As New ArrayList
        Dim hdCollection As ManagementObjectSearcher
        Dim vReturn As String = ""
        Dim myHD As ClsHardware.HardDrive

        hdCollection = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")


        Try

            Dim info As New ManagementObject
            ' Each Win32_DiskDrive row becomes one HardDrive in HD, in query order, so its index
            ' is what the media loop below pairs against.
            For Each info In hdCollection.Get()


                myHD = New ClsHardware.HardDrive
                myHD.Model = info("Model").ToString()
                myHD.Type = info("InterfaceType").ToString()
                HD.Add(myHD)

            Next

            'Seriall number is located in another Class
            Dim moReturn As New ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
            Dim count As Integer
            ' Media rows map onto HD by position through count, which advances only after a
            ' non-empty serial; an empty one writes "None" to the current slot, and the next row
            ' then writes over that same slot.
            For Each info In moReturn.Get()
                myHD = DirectCast(HD(count), ClsHardware.HardDrive)
                If (info("SerialNumber") = "") Then
                    myHD.serialNo = "None"
                Else
                    myHD.serialNo = info("SerialNumber").ToString
                    count += 1
                End If
            Next

            Dim y As New ClsHardware.HardDrive
            Dim index As Integer
            For Each y In HD
                index += 1
                ' Each serial is followed by two CRLF pairs, so drives with serials A and B give
                ' "A", CRLF, CRLF, "B", CRLF, CRLF.
                vReturn &= y.serialNo & vbCrLf & vbCrLf

            Next

            Return vReturn

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao obter as informações sobre FullHDCollection !", False, _
                mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBSYSTEM002", False, "", "suportetecnico@helpdesk.example")
            ' Any failure in either query gives the caller an empty string rather than an
            ' exception.
            Return ""
        End Try

    End Function

    Public Function VolumeSerialNumber_Vb6(Optional ByVal RootPath As String = "") As String


        On Error Resume Next

        ' The RootPath argument is always replaced by the system directory, so the value a caller
        ' passes has no effect.
        RootPath = SystemDir("I")

        Dim VolName As String
        Dim dRet As Long

        Dim VSerialNumber As Long

        Dim Serial As String

        Dim Dummy1 As Long
        Dim Dummy2 As Long
        Dim i As Long
        Dim Dummy3 As Long
        Dim Dummy4 As String


        VolName = New String(Chr(0), 256)
        Dummy4 = New String(Chr(0), 256)

        VSerialNumber = 0

        dRet = GetVolumeSerialNumber(RootPath, Dummy4, i, VSerialNumber, Dummy1, Dummy2, VolName, Dummy3)

        ' A VSerialNumber of hex 1A2B3C4D yields "1A2B-3C4D"; a zero return gives a fixed fallback
        ' string instead.
        If dRet <> 0 Then
            Serial = Format(Hex$(VSerialNumber), "00000000")
            VolumeSerialNumber_Vb6 = Left$(Serial, 4) & "-" & Right$(Serial, 4)

        Else
            VolumeSerialNumber_Vb6 = "0011-2004"
        End If

    End Function

    Public Function SystemDir(ByVal Tipo As String) As String

        ' Tipo is not read. The result always ends with exactly one backslash, so
        ' "C:\Windows\System32" becomes "C:\Windows\System32\".
        Dim ss As String = System.Environment.SystemDirectory.ToString

        If Not Right(ss, 1) = "\" Then
            ss &= "\"
        End If
        Return ss
    End Function


End Class
