' Wires AutoCAD commands and LISP-callable functions to the application's dialogs, profile
' switching, component installers and loading screen. Profile commands read and write flags in an
' INI file under the install folder: the enable flag must be "S" before any profile is validated
' or activated. The Load_Screen, Update_Screen and UnLoad_Screen functions share one loading form,
' so LISP code must call them in that order. Several entry points gate themselves with
' IsMenuValid, and the agenda function picks how to present pending tasks from two INI keys.
#Region "Imports"

Imports System.Runtime.InteropServices

Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime

Imports System.Data.OleDb

Imports apwrsch
Imports apwrpaed
Imports apwrpanv
Imports torrotix
Imports apwrpanii

Imports System.Windows.Forms

#End Region

Partial Public Class LibraryVBA

#Region "Properties"

    ''' <summary>
    ''' Variables
    ''' </summary>

    Private LibraryReference As LibraryReference

    ''' <summary>
    ''' Install folder of the library, taken from LibraryReference in the constructor.
    ''' </summary>
    Private PathDir As String = ""

    ''' <summary>
    ''' Error reporter used by the catch blocks; the constructor replaces this instance with a new
    ''' one.
    ''' </summary>
    Private LibraryError As LibraryError = New LibraryError

    ''' <summary>
    ''' Created lazily, only when the agenda function needs to add the task palette.
    ''' </summary>
    Private LibraryCad As LibraryCad

    Private LibraryConnection As Galravan.Library.Db.LibraryConnection

    ''' <summary>
    ''' Objects
    ''' </summary>
    Private Shared mVar_Rotation As Object

    ''' <summary>
    ''' The getter and setter go through a Shared field, so every LibraryVBA instance reads and
    ''' writes the same rotation object.
    ''' </summary>
    Public Property RotationObject() As Object
        Get
            Return mVar_Rotation
        End Get
        Set(ByVal Value As Object)
            mVar_Rotation = Value
        End Set
    End Property

#End Region

#Region "Autocad method"


#End Region

#Region "DllImport"
    ''' <summary>
    ''' Binds acedCommand in accore.dll with Unicode strings and cdecl, matching the native export's
    ''' calling convention.
    ''' </summary>
    <DllImport("accore.dll", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.Cdecl)> _
    Private Shared Function acedCommand(ByVal type1 As Integer, ByVal command As String, ByVal type2 As Integer, ByVal blockName As String, ByVal [end] As Integer) As Integer
    End Function
#End Region

#Region "Methods"

    ''' <summary>
    ''' Class name passed to the error reporter so logged errors identify their source.
    ''' </summary>
    Private Shared mVar_NameClass As String = "LibraryVBA"

    ''' <summary>
    ''' AutoCAD may create a fresh instance for each command class, so each one resolves its own
    ''' reference helper and install path here.
    ''' </summary>
    Public Sub New()
        If LibraryReference Is Nothing Then : LibraryReference = New LibraryReference : End If
        LibraryError = New LibraryError
        PathDir = LibraryReference.ReturnPathApplication
    End Sub

#Region "Commands"

    ''' <summary>
    ''' Opens the output-environment settings dialog modally, but only when IsMenuValid("auto")
    ''' allows it.
    ''' </summary>
    <CommandMethod("Apwr_AuRel")>
    Public Sub Apwr_AuRel()
        Try
            If Not IsMenuValid("auto") Then Exit Sub
            ' The form is created on demand and cleared after ShowDialog returns, so each run
            ' starts from a new instance.
            If frm_SetAmbiente Is Nothing Then : frm_SetAmbiente = New frmSetAmbiente : End If : With frm_SetAmbiente
                .UpdateLst_AmbienteSaida = False
                .ShowDialog()
            End With : frm_SetAmbiente = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' An AutoCAD exception only resets the shared default result buffer; no message is
            ' shown.
            ResultBf_Default = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as Apwr_AuRel, but for the output-type dialog.
    ''' </summary>
    <CommandMethod("Apwr_AuSai")>
    Public Sub Apwr_AuSai()
        Try
            If Not IsMenuValid("auto") Then Exit Sub
            If frm_SetTSaida Is Nothing Then : frm_SetTSaida = New frmSetTSaida : End If : With frm_SetTSaida
                .ShowDialog()
            End With : frm_SetTSaida = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ResultBf_Default = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes "S" to Configuration/Profile_Active in the application INI; SetProfileDefault and
    ''' ValidateProfile act only when this flag is "S".
    ''' </summary>
    <CommandMethod("AtivaProfile")>
    Public Sub ActivateProfile()
        Dim strPathInstall As String = GetAppInstall()
        Dim Result As String = Galravan_SetCfg("Configuration", "Profile_Active", "S", strPathInstall & My.Settings.File_IniApp)
    End Sub
    ''' <summary>
    ''' Writes "N" to the same flag, which makes the profile commands below do nothing.
    ''' </summary>
    <CommandMethod("DesativaProfile")>
    Public Sub DeactivateProfile()
        Dim strPathInstall As String = GetAppInstall()
        Dim Result As String = Galravan_SetCfg("Configuration", "Profile_Active", "N", strPathInstall & My.Settings.File_IniApp)
    End Sub
    ''' <summary>
    ''' Switches to the profile named under Profile_App, provided ValidateProfile accepts it.
    ''' </summary>
    <CommandMethod("Autopower")>
    Public Sub ProfileAutopower()
        Dim strPathInstall As String = GetAppInstall()
        Dim AppProfile As String = Galravan_GetCfg("Configuration", "Profile_App", strPathInstall & My.Settings.File_IniApp)
        If ValidateProfile(AppProfile) Then
            SetProfileDefault(AppProfile)
        End If
    End Sub
    ''' <summary>
    ''' Same as the Autopower command, but reads the profile name from Profile_Default.
    ''' </summary>
    <CommandMethod("MenuCad")>
    Public Sub ProfileCad()
        Dim strPathInstall As String = GetAppInstall()
        Dim AppProfile As String = Galravan_GetCfg("Configuration", "Profile_Default", strPathInstall & My.Settings.File_IniApp)
        If ValidateProfile(AppProfile) Then
            SetProfileDefault(AppProfile)
        End If
    End Sub
    ''' <summary>
    ''' Makes NameProfile the active AutoCAD profile through the COM preferences object and returns
    ''' True on success or when it is already active.
    ''' </summary>
    Function SetProfileDefault(ByVal NameProfile As String) As Boolean
        Try
            Dim strPathInstall As String = GetAppInstall()
            Dim UseProfileAutocad As String = Galravan_GetCfg("Configuration", "Profile_Active", strPathInstall & My.Settings.File_IniApp)
            ' Exit Function in a Boolean function returns False, so a missing or "N" flag reports
            ' failure without touching the profiles.
            If UseProfileAutocad <> "S" Then Exit Function
            Dim oCad = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
            Dim Preferences = oCad.Preferences
            Dim Profiles = Preferences.Profiles
            ' Case-insensitive match: with "MyProfile" active and NameProfile "myprofile", it
            ' returns True without reassigning.
            If Profiles.ActiveProfile.ToString.ToLower = NameProfile.ToLower Then Return True
            'Active Profile
            Profiles.ActiveProfile = NameProfile
            Return True
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Houve uma restrição ao padronizar os dados de seu Profile - " & ex.Message, MsgBoxStyle.Information, "Configurações do usuário - Profile")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True if NameProfile is the profile named by the configured system variable or is one
    ''' of the profiles AutoCAD knows, and False otherwise.
    ''' </summary>
    Function ValidateProfile(ByVal NameProfile As String)
        Dim strPathInstall As String = GetAppInstall()
        ' The enable flag is checked before the Try, so when it is not "S" the result is False
        ' with no AutoCAD calls.
        Dim UseProfileAutocad As String = Galravan_GetCfg("Configuration", "Profile_Active", strPathInstall & My.Settings.File_IniApp) : If UseProfileAutocad <> "S" Then Return False
        Try
            Dim _ProfileDefault = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable(My.Settings.SV_CProfile).ToString
            ' Both sides are trimmed and lower-cased, so " Default " matches "default".
            If NameProfile.ToLower.Trim = _ProfileDefault.ToLower.Trim Then Return True

            Dim bResult As Boolean = False

            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            ' Without an active document the profile list is not read and the result is False.
            If doc Is Nothing Then : Return False : End If
            Dim objEditor As Editor = doc.Editor

            Dim oCad = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
            Dim Preferences = oCad.Preferences
            Dim Profiles = Preferences.Profiles

            'Check if profile already exists
            Dim ArrNameProfiles() As String = Nothing
            ' GetAllProfileNames fills the array through its ByRef argument; the loop stops at the
            ' first name that matches after trim and lower-casing.
            Profiles.GetAllProfileNames(ArrNameProfiles)
            For Each ItemProfile As String In ArrNameProfiles
                If ItemProfile.ToString.ToLower.Trim = NameProfile.ToString.ToLower.Trim Then : bResult = True : Exit For : End If
            Next
            Return bResult
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Houve uma restrição ao configurar seu Profile no Cad. Caso seja de sua vontade configurar um Profile mais detalhado, por favor entre em contato com nosso suporte técnico para que seja te repassado os documentos e informações sobre o procedimento." _
                   & vbCr + "Aviso - " & ex.Message, MsgBoxStyle.Information, "Configuração de profile")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends text from a LISP result buffer to a RichTextBox, one line per "|"-separated piece;
    ''' the return value is always Nothing.
    ''' </summary>
    Function ConfigureText_FrmLoading(ByVal rbf As ResultBuffer, ByVal FieldText As Object) As Object
        Dim ResultText As Object = Nothing
        ' A null buffer leaves the target control unchanged.
        If rbf Is Nothing Then
            Return Nothing
        End If
        Try
            Dim args As TypedValue() = rbf.AsArray()

            ' Each entry whose type code is neither 5016 nor 5017 overwrites ResultText, so only
            ' the last such value is used.
            For Each tv As Object In args
                If (CType(tv, TypedValue).TypeCode <> 5016 And
                    CType(tv, TypedValue).TypeCode <> 5017) Then
                    ResultText = CType(tv, TypedValue).Value.ToString
                End If
            Next
            ' For a value "Loading|Step 1", two lines are appended: "Loading" and "Step 1", each
            ' followed by vbCrLf.
            If ResultText IsNot Nothing AndAlso Not (ResultText.ToString = "") Then
                Dim CLD As String = ResultText.ToString
                Dim ArString = CLD.Split("|")
                For Each Value_CLD As String In ArString
                    ' Only a RichTextBox target is filled; any other control type is silently
                    ' ignored.
                    Select Case FieldText.GetType.Name
                        Case "RichTextBox"
                            With CType(FieldText, RichTextBox)
                                .Text = .Text & Value_CLD.ToString & vbCrLf
                            End With
                    End Select
                Next
            End If
        Catch ex As Autodesk.AutoCAD.Runtime.Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' After the user confirms, runs the report-viewer installer batch from the application
    ''' directory; answering No exits before anything runs.
    ''' </summary>
    <CommandMethod("InstalarRelatorio")>
    Public Sub InstallReport()
        If MsgBox("ATENÇÃO : Para configurar os componentes do relatório, será necessário reiniciar o Cad após o procedimento. Deseja continuar ?" & vbCr &
                  "Observação : Não utilize o Cad enquanto o procedimento não finalizar. Aguarde a instalação dos componentes, seguindo os procedimentos de 'Próximo' dos botões na instalação. Em caso de dúvidas entre em contato com nosso departamento de suporte técnico !", MsgBoxStyle.YesNo, "Configurar componente") = MsgBoxResult.No Then : Exit Sub : End If
        With New LibraryFComponent
            .RunBatFile(Diretorio + My.Settings.ReportViewer, "")
        End With
    End Sub
    ''' <summary>
    ''' After confirmation, delegates to LibraryFComponent.ValidateFM20 to install the missing
    ''' component.
    ''' </summary>
    <CommandMethod("InstalarFM20")>
    Public Sub InstallFM20()
        If MsgBox("ATENÇÃO : Para configurar os componentes que estão faltando em seu sistema operacional, será necessário reiniciar o Cad após o procedimento. Deseja continuar ?" & vbCr &
                  "Observação : Não utilize o Cad enquanto o procedimento não finalizar. Aguarde a instalação dos componentes, seguindo os procedimentos de 'Próximo' dos botões na instalação. Em caso de dúvidas entre em contato com nosso departamento de suporte técnico !", MsgBoxStyle.YesNo, "Configurar componente") = MsgBoxResult.No Then : Exit Sub : End If
        With New LibraryFComponent
            .ValidateFM20()
        End With
    End Sub
    ''' <summary>
    ''' Starts the application update download using the version and configuration file names from
    ''' settings.
    ''' </summary>
    <CommandMethod("Atualizacao")>
    Public Sub Update()

        With New Galravan.Library.Component.LibraryUpdate
            .UpdateApp_Download(My.Settings.File_TCmpVersion, My.Settings.File_TCmpConfig)
        End With
    End Sub
    ''' <summary>
    ''' Shows a non-modal loading form and writes the caller's text into it. Any previous form is
    ''' disposed first, so only one is ever open.
    ''' </summary>
    <LispFunction("Load_Screen")>
    Public Function Load_Screen(ByVal rbf As ResultBuffer) As ResultBuffer
        Dim Config As Object = Nothing
        If frm_Loading IsNot Nothing Then : frm_Loading.Dispose() : End If
        frm_Loading = New frmLoading
        frm_Loading.Show()

        Config = ConfigureText_FrmLoading(rbf, frm_Loading.txtInfo)
        ' Refresh repaints the form at once, since control returns to LISP without pumping
        ' messages.
        frm_Loading.Refresh()
        Return Nothing
    End Function
    ''' <summary>
    ''' Disposes the loading form and clears the shared reference, so Update_Screen then does
    ''' nothing.
    ''' </summary>
    <LispFunction("UnLoad_Screen")>
    Public Function UnLoad_Screen(ByVal rbf As ResultBuffer) As ResultBuffer
        If frm_Loading IsNot Nothing Then : frm_Loading.Dispose() : End If
        frm_Loading = Nothing
        Return Nothing
    End Function
    ''' <summary>
    ''' Appends more text to the open loading form; without a preceding Load_Screen the call is
    ''' ignored.
    ''' </summary>
    <LispFunction("Update_Screen")>
    Public Function Update_Screen(ByVal rbf As ResultBuffer) As ResultBuffer
        If frm_Loading IsNot Nothing Then : ConfigureText_FrmLoading(rbf, frm_Loading.txtInfo) : End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Runs the component library's startup routine.
    ''' </summary>
    <LispFunction("Load_ApwrIni")>
    Public Function Load_ApwrIni(ByVal Rbf As ResultBuffer) As ResultBuffer
        Component_Library.Main("inicial")

        Return Nothing
    End Function
    ''' <summary>
    ''' Optionally saves the current drawing, then starts the component library's "new" routine.
    ''' </summary>
    <LispFunction("Apwr_New")>
    Public Function Load_ApwrNew(ByVal Rbf As ResultBuffer) As ResultBuffer
        Try
            If MsgBox("Deseja salvar os dados do desenho atual ?", MsgBoxStyle.YesNo, "Salvar") = MsgBoxResult.Yes Then
                ' The save is attempted only when the USERS1 system variable is not empty.
                If Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERS1") <> "" Then
                    ' A read-only drawing cannot be saved, so the user is told why and the save is
                    ' skipped.
                    If Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.IsReadOnly Then : MsgBox("O Desenho corrente está sendo utilizado por outra instância do Cad ou por outra aplicação, logo não será possível salvar os dados alterados no desenho corrente. Caso queira alterar o desenho atual, favor fechar qualquer outra aplicação que esteja usando o mesmo arquivo dwg.", MsgBoxStyle.Information, "Desenho bloqueado") : Else
                        Dim StrLsp As String = "(Command ""_qsave"")"
                        ' Clears the shared thumbnail flag before the save command is queued.
                        IsSaveImgThumbnail = False
                        Using aclckspda As DocumentLock = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.LockDocument()
                            Dim mensage = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Name
                            ' SendStringToExecute only queues "_qsave", under a document lock; the
                            ' save runs after this function returns.
                            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrLsp & vbCr, True, False, False)
                        End Using
                    End If
                End If
            End If
            ' Pumps pending Windows messages before the "new" routine starts.
            System.Windows.Forms.Application.DoEvents()
            Component_Library.Main("new")
            Return Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Failures are logged through LibraryError with code LibraryVBA0025 and the function
            ' returns Nothing.
            LibraryError.CreateErrorGalravan(Err, "Error in new document - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                                          mVar_NameClass, "LibraryVBA0025", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Runs the component library's "open" routine.
    ''' </summary>
    <LispFunction("Apwr_Open")>
    Public Function Load_ApwrOpen(ByVal Rbf As ResultBuffer) As ResultBuffer
        Component_Library.Main("open")
        Return Nothing
    End Function
    ''' <summary>
    ''' Registered with CommandFlags.Session so it runs in application context, and shows the
    ''' news/help web form modally.
    ''' </summary>
    <CommandMethod("Novidades", CommandFlags.Session)>
    Public Sub Load_Novidades()
        frm_HelpWeb = New frmHelpWeb
        With frm_HelpWeb
            .ShowDialog()
        End With

        frm_HelpWeb = Nothing
    End Sub
    ''' <summary>
    ''' Loads the tasks for the current ID from TTarefas into the shared DtAgendamento and presents
    ''' them according to the INI display mode.
    ''' </summary>
    <LispFunction("Agenda")>
    Public Sub Load_ApwrAgendamento(Optional ByVal Rbf As ResultBuffer = Nothing)
        DtAgendamento = Nothing
        DtAgendamento = New DataTable

        Dim oRefGeneral = New LibraryReference
        Dim strPathProjetos As String = oRefGeneral.Return_TactualProject
        Dim strPathDrawing As String = oRefGeneral.Return_TactualDrawing
        Dim strPathInstall As String = GetAppInstall() + "Iniapp.ini"
        Dim oRefID As Object = oRefGeneral.Return_TactualID
        Dim varRModelAgenda As Object = Galravan_GetCfg("Configuration", "Apwrsch_ModeAgend", strPathInstall)
        Dim varRModelVisual As Object = Galravan_GetCfg("Configuration", "Apwrsch_ModeVis", strPathInstall)
        ' Blank INI values become 0, so a missing key means a shown agenda and palette display.
        If varRModelAgenda.ToString = "" Then : varRModelAgenda = 0 : End If
        If varRModelVisual.ToString = "" Then : varRModelVisual = 0 : End If
        ' Agenda mode 1 turns the feature off before any database work.
        If Short.Parse(varRModelAgenda) = 1 Then : Exit Sub : End If
        ' The shared connection is opened only when it has not been created yet.
        If ConnApower Is Nothing Then : ValidateConnection("all") : End If
        ' The positional "?" parameter is filled by the one parameter added next, with the current
        ' ID.
        Dim cmd As OleDbDataAdapter = New OleDbDataAdapter("Select * From TTarefas Where Id = ?", ConnApower)
        cmd.SelectCommand.Parameters.AddWithValue("@Id", oRefID)
        cmd.Fill(DtAgendamento)
        If DtAgendamento.Rows.Count > 0 Then
            ' Display mode 0 adds the task palette, 1 fills and shows the tree form with
            ' dd/MM/yyyy dates, and 2 asks first and then opens the agenda dialog modally; any
            ' other mode shows nothing.
            Select Case Short.Parse(varRModelVisual)
                Case 0
                    If LibraryCad Is Nothing Then : LibraryCad = New LibraryCad : End If
                    LibraryCad.AddPaletteTarefa()
                Case 1
                    If frm_Tarefa Is Nothing Then : frm_Tarefa = New frmTarefa : End If : With frm_Tarefa
                        .Id_Form = "apwrsch"
                        .DataTable_TreeView = DtAgendamento
                        .FillTreeView_Agendamento(.trvInfo, "", True, DtAgendamento, "", Nothing, "dd/MM/yyyy", Nothing)
                        .Show()

                    End With
                Case 2
                    If MsgBox("Existe(m) agendamento(s) de tarefa(s) pendentes a serem visualizados. Deseja visualizar agora ?", MsgBoxStyle.YesNo, "Visualizar tarefas") = MsgBoxResult.No Then Exit Sub
                    With New CDialogAgenda
                        .DoModal(True)
                    End With
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Opens the help file from the library folder with the shell's associated viewer, and only
    ''' when that file exists.
    ''' </summary>
    <LispFunction("Chm")>
    Public Sub Chm(Optional ByVal Rbf As ResultBuffer = Nothing)
        If LibraryReference Is Nothing Then : LibraryReference = New LibraryReference : End If 'Busca o caminho, onde esta a dll    

        Dim strPath = LibraryReference.ReturnPathApplication.ToString
        If My.Computer.FileSystem.FileExists(strPath & My.Settings.Help_FileName.ToString) Then
            System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(strPath & My.Settings.Help_FileName.ToString) With {.UseShellExecute = True})
        End If
    End Sub

    ''' <summary>
    ''' Opens the apwrpaed dialog modally when IsMenuValid("spda") allows it.
    ''' </summary>
    <LispFunction("Load_ApwrPaed")>
    Public Function Load_ApwrPaed(ByVal rBf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("spda") Then Return Nothing
        Dim dialog = New CDialogapwrpaed
        dialog.DoModal()
        Return Nothing
    End Function
    ''' <summary>
    ''' Same gate as Load_ApwrPaed, for the apwrpanv dialog.
    ''' </summary>
    <LispFunction("Load_ApwrPanv")>
    Public Function Load_ApwrPanv(ByVal rBf As ResultBuffer) As ResultBuffer
        If Not IsMenuValid("spda") Then Return Nothing
        Dim dialog = New CDialogapwrpanv
        dialog.DoModal()
        Return Nothing
    End Function
    <CommandMethod("Teste")>
    Public Sub Teste()
    End Sub
#End Region

#End Region

#Region "Functions"

    ''' <summary>
    ''' Entry point for callers outside AutoCAD commands: validates users, writes the first print
    ''' layout's RTF table, then issues a Regen so the drawing shows the update.
    ''' </summary>
    Public Function PrintLayout1_External() As Boolean

        ValidateUsers(Nothing)

        Dim _LibraryTable As New LibraryTable
        _LibraryTable.SetFileRTF_PrintLayout1(Nothing)
        _LibraryTable = Nothing

        With New LibraryCad
            .ExecuteCommandLisp("Regen")
        End With
        Return True

    End Function

    ''' <summary>
    ''' Same sequence as PrintLayout1_External, for the fourth print layout.
    ''' </summary>
    Public Function PrintLayout4_External() As Boolean

        ValidateUsers(Nothing)

        Dim _LibraryTable As New LibraryTable
        _LibraryTable.SetFileRTF_PrintLayout4(Nothing)
        _LibraryTable = Nothing

        With New LibraryCad
            .ExecuteCommandLisp("Regen")
        End With
        Return True

    End Function

#End Region

End Class
