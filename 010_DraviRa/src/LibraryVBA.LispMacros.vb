' Exposes AutoLISP-callable functions and one AutoCAD command on the partial LibraryVBA class.
' Each LISP function unpacks its ResultBuffer, looks up a drawing object, a configuration value, a
' database row or a user choice, and hands the answer back as a text entry in a new ResultBuffer.
' Nothing is returned when LISP should see nil. Lazily created class-level fields are shared
' across calls: LibraryCad, LibraryReference, LibraryConnection, PathDir and
' frm_ArCond_InitialData. RestoreLayerState relies on SaveLayerState having already stored the
' "ColorLinetype" state in the same drawing. Most failures are logged through LibraryError with a
' code and turned into nil.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Galravan.Library.Autocad
Imports ACCOREMGD = Autodesk.AutoCAD.ApplicationServices
Imports Acap = Autodesk.AutoCAD.ApplicationServices

Imports Autodesk.AutoCAD.EditorInput.PromptSelectionOptions
Imports System.Windows
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.ApplicationServices
Imports System.Runtime.InteropServices


Partial Public Class LibraryVBA

#Region "Lisp - Macro"

    ''' <summary>
    ''' Copies the polyline whose handle is the first argument and returns the CopyPolyline result
    ''' as text. An empty first argument returns nil, while a valid handle whose object is not a
    ''' polyline returns an empty buffer. The two outcomes therefore reach LISP differently.
    ''' </summary>
    <LispFunction("ReturnCopyPoly")>
    Public Function ReturnCopyPoly(ByVal rBf As ResultBuffer)
        If rBf Is Nothing Then Return Nothing

        'Validação de lista invalida enviada
        If rBf.AsArray(0).Value.ToString = "" Then Return Nothing

        ' LibraryCad is created on demand because ReturnLenTub and ReturnLenTubGroup set the
        ' shared field back to Nothing when they finish.
        If LibraryCad Is Nothing Then LibraryCad = New LibraryCad

        Try
            Dim HandleCopy As Object = Nothing
            Dim vrBf As ResultBuffer = New ResultBuffer
            Dim points(2) As Double
            Dim newpoint(2) As Double
            Dim copyObject As Object = Nothing

            Dim doc As ACCOREMGD.Document = ACCOREMGD.Core.Application.DocumentManager.MdiActiveDocument
            Dim handle As String = rBf.AsArray(0).Value.ToString()
            points(0) = 0
            points(1) = 0
            points(2) = 0

            newpoint(0) = 0
            newpoint(1) = 0
            newpoint(2) = 0
            ' Copy objects
            Dim oObject = LibraryCad.ObjectFromHandle_Interop(handle)
            ' The comparison uses the runtime type name in lower case, so it must be exactly
            ' "polyline". A type whose name only contains that word, such as Polyline2d, is
            ' rejected here.
            If oObject Is Nothing OrElse Not oObject.GetType.Name.ToString.ToLower = "polyline".ToLower Then
                Return vrBf
            End If

            'Retorno da nova polylinha
            Dim viObject As Object

            viObject = CopyPolyline(oObject)

            ' The copy result is packed as LISP text whatever its .NET type, so LISP receives its
            ' string form.
            vrBf.Add(New TypedValue(LispDataType.Text, viObject))

            Return vrBf

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and logged with code LibraryVBA003. Other
            ' exception types propagate to the caller.
            Call LibraryError.CreateErrorGalravan(Err, "Erro ao validar as informações de ReturnCPoly.", _
                                                False, mVar_NameApplication, mVar_NameOwner, _
                                                mVar_NameClass, "LibraryVBA003")
            Return Nothing
        End Try

    End Function

    '''<summary>[LISP] Retorna o valor = a 'Length' da TUB da Classificação</summary> 
    <LispFunction("ReturnLenTubGroup")> _
    Public Function ReturnLenTubGroup(ByVal Rbf As ResultBuffer)
        If Rbf Is Nothing Then Return Nothing

        'Validação de lista invalida enviada
        If Rbf.AsArray(0).Value.ToString = "" Then Return Nothing

        If LibraryCad Is Nothing Then LibraryCad = New LibraryCad

        Dim vrBf = New ResultBuffer
        Try
            ' The argument may carry a suffix after an underscore, and only the part before the
            ' first underscore is used as the handle. For example, "2A4F_3" becomes handle "2A4F".
            Dim Handle As String = (Rbf.AsArray(0).Value.ToString.Split("_"))(0).ToString
            Dim vLenTub As String = ""

            SetCmdEcho(0)

            Dim vResult As Object = LibraryCad.ObjectFromHandle_Interop(Handle)

            ' An unknown handle yields nil, not an empty string.
            If vResult Is Nothing Then Return Nothing 'Validar situação de voltar objeto NULO

            ' Both tests look at the object's ToString text. Any text containing "Polyline2d" also
            ' contains "Polyline", so the second test alone decides the match.
            If vResult.ToString.Contains("Polyline2d") Or vResult.ToString.Contains("Polyline") Then
                ' Length is read late-bound and turned into a string under the current culture.
                ' Swapping the comma for a dot gives LISP a dot decimal, so a length shown as
                ' "12,5" is returned as "12.5".
                vLenTub = Replace(vResult.Length, ",", ".")
            Else
                Return Nothing
            End If

            'Retorno do valor
            vrBf.Add(New TypedValue(LispDataType.Text, vLenTub))

            Return vrBf

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            Call LibraryError.CreateErrorGalravan(Err, "Erro ao validar as informações de ReturnLTub.", _
                                                False, mVar_NameApplication, mVar_NameOwner, _
                                                mVar_NameClass, "LibraryVBA004")
            Return Nothing

        Finally
            ' Runs on every exit path, including the early nil returns. The next call to any of
            ' these functions builds a fresh LibraryCad.
            LibraryCad = Nothing

        End Try
    End Function

    '''<summary>[LISP] Retorna o valor = a 'Length' do Objeto Selecionado</summary> 
    <LispFunction("ReturnLenTub")> _
    Public Function ReturnLenTub(ByVal Rbf As ResultBuffer)
        If Rbf Is Nothing Then Return Nothing

        'Validação de lista invalida enviada
        If Rbf.AsArray(0).Value.ToString = "" Then Return Nothing

        If LibraryCad Is Nothing Then LibraryCad = New LibraryCad

        Dim vrBf = New ResultBuffer
        Try
            Dim Handle As String = Rbf.AsArray(0).Value.ToString
            Dim vLenTub As String = ""

            SetCmdEcho(0)

            Dim vResult As Object = LibraryCad.ObjectFromHandle_Interop(Handle)

            If vResult Is Nothing Then Return Nothing

            ' Unlike ReturnLenTubGroup, the whole argument is used as the handle, with no
            ' underscore split. A non-polyline object returns an empty string instead of nil.
            If vResult.ToString.Contains("Polyline2d") Or vResult.ToString.Contains("Polyline") Then
                vLenTub = Replace(vResult.Length, ",", ".")
            End If

            'Retorno do valor
            vrBf.Add(New TypedValue(LispDataType.Text, vLenTub))

            Return vrBf

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            Call LibraryError.CreateErrorGalravan(Err, "Erro ao validar as informações de ReturnLTub.", _
                                                False, mVar_NameApplication, mVar_NameOwner, _
                                                mVar_NameClass, "LibraryVBA004")
            Return Nothing

        Finally
            LibraryCad = Nothing

        End Try


    End Function

    ''' <summary>[LISP] Retorna o caminho da APPData</summary> 
    <LispFunction("ReturnCurrentPath")> _
    Public Function ReturnCurrentPath(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim vPathWithBar As String = ""
        Dim vrBf As ResultBuffer = New ResultBuffer

        Try

            If LibraryReference Is Nothing Then LibraryReference = New LibraryReference

            Dim vPath As String = LibraryReference.ReturnPathApplication()

            ' Every backslash is doubled and a doubled trailing separator is guaranteed. For
            ' example, C:\App becomes C:\\App\\, and C:\App\ also ends as C:\\App\\ without a
            ' second separator being added.
            vPathWithBar = vPath.ToString.Replace("\", "\\")

            If Not vPathWithBar.EndsWith("\\") Then
                vPathWithBar += "\\"
            End If

            vrBf.Add(New TypedValue(LispDataType.Text, vPathWithBar))

            Return vrBf

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing

        End Try

    End Function

    ''' <summary>[LISP] A informação de entrada irá retornar o Caminho da Pasta de LIB de Parede Lateral </summary> 
    <LispFunction("ValidateSideWall")> _
    Public Function ValidateSideWall(ByVal Rbf As ResultBuffer) As ResultBuffer

        Try
            ' Reads the ValidateSideWall key of the Configuration section from Iniapp.ini in the
            ' install folder. The value is returned as is, without checking whether it exists or
            ' is empty.
            Dim vString As String = Galravan_GetCfg("Configuration", "ValidateSideWall", GetAppInstall() + "Iniapp.ini")

            Dim vrBf As ResultBuffer = New ResultBuffer

            vrBf.Add(New TypedValue(LispDataType.Text, vString))

            Return vrBf

        Catch oEX As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing

        End Try

    End Function

    ''' <summary>[LISP] A informação de entrada irá retornar o Caminho da Pasta de LIB de Archivo</summary> 
    <LispFunction("ValidateFiled")> _
    Public Function ValidateFiled(ByVal Rbf As ResultBuffer) As ResultBuffer

        Try
            Dim vString As String
            ' Same lookup as ValidateSideWall, but for the ValidateFiled key.
            vString = Galravan_GetCfg("Configuration", "ValidateFiled", GetAppInstall() + "Iniapp.ini")

            Dim vrBf As ResultBuffer = New ResultBuffer

            vrBf.Add(New TypedValue(LispDataType.Text, vString))

            Return vrBf

        Catch oEX As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing

        End Try

    End Function

    ''' <summary>[LISP] Validar os usuários do projeto e do desenho - Pode ser excluido após liberação de novos usuários</summary> 
    <LispFunction("ValidateUsers")>
    Public Function ValidateUsers(ByVal Rbf As ResultBuffer) As ResultBuffer

        Try
            Dim vAppPath As String = GetAppInstall()
            Dim vFileProj As String
            Dim vFileDwg As String
            Dim vUMetro As String
            Dim vUEscala As String
            Dim vFMetro As Decimal
            Dim vLWeight As Double
            ' USERR2 holds the unit factor and USERR3 holds the scale that this function fills in
            ' further down.
            Dim vR2 As Object = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("UserR2")
            Dim vR3 As Object = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("UserR3")
            Dim vPC1 As String = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("Users1")
            Dim vPC2 As String = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("UserS2")

            'Valida se foi abortado o carregamento
            If Double.Parse("0" & vR2) > 0 And Double.Parse("0" & vR3) > 0 Then
                ' Both variables are already positive, so the drawing was set up before and
                ' nothing is read or changed. The "0" prefix in the tests makes an empty value
                ' parse as zero.
                Return Nothing

            End If

            ' The project folder name and drawing file name come from the AppData section of the
            ' cfg file. Together they give the drawing cfg path install\project\drawing.cfg that
            ' is read next.
            vFileProj = Galravan_GetCfg("AppData", "AENGEPROJ", vAppPath & "Dratevio.cfg")
            vFileDwg = Galravan_GetCfg("AppData", "AENGEDWG", vAppPath & "Dratevio.cfg")
            vUMetro = "M"
            vUEscala = "50"
            vFMetro = 0
            vLWeight = 0.5

            'Validação da informação das variavies de sistema
            vUMetro = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", vAppPath & vFileProj & "\" & vFileDwg & ".cfg")
            vUEscala = Galravan_GetCfg("DRAWING", "ESCALA", vAppPath & vFileProj & "\" & vFileDwg & ".cfg")

            ' Maps the unit text to a factor: "MM" gives 1, "CM" gives 0.1, and anything else,
            ' including "M" or an empty value, gives 0.001.
            Select Case vUMetro
                Case "MM" : vFMetro = 1
                Case "CM" : vFMetro = 0.1D
                Case Else : vFMetro = 0.001D
            End Select

            'Unidade de Mwdida
            If Double.Parse("0" & vR2.ToString) = 0 Then
                ' The setvar is queued as a command string, so it runs after this LISP call
                ' returns, not immediately. The invariant culture keeps the decimal as "0.1" and
                ' not "0,1", which LISP would misread. Only a variable that is still zero is
                ' written.
                Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute("(SetVar " & Chr(34) & "UserR2" & Chr(34) & " " & vFMetro.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")" & Chr(13), True, False, False)
            End If

            'LayerWeight 
            If Double.Parse("0" & vR3.ToString) = 0 Then
                ' The scale text from the drawing cfg is inserted unchanged, so it must already be
                ' a valid LISP number. For example, "50" produces (SetVar "UserR3" 50).
                Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute("(SetVar " & Chr(34) & "UserR3" & Chr(34) & " " & vUEscala & ")" & Chr(13), True, False, False)
            End If

            ' Every path returns nil, so the caller sees only the side effect of the queued setvar
            ' commands.
            Return Nothing

        Catch oEX As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing

        End Try
    End Function

#End Region

#Region "LISP - Macro [Elementos Elétricos]"

    ''' <summary>[LISP] Retorna o Valor de 'Target' Selecionado</summary> 
    <LispFunction("ReturnData_FieldAeleBase")> _
    Public Function ReturnData_FieldAeleBase(ByVal Rbf As ResultBuffer) As ResultBuffer

        'Validação de lista invalida enviada
        If Rbf Is Nothing Then Return Nothing

        'Validação de lista invalida enviada
        If Rbf.AsArray(0).Value.ToString = "" Then Return Nothing

        Dim cnx As System.Data.OleDb.OleDbConnection = Nothing

        Try
            Dim infCode As String
            Dim vString As String = "ELEESC"

            Dim objTable As DataTable = New DataTable
            Dim vrBf = New ResultBuffer

            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
            ' TypeDb must be set before the connection is opened, because it selects which
            ' database the open call targets.
            LibraryConnection.TypeDb = "APOWER"
            cnx = LibraryConnection.Galravan_OpenConnectionDB

            ' The argument has the form code|column. For example, "ABC|EleCor" looks up code ABC
            ' and returns its EleCor field. A plain "ABC" falls back to the ELEESC column.
            infCode = Rbf.AsArray(0).Value.ToString.Split("|")(0)
            If (Rbf.AsArray(0).Value.ToString.Split("|").Count >= 2) Then
                vString = Rbf.AsArray(0).Value.ToString.Split("|")(1)
            End If

            ' OLE DB binds "?" placeholders by position, so the name given to the parameter below
            ' is only a label.
            Dim da As New System.Data.OleDb.OleDbDataAdapter("SELECT Id, CodEle, CodClas, EleMenu, EleLeg, EleNome, CodLay, EleCor, EleEsc, EleLtype, EleLTwid, EleDLine, CodTub, Erased " & _
                                                             " FROM AeleBase" & _
                                                             " WHERE CodEle = ?", cnx)
            da.SelectCommand.Parameters.AddWithValue("CodEle", infCode)

            da.Fill(objTable)
            If objTable.Rows.Count > 0 Then

                ' Only the first matching row is used. A column name that is not in the SELECT
                ' list makes the item lookup throw, which lands in the catch and returns nil.
                Dim objRow = objTable.Rows(0)

                'Associação do retorno da informação
                vrBf.Add(New TypedValue(LispDataType.Text, objRow.Item(vString.Trim()).ToString))

            Else
                ' No matching code gives LISP an empty string rather than nil.
                vrBf.Add(New TypedValue(LispDataType.Text, ""))
            End If

            objTable = Nothing

            cnx.Close()
            cnx = Nothing

            Return vrBf

        Catch oEx As System.Exception
            ' The catch covers every exception, including lookup and database errors, and closes
            ' the connection before logging.
            If cnx IsNot Nothing Then cnx.Close()
            Call LibraryError.CreateErrorGalravan(Err, "Error settings RDta_FAeleB - " & oEx.Message, _
                                                False, mVar_NameApplication, mVar_NameOwner, _
                                                mVar_NameClass, "LibraryVBA0026")
            Return Nothing

        End Try
    End Function

    ''' <summary>Macro [LISP] para iniciar o Codificador de Objeto [Elétricos e outros]</summary> 
    <LispFunction("Galravan_CodAuto")> _
    Public Function Galravan_CodAuto(ByVal rBf As ResultBuffer) As ResultBuffer

        Try
            ' Relies on LibraryReference already being set, because this function does not create
            ' it. Shell starts the executable with normal focus and returns without waiting for it
            ' to exit.
            Dim nameApp As String = LibraryReference.ReturnPathApplication & "Galravan.CodeValidator.exe"

            Call Shell(nameApp, _
                       AppWinStyle.NormalFocus)

            Return Nothing

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            Call LibraryError.CreateErrorGalravan(oEx, "Error GalravanCodAuto - " & oEx.Message, _
                                                False, mVar_NameApplication, mVar_NameOwner, _
                                                mVar_NameClass, "LibraryVBA001")
            Return Nothing

        End Try

    End Function

#End Region

#Region "LISP - Macro [Colors and LayerState]"

    ''' <summary>Macro [LISP] para salvar o LayerState do Desenho</summary> 
    <LispFunction("SaveLayerState")>
    Public Function SaveLayerState(ByVal rBf As ResultBuffer) As ResultBuffer
        '[LISP] Macro para salvar a LayerState de Layers
        Try
            Dim doc As Acap.Document = Acap.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim oManager As LayerStateManager = db.LayerStateManager
            Dim sState As String
            Dim FileName As String

            ' PathDir is filled once from the application path and then reused by later calls to
            ' both layer-state functions.
            If PathDir = "" Then
                If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
                PathDir = LibraryReference.ReturnPathApplication()
            End If
            sState = "ColorLinetype"


            ' An existing "ColorLinetype" state is left untouched, so only the first save records
            ' the layer colors and linetypes. Later calls just export that first snapshot again.
            If Not oManager.HasLayerState(sState) Then ' Verifica se já existe o LayerState
                'Save the current layer state to the color state.
                oManager.SaveLayerState(sState, LayerStateMasks.Color + _
                                                LayerStateMasks.LineType, _
                                                ObjectId.Null)
            End If
            'Export the layer state to file.
            FileName = PathDir & sState & ".las"
            ' Writes ColorLinetype.las into PathDir on every call, replacing an earlier export of
            ' the same name.
            oManager.ExportLayerState(sState, FileName)

            Return Nothing

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            Call LibraryError.CreateErrorGalravan(oEx, "Error SaveLayerState - " & oEx.Message, _
                                                False, mVar_NameApplication, mVar_NameOwner, _
                                                mVar_NameClass, "LibraryVBA002")
            Return Nothing

        End Try
    End Function

    ''' <summary>Macro [LISP] para restaurar o LayerState do Desenho</summary> 
    <LispFunction("RestoreLayerState")>
    Public Function RestoreLayerState(ByVal rBf As ResultBuffer) As ResultBuffer
        '[LISP] Macro para restaurar a LayerState de Layers
        Try
            Dim doc As Acap.Document = Acap.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim oManager As LayerStateManager = db.LayerStateManager

            Dim sState As String

            If PathDir = "" Then
                If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
                PathDir = LibraryReference.ReturnPathApplication()
            End If
            ' The state must already exist in the drawing, normally created by SaveLayerState.
            ' Only the color part is applied, even though the saved state also holds linetypes.
            sState = "ColorLinetype"

            'Restore the layer state from the Color state created earlier.
            oManager.RestoreLayerState(sState, _
                                        ObjectId.Null, _
                                        0, _
                                        LayerStateMasks.Color)

            Return Nothing

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            Call LibraryError.CreateErrorGalravan(oEx, "Error SaveLayerState - " & oEx.Message, _
                                                False, mVar_NameApplication, mVar_NameOwner, _
                                                mVar_NameClass, "LibraryVBA002")
            Return Nothing

        End Try
    End Function

    ''' <summary>Macro [LISP] para retornar a cor escolhida pelo usuário</summary> 
    <LispFunction("Color_SelectByUser")>
    Public Function Color_SelectByUser(ByVal rBf As ResultBuffer)
        '[LISP] Macro para seleção da cor do usuário
        Try
            Dim bAllowMetaColor As Boolean
            Dim nCurLayerColor As Long
            Dim color As Long = 0 'Curent layer color.

            ' Both branches return the value held in color after the dialog call, which starts at
            ' 0.
            If (acedSetColorDialog(color, bAllowMetaColor, nCurLayerColor)) Then
                Return color
            Else
                Return color 'aborted
            End If
        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing

        End Try
    End Function

#End Region

#Region "LISP Macro - [Forms - FieldSetting]"

    ''' <summary>Macro [LISP] para iniciar o Formulário de Inserção de Objetos</summary> 
    <LispFunction("Load_InsertSymbol")>
    Public Function Load_InsertSymbol(ByVal Rbf As ResultBuffer) As ResultBuffer
        Try

            'Criação do objeto
            Dim newFrm_InsertSy = New frmInsertSymbol()

            'Seta o Tipo de Inserção para 'captor'
            With newFrm_InsertSy
                ' TypeForm is set before ShowDialog so the form already knows its mode when it
                ' opens. The dialog is modal, so this function returns nil only after it closes.
                .TypeForm = "captor"
                .ShowDialog()
            End With

            newFrm_InsertSy = Nothing

            Return Nothing

        Catch oEx As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de restrição de chamada do formulário de inserção - " & oEx.Message, vbInformation, "Restrição de chamada ")
            Return Nothing

        End Try
    End Function

#End Region

    ''' <summary>Comando para iniciar o AutoPOWER</summary> 
    <CommandMethod("IniciarAutoPOWER")>
    Public Sub IniciarAutoPOWER()
        ' Registered as an AutoCAD command and not a LISP function. It creates a LibraryInitial
        ' for this call only and runs InitializeAP.
        Dim newInitial As LibraryInitial = New LibraryInitial

        With newInitial
            .InitializeAP()
        End With

        newInitial = Nothing
    End Sub

#Region "ArCondicionado - Formsss"

    ''' <summary>Macro [LISP] para iniciar o Formulário de Cadastro  do Ar Condicionado</summary> 
    <LispFunction("ArCondicionado_Cadastro")>
    Public Sub ArCondicionado_Cadastro(Optional ByVal Rbf As ResultBuffer = Nothing)
        ' The shared form field is reused if it is still set. It is created otherwise.
        If frm_ArCond_InitialData Is Nothing Then frm_ArCond_InitialData = New frmArCond_InitialData

        With frm_ArCond_InitialData
            .ShowDialog()
        End With

        ' Cleared after the modal dialog closes, so the next call starts from a new form instance.
        frm_ArCond_InitialData = Nothing
    End Sub

#End Region

End Class
