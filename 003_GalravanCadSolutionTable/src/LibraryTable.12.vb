Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class LibraryTable

    ''' <summary>
    ''' Returns the names of all text styles in the active drawing as an ArrayList, or Nothing if
    ''' the CAD runtime throws.
    ''' </summary>
    Function ReturnArrayStyle()

        Dim Style As String = ""

        Dim ArrayStyleReturn As New ArrayList

        Try

            Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database = acDoc.Database

            Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                Dim strTable As TextStyleTable

                strTable = acTrans.GetObject(acCurDb.TextStyleTableId, OpenMode.ForRead, False)

                For Each objId As ObjectId In strTable

                    Dim dbobj As DBObject = acTrans.GetObject(objId, OpenMode.ForRead)

                    Style = DirectCast(dbobj, TextStyleTableRecord).Name.ToString

                    ArrayStyleReturn.Add(Style)

                Next

            End Using

            Return ArrayStyleReturn

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            Return Nothing

        End Try

    End Function

End Class

Module ModLibraryTable

    ''' <summary>
    ''' The folder of this plug-in (the program's folder), ending with a separator so a file name
    ''' can be appended directly.
    ''' </summary>
    Public Function GetAppInstall() As String
        Dim Ok As String = IO.Path.GetDirectoryName(GetType(ModLibraryTable).Assembly.Location)

        If Right$(Ok, 1) <> IO.Path.DirectorySeparatorChar Then
            Ok = Ok & IO.Path.DirectorySeparatorChar
        End If

        GetAppInstall = Ok

    End Function

    Public Function Galravan_SetCfg(sAppName As String, _
                             sKeyName As String, _
                             sSetting As String, _
                             sFileName As String) As Boolean
        Try
            Dim Ret As Integer
            Ret = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

            If Ret = 0 Then GoTo Erro

            Galravan_SetCfg = True
            Exit Function

Erro:       Galravan_SetCfg = False
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Galravan_SetCfg = False
        Finally

        End Try

    End Function

    Public Function Galravan_GetCfg(sAppName As String, _
                             sKeyName As String, _
                             sFileName As String)

        Try
            Dim lDefault As String = ""
            Dim lReturnedString As String = Space(260)
            Dim nSize As Integer = Len(lReturnedString)
            Dim Ok As Integer
            Dim sRet As String

            Ok = GetPrivateProfileString(sAppName, sKeyName, lDefault, lReturnedString, nSize, sFileName)
            sRet = Mid$(lReturnedString, 1, Ok)

            Galravan_GetCfg = sRet
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Galravan_GetCfg = ""
        Finally

        End Try

    End Function

End Module
