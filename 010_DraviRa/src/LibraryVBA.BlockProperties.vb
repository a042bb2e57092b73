' Adds AutoLISP functions and AutoCAD commands to LibraryVBA: returning values left by a
' properties form, looking up element rows in the "APOWER" OleDb database, filling title-block
' attributes and forwarding short command aliases. Most LISP entry points take a "|"-delimited
' string from the ResultBuffer, feed it to a parameterized query or a form, and send text back in
' a new ResultBuffer. EditBlockProperties shows frmProp and returns the shared ArrayReturnForm,
' which EditBlockProp later reads, so the dialog must run before EditBlockProp. EditBlock_SeloLsp
' gathers tag|value pairs and hands them to EditBlock_Selo, which writes them into the attributes
' of the block found by its handle.
Imports Microsoft.VisualBasic.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports System.Data.SqlClient
Imports Galravan.Library.Db
Imports Galravan.Library.Component
Imports DraviRa.BLL
Imports Galravan.Library.Relato
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Partial Public Class LibraryVBA
#Region "VAR_PRIVATE"

#End Region

    'Menu Codigo
#Region "Menu_Codigo"

    ''' <summary>
    ''' Returns the String entries of ArrayReturnForm from index 3 upward, stopping at the first
    ''' entry that is not a String, so the LISP caller gets 0 to 11 texts. For example, strings at
    ''' 3, 4 and 5 with Nothing at 6 give three Text values, because TypeOf Nothing Is String is
    ''' False.
    ''' </summary>
    <LispFunction("EditBlockProp")>
    Public Function EditBlockProp(ByVal rBf As ResultBuffer) As ResultBuffer

        Try

            Dim Cont As Int16
            Dim TextValue As String
            Dim TextValueOld As String
            Cont = 0
            TextValue = ""
            TextValueOld = ""

            Dim rc_Return As New ResultBuffer
            For Cont = 3 To 13
                If TypeOf ArrayReturnForm(Cont) Is String Then
                    rc_Return.Add(New TypedValue(LispDataType.Text, ArrayReturnForm(Cont).ToString))
                Else
                    Exit For
                End If
            Next

            Return rc_Return

        Catch Ex As Autodesk.AutoCAD.Runtime.Exception

            Dim cont_Err As Integer = Err.Number

            ' Error number 13 is swallowed silently and any other error is logged under code
            ' LibraryVBA005. The Finally clears LibraryReference on both paths.
            If cont_Err = 13 Then
            Else
                Me.LibraryError.CreateErrorGalravan(Err, "Error settings editXDataProp - " & Ex.Message, False,
                                            mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA005", False, "", "suporte@empresa.example", Nothing)
            End If

        Finally
            Me.LibraryReference = Nothing

        End Try

        ' Reached only after a caught exception, so the LISP caller receives nil.
        Return Nothing

    End Function
    ''' <summary>
    ''' Copies the object context into a new frmProp and shows it modally. The same BlockRef object
    ''' goes into both BlockRef_ObjectID and BlockRef. ArrayReturnForm is returned as the dialog
    ''' left it, and EditBlockProp reads that same array.
    ''' </summary>
    Public Function EditBlockProperties(ByVal CodClas As String, ByVal HandleObj As String, ByVal HandleGroup As String,
                                        ByVal NameGroup As String, ByVal IsIndicacao As String, ByVal HandleTub As String,
                                        ByVal CodEle As String, ByVal BlockRef As Object)
        Try

            ' Create a form
            Dim frmProp As New frmProp(CodEle)

            ' Show the form
            With frmProp
                .CodClas = CodClas
                .HandleObj = HandleObj
                .HandleGroup = HandleGroup
                .NameGroup = NameGroup
                .IsIndicacao = IsIndicacao
                .HandleTub = HandleTub
                .CodEle = CodEle
                .BlockRef_ObjectID = BlockRef
                .BlockRef = BlockRef
                ' ShowDialog blocks until the form closes, so the Return below sees whatever the
                ' form stored.
                .ShowDialog()
            End With

            frmProp = Nothing
            Return ArrayReturnForm

        Catch Ex As Autodesk.AutoCAD.Runtime.Exception

        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' Converts the handle with ToString and delegates to LibraryCad.ZoomObject with Nothing as the
    ''' first argument. It returns True whenever ZoomObject does not throw.
    ''' </summary>
    Public Function ZoomObjectHandle(ByVal Handle)
        Dim LibraryCad As New LibraryCad
        LibraryCad.ZoomObject(Nothing, Handle.ToString)
        LibraryCad = Nothing
        Return True

    End Function
    ''' <summary>
    ''' Splits on "|" and rejoins consecutive pieces in pairs. IntUbound flips on each pass, so
    ''' every odd-index piece is joined to the piece before it. For example, "a|b|c|d|e" gives "a|b"
    ''' and "c|d", and the unpaired "e" is dropped. An empty string yields one piece and an empty
    ''' list.
    ''' </summary>
    Public Function FormataArrayTxt(ByVal CorpoTxt As String)
        Dim Arry As New ArrayList
        Dim IntUbound As Integer
        Dim Cont2 As Integer
        Dim Cont1 As Integer
        Cont2 = 0
        IntUbound = 0
        Dim Cont_Return As Integer = 0
        Dim ArrayUni As String() = Split(CorpoTxt, "|")
        Dim Ext As Integer = UBound(ArrayUni) + 1
        For Cont1 = 0 To ArrayUni.Length - 1
            If IntUbound = 1 Then
                Arry.Add(ArrayUni(Cont1 - 1) & "|" & ArrayUni(Cont1))
                Cont_Return = Cont_Return + 1
                IntUbound = 0
            Else
                IntUbound = 1
            End If
        Next
        Return Arry
    End Function

    ''' <summary>
    ''' Uses the text before the first "|" of the first argument as CodEle and returns EleDline of
    ''' the first matching Aelebase row, or "" when no row matches. It returns nil when no buffer is
    ''' passed or the first value is empty.
    ''' </summary>
    <LispFunction("ReturnData_GalravanTipoCurva")>
    Public Function ReturnData_GalravanTipoCurva(ByVal rBf As ResultBuffer) As ResultBuffer

        If rBf Is Nothing Then Return Nothing
        If rBf.AsArray(0).Value.ToString = "" Then Return Nothing

        Try

            Dim Return_Result As New ResultBuffer
            Dim rs As New DataTable
            Dim Arry As Object
            Dim CodEle As String
            Dim TbName As String
            Dim da As OleDbDataAdapter

            ' The connection object is created lazily and reused across calls. TypeDb must be set
            ' before Galravan_OpenConnectionDB is called.
            If Me.LibraryConnection Is Nothing Then Me.LibraryConnection = New LibraryConnection

            'db galravan
            Me.LibraryConnection.TypeDb = "APOWER"
            Dim Conn As OleDbConnection = Me.LibraryConnection.Galravan_OpenConnectionDB
            Try

            TbName = rBf.AsArray(0).Value.ToString
            Arry = Split(TbName, "|")
            CodEle = Arry(0)
            da = New OleDbDataAdapter("SELECT * FROM Aelebase WHERE CodEle = ?", Conn)
            ' OleDb binds "?" placeholders by position, so the parameter name does not matter.
            ' If(CodEle, "") turns Nothing into an empty string.
            da.SelectCommand.Parameters.AddWithValue("@CodEle", If(CodEle, ""))
            da.Fill(rs)

            If rs.Rows.Count <= 0 Then
                'OK
                Return_Result.Add(New TypedValue(LispDataType.Text, ""))
            Else
                Dim dr As DataRow = rs.Rows(0)
                Return_Result.Add(New TypedValue(LispDataType.Text, CStr(dr("EleDline"))))
            End If

            rs = Nothing
            Return Return_Result
            Finally
                ' Runs after the Return above as well, so the connection is closed on every exit
                ' from the inner Try.
                If Conn IsNot Nothing Then Conn.Close()
                Conn = Nothing
            End Try
        Catch Ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error settings ReturnData_GalravanTipoCurva - " & Ex.Message, False,
                            mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA012", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Expects "CodTub|Linha". The second piece is converted to Integer and used as the Eledline
    ''' filter, so "T1|2" selects rows with CodTub 'T1' and Eledline 2. It returns "CodEle|CodClas"
    ''' from the first matching row.
    ''' </summary>
    <LispFunction("ReturnData_GalravanCurva")>
    Public Function ReturnData_GalravanCurva(ByVal rBf As ResultBuffer) As ResultBuffer

        If rBf Is Nothing Then Return Nothing
        If rBf.AsArray(0).Value.ToString = "" Then Return Nothing

        Try

            Dim Return_Result As New ResultBuffer
            Dim rs As New DataTable
            Dim NameTub As String
            Dim Linha As Integer
            Dim TbName As String
            Dim da As OleDbDataAdapter

            If Me.LibraryConnection Is Nothing Then Me.LibraryConnection = New LibraryConnection

            'db galravan
            Me.LibraryConnection.TypeDb = "APOWER"
            Dim Conn As OleDbConnection = Me.LibraryConnection.Galravan_OpenConnectionDB
            Try

            Dim Arry As Object

            TbName = rBf.AsArray(0).Value.ToString
            Arry = Split(TbName, "|")
            NameTub = Arry(0)
            Linha = Arry(1)

            da = New OleDbDataAdapter("SELECT * FROM Aelebase WHERE CodTub = ? AND Eledline = " & Linha & "", Conn)
            da.SelectCommand.Parameters.AddWithValue("@CodTub", If(NameTub, ""))
            da.Fill(rs)

            If rs.Rows.Count <= 0 Then
                'OK
                Return_Result.Add(New TypedValue(LispDataType.Text, "||"))
            Else
                Dim dr As DataRow = rs.Rows(0)
                Return_Result.Add(New TypedValue(LispDataType.Text, dr("CodEle") & "|" & dr("CodClas")))
            End If

            Return Return_Result
            Finally
                If Conn IsNot Nothing Then Conn.Close()
            End Try

        Catch Ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error settings ReturnData_GalravanCurva - " & Ex.Message, False,
                            mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA011", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Shows frmLegenda modally through the frm_Legenda field, which the Finally resets to Nothing.
    ''' It returns an empty ResultBuffer on success and nil after a logged error.
    ''' </summary>
    <LispFunction("LegendAuto")>
    Public Function LegendAuto(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim Rtb As New ResultBuffer
        Try
            frm_Legenda = New frmLegenda
            With frm_Legenda
                .ShowDialog()
            End With

            Return Rtb

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Error loading legenda - " & ex.Message, False,
                                mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0024", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        Finally
            frm_Legenda = Nothing
        End Try

    End Function

    'Edita o Selo a partir dos comandos em lisp no "lspSelo" gerados.
    <LispFunction("EditBlock_SeloLsp")>
    Public Function EditBlock_SeloLsp(ByVal Rbf As ResultBuffer) As ResultBuffer

        ' Needs at least two arguments, the block handle and the block name, otherwise it returns
        ' nil. It builds 12 "TAG|value" strings, made of the date, the concessionaire and ten
        ' GENERAL keys read from the drawing's .cfg file under the install folder.
        Try

            If Rbf Is Nothing Then Return Nothing
            If Rbf.AsArray().Count <= 1 Then Return Nothing

            Dim HandleSelo = ""
            Dim NomeSelo = ""
            Dim ArrayInfoAtt()
            Dim DirApp_ProjectCAD As String

            DirApp_ProjectCAD = Component_Library.GetAppInstall() & ModFramework.mVar_NameProjTactual & "\" & ModFramework.mVar_NameDgwTactual & ".cfg"
            Dim DirApp_Codigo As String = Component_Library.GetAppInstall() & ModFramework.mVar_NameProjTactual & "\" & ModFramework.mVar_NameDgwTactual & ".cfg"

            HandleSelo = Rbf.AsArray(0).Value.ToString
            NomeSelo = Rbf.AsArray(1).Value.ToString

            'criando infos 
            ReDim ArrayInfoAtt(11)
            ' ToShortDateString follows the current culture, so the DATA attribute's format
            ' depends on the machine settings.
            ArrayInfoAtt(0) = "DATA|" & Today.ToShortDateString.ToString
            ' The cfg value is a code. When AeleCebr has a row with that CodCons, its CebDesc
            ' replaces the code; otherwise the raw code is written.
            Dim Conc As String = Galravan_GetCfg("GENERAL", "CONCESSIONARIA", DirApp_Codigo)
            Dim da As OleDbDataAdapter = New OleDbDataAdapter("Select * From AeleCebr Where CodCons = ?", Component_Library.ConnApower)
            da.SelectCommand.Parameters.AddWithValue("@CodCons", If(Conc, ""))
            Dim dt = New DataTable
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                Conc = dt.Rows(0)("CebDesc")
            End If
            ArrayInfoAtt(1) = "CONCESSIONARIA|" & Conc
            ArrayInfoAtt(2) = "TITULO|" & Galravan_GetCfg("GENERAL", "TITULO", DirApp_ProjectCAD)
            ArrayInfoAtt(3) = "LOCAL|" & Galravan_GetCfg("GENERAL", "LOCAL", DirApp_ProjectCAD)
            ArrayInfoAtt(4) = "BAIRRO|" & Galravan_GetCfg("GENERAL", "BAIRRO", DirApp_ProjectCAD)
            ArrayInfoAtt(5) = "PROPRIETARIO|" & Galravan_GetCfg("GENERAL", "PROPRIETARIO", DirApp_ProjectCAD)
            ArrayInfoAtt(6) = "AUTOR|" & Galravan_GetCfg("GENERAL", "AUTOR", DirApp_ProjectCAD)
            ArrayInfoAtt(7) = "CREA|" & Galravan_GetCfg("GENERAL", "CREA", DirApp_ProjectCAD)
            ArrayInfoAtt(8) = "RESP.TECNICO|" & Galravan_GetCfg("GENERAL", "RESP.TECNICO", DirApp_ProjectCAD)
            ArrayInfoAtt(9) = "CREAT|" & Galravan_GetCfg("GENERAL", "CREAT", DirApp_ProjectCAD)
            ArrayInfoAtt(10) = "ESCALA|" & Galravan_GetCfg("GENERAL", "ESCALA", DirApp_ProjectCAD)
            ArrayInfoAtt(11) = "DESENHO|" & Galravan_GetCfg("GENERAL", "DESENHO", DirApp_ProjectCAD)

            ' Passing a filled array makes EditBlock_Selo skip its default lookup in
            ' APWRDEFAULT_ATT.
            EditBlock_Selo(HandleSelo, NomeSelo, ArrayInfoAtt)

        Catch Ex As Autodesk.AutoCAD.Runtime.Exception

        End Try
        ' Always returns nil; the only effect of the call is the attribute edit.
        Return Nothing

    End Function

    ''' <summary>
    ''' Runs ValidateTables_Ap2018_Selos first, then opens the block reference by its hexadecimal
    ''' handle and writes each attribute whose tag matches a "TAG|value" pair. When no pairs are
    ''' passed, they come from the APWRDEFAULT_ATT rows whose ID_CABATT equals NomeSelo, using
    ''' columns 1 and 2 as tag and value. If there are no such rows, it returns without touching the
    ''' drawing.
    ''' </summary>
    Public Sub EditBlock_Selo(ByVal HandleSelo As String, ByVal NomeSelo As String, Optional ByVal ArrayInfoAtt As Object = Nothing)
        Dim LibraryCad As New LibraryCad
        Dim BlockRef As BlockReference
        Dim TextCabec = ""
        Dim TextTextStr = ""
        Dim TagIndex = Nothing
        Dim Handle As String = HandleSelo

        Try
            Dim LibraryRegister As New LibraryRegister
            With LibraryRegister
                .ValidateTables_Ap2018_Selos()
            End With

            If ArrayInfoAtt Is Nothing Then

                Dim dt_DefaultCab = New DataTable
                Dim IndexArray = 0
                Dim dta_DefaultCab As OleDbDataAdapter
                dta_DefaultCab = New OleDbDataAdapter("SELECT * FROM APWRDEFAULT_ATT Where ID_CABATT = ?",
                                                                Component_Library.ConnApower_)
                dta_DefaultCab.SelectCommand.Parameters.AddWithValue("@ID_CABATT", If(NomeSelo, ""))
                dta_DefaultCab.Fill(dt_DefaultCab)

                If dt_DefaultCab.Rows.Count <= 0 Then
                    Exit Sub
                End If

                ' ReDim with Rows.Count creates Count+1 slots. The last slot stays Nothing and is
                ' skipped by the IsNot Nothing test in the attribute loop.
                ReDim ArrayInfoAtt(dt_DefaultCab.Rows.Count)
                For Each dr As DataRow In dt_DefaultCab.Rows
                    ArrayInfoAtt(IndexArray) = dr(1).ToString & "|" & dr(2).ToString
                    IndexArray = IndexArray + 1
                Next

            End If

            If TagIndex Is Nothing Then TagIndex = 0
            If Not IsNumeric(TagIndex) Then TagIndex = 0

            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim rbUcs As ResultBuffer = Nothing
            Using acTrans As Transaction = db.TransactionManager.StartTransaction()

                ' The handle string is parsed in base 16, so "2A3F" becomes 10815. The False
                ' argument to GetObjectId means no id is created for an unknown handle.
                Dim dValue As Int64 = Convert.ToInt64(Handle.ToString, 16)
                Dim hdlValue As New Autodesk.AutoCAD.DatabaseServices.Handle(dValue)
                Dim oid As ObjectId = db.GetObjectId(False, hdlValue, 0)
                BlockRef = acTrans.GetObject(oid, OpenMode.ForWrite)
                If Not BlockRef Is Nothing Then
                    If TypeOf BlockRef Is Autodesk.AutoCAD.DatabaseServices.BlockReference Then
                        If Not BlockRef.AttributeCollection Is Nothing Then
                            ' For each attribute, the first pair whose non-empty tag equals
                            ' Att.Tag, compared case-sensitively, sets TextString, and later pairs
                            ' with the same tag are ignored. The attribute is opened for read and
                            ' upgraded before comparison, and DowngradeOpen runs only after a
                            ' match.
                            For Each Ids As ObjectId In BlockRef.AttributeCollection
                                Dim Att As AttributeReference = TryCast(Ids.GetObject(OpenMode.ForRead, False), AttributeReference)
                                Att.UpgradeOpen()
                                Dim Tag As String = ""
                                For Each Str As Object In ArrayInfoAtt
                                    If Str IsNot Nothing AndAlso Str.ToString.Split("|").Count >= 2 Then
                                        Tag = Str.ToString.Split("|")(0)
                                        TextTextStr = Str.ToString.Split("|")(1)
                                        If Att.Tag = Tag And Tag <> "" Then
                                            Att.TextString = TextTextStr
                                            Att.DowngradeOpen()
                                            Exit For
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    End If
                End If
                ' Without Commit, disposing the transaction would discard the attribute changes.
                acTrans.Commit()
            End Using

        Catch Ex As Autodesk.AutoCAD.Runtime.Exception

            Dim cont_Err As Integer = Err.Number

            ' Error 13 is shown to the user as an edit restriction message instead of being
            ' logged.
            If cont_Err = 13 Then
                MsgBox("Restrição de edição - Registro de CAD e atributos edition - " & Ex.Message, MsgBoxStyle.Information, "Registro CAD")

            Else
                Me.LibraryError.CreateErrorGalravan(Err, "Error settings EditBlock_Selo - " & Ex.Message, False,
                                mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA005", False, "", "suporte@empresa.example", Nothing)
            End If

        Finally
            Me.LibraryReference = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Reads the command to run from key "CP" of section "Comandos" in Iniapp.ini in the install
    ''' folder, falling back to "_Copy". SendStringToExecute queues the command with a carriage
    ''' return on the active document, so it runs after this command returns.
    ''' </summary>
    <CommandMethod("CP")>
    Public Sub CP()
        Try
            Dim IniComando As String = Galravan_GetCfg("Comandos", "CP", Component_Library.GetAppInstall() & "Iniapp.ini")
            If IniComando = "" Then IniComando = "_Copy"
            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            doc.SendStringToExecute(IniComando & vbCr, True, False, False)
        Catch ex As Autodesk.AutoCAD.Runtime.Exception

        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Follows the same pattern as CP, with key "C" and the default "_Circle".
    ''' </summary>
    <CommandMethod("C")>
    Public Sub C()
        Try
            Dim IniComando As String = Galravan_GetCfg("Comandos", "C", Component_Library.GetAppInstall() & "Iniapp.ini")
            If IniComando = "" Then IniComando = "_Circle"
            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            doc.SendStringToExecute(IniComando & vbCr, True, False, False)
        Catch ex As Autodesk.AutoCAD.Runtime.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows frmStyle modally and releases the reference once the dialog closes.
    ''' </summary>
    <CommandMethod("EstiloTexto")>
    Public Sub EstiloTexto()
        Dim s = New frmStyle
        s.ShowDialog()
        s = Nothing
    End Sub
    'Define Homologação Eletrica
#Region "DefinirHomologacao"

    ''' <summary>
    ''' Calls LibrarySymbol.ReadObjectDescription for its side effects and returns nil in every
    ''' case.
    ''' </summary>
    <LispFunction("HF")>
    Public Function HomologationFunction(ByVal rbf As ResultBuffer) As ResultBuffer
        Try
            Dim sym = New LibrarySymbol
            sym.ReadObjectDescription()

            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing
        End Try

    End Function
#End Region
End Class
