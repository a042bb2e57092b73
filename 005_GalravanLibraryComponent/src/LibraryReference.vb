Namespace Global.DraviRa

    ''' <summary>
    ''' Referências da aplicação: pasta do programa, projeto, desenho e Id correntes (Dratevio.cfg,
    ''' seção AppData) e leitura de campos dos arquivos cfg.
    ''' </summary>
    Public Class LibraryReference

        ''' <summary>
        ''' Every project, drawing and Id lookup in this class reads the AppData section of this
        ''' file in the program folder; the Old variants resolve to the same folder, so they read
        ''' the same file.
        ''' </summary>
        Private Const FileDratevio As String = "Dratevio.cfg"

        'Pasta do programa, terminada em barra
        Public Function ReturnPathApplication() As String
            Dim PathExe As String = AppDomain.CurrentDomain.BaseDirectory
            ' Callers append file names straight after this value, so a trailing separator is
            ' needed: "C:\App" becomes "C:\App\", while a path already ending in "\" or "/" is
            ' returned unchanged.
            If Right(PathExe, 1) <> "\" AndAlso Right(PathExe, 1) <> "/" Then PathExe = PathExe & "\"
            Return PathExe
        End Function

        Public Function Return_TactualProject() As String
            ' Gartetor_GetCfg passes "" as the default, so a missing key, section or file yields
            ' "" rather than an error.
            Return Gartetor_GetCfg("AppData", "AENGEPROJ", ReturnPathApplication() & FileDratevio)
        End Function

        Public Function Return_TactualDrawing() As String
            Return Gartetor_GetCfg("AppData", "AENGEDWG", ReturnPathApplication() & FileDratevio)
        End Function

        Public Function Return_TactualID() As String
            ' The Id comes back as text; an absent key gives "", not "0".
            Return Gartetor_GetCfg("AppData", "AENGEPROJID", ReturnPathApplication() & FileDratevio)
        End Function

        'Pasta onde está o Dratevio.cfg
        Public Function Return_Old_FolderDratevio() As String
            Return ReturnPathApplication()
        End Function

        Public Function Return_Old_TactualProject() As String
            Return Gartetor_GetCfg("AppData", "AENGEPROJ", Return_Old_FolderDratevio() & FileDratevio)
        End Function

        Public Function Return_Old_TactualDrawing() As String
            Return Gartetor_GetCfg("AppData", "AENGEDWG", Return_Old_FolderDratevio() & FileDratevio)
        End Function

        'Arquivo cfg do desenho corrente: <pasta>\<projeto>\<desenho>.cfg
        Public Function Return_Old_FileCfgDrawing() As String
            ' Reads Dratevio.cfg twice per call; with project "P1" and drawing "D1" the result is
            ' the program folder followed by "P1\D1.cfg". With both keys empty it ends in "\.cfg".
            Return Return_Old_FolderDratevio() & Return_Old_TactualProject() & "\" & Return_Old_TactualDrawing() & ".cfg"
        End Function

        Public Function Return_FieldCfg(ByVal NameBloco As String, ByVal NameField As String, ByVal FileCfg As String) As String
            Return Gartetor_GetCfg(NameBloco, NameField, FileCfg)
        End Function

        'Arquivo cfg do desenho corrente: <pasta do programa>\<projeto>\<desenho>.cfg
        Private Function FileCfgDrawing() As String
            Return ReturnPathApplication() & Return_TactualProject() & "\" & Return_TactualDrawing() & ".cfg"
        End Function

        ''' <summary>
        ''' Valor do campo (bloco/campo) do cfg do desenho corrente, para o LISP
        ''' </summary>
        Public Function Return_AllFieldCfg_Cab(ByVal NameBloco As String, ByVal NameField As String) As Autodesk.AutoCAD.DatabaseServices.ResultBuffer
            ' The value is wrapped as a single Text item, so the Lisp caller receives a string, ""
            ' when the field is absent.
            Return New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, Return_FieldCfg(NameBloco, NameField, FileCfgDrawing())))
        End Function

        Public Function Return_Old_AllFieldCfg_Cab(ByVal NameBloco As String, ByVal NameField As String) As Autodesk.AutoCAD.DatabaseServices.ResultBuffer
            Return New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, Return_FieldCfg(NameBloco, NameField, Return_Old_FileCfgDrawing())))
        End Function

        ''' <summary>
        ''' Grava no cfg do desenho corrente o valor passado pelo LISP (bloco, campo, valor)
        ''' </summary>
        Public Function SetCfg_DataFull(ByVal NameBloco As String, ByVal NameField As String, ByVal Rbf As Autodesk.AutoCAD.DatabaseServices.ResultBuffer) As Autodesk.AutoCAD.DatabaseServices.ResultBuffer
            ' Only the third item of the buffer is taken as the value, so the Lisp list must hold
            ' at least three items; with fewer, indexing throws before anything is written.
            Dim Value As String = Rbf.AsArray()(2).Value.ToString
            Gartetor_SetCfg(NameBloco, NameField, Value, FileCfgDrawing())
            ' The buffer returned echoes the value that was passed in; it is not read back from
            ' the file.
            Return New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, Value))
        End Function

        Public Function SetCfg_Old_DataFull(ByVal NameBloco As String, ByVal NameField As String, ByVal Rbf As Autodesk.AutoCAD.DatabaseServices.ResultBuffer) As Autodesk.AutoCAD.DatabaseServices.ResultBuffer
            Dim Value As String = Rbf.AsArray()(2).Value.ToString
            ' Return_Old_FileCfgDrawing builds the same path as FileCfgDrawing, so both setters
            ' write the same file.
            Gartetor_SetCfg(NameBloco, NameField, Value, Return_Old_FileCfgDrawing())
            Return New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, Value))
        End Function

    End Class

End Namespace
