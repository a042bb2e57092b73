Partial Friend Class frmParaRaio
    Inherits System.Windows.Forms.Form

    Public WithEvents txtTPlano As System.Windows.Forms.TextBox
    Public WithEvents picQuadra As System.Windows.Forms.Panel
    Public WithEvents TXTnIVEL As System.Windows.Forms.TextBox
    Public WithEvents picAreaIsolada As System.Windows.Forms.Panel
    Public WithEvents txtY_CCaixa As System.Windows.Forms.TextBox
    Public WithEvents txtX_CCaixa As System.Windows.Forms.TextBox
    Public WithEvents txtAlt_CCaixa As System.Windows.Forms.TextBox
    Public WithEvents txtLargFaraday As System.Windows.Forms.TextBox
    Public WithEvents txtCompFaraday As System.Windows.Forms.TextBox
    Public WithEvents txtRaioF As System.Windows.Forms.TextBox
    Public WithEvents txtLargura As System.Windows.Forms.TextBox
    Public WithEvents txtRaioE As System.Windows.Forms.TextBox
    Public WithEvents txtAlt_Eletro As System.Windows.Forms.TextBox
    Public WithEvents txtR1 As System.Windows.Forms.TextBox
    Public WithEvents txtDistC As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents txtC3 As System.Windows.Forms.TextBox
    Public WithEvents txtC2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Works out the Faraday line and mesh conductor counts from the plane size and the module
    ''' width in txtLargura. Returns False and sets focus on the first empty input, or returns False
    ''' when any input is zero. Returns True once all four counts are written.
    ''' </summary>
    Public Function CalculaFaraday()


        Dim ValorMenor As Double

        If txtComp.Text = "" Then
            MsgBox("Informe o comprimento do plano primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtComp.Focus()
            Return False
        End If


        If txtLarg.Text = "" Then
            MsgBox("Informe a largura do plano primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtLarg.Focus()
            Return False
        End If

        If txtRaioF.Text = "" Then
            MsgBox("Informe o raio da esfera primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtRaioF.Focus()
            Return False
        End If


        If txtLargura.Text = "" Then
            MsgBox("Informe a largura do módulo da malha primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtLargura.Focus()
            Return False
        End If

        ' Each field is tested for "" first because CDbl throws on empty text. A zero in any field
        ' writes "-" to all four result boxes and returns False without computing anything.
        If CDbl(txtComp.Text) = 0 Or CDbl(txtLarg.Text) = 0 Or CDbl(txtRaioF.Text) = 0 Or CDbl(txtLargura.Text) = 0 Then
            txtLargMalha.Text = "-"
            txtCompMalha.Text = "-"
            txtCompFaraday.Text = "-"
            txtLargFaraday.Text = "-"
            Return False
        End If


        ValorMenor = CDbl(txtComp.Text) - (2 * CDbl(txtLargura.Text))
        ' When the side minus two modules is shorter than one module, including negative values,
        ' only the 2 edge conductors are kept. For example, 12 m with a 5 m module gives 12 - 10 =
        ' 2, which is less than 5, so the result is 2.
        If ValorMenor >= CDbl(txtLargura.Text) Then

            ' Worked example: a 20 m side with a 5 m module gives (20 - 2*5) / 5 = 2, plus the 2
            ' edge conductors, so 4 conductors. The result is rounded to 0 decimals by Arredonda
            ' before the 2 edge conductors are added.
            txtCompFaraday.Text = Arredonda((ValorMenor) / CDbl(txtLargura.Text), 0) + 2
        Else
            txtCompFaraday.Text = 2

        End If

        ValorMenor = CDbl(txtLarg.Text) - (2 * CDbl(txtLargura.Text))
        If ValorMenor >= CDbl(txtLargura.Text) Then

            txtLargFaraday.Text = Arredonda((ValorMenor) / CDbl(txtLargura.Text), 0) + 2
        Else
            txtLargFaraday.Text = 2
        End If


        ValorMenor = CDbl(txtLarg.Text) - (2 * CDbl(txtLargura.Text))
        If ValorMenor >= CDbl(txtLargura.Text) Then

            txtCompMalha.Text = Arredonda((ValorMenor) / CDbl(txtLargura.Text), 0) + 2
        Else
            txtCompMalha.Text = 2


        End If

        ValorMenor = CDbl(txtComp.Text) - (2 * CDbl(txtLargura.Text))
        If ValorMenor >= CDbl(txtLargura.Text) Then

            txtLargMalha.Text = Arredonda((ValorMenor) / CDbl(txtLargura.Text), 0) + 2
        Else
            txtLargMalha.Text = 2


        End If
        Return True
    End Function


    Private Sub frmParaRaio_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any failing query shows the error number and description and stops filling the remaining
        ' combos.
        On Error GoTo Trata_Exceção

        ' Neste momento, indicamos que não foram efetuados os cálculos adicionais
        CalculouAdicionais = False

        ' Como qualquer início de projeto não há como haver um cod de nivel, ainda
        CodNivelInformado = False

        'Preencher combos desta janela
        Dim Da As System.Data.OleDb.OleDbDataAdapter
        Dim Library As New Galravan.Library.Component.LibraryComponent

        Dim DtNivel, DtPlano As New DataTable

        Dim DtTipo, DtConstr, DtCont, DtLoc, DtTop, DtIndice, DtSecspda As DataTable


        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT distinct NIVEL FROM APARNIVEL", Conn)
        Da.Fill(DtNivel)
        Library.FillCombo(cboNivel, DtNivel, "NIVEL", "NIVEL", False, True)
        cboNivel.SelectedIndex = -1
        Da = Nothing

        ' DtPlano is filled only from the rows for the current ID, so cboPlano lists only those
        ' planes.
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARGERAL WHERE ID = 0" & IDTactual & "", Conn)
        Da.Fill(DtPlano)
        Library.FillCombo(cboPlano, DtPlano, "NOMEPLANO", "CODPLANO", False, True)


        DtTipo = New DataTable
        DtConstr = New DataTable
        DtCont = New DataTable
        DtLoc = New DataTable
        DtTop = New DataTable
        DtIndice = New DataTable
        DtSecspda = New DataTable

        Da = Nothing
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 1", Conn)
        Da.Fill(DtTipo)
        Library.FillCombo(cboTipo, DtTipo, "DESCRICAO", "COD_DESC", False, True)

        Da = Nothing
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 2", Conn)
        Da.Fill(DtConstr)
        Library.FillCombo(cboConstr, DtConstr, "DESCRICAO", "COD_DESC", False, True)

        Da = Nothing
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 3", Conn)
        Da.Fill(DtCont)
        Library.FillCombo(cboCont, DtCont, "DESCRICAO", "COD_DESC", False, True)

        Da = Nothing
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 4", Conn)
        Da.Fill(DtLoc)
        Library.FillCombo(cboLoc, DtLoc, "DESCRICAO", "COD_DESC", False, True)

        Da = Nothing
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARDESCOCUP WHERE COD_TIPO = 5", Conn)
        Da.Fill(DtTop)
        Library.FillCombo(cboTop, DtTop, "DESCRICAO", "COD_DESC", False, True)

        Da = Nothing
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARINDICE", Conn)
        Da.Fill(DtIndice)
        Library.FillCombo(cboIndice, DtIndice, "IND_CER", "IND_CER", False, True)


        Da = Nothing
        Da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM APARSECSPDA", Conn)
        Da.Fill(DtSecspda)
        Library.FillCombo(cboMat, DtSecspda, "DESC_MAT", "COD_MAT", False, True)
        ' Binding the plan combo raises no SelectedValueChanged under Mono, so the plan shown is
        ' loaded here, once the lists it sets are filled.
        Call cboPlano_SelectedValueChanged(cboPlano, EventArgs.Empty)

        Library = Nothing

        CommandButton3.ForeColor = Color.Black

        Exit Sub
Trata_Exceção:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
    End Sub

    ''' <summary>
    ''' Copies the chosen level into TXTnIVEL, which is the value the height-leave handler passes to
    ''' the lookups.
    ''' </summary>
    Public Function FatorNivel()
        TXTnIVEL.Text = cboNivel.Text
        Return TXTnIVEL.Text
    End Function

    ''' <summary>
    ''' Clears only length, width and height; every other field is left as it was.
    ''' </summary>
    Public Function ClearForm()
        txtComp.Text = ""
        txtLarg.Text = ""
        txtAlt.Text = ""
        Return True
    End Function

    ' Função responsável por recuperar os dados da tabela APARGERAL
    ' trazendo X plano de documento com respectivo ID da fase
    Public Function GetDadosPlano()

        Dim Dtview As System.Data.OleDb.OleDbDataAdapter
        Dim Dtplano As New DataTable
        Dim DRCheck As DataRow

        ' se não existir valor selecionado ou o valor não for numerico, sai da chamada
        If cboPlano.SelectedValue.ToString = "" Or Not IsNumeric(cboPlano.SelectedValue) Then
            ClearForm()
            cboNivel.Text = ""
            Return False
        End If

        ' The "0" prefix keeps the value numeric. For example, code 12 becomes 012, which is read
        ' as 12.
        Dtview = New System.Data.OleDb.OleDbDataAdapter("Select * from APARGERAL WHERE CODPLANO = 0" & cboPlano.SelectedValue & "", Conn)
        Dtview.Fill(Dtplano)

        ' A plane code with no row clears only length, width and height. All other fields keep the
        ' previous plane's values.
        If Dtplano.Rows.Count <= 0 Then
            ClearForm()
            cboNivel.Text = ""
            Return False
        End If

        ' Only the first row for the plane code is used.
        DRCheck = Dtplano.Rows(0)

        ' Verifica se há comprimento cadastrado
        If DRCheck("COMP").ToString <> "" Then
            txtComp.Text = DRCheck("COMP").ToString
        Else
            txtComp.Text = ""
        End If

        ' Verifica se há largura cadastrada
        If DRCheck("LARG").ToString <> "" Then
            txtLarg.Text = DRCheck("LARG").ToString
        Else
            txtLarg.Text = ""
        End If

        ' Verifica se há altura cadastrada
        If DRCheck("ALT").ToString <> "" Then
            txtAlt.Text = DRCheck("ALT").ToString
        Else
            txtAlt.Text = ""
        End If

        ' Verifica se há tipo de plano informado
        If DRCheck("INDEX_PLANO").ToString <> "" Then
            txtTPlano.Text = GetTipoPlano(DRCheck("INDEX_PLANO").ToString)
            txtCodTPlano.Text = DRCheck("INDEX_PLANO").ToString

            ' do plano -> eletrica, seta o valor da altura do eletroduto como altura do plano + 1
            If txtCodTPlano.Text = 6 Then

                ' An empty height is written back as 0 so that CDbl does not throw; the 0 also
                ' shows in txtAlt.
                If txtAlt.Text = "" Then
                    txtAlt.Text = 0
                End If

                txtAlt_Eletro.Text = CDbl(txtAlt.Text) + 1

                ' Alterar a altura dos captores o padrão para o tipo de plano Planta i.e. altura do plano + 1 
                txtCap1.Text = CDbl(txtAlt.Text) + 1

            End If


        Else
            txtTPlano.Text = "Não informado"
            txtCodTPlano.Text = ""
            txtAlt_Eletro.Text = ""

            txtCap1.Text = ""
        End If

        ' Se for do tipo Telhado, Topo de parede ou Topo de parede Solar
        If txtCodTPlano.Text = "9" Or txtCodTPlano.Text = "0" Or txtCodTPlano.Text = "1" Then

            If txtAlt.Text = "" Then
                txtAlt.Text = 0
            End If

            txtAlt_Eletro.Text = CDbl(txtAlt.Text) + 1

            ' Alterar a altura dos captores o padrão para o tipo de plano Planta i.e. altura do plano + 1 
            txtCap1.Text = CDbl(txtAlt.Text) + 1

        End If


        ' Verifica se há elevação cadastrado para o plano
        If DRCheck("RCAP1").ToString <> "" Then
            txtC1.Text = DRCheck("RCAP1").ToString
        Else
            txtC1.Text = ""
        End If

        ' Verifica se há elevação cadastrado para os planos
        If DRCheck("RCAP2").ToString <> "" Then
            txtC2.Text = DRCheck("RCAP2").ToString
        Else
            txtC2.Text = ""
        End If

        ' Verifica se há elevação cadastrado para os planos
        If DRCheck("RCAP3").ToString <> "" Then
            txtC3.Text = DRCheck("RCAP3").ToString
        Else
            txtC3.Text = ""
        End If


        ' Verifica se ha um raio do eletroduto cadastrado
        If DRCheck("RAIOE").ToString <> "" Then
            txtRaioE.Text = DRCheck("RAIOE").ToString
        Else
            txtRaioE.Text = ""
        End If


        ' Verifica se há distancia radial cadastrada
        If DRCheck("DISTR").ToString <> "" Then
            txtDistC.Text = DRCheck("DISTR").ToString
        Else
            txtDistC.Text = ""
        End If

        ' Verifica se há valor r1 para a fase
        If DRCheck("R1").ToString <> "" Then
            txtR1.Text = DRCheck("R1").ToString
        Else
            txtR1.Text = ""
        End If

        ' Verifica se há raio de faraday cadastrado para a fase
        If DRCheck("RAIOF").ToString <> "" Then
            txtRaioF.Text = DRCheck("RAIOF").ToString

        Else
            txtRaioF.Text = ""
        End If

        ' Carrega o valor da distancia da malha da tabela
        If DRCheck("LARGURA").ToString <> "" Then
            txtLargura.Text = DRCheck("LARGURA").ToString
        Else
            txtLargura.Text = ""
        End If

        ' Verifica se ha um comprimento de linha cadastrado para a fase
        If DRCheck("LINHA_COMP").ToString <> "" Then
            txtCompFaraday.Text = DRCheck("LINHA_COMP").ToString
        Else
            txtCompFaraday.Text = ""
        End If

        ' Verifica se há uma largura de linha cadastrada para a fase
        If DRCheck("LINHA_LARG").ToString <> "" Then
            txtLargFaraday.Text = DRCheck("LINHA_LARG").ToString
        Else
            txtLargFaraday.Text = ""
        End If

        ' Verifica se há um comprimento para malha cadastrada para a fase
        If DRCheck("MALHA_COMP").ToString <> "" Then
            txtCompMalha.Text = DRCheck("MALHA_COMP").ToString
        Else
            txtCompMalha.Text = ""
        End If

        ' Verifica se há uma largura de malha cadastrada para a fase
        If DRCheck("MALHA_LARG").ToString <> "" Then
            txtLargMalha.Text = DRCheck("MALHA_LARG").ToString
        Else
            txtLargMalha.Text = ""
        End If

        ' Verifica se há uma altura 1 cadastrada para a fase
        If DRCheck("ALTURA_1").ToString <> "" Then
            txtAltura1_Perfil.Text = DRCheck("ALTURA_1").ToString
        Else
            txtAltura1_Perfil.Text = ""
        End If

        ' Verifica se há altura 2 cadastrada para a fase
        If DRCheck("ALTURA_2").ToString <> "" Then
            txtAltura2_Perfil.Text = DRCheck("ALTURA_2").ToString
        Else
            txtAltura2_Perfil.Text = ""
        End If

        ' Verifica se há distancia do objeto cadastrada
        If DRCheck("DIST_OBJ").ToString <> "" Then
            txtDist_Obj.Text = DRCheck("DIST_OBJ").ToString
        Else
            txtDist_Obj.Text = ""
        End If

        ' Caso seja um Predio Comercial, recupera o deslocamento do eixo da caixa d'água
        If PicPredioCom.Visible = True Then
            txtX_CCaixa.Text = DRCheck("DESLOC_X").ToString
            txtY_CCaixa.Text = DRCheck("DESLOC_Y").ToString
            txtAlt_CCaixa.Text = DRCheck("ALTURA_1").ToString
        End If

        ' Caso seja Quadra Poliesportiva, recupera o eixo y
        If picQuadra.Visible = True Then
            txtY_Isolada.Text = DRCheck("DESLOC_Y").ToString
        End If

        ' Verifica se há um raio da torre cadastrada para a fase
        If DRCheck("RAIO_TORRE").ToString <> "" Then
            txtRaio_Torre.Text = DRCheck("RAIO_TORRE").ToString
        Else
            txtRaio_Torre.Text = ""
        End If


        ' Verifica se há um eixo x que saida nesta fase
        If picAreaIsolada.Visible = True Then
            txtX_Area.Text = DRCheck("DESLOC_X").ToString

            txtY_Area.Text = DRCheck("DESLOC_Y").ToString

        End If

        'Tipo de Ocupação 
        On Error Resume Next

        Me.cboIndice.Text = DRCheck("IND_CER").ToString
        ' Each global value is read from the combo's text right after the combo is set, so each
        ' set must stay ahead of its read.
        DiasTempestade = cboIndice.Text

        cboTipo.SelectedValue = DRCheck("TIPO_OCUP").ToString
        Ocupacao = cboTipo.Text

        cboConstr.SelectedValue = DRCheck("TIPO_CONSTR").ToString
        Material = cboConstr.Text

        cboCont.SelectedValue = DRCheck("TIPO_EFE").ToString
        Conteudo = cboCont.Text

        cboLoc.SelectedValue = DRCheck("TIPO_LOC").ToString
        Localizacao = cboLoc.Text

        cboTop.SelectedValue = DRCheck("TIPO_TOP").ToString
        Topografia = cboTop.Text

        ' Verifica se ha um codigo do nivel informado
        If DRCheck("CODNIVEL").ToString <> "" Then
            ' CodNivelInformado is never set back to False in this function; only the form load
            ' resets it.
            CodNivelInformado = True
            ' The stored code is a level code, so the level name is fetched from APARNIVEL to show
            ' in the combo.
            cboNivel.Text = GetCampoString("Select * from APARNIVEL WHERE COD_NIVEL = 0" & DRCheck("CODNIVEL").ToString & "", "NIVEL")
        Else
            cboNivel.Text = ""
        End If

        Dtplano = Nothing
    End Function

    ''' <summary>
    ''' Looks up the rod angle for the level at the current captor height. The declared Double
    ''' result is never assigned, so callers get 0.
    ''' </summary>
    Public Function GetCaptoresNivelProt(ByRef Nivel As String) As Double

        Dim Da As System.Data.OleDb.OleDbDataAdapter
        Dim DT As DataTable
        Dim Row As DataRow

        Dim Metodo As String


        ' This runs before the level check, so an empty height becomes 1 even when the function
        ' exits without a lookup.
        If txtAlt.Text = "" Then
            txtAlt.Text = 1
        End If

        If Nivel = "" Then ' Se não haver um nível de proteção válido sai da função
            Exit Function
        End If

        DT = New Data.DataTable

        ' Plane type 4 takes the captor height from the Predio Com field. Every other type uses
        ' txtCap1.
        If txtCodTPlano.Text = "4" Then
            ' Val only accepts "." as the decimal separator, so "2,5" would be read as 2.
            ' Replacing the comma first turns it into 2.5.
            Metodo = Replace(txtCap1_PredioCom.Text, ",", ".")

            ' OleDb binds "?" placeholders by position, so the names given to AddWithValue are
            ' ignored. The three values must stay in this order: level, then height twice. The row
            ' taken is the first one whose HMIN..HMAX range contains the captor height.
            Da = New System.Data.OleDb.OleDbDataAdapter("Select * from APARCAPT WHERE NIVEL = ? and HMIN <= ? AND HMAX >= ?", Conn)
            Da.SelectCommand.Parameters.AddWithValue("@NIVEL", Nivel)
            Da.SelectCommand.Parameters.AddWithValue("@HMIN", Val(Metodo))
            Da.SelectCommand.Parameters.AddWithValue("@HMAX", Val(Metodo))
        Else
            Metodo = Replace(txtCap1.Text, ",", ".")

            Da = New System.Data.OleDb.OleDbDataAdapter("Select * from APARCAPT WHERE NIVEL = ? and HMIN <= ? AND HMAX >= ?", Conn)
            Da.SelectCommand.Parameters.AddWithValue("@NIVEL", Nivel)
            Da.SelectCommand.Parameters.AddWithValue("@HMIN", Val(Metodo))
            Da.SelectCommand.Parameters.AddWithValue("@HMAX", Val(Metodo))
        End If

        Da.Fill(DT)

        ' No matching range clears the level combo, so the user has to pick the level again.
        If DT.Rows.Count <= 0 Then
            cboNivel.Text = ""
            lblObs.Text = "-"
        Else

            Row = DT.Rows(0)

            If Row("ANGULO").ToString <> "" Then
                txtAng.Text = Row("ANGULO").ToString
                txtAng_PredioCom.Text = Row("ANGULO").ToString
                ' An angle of "0" means the level/height row gives no angle. The row's OBS text is
                ' shown and txtAng is blanked, but txtAng_PredioCom keeps the "0".
                If txtAng.Text = "0" Then
                    lblObs.Text = Row("OBS").ToString
                    txtAng.Text = ""
                Else
                    lblObs.Text = "-"
                End If
            Else
                txtAng.Text = ""
                lblObs.Text = "-"
            End If
        End If

        DT = Nothing

    End Function


    ''' <summary>
    ''' Fills the sphere radius and mesh width for the level at the given height, then the critical
    ''' distance for the level. Label22 reports a missing level. The declared Double result is never
    ''' assigned, so callers get 0.
    ''' </summary>
    Public Function GetRaio(ByRef Nivel As String, ByRef Altura As Double) As Double
        Dim AlturaTxt As String = Altura.ToString(System.Globalization.CultureInfo.InvariantCulture)
        'Atribuicao por referencia
        'Pode ser o de faraday.que define a Altura, ou o do eletroduto ou de qualquer comp
        ' Só verificar o que foi passado como parametro
        Dim Da As System.Data.OleDb.OleDbDataAdapter
        Dim DT, DTDiat As DataTable
        Dim Row, RowD As DataRow

        If Nivel = "" Then ' Se não houver um nível de proteção válido
            Label22.Text = "Não foi informado um nível de proteção válido !"
            Exit Function ' Sai do method
        Else
            Label22.Text = ""

        End If
        DT = New Data.DataTable
        ' Only NIVEL is a "?" placeholder here, so exactly one parameter is added. If the heights
        ' become placeholders too, their parameters must be added after NIVEL, in query order.
        Da = New System.Data.OleDb.OleDbDataAdapter("Select * from APARCAPT WHERE NIVEL = ? and HMIN <= 0" & AlturaTxt & " AND HMAX >= 0" & AlturaTxt & "", Conn)
        Da.SelectCommand.Parameters.AddWithValue("@NIVEL", Nivel)
        Da.Fill(DT)

        ' No row clears txtLargura and txtRaioF, which makes CalculaFaraday stop at its
        ' empty-field messages.
        If DT.Rows.Count <= 0 Then
            txtRaioE.Text = ""
            txtRaioF.Text = ""
            txtRaioE_PredioCom.Text = ""
            txtLargura.Text = ""
        Else
            Row = DT.Rows(0)

            ' Se existe valor para a largura cadastrado para o nível de proteção em questão
            If Row("LARG").ToString <> "" Then
                txtLargura.Text = Row("LARG").ToString
            Else
                txtLargura.Text = ""
            End If

            ' Se existe valor para o raio cadastrado para o nível de proteção em questão
            If Row("R").ToString <> "" Then
                ' The single sphere radius R is copied into the electroduct, Faraday and Predio
                ' Com radius boxes.
                txtRaioE.Text = Row("R").ToString
                txtRaioF.Text = Row("R").ToString
                txtRaioE_PredioCom.Text = Row("R").ToString
            Else
                txtRaioE.Text = ""
                txtRaioF.Text = ""
                txtRaioE_PredioCom.Text = ""
            End If

        End If

        ' Obtendo a distancia critica do nivel
        Da = Nothing
        ' The critical distance depends only on the level, not on height. The first row is used.
        Da = New Data.OleDb.OleDbDataAdapter("Select * from APARDISTC WHERE NIVEL = ?", Conn)
        Da.SelectCommand.Parameters.AddWithValue("@NIVEL", Nivel)
        DTDiat = New Data.DataTable
        Da.Fill(DTDiat)

        If DTDiat.Rows.Count > 0 Then
            RowD = DTDiat.Rows(0)

            If RowD("DISTANCIA").ToString <> "" Then

                txtDistC.Text = RowD("DISTANCIA").ToString
                txtDistC_PredioCom.Text = RowD("DISTANCIA").ToString
            Else
                txtDistC.Text = ""
                txtDistC_PredioCom.Text = ""
            End If

        Else
            txtDistC.Text = ""
            txtDistC_PredioCom.Text = ""
        End If

        DT = Nothing

    End Function

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

    End Sub


    Private Sub txtAlt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlt.Enter
        FocusTXT(txtAlt)
    End Sub

    Private Sub txtAlt_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlt.Leave
        ' The captor lookup runs before the radius lookup. The parentheses around each argument
        ' pass a copy, so the ByRef parameters never write back into the text boxes.
        GetCaptoresNivelProt((TXTnIVEL.Text))

        ' Plane type 4 reads the electroduct height from the Predio Com field, matching
        ' GetCaptoresNivelProt.
        If txtCodTPlano.Text = "4" Then
            GetRaio((TXTnIVEL.Text), If(txtAlt_Eletro_PredioCom.Text = "", 0, CDbl(txtAlt_Eletro_PredioCom.Text)))
        Else
            GetRaio((TXTnIVEL.Text), If(txtAlt_Eletro.Text = "", 0, CDbl(txtAlt_Eletro.Text)))
        End If


    End Sub


    ' Rotina para ao sair do campo, caso haja algo que não seja um número é focado o campo novamente
    Private Sub txtCap1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCap1.Leave
        If SomenteNumeros(txtCap1) = False Then
            txtCap1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A plane change reloads all plane fields and marks the additional calculations as not done,
    ''' so they are run again for the new plane.
    ''' </summary>
    Private Sub txtCodPlano_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCodPlano.TextChanged

        GetDadosPlano()
        Timer1.Enabled = True

        CalculouAdicionais = False

    End Sub

End Class
