' Implements the AutoLISP commands of the SPDA menu and the dispatcher that some of them feed.
' Each Load_ApwrSpda_* command first asks IsMenuValid_Spda whether the spda menu is enabled. It
' then opens one CDialogApwrSpda form and logs any exception through LibraryError instead of
' rethrowing it. CadPlano and Memorial pass the form's result code to ReturnSPDA_Function, which
' either builds the RTF cover text or opens frmInsertSymbol for an electrode or Franklin captor
' block. The block branches copy radius and unit settings from the application ini and the
' drawing's .cfg into USERS4 and USERS5, and take structure data from the class members
' ArrayInfo_Spda and Alt_CaptorPlanoAdj.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices.Application

Imports Autodesk.AutoCAD.DatabaseServices 'Este name space é usado para quando for manipular objetos no autocad
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Autodesk.AutoCAD.GraphicsSystem

Imports Galravan.CadSolution.Table
Imports Microsoft.SqlServer


Imports System.Drawing
Imports System.Drawing.Drawing2D


Partial Public Class LibraryVBA


#Region "Modulo SPDA"

    ''' <summary>
    ''' Dispatcher with the same codes and parsing as ReturnSPDA_Function, except that it writes
    ''' USERS4 and USERS5 only after the symbol dialog has closed and never disposes the form.
    ''' </summary>
    Public Function ReturnSPDA_Function_OLD(ByVal Retorno As String)


        Dim Opcao As String = ""
        Dim Alt_Eletro As String = ""
        '---------------------------------------------------------------------

        Dim mVar_Dir_aplication As String = ""

        ' The install directory is used as a bare prefix for both the ini path and the .cfg path,
        ' with no separator added, so the returned text has to end in one for the paths to
        ' resolve.
        mVar_Dir_aplication = Component_Library.GetAppInstall()

        Dim mVar_File_IniApp As String = mVar_Dir_aplication & My.Settings.File_IniApp      'arquivo Ini da aplicacao

        Dim mVar_Current_projeto As String = ""

        mVar_Current_projeto = ReturnCurrent_Project()

        Dim mVar_DWG As String = ""
        mVar_DWG = ReturnCurrent_Dwg()

        '---------------------------------------------------------------------

        ' USERS4 = RAIO ELETRODO 

        '-------------------------------------------------------------------

        Dim dirfilecfg As String = mVar_Dir_aplication & mVar_Current_projeto & "\" & mVar_DWG & ".cfg" 'pega o valor 

        ' Retorno is compared with numbers here but with strings in the Select, so it must hold
        ' numeric text or the conversion throws; And evaluates both comparisons, and every code
        ' except 0 and 2 validates the SPDA layers before branching.
        If Retorno <> 2 And Retorno <> 0 Then Call SPDA_ValidateLayers()

        Select Case Retorno

            Case "2" 'retorna texto descritivo rtf pr folha de rosto

                Dim pobjtable As New LibraryTable
                pobjtable.SetFileRTF_PrintLayout1(Nothing)
                pobjtable = Nothing

            Case "15" 'retorno bloco spda Eletrodo

                Dim mraioeletro As String = ""

                mraioeletro = Galravan_GetCfg("SPDA", "RAIOELETRO", mVar_File_IniApp)

                Alt_Eletro = Galravan_GetCfg("SPDA", "ALTURAELETRO", mVar_File_IniApp)

                Dim medida As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", dirfilecfg)


                Dim Id_Estrut As Integer = 0    'identificação da estrutura é feita por string em estrutura de 2 digitos ex 00001
                Dim Qtd_Compr As Integer = 0
                Dim Qtd_Larg As Integer = 0

                ' Prefixing "0" lets an empty first field parse as 0 instead of failing; "12"
                ' becomes "012" and parses to 12.
                Id_Estrut = Integer.Parse("0" & Split(ArrayInfo_Spda, "|")(0)) 'parser mDadosSelecao.Id_Estrut


                'pega os valores do aterramento
                If Split(ArrayInfo_Spda, "|").Length >= 2 Then
                    ' The counts are optional trailing fields: "7" leaves both at 0, while "7|3|2"
                    ' gives 3 and 2, each converted implicitly from text.
                    Qtd_Compr = Split(ArrayInfo_Spda, "|")(1)
                End If

                If Split(ArrayInfo_Spda, "|").Length >= 3 Then
                    Qtd_Larg = Split(ArrayInfo_Spda, "|")(2)
                End If

                Dim frmBloco As New frmInsertSymbol

                With frmBloco
                    .AlturaObjeto = Alt_CaptorPlanoAdj
                    .Id_Estrut = Id_Estrut
                    .Qtd_Compr = Qtd_Compr
                    .Qtd_Larg = Qtd_Larg

                    .TypeForm = "captore"
                    .LockField_Altura = True 'True bloqueia campo Altura  False campo altura soltura para editar

                    .BringToFront()

                    ' ShowDialog blocks until the form closes, so everything below runs only after
                    ' the user has finished with it.
                    .ShowDialog()

                End With

                Dim mdoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
                ' The system variables are written only here, after the dialog, so while the form
                ' is open they still hold whatever was there before.
                Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable("USERS4", mraioeletro)
                Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable("USERS5", medida)
                mdoc = Nothing

            Case "16" 'bloco spda Franklin

                Dim mraioeletro As String = Galravan_GetCfg("SPDA", "RAIOFRANK", mVar_File_IniApp)

                Alt_Eletro = Galravan_GetCfg("SPDA", "ALTURAFRANK", mVar_File_IniApp)
                Dim medida As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", dirfilecfg)

                Dim id_estft As Integer
                Dim Qtd_comp As Integer
                Dim Qtd_larg As Integer

                Qtd_comp = 0
                Qtd_larg = 0
                id_estft = 0

                id_estft = Integer.Parse("0" & Split(ArrayInfo_Spda, "|")(0)) 'parser mDadosSelecao.Id_Estrut


                'pega os valores do aterramento
                If Split(ArrayInfo_Spda, "|").Length >= 2 Then
                    Qtd_comp = Split(ArrayInfo_Spda, "|")(1)
                End If

                If Split(ArrayInfo_Spda, "|").Length >= 3 Then
                    Qtd_larg = Split(ArrayInfo_Spda, "|")(2)
                End If

                Dim frmBloco As New frmInsertSymbol

                With frmBloco

                    .TypeForm = "captorf"
                    .AlturaObjeto = Alt_CaptorPlanoAdj
                    .Id_Estrut = id_estft
                    .Qtd_Compr = Qtd_comp
                    .Qtd_Larg = Qtd_larg

                    .LockField_Altura = True 'True bloqueia campo Altura  False campo altura soltura para editar

                    .BringToFront()

                    .ShowDialog()

                End With

                Dim mdoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
                Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable("USERS4", mraioeletro)
                Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable("USERS5", medida)
                mdoc = Nothing

        End Select

        Return True


    End Function

    ''' <summary>
    ''' Maps a code from the SPDA dialogs to one action and returns True whichever branch ran; with
    ''' no declared return type the result is an Object holding True.
    ''' </summary>
    Public Function ReturnSPDA_Function(ByVal Retorno As String)


        Dim Opcao As String = ""
        Dim Alt_Eletro As String = ""
        '---------------------------------------------------------------------

        Dim mVar_Dir_aplication As String = ""

        mVar_Dir_aplication = Component_Library.GetAppInstall()

        ' The ini path supplies the SPDA radius and height keys, while the per-drawing .cfg built
        ' below supplies the unit of measure.
        Dim mVar_File_IniApp As String = mVar_Dir_aplication & My.Settings.File_IniApp      'arquivo Ini da aplicacao

        Dim mVar_Current_projeto As String = ""

        mVar_Current_projeto = ReturnCurrent_Project()

        Dim mVar_DWG As String = ""
        mVar_DWG = ReturnCurrent_Dwg()

        '---------------------------------------------------------------------

        ' USERS4 = RAIO ELETRODO 

        '-------------------------------------------------------------------

        Dim dirfilecfg As String = mVar_Dir_aplication & mVar_Current_projeto & "\" & mVar_DWG & ".cfg" 'pega o valor 

        ' Code 2 (cover text) and code 0 skip SPDA_ValidateLayers; any other numeric code,
        ' including ones no case handles, runs it first, and non-numeric text throws in this
        ' comparison.
        If Retorno <> 2 And Retorno <> 0 Then Call SPDA_ValidateLayers()

        Select Case Retorno

            Case "2" 'retorna texto descritivo rtf pr folha de rosto

                Dim pobjtable As New LibraryTable
                ' Code 2 only asks LibraryTable to produce the RTF cover text; no dialog is shown
                ' and no system variable changes.
                pobjtable.SetFileRTF_PrintLayout1(Nothing)
                pobjtable = Nothing

            Case "15" 'retorno bloco spda Eletrodo

                Dim mraioeletro As String = ""

                ' The electrode radius comes from key RAIOELETRO of section SPDA in the
                ' application ini and is later stored in USERS4.
                mraioeletro = Galravan_GetCfg("SPDA", "RAIOELETRO", mVar_File_IniApp)

                Alt_Eletro = Galravan_GetCfg("SPDA", "ALTURAELETRO", mVar_File_IniApp)

                ' The unit is read from the current drawing's .cfg, so two drawings in one project
                ' can carry different units.
                Dim medida As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", dirfilecfg)


                Dim Id_Estrut As Integer = 0    'identificação da estrutura é feita por string em estrutura de 2 digitos ex 00001
                Dim Qtd_Compr As Integer = 0
                Dim Qtd_Larg As Integer = 0

                ' ArrayInfo_Spda is a class member rather than an argument, so it must be filled
                ' before this code runs; its first pipe-separated field is the structure id,
                ' parsed as in the "0" prefix example, so "" gives 0 and "5" gives 5.
                Id_Estrut = Integer.Parse("0" & Split(ArrayInfo_Spda, "|")(0)) 'parser mDadosSelecao.Id_Estrut


                'pega os valores do aterramento
                If Split(ArrayInfo_Spda, "|").Length >= 2 Then
                    ' With "5|4" the length is 2, so Qtd_Compr becomes 4 and Qtd_Larg stays 0;
                    ' with "5" alone both stay 0.
                    Qtd_Compr = Split(ArrayInfo_Spda, "|")(1)
                End If

                If Split(ArrayInfo_Spda, "|").Length >= 3 Then
                    Qtd_Larg = Split(ArrayInfo_Spda, "|")(2)
                End If

                ' Setting the variables before the form opens means they already hold this
                ' branch's radius and unit while the dialog is shown, which
                ' ReturnSPDA_Function_OLD does not do.
                Application.SetSystemVariable("USERS4", mraioeletro)
                Application.SetSystemVariable("USERS5", medida)

                Dim frmBloco As New frmInsertSymbol

                With frmBloco
                    ' The height shown comes from the class member Alt_CaptorPlanoAdj, not from
                    ' the ALTURAELETRO value read above.
                    .AlturaObjeto = Alt_CaptorPlanoAdj
                    .Id_Estrut = Id_Estrut
                    .Qtd_Compr = Qtd_Compr
                    .Qtd_Larg = Qtd_Larg

                    ' Apart from the ini keys, TypeForm is the only setting that differs between
                    ' this branch and the Franklin one.
                    .TypeForm = "captore"
                    .LockField_Altura = True 'True bloqueia campo Altura  False campo altura soltura para editar

                    .BringToFront()

                    .ShowDialog()

                End With
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here once the dialog returns.
                frmBloco.Dispose()

            Case "16" 'bloco spda Franklin

                ' Same flow as code 15, but the radius and height come from the Franklin keys
                ' RAIOFRANK and ALTURAFRANK.
                Dim mraioeletro As String = Galravan_GetCfg("SPDA", "RAIOFRANK", mVar_File_IniApp)

                Alt_Eletro = Galravan_GetCfg("SPDA", "ALTURAFRANK", mVar_File_IniApp)
                Dim medida As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", dirfilecfg)

                Dim id_estft As Integer
                Dim Qtd_comp As Integer
                Dim Qtd_larg As Integer

                Qtd_comp = 0
                Qtd_larg = 0
                id_estft = 0

                ' Parsing of ArrayInfo_Spda matches code 15: missing trailing fields leave the
                ' counts at 0.
                id_estft = Integer.Parse("0" & Split(ArrayInfo_Spda, "|")(0)) 'parser mDadosSelecao.Id_Estrut


                'pega os valores do aterramento
                If Split(ArrayInfo_Spda, "|").Length >= 2 Then
                    Qtd_comp = Split(ArrayInfo_Spda, "|")(1)
                End If

                If Split(ArrayInfo_Spda, "|").Length >= 3 Then
                    Qtd_larg = Split(ArrayInfo_Spda, "|")(2)
                End If

                Dim mdoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
                ' As in code 15, USERS4 and USERS5 are written before the form opens.
                Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable("USERS4", mraioeletro)
                Autodesk.AutoCAD.ApplicationServices.Application.SetSystemVariable("USERS5", medida)
                mdoc = Nothing

                Dim frmBloco As New frmInsertSymbol


                With frmBloco
                    .TypeForm = "captorf"
                    .AlturaObjeto = Alt_CaptorPlanoAdj
                    .Id_Estrut = id_estft
                    .Qtd_Compr = Qtd_comp
                    .Qtd_Larg = Qtd_larg

                    .LockField_Altura = True 'True bloqueia campo Altura  False campo altura soltura para editar

                    .BringToFront()

                    .ShowDialog()

                End With
                frmBloco.Dispose()

            ' Code 17 has no action of its own; it gets only the layer validation done before the
            ' Select.
            Case "17"

        End Select

        ' Callers ignore this value; it is True for every code, handled or not.
        Return True


    End Function

    ''' <summary>
    '''  Description:  Chama Form para selação das estruturas para cálculo de SPDA - REGIONAL BA
    ''' </summary>
    ''' <remarks>
    ''' Date:    08/03/2024
    ''' </remarks>
    <LispFunction("Load_ApwrSpda_CadPlano")>
    Public Function Load_ApwrSpda_CadPlano(Rbf As ResultBuffer) As ResultBuffer

        ' Any exception from the form or from the dispatch is caught below, so AutoCAD never sees
        ' it.
        Try

            ' A disabled menu has already been reported by IsMenuValid_Spda, so the command just
            ' returns nil.
            If Not IsMenuValid_Spda() Then Return Nothing

            Dim CallwFormSpda As New CDialogApwrSpda
            Dim mColor As Object

            ' Whatever CallForm_Estrutura returns is converted to String for ReturnSPDA_Function;
            ' for example a result of 15 becomes "15" and opens the electrode block form.
            mColor = CallwFormSpda.CallForm_Estrutura(Nothing)

            ReturnSPDA_Function(mColor)

            CallwFormSpda = Nothing

        Catch ex As Exception

            ' The failure is logged with code LIBENTI001 and the message prefixed with the form's
            ' purpose; it is not rethrown, so the command still ends normally.
            LibraryError.CreateErrorGalravan(Nothing,
                                      "Restrição de abertura de formulário (Estruturas) - " & ex.Message,
                                      CBool(mVar_NameApplication),
                                      mVar_NameOwner, mVar_NameClass,
                                      "Load_apwrSpda_CadPlano", "LIBENTI001",
                                      False, "", "suporte@support.example", Nothing)

        End Try

        ' Returning Nothing hands nil back to the LISP caller in both the success and the error
        ' path.
        Return Nothing

    End Function

    ''' <summary>
    ''' Opens CallForm_Aterramento after the menu check; its result, if any, is not dispatched to
    ''' ReturnSPDA_Function.
    ''' </summary>
    <LispFunction("Load_ApwrSpda_Aterramento")>
    Public Function Load_ApwrSpda_Aterramento(Rbf As ResultBuffer) As ResultBuffer

        Try

            If Not IsMenuValid_Spda() Then Return Nothing

            Dim CallwFormSpda As New CDialogApwrSpda

            ' The form's work happens entirely inside CallForm_Aterramento; this command only
            ' wraps it with the menu check and error logging.
            Call CallwFormSpda.CallForm_Aterramento()

            CallwFormSpda = Nothing

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing,
                                      "Restrição de abertura de formulário (Estruturas) - " & ex.Message,
                                      CBool(mVar_NameApplication),
                                      mVar_NameOwner, mVar_NameClass,
                                      "Load_apwrSpda_CadPlano", "LIBENTI001",
                                      False, "", "suporte@support.example", Nothing)

        End Try

        Return Nothing

    End Function

    ''' <summary>
    '''  Description:  Chama Form para selação dos cabos para cálculo de SPDA - REGIONAL BA
    ''' </summary>
    ''' <remarks>
    ''' Date:    07/03/2024
    ''' </remarks>
    <LispFunction("Load_ApwrSpda_CadTLinha")>
    Public Function Load_ApwrSpda_CadTLinha(Rbf As ResultBuffer) As ResultBuffer

        ' Same pattern as the other SPDA commands: menu check, one form call, errors logged and
        ' swallowed.
        Try

            If Not IsMenuValid_Spda() Then Return Nothing

            Dim CallFormLine As New CDialogApwrSpda

            ' CallForm_TipoLinha is called for its effect only; nothing it returns is used.
            Call CallFormLine.CallForm_TipoLinha()

            CallFormLine = Nothing

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing,
                                          "Restrição de abertura de formulário (tipos de linhas) - " & ex.Message,
                                          CBool(mVar_NameApplication),
                                          mVar_NameOwner, mVar_NameClass,
                                          "Load_apwrSpda_CadPlano", "LIBENTI001",
                                          False, "", "suporte@support.example", Nothing)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    '''  Description:  Chama Form para selação dos cabos de dados para cálculo de SPDA - REGIONAL BA
    ''' </summary>
    ''' <remarks>
    ''' Date:    07/03/2024
    ''' </remarks>
    <LispFunction("Load_ApwrSpda_CadTLinhaD")>
    Public Function Load_ApwrSpda_CadTLinhaD(Rbf As ResultBuffer) As ResultBuffer

        Try

            If Not IsMenuValid_Spda() Then Return Nothing

            Dim CallFormLine As New CDialogApwrSpda

            ' Uses CallForm_TipoLinhaTel, the only difference from Load_ApwrSpda_CadTLinha apart
            ' from the logged message.
            Call CallFormLine.CallForm_TipoLinhaTel()

            CallFormLine = Nothing

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing,
                                          "Restrição de abertura de formulário (tipos de linhas de dados) - " & ex.Message,
                                          CBool(mVar_NameApplication),
                                          mVar_NameOwner, mVar_NameClass,
                                          "Load_apwrSpda_CadPlanoD", "LIBENTI001",
                                          False, "", "suporte@support.example", Nothing)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Opens the zone form through CallForm_Zona after the menu check, with no follow-up dispatch.
    ''' </summary>
    <LispFunction("Load_ApwrSpda_CadZona")>
    Public Function Load_ApwrSpda_CadZona(Rbf As ResultBuffer) As ResultBuffer

        Try

            If Not IsMenuValid_Spda() Then Return Nothing

            Dim callZonaSpda As New CDialogApwrSpda

            Call callZonaSpda.CallForm_Zona()

            callZonaSpda = Nothing

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing,
                                          "Restrição de abertura de formulário (cadastro de zonas) - " & ex.Message,
                                          CBool(mVar_NameApplication),
                                          mVar_NameOwner, mVar_NameClass,
                                          "Load_ApwrSpda_CadZona", "LIBENTI001",
                                          False, "", "suporte@support.example", Nothing)
        End Try

        Return Nothing

    End Function

    <LispFunction("Load_ApwrSpda_Memorial")>
    Public Function Load_ApwrSpda_Memorial(Rbf As ResultBuffer) As ResultBuffer

        Try

            If Not IsMenuValid_Spda() Then Return Nothing

            Dim CallMem As New CDialogApwrSpda
            Dim mOpt As Short

            ' The Short result is converted to text for ReturnSPDA_Function; 2 produces the RTF
            ' cover text with no layer check, and 15 or 16 open the captor block forms.
            mOpt = CallMem.CallForm_Memorial()
            ReturnSPDA_Function(mOpt)

            CallMem = Nothing

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing,
                                          "Restrição de abertura de formulário (cadastro de zonas) - " & ex.Message,
                                          CBool(mVar_NameApplication),
                                          mVar_NameOwner, mVar_NameClass,
                                          "Load_ApwrSpda_CadZona", "LIBENTI001",
                                          False, "", "suporte@support.example", Nothing)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Shared gate for every Load_ApwrSpda_* command: it asks LibraryRegister whether the spda menu
    ''' is enabled, shows a critical message box when it is not, and returns the result so the
    ''' caller can stop.
    ''' </summary>
    Public Function IsMenuValid_Spda() As Boolean

        Dim IsValid As Boolean = True

        Dim mRegister As New LibraryRegister

        ' The initial True is always replaced here, so the result depends only on
        ' ValidateVersionMenu.
        IsValid = mRegister.ValidateVersionMenu("spda")

        If IsValid = False Then

            MsgBox("O Software não está validado para o menu desejado. Verifique se sua versão está corretamente configurada ou se a versão possui o módulo desejado !" _
                   , MsgBoxStyle.Critical, "Software nao válidado")

        End If

        mRegister = Nothing

        Return IsValid

    End Function


#End Region

    ''' <summary>
    ''' Unlike the SPDA commands, this one has no menu check and no Try block, so an exception from
    ''' ACAD_ApwrLMat_Retorno reaches the LISP caller.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_Retorno")>
    Public Function Load_ApwrLMat_Retorno(Rbf As ResultBuffer) As ResultBuffer

        Dim mLstMaterial As New LibrarySymbol
        ' All the work is delegated to LibrarySymbol; the command itself always returns nil when
        ' that call completes.
        mLstMaterial.ACAD_ApwrLMat_Retorno()
        mLstMaterial = Nothing

        Return Nothing

    End Function

End Class
