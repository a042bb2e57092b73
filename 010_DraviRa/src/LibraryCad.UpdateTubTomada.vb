' Copies circuit names onto mapping rows: each pending circuit row is matched to a mapping row by
' handle, that row's dotted key is trimmed to a parent key, and the parent mapping row gets the
' circuit name in CircObj. DtMapeamento is changed in place.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports System.Data.OleDb
Imports Microsoft.ReportViewer
Imports Microsoft.Reporting
Imports System.Management
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports System.Data.SqlClient
Imports Galravan.CadSolution.Table
Imports Autodesk.AutoCAD

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication


#Region "Variaveis publicas"
    'Variaveis Globais
#End Region

#Region "Variaveis privadas"
    ' Variaveis globais na classe
#End Region

    ''' <summary>
    ''' Returns True once the loop ends, or False when an AutoCAD runtime exception is caught; other
    ''' exception types are not caught here.
    ''' </summary>
    Public Function CircuitoAuto_UpdateTubCircTomada() As Object
        Try
            Dim ValResult As Object = Nothing
            Dim varIDUnico As String = ""

            ' Only circuit rows whose Retorno is exactly "N|" are processed.
            Dim dvvar = DtCircuito.Select("Retorno = 'N|'")
            For Each dr As DataRow In dvvar
                ' If several mapping rows share the handle, only the first is used.
                If DtMapeamento.Select("HandleObj = '" & dr("Handle") & "'").Length > 0 Then
                    ValResult = DtMapeamento.Select("HandleObj = '" & dr("Handle") & "'")(0)
                    If ValResult("Chave").ToString.Length <= 3 Then
                        Continue For
                    Else
                        ' Removes as many trailing characters as the digit count of the dot count
                        ' plus one; "10.20.30" has 2 dots, so 2 characters go, leaving "10.20.".
                        varIDUnico = ValResult("Chave").ToString.Substring(0, ValResult("Chave").ToString.Length - (UBound(ValResult("Chave").ToString.Split("."c), 1).ToString.Length + 1))
                        ' Drops a dot left at the end, so "10.20." becomes the parent key "10.20".
                        If varIDUnico.EndsWith(".") Then
                            varIDUnico = Mid(varIDUnico, 1, varIDUnico.Length - 1)
                        End If
                        ValResult = Nothing
                        Dim drPai = DtMapeamento.Select("Chave = '" & varIDUnico & "'")
                        If drPai.Length > 0 Then
                            ValResult = drPai(0)
                        End If

                        ' If no parent row matches, nothing is written for this circuit row.
                        If ValResult Is Nothing = False Then
                            ValResult.BeginEdit()
                            ValResult("CircObj") = dr("Circuito").ToString
                            ValResult.EndEdit()
                        End If
                    End If

                End If
            Next
            ValResult = Nothing
            dvvar = Nothing
            Return True
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao validar as informacoes de circuitos e tubulacoes - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryCad024", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function


End Class
