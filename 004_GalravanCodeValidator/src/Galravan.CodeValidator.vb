' Reads the application and owner names from a DraviRa.LibraryProduct into public module fields,
' then opens the code entry form as a modal dialog.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.SearchOption
Imports System.Reflection

Module ModCodValidator
    Public frm_EnterCode As frmEnterCode

    Public mVar_NameApplication As String = ""
    Public mVar_NameOwner As String = ""
    Public mVar_NameClass As String = ""
    'NOME DA CLASSE
    Public Sub Main()

        Dim lib_info As New DraviRa.LibraryProduct
        With lib_info
            mVar_NameApplication = .ReturnNameApplication
            mVar_NameOwner = .ReturnNameOwner
        End With

        frm_EnterCode = New frmEnterCode
        With frm_EnterCode
            ' ShowDialog blocks until the form closes, so Main finishes only after the user
            ' dismisses it.
            .ShowDialog()
        End With

    End Sub

End Module
