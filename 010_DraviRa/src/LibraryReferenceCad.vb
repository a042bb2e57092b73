Imports System.Runtime.CompilerServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime

''' <summary>
''' Leitura e gravação, para o LISP, dos campos dos arquivos cfg do desenho corrente (ou do anterior,
''' "Old"): os campos vêm separados por "|" e os valores voltam/vão no ResultBuffer.
''' </summary>
Module LibraryReferenceCad

    Private Function FileCfgDrawing(ByVal Reference As LibraryReference) As String
        Return Reference.ReturnPathApplication() & Reference.Return_TactualProject() & "\" & Reference.Return_TactualDrawing() & ".cfg"
    End Function

    Private Function ReturnFields(ByVal NameBloco As String, ByVal NameField As String, ByVal FileCfg As String) As ResultBuffer
        Dim Rb As New ResultBuffer
        For Each Field As String In NameField.Split("|"c)
            Rb.Add(New TypedValue(CInt(LispDataType.Text), Galravan_GetCfg(NameBloco, Field, FileCfg).ToString))
        Next
        Return Rb
    End Function

    ' Os valores seguem o bloco e os campos no ResultBuffer (itens 2 em diante).
    Private Function SetFields(ByVal NameBloco As String, ByVal NameField As String, ByVal Rbf As ResultBuffer, ByVal FileCfg As String) As ResultBuffer
        Dim Values() As TypedValue = Rbf.AsArray()
        Dim Fields() As String = NameField.Split("|"c)
        For i As Integer = 0 To Fields.Length - 1
            If i + 2 < Values.Length Then Galravan_SetCfg(NameBloco, Fields(i), Values(i + 2).Value.ToString, FileCfg)
        Next
        Return New ResultBuffer(New TypedValue(CInt(LispDataType.T_atom)))
    End Function

    <Extension()>
    Public Function Return_AllFieldCfg_Cab(ByVal Reference As LibraryReference, ByVal NameBloco As String, ByVal NameField As String) As ResultBuffer
        Return ReturnFields(NameBloco, NameField, FileCfgDrawing(Reference))
    End Function

    <Extension()>
    Public Function Return_Old_AllFieldCfg_Cab(ByVal Reference As LibraryReference, ByVal NameBloco As String, ByVal NameField As String) As ResultBuffer
        Return ReturnFields(NameBloco, NameField, Reference.Return_Old_FileCfgDrawing())
    End Function

    <Extension()>
    Public Function SetCfg_DataFull(ByVal Reference As LibraryReference, ByVal NameBloco As String, ByVal NameField As String, ByVal Rbf As ResultBuffer) As ResultBuffer
        Return SetFields(NameBloco, NameField, Rbf, FileCfgDrawing(Reference))
    End Function

    <Extension()>
    Public Function SetCfg_Old_DataFull(ByVal Reference As LibraryReference, ByVal NameBloco As String, ByVal NameField As String, ByVal Rbf As ResultBuffer) As ResultBuffer
        Return SetFields(NameBloco, NameField, Rbf, Reference.Return_Old_FileCfgDrawing())
    End Function

End Module
