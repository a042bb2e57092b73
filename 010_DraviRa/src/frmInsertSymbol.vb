' Provides an AutoCAD dialog for placing lightning-protection (SPDA) objects, in one of two modes
' chosen by the shared TypeForm value. In "captor", "captorf" and "captore" mode it lists capture
' symbols and, on Draw, queues a LISP InsertBlock_Generic call through the active document. In
' "faraday" mode it collects mesh dimensions, a conductor and a diameter, builds XData for the
' mesh and its conductor, and hands them to LibraryTubulacao to draw the cage. The caller must set
' TypeForm, Id_Estrut, AlturaObjeto and LockField_Altura before the form loads, because Load reads
' them to filter the lists and configure the fields. Load fills DtConsult, DtAeleBase, DtTub and
' DtAeleClas, and the click and selection handlers later read from these tables.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Galravan.Library.Component
Imports Galravan.Library.Component.LibraryComponent
Imports System.Data.OleDb

Public Class frmInsertSymbol

#Region "Variaveis Gerais da Classe"

#Region "Private Members"
    ''' <summary>
    ''' Holds only the capture symbols named in the ObjetosCaptor setting. It feeds lstSymbol, and
    ''' btnDraw_Click and SelectItem_List look up the selected CodEle in it.
    ''' </summary>
    Private DtConsult As New DataTable
    ''' <summary>
    ''' These backing fields are Shared, so values set through the properties on one instance are
    ''' seen by every instance and outlive the form after Dispose.
    ''' </summary>
    Private Shared mVar_Qtd_Compr As Integer = 0
    Private Shared mVar_Qtd_Larg As Integer = 0
    Private LibraryComponent As LibraryComponent
    Private Shared mvar_NameClass As String = "frmInsertSymbol"
    Private Shared mVar_TypeForm As String 'Tipo de frm é para definir qual imagem será utilizada no slide
    Private Shared mVar_LockField_Altura As Boolean
    Private Shared mVar_Altura As String 'Deixa o valor da altura de um objeto pré-carregado do .INI
    ''' <summary>
    ''' Number of capture devices read from the SPDA settings on Load for "captorf" and "captore".
    ''' It is shown in txtInfo and passed to InsertBlock_Generic; it stays 0 for other modes.
    ''' </summary>
    Private Quantidade As Decimal = 0
    Private LibError As LibraryError
    Private Shared mVar_Id_Estrut As Integer 'Id da Estrutura, onde a mesma encontra-se salva na Galravan ou banco de dados
    Private AeleBaseBLL As JalriRa.AeleBaseBLL
    ''' <summary>
    ''' Every row from AeleBase with no code filter. Load narrows it into DtConsult and DtTub, and
    ''' the faraday branch of btnDraw_Click reads the chosen conductor's class, element, scale and
    ''' layer codes from it.
    ''' </summary>
    Private DtAeleBase As DataTable
    Private DtTub As DataTable 'Possui a tabela de tubulações
    ''' <summary>
    ''' All AeleClas rows. cboCondutor_SelectedValueChanged uses it to map a conductor's class to
    ''' its CLASPCON code, which picks the diameter table.
    ''' </summary>
    Private DtAeleClas As DataTable
    Private AeleClasBLL As JalriRa.AeleClasBLL
#End Region

#Region "Public Members"
    ''' <summary>
    ''' Read by nothing in this form; its value is shared across instances like the other
    ''' Shared-backed properties.
    ''' </summary>
    Public Property Qtd_Larg() As Integer
        Get
            Return mVar_Qtd_Larg
        End Get
        Set(ByVal value As Integer)
            mVar_Qtd_Larg = value
        End Set
    End Property
    Public Property Qtd_Compr() As Integer
        Get
            Return mVar_Qtd_Compr
        End Get
        Set(ByVal value As Integer)
            mVar_Qtd_Compr = value
        End Set
    End Property
    Public Property AlturaObjeto() As String 'Define a propriedade para deixiar uma altura setada no controle (passar uma altura prévia)
        Get
            Return mVar_Altura
        End Get    'Set the value of the variable.
        Set(ByVal value As String)
            mVar_Altura = value
        End Set
    End Property
    Public Property LockField_Altura() As Boolean
        Get
            Return mVar_LockField_Altura
        End Get
        Set(ByVal Value As Boolean)
            mVar_LockField_Altura = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared without a type, so the getter returns Object. The setter converts any value to
    ''' String, and the Select Case blocks compare that string to lower-case literals only, so
    ''' "Faraday" would match no branch.
    ''' </summary>
    Public Property TypeForm() 'Indica qual form está consultando o cadastro, isto é, CONDUTORES, SPDA ou Aterramento
        Get
            Return mVar_TypeForm
        End Get    'Set the value of the variable.
        Set(ByVal value)
            mVar_TypeForm = CType(value, String)
        End Set
    End Property
    Public Property Id_Estrut() As Integer
        Get
            Return mVar_Id_Estrut
        End Get    'Set the value of the variable.
        Set(ByVal value As Integer)
            mVar_Id_Estrut = value
        End Set
    End Property
#End Region

#End Region

    ''' <summary>
    ''' Creates the helper and data-access objects before Load runs. Load and
    ''' cboCondutor_SelectedValueChanged still re-create the BLL objects if they are Nothing.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        LibraryComponent = New LibraryComponent
        LibError = New LibraryError
        AeleBaseBLL = New JalriRa.AeleBaseBLL
        AeleClasBLL = New JalriRa.AeleClasBLL
        DtAeleBase = New DataTable
        DtTub = New DataTable
        DtAeleClas = New DataTable
    End Sub

    ''' <summary>
    ''' Draws according to mVar_TypeForm: "faraday" validates and draws a cage, and the three captor
    ''' modes queue a block insertion. Any other mode skips both branches and just disposes the
    ''' form. On success the form is disposed at the end. A failed validation or an exception leaves
    ''' it open, with exceptions shown in a message box.
    ''' </summary>
    Private Sub btnDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDraw.Click
        Try
            Dim lay As String = ""
            Dim codele As String = ""
            Dim altura As String = ""
            Dim descricao As String = ""
            Dim caminho As String = ""
            Dim input As String = ""
            Dim formato As String = ""
            Dim LayObj As Integer
            Dim ConsultLay As New LibraryVBA
            Dim NameLay As String = "0"
            Dim codClas As String = "0"
            Dim codLay As String = ""
            Dim eleesc As String = ""
            Dim dtLay As New DataTable
            Dim adapter As OleDb.OleDbDataAdapter
            ' Loads the whole AeleLay table up front, although only the captor branch uses it to
            ' resolve the layer name and colour.
            adapter = New OleDb.OleDbDataAdapter("SELECT * FROM AeleLay", Component_Library.ConnApower)
            adapter.Fill(dtLay)
            ' Indexing (0) throws when nothing in DtConsult matches the selected value. The Catch
            ' below turns that into the "Inserção de símbolos" message.
            Dim dr As DataRow = DtConsult.Select("CodEle = '" & lstSymbol.SelectedValue & "'")(0)

            codClas = dr("CodClas")
            codele = dr("CodEle")
            eleesc = dr("EleEsc")
            codLay = dr("CodLay")

            Dim ucs As String = "DRAWING"
            Dim Propriedade As String = "UNIDADE_MEDIDA"
            ' Reads the drawing's unit from the UNIDADE_MEDIDA key in the DRAWING section of the
            ' current project's drawing .cfg. It is used only to scale heights in the faraday
            ' branch.
            Dim unid_medidaTxt As String = Galravan_GetCfg(ucs, Propriedade, Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg")

            Dim unid_medida As Integer = 1

            ' Compares case-insensitively on both sides. "cm" gives 100 and "mm" gives 1000;
            ' anything else, including an empty or missing value, gives 1. For example, a height
            ' of 12 in a millimetre drawing becomes 12000.
            Select Case unid_medidaTxt.ToLower
                Case "CM".ToLower
                    unid_medida = 100
                Case "MM".ToLower
                    unid_medida = 1000
                Case Else
                    unid_medida = 1
            End Select

            Select Case mVar_TypeForm
                Case "faraday"
                    'Deve validar , se a altura informada é correta
                    If Not ValidateFieldsFaraday() Then
                        Exit Sub
                    Else
                        'cria a gaiola
                        Me.Hide()
                        ' The dialog and the two related forms are hidden, not closed, while the
                        ' cage is drawn. Validation already passed, so a bad entry never hides
                        ' them.
                        If frm_ParaRaio IsNot Nothing Then
                            frm_ParaRaio.Hide()
                        End If
                        If frm_Memorial IsNot Nothing Then
                            frm_Memorial.Hide()
                        End If

                        Dim clsPropClas As New JalriRa.ApwrPropClasBLL
                        Dim info As String = ""
                        Dim dtProp As New DataTable
                        Dim lst As New ArrayList
                        Dim lstTub As New ArrayList
                        With clsPropClas
                            .CODCLAS = codClas
                            ' Reads the property list configured for the symbol's class. Only the
                            ' first row's description field is used, and with no rows info stays
                            ' empty, so only the two fixed entries go into the XData.
                            dtProp = .S_sp_ApwrPropClas_CodClas()

                            If dtProp.Rows.Count > 0 Then
                                info = dtProp.Rows(0)(clsPropClas._DES_FIELD).ToString
                            End If
                        End With

                        'Valor Fixo 1000 para função de visulização das informaçãoes sobre o objeto
                        lst.Add("1000|" & codClas)
                        lst.Add("1000|" & codele)

                        ' The description is a "|"-separated list of action codes. Their order
                        ' sets the order of the extra XData entries, and blank items or unknown
                        ' codes add nothing.
                        Dim splitProp() As String = info.Split("|")

                        Dim Action As String

                        For Each Action In splitProp
                            If Not Action.ToString.Trim = "" Then
                                Select Case Action 'Defini o valor da variável como uma das ações elencadas no Form Modal
                                    Case "002"
                                        lst.Add("1000|" & Me.txtQuadro.Text)
                                    Case "006"
                                        ' Each entry is "groupcode|value": 1000 is an XData string
                                        ' and 1040 an XData real. The height is scaled by the unit
                                        ' factor, so "3.5" in a cm drawing is stored as 350.
                                        ' Double.Parse uses the current culture.
                                        lst.Add("1040|" & Double.Parse(Me.txtAltura.Text) * unid_medida)
                                    Case "020"
                                        lst.Add("1000|" & Me.txtDescricao.Text)
                                End Select
                            End If

                        Next

                        ' rb carries the symbol's attributes under the XDataName_Power application
                        ' name, and rbTub carries the conductor's attributes under
                        ' XDataName_SPDA_TubFaraday. Both are passed to the drawing routine.
                        Dim rb As New Autodesk.AutoCAD.DatabaseServices.ResultBuffer
                        Dim rbTub As New Autodesk.AutoCAD.DatabaseServices.ResultBuffer
                        Dim libCad As New LibraryCad
                        'Monta o XDATA com os atributos do objeto
                        rb = libCad.CreateXData(lst, My.Settings.XDataName_Power)


                        'Consulta atributo da Tubulação informada
                        dr = DtAeleBase.Select("CodEle = '" & Me.cboCondutor.SelectedValue & "'")(0)

                        ' From here on codClas, codele, eleesc and codLay describe the conductor
                        ' chosen in cboCondutor, not the symbol. The (0) lookup throws if the
                        ' conductor is missing from DtAeleBase.
                        codClas = dr("CodClas")
                        codele = dr("CodEle")
                        eleesc = dr("EleEsc")
                        codLay = dr("CodLay")

                        'Inclui o valor 001 referente ao codClas da tubulaçao e também inclui 004 idReferência, deixando vazio para ser inserido que houver conexão com Galravan ou realizar o cascamento de informações
                        lstTub.Add("1000|" & codClas)
                        ' The entry order is a fixed layout, with 1000 strings, 1040 reals, 1070
                        ' integers and 1005 handles. Any code that reads this XData back depends
                        ' on the positions, so add new entries only at the end.
                        lstTub.Add("1000|" & codele)
                        lstTub.Add("1000|" & txtQuadro.Text)
                        lstTub.Add("1000|OUTRAS") 'Tipo de aplicação...
                        lstTub.Add("1040|" & Me.txtDiametro.Text) 'Diâmetro do condutor selecionado
                        lstTub.Add("1040|" & "0") 'Configura o valor como ZERO, para ser calculado posteriormente.
                        lstTub.Add("1070|0") 'Fator de carga, neste caso, deixa o valor setado com 0
                        lstTub.Add("1070|0") 'Hora de funcionamento
                        lstTub.Add("1005|") 'Altura
                        lstTub.Add("1005|") 'Temperatura
                        lstTub.Add("1000|") 'Possíveis objetos de ligação. Com o cascamento do banco, isto será definido. Passado lista vazia.
                        lstTub.Add("1000|") 'Possíveis objetos de Carga
                        lstTub.Add("1000|") 'Problemas frequentes

                        'Define o objeto de ligação..esta informação está no Contexto do Projeto... Será trazido de forma lista, apartir do nome do dwg (por hora), caso possua cascamento com Galravan, valores poderão ser especificados.....um combobox terá seus valores selecionados!!!


                        'Monta o XDATA para inserir o valor do diâmetro e dos componentes da tubulação
                        rbTub = libCad.CreateXData(lstTub, My.Settings.XDataName_SPDA_TubFaraday) 'Nome da aplicação deve ser Power. O nome do projeto, com a descrição do equipamento deve ser adicionada

                        'Chama a função para desenhar a gaiola passando como parâmetro, largura e comprimento e quantidade de linhas do grid e depois o resultado buffer
                        Dim tubLib As New LibraryTubulacao
                        With tubLib
                            ' Width, length and line counts go as raw text. The height goes in
                            ' drawing units, multiplied by unid_medida. The selected conductor and
                            ' symbol codes, the area handle, the side-capture option and the
                            ' down-conductor count complete the call.
                            .APWR_SPDA_DrawGaiolaFaraday(txtLenLargura.Text, txtLenComprimento.Text, txtQtdLinhasLarg.Text, txtQtdLinhasCompr.Text, txtAltura.Text * unid_medida, Me.cboCondutor.SelectedValue, Me.lstSymbol.SelectedValue, rb, rbTub, txtHandle.Text, chkCaptorLateral.Checked, txtDescidas.Text)
                        End With

                    End If

                Case "captore", "captorf", "captor"

                    ' Resolves the symbol's layer by CODLAY. When there is no match, NameLay stays
                    ' "0" and LayObj stays 0, so the block goes to layer "0".
                    If dtLay IsNot Nothing Then
                        If dtLay.Rows.Count > 0 Then
                            If dtLay.Select("CODLAY = '" & codLay & "'").Length > 0 Then
                                Dim drLay As DataRow = dtLay.Select("CODLAY = '" & codLay & "'")(0)
                                NameLay = drLay.Item("LAYNOME").ToString
                                LayObj = drLay.Item("LAYCOR")
                            End If
                        End If
                    End If

                    Dim libCad As New LibraryCad
                    ' Creates the layer if needed and makes it current before the insertion
                    ' command is queued.
                    libCad.CreateAndAssignALayer(NameLay, LayObj, False)
                    libCad = Nothing

                    ' The block file shares its name with the symbol's EleNome in the install's
                    ' drawing folder, so it matches the .bmp preview that SelectItem_List loads.
                    caminho = Component_Library.GetAppInstall() & My.Settings.Folder_Dwg & dr("EleNome") & ".dwg"
                    ' Backslashes are doubled because the path is embedded in a LISP string
                    ' literal, where a single backslash starts an escape.
                    caminho = caminho.Replace("\", "\\")

                    Dim RefX As Double = 1
                    Dim RefY As Double = 1
                    Dim ConstKeyV As Double = 1

                    ' USERR2 and USERR3 act as X and Y scale references and default to 1 when they
                    ' are not numeric.
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")) Then
                        RefX = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR2")
                    End If
                    If IsNumeric(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")) Then
                        RefY = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("USERR3")
                    End If

                    If eleesc = "" Then
                        eleesc = "PAPEL"
                    End If

                    ' A paper-scaled symbol, including one with an empty EleEsc, uses the product
                    ' of the two references; any other uses USERR2 alone. With USERR2=50 and
                    ' USERR3=2 that gives 100 for PAPEL and 50 otherwise. A zero result falls back
                    ' to 0.05.
                    If eleesc = "PAPEL" Then
                        ConstKeyV = RefX * RefY
                    Else
                        ConstKeyV = RefX
                    End If

                    If ConstKeyV = 0 Then
                        ConstKeyV = 0.05
                    End If

                    If Not IsNumeric(altura) Then
                        altura = 0
                    End If

                    ' The height is needed only when the field is visible, which Load ensures for
                    ' all captor modes. A negative value is stored as its absolute value, so "-4"
                    ' becomes 4.
                    If txtAltura.Visible = True Then
                        'Validar antes da Inserção se a altura foi informada
                        If Not IsNumeric(txtAltura.Text) Then
                            MsgBox("Informe uma altura válida primeiro !", MsgBoxStyle.Information, "Altura inválida")
                            txtAltura.Focus()
                            Exit Sub
                        Else
                            altura = txtAltura.Text
                            If CDbl(altura) < 0 Then
                                altura = CDbl(altura) * (-1)
                            End If
                        End If

                    End If

                    'Recebe a descrição do símbolo
                    descricao = txtDescricao.Text

                    Dim visual As String = "T"
                    Dim auto As String = "T"
                    Dim handleArea As String = ""

                    ' "T" and "F" flags for the visualise and automatic options. They travel only
                    ' inside the USERS3 string built below.
                    If chkVisualiza.Checked = False Then
                        visual = "F"
                    End If

                    If chkAuto.Checked = False Then
                        auto = "F"
                    End If

                    ' Fields 1 and 2 of ArrayInfo_Spda supply the length and width counts when
                    ' they are numeric. Otherwise QtdComp and QtdLarg keep their current values.
                    If ArrayInfo_Spda.Split("|").Length >= 2 Then
                        If IsNumeric(ArrayInfo_Spda.Split("|")(1)) Then
                            QtdComp = ArrayInfo_Spda.Split("|")(1)
                        End If
                    End If

                    If ArrayInfo_Spda.Split("|").Length >= 3 Then
                        If IsNumeric(ArrayInfo_Spda.Split("|")(2)) Then
                            QtdLarg = ArrayInfo_Spda.Split("|")(2)
                        End If
                    End If

                    ' Builds a call with nine quoted string arguments: path, lay, input, height,
                    ' description, quantity, scale, layer name and element code. The scale uses
                    ' the invariant culture so a comma decimal separator cannot break the LISP
                    ' number.
                    input = "(InsertBlock_Generic " & Chr(34) & caminho & Chr(34) & " " & Chr(34) & lay & Chr(34) & " " & Chr(34) & input & Chr(34)

                    input = input & " " & Chr(34) & altura & Chr(34) & " " & Chr(34) & descricao & Chr(34) & " " & Chr(34) & Quantidade & Chr(34) & " " & Chr(34) & ConstKeyV.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(34) & " " & Chr(34) & NameLay & Chr(34)

                    input = input & " " & Chr(34) & codele & Chr(34) & ") "

                    ' "}"-joined context for the insertion, such as "captorf}T}2A4}F}3}2}15" for
                    ' mode, visualise, area handle, automatic, length count, width count and
                    ' structure id.
                    formato = mVar_TypeForm & "}" & visual & "}" & txtHandle.Text & "}" & auto & "}" & QtdComp & "}" & QtdLarg & "}" & mVar_Id_Estrut 'Formato = String
                    Dim setvar As String = "(SetVar " & Chr(34) & "UserS3" & Chr(34) & " " & Chr(34) & formato & Chr(34) & ") "
                    ' USERS3 is set directly so it holds the value at once, and the same SetVar is
                    ' queued as well. Both strings are queued in this order, so the SetVar runs
                    ' before InsertBlock_Generic once the dialog returns control to AutoCAD.
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("USERS3", formato)
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(setvar, True, False, False)
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(input, True, False, False)

                    ' Saves the mode used last in the application .ini under SPDA/TypeForm.
                    Galravan_SetCfg("SPDA", "TypeForm", mVar_TypeForm, Diretorio & My.Settings.File_IniApp)

            End Select

            ' Ends the dialog after either branch has drawn or queued its work.
            Call Dispose(True)
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Inserção de símbolos - " & ex.Message, MsgBoxStyle.Information, "Restrição de inserção")
        End Try
    End Sub

    ''' <summary>
    ''' Dispose closes and releases the form without drawing anything.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Call Dispose(True)
    End Sub

    ''' <summary>
    ''' Both selection events call SelectItem_List, so one change can refresh the panel twice. That
    ''' is harmless because the method clears and rebuilds the info text and image each time.
    ''' </summary>
    Private Sub lstSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSymbol.SelectedIndexChanged
        SelectItem_List()
    End Sub

    Private Sub lstSymbol_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSymbol.SelectedValueChanged
        SelectItem_List()
    End Sub

    ''' <summary>
    ''' Loads the lookup tables, filters the symbol list, finds the protection area's handle for
    ''' Id_Estrut, and then shows or locks fields for the current mode. Errors are logged through
    ''' LibError rather than shown in a message box.
    ''' </summary>
    Private Sub frmInsertSymbol_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim dv As DataView
            Dim SqlVba As LibraryVBA
            Dim ConditionQuery As String = ""
            Dim ArrCodCom As String = ""
            Dim line As String()
            Dim value As String
            Dim TypeVar As String
            ' Opens the shared connection only if no connection object exists yet; the BLL calls
            ' and OleDb adapters all depend on it.
            If Component_Library.ConnApower Is Nothing Then
                Call Component_Library.ValidateConnection("all")
            End If
            If AeleBaseBLL Is Nothing Then
                AeleBaseBLL = New JalriRa.AeleBaseBLL
            End If
            With AeleBaseBLL
                .CODELE = ""
                ' An empty CODELE is passed so that all elements are loaded; the same applies to
                ' CODCLAS for classes below.
                DtAeleBase = .S_sp_AeleBase()
            End With
            If AeleClasBLL Is Nothing Then
                AeleClasBLL = New JalriRa.AeleClasBLL
            End If
            With AeleClasBLL
                .CODCLAS = ""
                DtAeleClas = .S_sp_AeleClas()
            End With
            'Carrega a lista de símbolos

            pnlTub.Enabled = False
            ' ObjetosCaptor is a "|"-separated list of element codes, read from the .ini under the
            ' install folder. The faraday conductor settings below are read from Diretorio
            ' instead.
            ArrCodCom = Galravan_GetCfg("SPDA", "ObjetosCaptor", Component_Library.GetAppInstall() & My.Settings.File_IniApp)
            If Not ArrCodCom = "" Then
                line = ArrCodCom.Split("|")
                For Each value In line

                    ' Builds a quoted IN list, for example "A|B" -> "'A','B',". The trailing ")"
                    ' lets Replace(",)", "") drop the last comma, and the second Replace removes
                    ' the ")" when the list ends without a comma.
                    ConditionQuery = ConditionQuery & "'" & value & "',"
                Next
                ConditionQuery = ConditionQuery & ")"
                ConditionQuery = ConditionQuery.Replace(",)", "")
                ConditionQuery = ConditionQuery.Replace(")", "")
            End If
            ' DtConsult becomes a detached copy holding only the configured symbols, and
            ' FillLstObject binds lstSymbol to it.
            dv = New DataView(DtAeleBase)
            dv.RowFilter = "CodEle In (" & ConditionQuery & ")"


            DtConsult = New DataTable
            DtConsult = dv.ToTable
            FillLstObject()

            If lstSymbol.Items.Count > 0 Then
                ' Selecting the first item fires the selection handlers, so the info panel and
                ' preview fill in before the user clicks.
                lstSymbol.SelectedIndex = 0
            End If

            SqlVba = New LibraryVBA()

            Dim arr As New ArrayList
            ' The first element of the returned list is used as the area's handle. It goes into
            ' XData and USERS3, and with no handle the automatic option cannot be used.
            arr = SqlVba.SelectAreaProt_Spda(mVar_Id_Estrut) 'ID da área será informado na criação e passado como parâmetro para poder selecioná-la

            If arr Is Nothing Then
                txtHandle.Text = ""
            Else
                txtHandle.Text = arr(0)
            End If

            If txtHandle.Text = "" Then
                chkAuto.Checked = False
                chkAuto.Enabled = False
                lblInfo.Visible = True
            End If

            TypeVar = mVar_TypeForm
            Select Case TypeVar

                ' Faraday mode needs an editable height and the conductor panel. Visualisation is
                ' forced on and cannot be unchecked.
                Case "faraday"

                    txtAltura.Visible = True
                    txtAltura.Enabled = True
                    txtAltura.ReadOnly = False

                    lblAlt.Visible = True
                    txtDescricao.Visible = True
                    lblDescricao.Visible = True
                    chkVisualiza.Visible = True
                    chkVisualiza.Checked = True
                    chkVisualiza.Enabled = False

                    'carrega o combo de condutores (tubulação) e os diâmetros
                    pnlTub.Enabled = True

                    ' When the setting is missing, the default class list is written back to the
                    ' .ini, so later loads read the same value.
                    Dim codTub As String = Galravan_GetCfg("SPDA", "ObjetosTubSPDA", Diretorio & My.Settings.File_IniApp)
                    If codTub = "" Then
                        codTub = "0100|0440|0441|0442|0443|0444|0445|0446|0447|0448|0449|0450|0300"
                        Call Galravan_SetCfg("SPDA", "ObjetosTubSPDA", codTub, Diretorio & My.Settings.File_IniApp)
                    End If

                    ConditionQuery = ""
                    If Not codTub = "" Then
                        line = codTub.Split("|")
                        For Each value In line

                            ConditionQuery = ConditionQuery & "'" & value & "',"
                        Next

                        ConditionQuery = ConditionQuery & ")"
                        ConditionQuery = ConditionQuery.Replace(",)", "")
                        ConditionQuery = ConditionQuery.Replace(")", "")

                    End If

                    dv = Nothing
                    dv = New DataView(DtAeleBase)
                    ' Unlike the symbol list, this filter matches class codes, so every element of
                    ' those classes is offered, sorted by legend. DtTub keeps the same rows for
                    ' the diameter lookup.
                    dv.RowFilter = AeleBaseBLL._CODCLAS & " In (" & ConditionQuery & ")"
                    dv.Sort = AeleBaseBLL._ELELEG & " Asc"

                    DtTub = dv.ToTable
                    With LibraryComponent
                        .FillCombo(Me.cboCondutor, dv.ToTable, AeleBaseBLL._ELELEG, AeleBaseBLL._CODELE, True, True)
                    End With

                    Dim codTubDefault As String = Galravan_GetCfg("SPDA", "CodTubDefault_SPDA", Diretorio & My.Settings.File_IniApp)
                    If codTubDefault = "" Then
                        codTubDefault = "003917" 'Utiliza o padrão de cabo CO1 - Cobre nú 1,50 mm
                        Call Galravan_SetCfg("SPDA", "CodTubDefault_SPDA", codTubDefault, Diretorio & My.Settings.File_IniApp)
                    End If
                    ' Setting SelectedValue fires cboCondutor_SelectedValueChanged, which fills
                    ' the diameter list for the default conductor.
                    Me.cboCondutor.SelectedValue = codTubDefault

                Case "captore", "captorf", "captor"
                    txtAltura.Visible = True
                    lblAlt.Visible = True
                    txtDescricao.Visible = True
                    lblDescricao.Visible = True
                    chkVisualiza.Visible = True

                    Select Case mVar_TypeForm

                        Case "captorf"
                            ' Prefixing "0" makes a missing setting parse as 0, and "5" becomes
                            ' "05" = 5. A non-numeric setting throws and ends Load in the Catch.
                            Quantidade = Decimal.Parse("0" & Galravan_GetCfg("SPDA", "QtdCaptorFrank", Component_Library.GetAppInstall() & My.Settings.File_IniApp))

                        Case "captore"
                            Quantidade = Decimal.Parse("0" & Galravan_GetCfg("SPDA", "QtdCaptorEletro", Component_Library.GetAppInstall() & My.Settings.File_IniApp))
                    End Select
                    ' When the caller locks the height, the part of AlturaObjeto before the first
                    ' "|" is shown if it is numeric, and the field is disabled either way.
                    If mVar_LockField_Altura = True Then
                        If Not mVar_Altura = "" Then
                            If IsNumeric(mVar_Altura.Split("|")(0)) Then
                                txtAltura.Text = mVar_Altura.Split("|")(0)
                            End If
                        End If
                        lblAlt.Enabled = False
                        txtAltura.Enabled = False
                    End If
                    SqlVba = Nothing

            End Select
        Catch ex As Exception
            ' Sends the exception and a context message to the shared error logger, tagged with
            ' this class name.
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações para seleção e inserção de captores e áreas de proteção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Passes each key press to AutoComplete for the editable diameter combo; cboCondutor uses the
    ''' same helper.
    ''' </summary>
    Private Sub txtDiametro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiametro.KeyPress
        Call AutoComplete(txtDiametro, e, True, Nothing, False)
    End Sub

    Private Sub txtDiametro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiametro.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refills txtDiametro with the distinct sizes the catalogue holds for the chosen conductor.
    ''' The column depends on the conductor class's CLASPCON code, and the table is AelePCON
    ''' followed by that code.
    ''' </summary>
    Private Sub cboCondutor_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCondutor.SelectedValueChanged
        Try
            Dim dtCombo As New DataTable
            Dim strSql As String = ""
            If AeleClasBLL Is Nothing Then
                AeleClasBLL = New JalriRa.AeleClasBLL
            End If

            If AeleBaseBLL Is Nothing Then
                AeleBaseBLL = New JalriRa.AeleBaseBLL
            End If

            txtDiametro.DataSource = Nothing
            ' The list is cleared first, so a non-numeric selection, as can happen during data
            ' binding, or an unknown class code leaves no sizes to choose from.
            If IsNumeric(cboCondutor.SelectedValue) Then
                Dim dv As New DataView(DtTub)
                Dim codClas As String = ""
                dv.RowFilter = AeleBaseBLL._CODELE & " = '" & cboCondutor.SelectedValue & "'"
                If dv.ToTable.Rows.Count > 0 Then
                    Dim dr As DataRow = dv.ToTable.Rows(0)
                    codClas = dr(AeleBaseBLL._CODCLAS)
                    ' Indexing (0) throws if the class is missing from DtAeleClas. The error is
                    ' then logged and the diameter list stays empty.
                    Dim drClas As DataRow = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & codClas & "'")(0)
                    Dim codPcon As String = drClas(AeleClasBLL._CLASPCON).ToString
                    If Not codPcon = "" Then
                        ' Cable families take SECAO (cross-section), CEL takes LADOA and CEE takes
                        ' DIAMETRO. Each column is used as both the display and the value.
                        Select Case codPcon
                            Case "COU", "CLO", "CAL", "CON", "CTV", "CSO", "CIN", "CTE" 'CLO - Cabos nus em cordas Cu, CAL - Cabos nus em cordas de Al, CTE - "Cabos trançados de Cobre estanhado"
                                'Consulta as áreas e adiciona ao combobox
                                strSql = "Select DISTINCT " & "SECAO" & " From AelePCON" & codPcon & " Where " & AeleBaseBLL._CODELE & " = ?"
                                Dim adp As New OleDb.OleDbDataAdapter(strSql, Component_Library.ConnApower)
                                ' OleDb binds parameters by position to the "?" placeholders, so
                                ' the name given here is not used for matching.
                                adp.SelectCommand.Parameters.AddWithValue("@CODELE", CStr(cboCondutor.SelectedValue))
                                adp.Fill(dtCombo)
                                Call LibraryComponent.FillCombo(txtDiametro, dtCombo, "SECAO", "SECAO", False, True)
                            Case "CEL" 'Cabos eletrocalha
                                strSql = "Select DISTINCT " & "LADOA" & " From AelePCON" & codPcon & " Where " & AeleBaseBLL._CODELE & " = ?"
                                Dim adp As New OleDb.OleDbDataAdapter(strSql, Component_Library.ConnApower)
                                adp.SelectCommand.Parameters.AddWithValue("@CODELE", CStr(cboCondutor.SelectedValue))
                                adp.Fill(dtCombo)
                                Call LibraryComponent.FillCombo(txtDiametro, dtCombo, "LADOA", "LADOA", False, True)
                            Case "CEE" 'Cabos de eletrodutos, tubulações
                                strSql = "Select DISTINCT " & "DIAMETRO" & " From AelePCON" & codPcon & " Where " & AeleBaseBLL._CODELE & " = ?"
                                Dim adp As New OleDb.OleDbDataAdapter(strSql, Component_Library.ConnApower)
                                adp.SelectCommand.Parameters.AddWithValue("@CODELE", CStr(cboCondutor.SelectedValue))
                                adp.Fill(dtCombo)
                                Call LibraryComponent.FillCombo(txtDiametro, dtCombo, "DIAMETRO", "DIAMETRO", False, True)
                        End Select
                    End If

                End If
            End If
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de diâmetros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub


    Private Sub cboCondutor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCondutor.KeyPress
        Call AutoComplete(cboCondutor, e, True, Nothing, False)
    End Sub

    Private Sub cboCondutor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCondutor.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Binds lstSymbol to DtConsult, showing ELELEG and returning CODELE as the value, whatever the
    ''' mode. It always returns True.
    ''' </summary>
    Public Function FillLstObject()
        'Preenche a lista com símbolos para o Franklin e também para o ElétroGeométrico
        lstSymbol.DataSource = Nothing
        ' DataSource is released first because a bound ListBox does not allow its Items to be
        ' cleared directly.
        lstSymbol.Items.Clear()
        With LibraryComponent
            Select Case mVar_TypeForm
                Case "captor", "captorf", "captore"
                    .FillListBox(lstSymbol, DtConsult, "ELELEG", "CODELE", False)
                Case Else
                    .FillListBox(lstSymbol, DtConsult, "ELELEG", "CODELE", False)
            End Select
        End With
        Return True
    End Function
    ''' <summary>
    ''' Checks the faraday inputs in a fixed order and stops at the first failure, focusing that
    ''' field. Prefixing "0" makes an empty box parse as 0 and fail the "&lt;= 0" test, and "5"
    ''' becomes "05" = 5.
    ''' </summary>
    Public Function ValidateFieldsFaraday() As Boolean
        If Double.Parse("0" & txtAltura.Text) <= 0 Then
            MsgBox("Informe uma altura válida para o traçado da malha!", MsgBoxStyle.Information, "Altura inválida")
            txtAltura.Focus()
            Return False
        End If
        If Not IsNumeric(cboCondutor.SelectedValue) Then
            MsgBox("Informe um condutor válido para o traçado da malha!", MsgBoxStyle.Information, "Condutor inválido")
            cboCondutor.Focus()
            Return False
        End If
        If Double.Parse("0" & txtDiametro.Text) <= 0 Then
            MsgBox("Informe um diâmetro válido para o traçado da malha (Condutor)!", MsgBoxStyle.Information, "Diâmetro inválido")
            txtDiametro.Focus()
            Return False
        End If
        If Double.Parse("0" & txtLenComprimento.Text) <= 0 Then
            MsgBox("Informe um comprimento válido para o traçado da malha!", MsgBoxStyle.Information, "Comprimento inválida")
            txtLenComprimento.Focus()
            Return False
        End If
        If Double.Parse("0" & txtLenLargura.Text) <= 0 Then
            MsgBox("Informe uma largura válida para o traçado da malha!", MsgBoxStyle.Information, "Largura inválida")
            txtLenLargura.Focus()
            Return False
        End If

        If Double.Parse("0" & txtQtdLinhasCompr.Text) <= 0 Then
            MsgBox("Informe a quantidade de linhas no comprimento para o traçado da malha!", MsgBoxStyle.Information, "Qtd. linhas inválida")
            txtQtdLinhasCompr.Focus()
            Return False
        End If

        If Double.Parse("0" & txtQtdLinhasLarg.Text) <= 0 Then
            MsgBox("Informe a quantidade de linhas na largura para o traçado da malha!", MsgBoxStyle.Information, "Qtd. linhas inválida")
            txtQtdLinhasLarg.Focus()
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Refreshes the info text and preview image for the selected symbol. It returns Nothing when
    ''' there is nothing valid to show, True on success and False after showing an error.
    ''' </summary>
    Public Function SelectItem_List()
        'Preenche a lista com símbolos de captores
        Try
            Dim dr As DataRow

            Dim Codele As String
            Dim Path_Dwg As String
            Dim ImagemSelecionada As Bitmap

            txtInfo.Text = ""
            Slide.Image = Nothing

            ' During binding SelectedValue can be Nothing or a non-numeric object, so these guards
            ' leave the panel blank instead of querying DtConsult.
            If lstSymbol.SelectedValue Is Nothing Then
                Return Nothing
            End If

            If Not IsNumeric(lstSymbol.SelectedValue) Then
                Return Nothing
            End If

            ' Returns early when the code is not in DtConsult, so the (0) index below cannot fail.
            If DtConsult.Select("Codele = '" & lstSymbol.SelectedValue & "'").Length <= 0 Then
                Return Nothing
            Else
                'Carrega as informações do símbolo selecionado 
                dr = DtConsult.Select("Codele = '" & lstSymbol.SelectedValue & "'")(0)
            End If

            Select Case mVar_TypeForm
                Case "captor"
                    txtInfo.Text = "Símbolo de captor selecionado:" & Chr(13) & Chr(10)
                    txtInfo.Text += dr("EleLeg") & Chr(13) & Chr(10)

                Case "captorf"
                    txtInfo.Text = "Símbolo de captor selecionado:" & Chr(13) & Chr(10)
                    txtInfo.Text += dr("EleLeg") & Chr(13) & Chr(10)
                    txtInfo.Text += "Captores para inserção do método Franklin. Altura calculada no formulário de 'Cálculos de SPDA'" & Chr(13) & Chr(10)
                    txtInfo.Text += "Quantidade de captores calculados no SPDA : " & Quantidade

                Case "captore"
                    txtInfo.Text = "Símbolo de captor selecionado:" & Chr(13) & Chr(10)
                    txtInfo.Text += dr("EleLeg") & Chr(13) & Chr(10)
                    txtInfo.Text += "Captores para inserção do método EletroGeométrico. Altura calculada no formulário de 'Cálculos de SPDA'" & Chr(13) & Chr(10)
                    txtInfo.Text += "Quantidade de captores calculados no SPDA : " & Quantidade

            End Select
            ' The preview is a .bmp named after EleNome in the drawing folder. It is loaded only
            ' if the file exists, so a missing image just leaves the slide empty.
            Codele = dr("EleNome")
            Path_Dwg = Component_Library.GetAppInstall() & My.Settings.Folder_Dwg & Codele & ".bmp"

            If My.Computer.FileSystem.FileExists(Path_Dwg) Then
                Dim loadImages As New LibraryComponent
                ImagemSelecionada = loadImages.LoadImage_InPictureBox(Path_Dwg)
                Slide.Image = ImagemSelecionada
            End If
            ' This point is reached for every mode, but the info text is filled only for the three
            ' captor modes.
            Return True
        Catch ex As Exception
            MsgBox("Restrição de erro ao consultar os dados do símbolo - " & ex.Message, MsgBoxStyle.Information, "Restrição de inserção")
            Return False
        End Try
    End Function


End Class
