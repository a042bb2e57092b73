Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.VBMath

Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

#Region "Atualiza_GridGeral"

    ''' <summary>
    ''' Picks the residual-current device and its DR value for every circuit of the board. The
    ''' results go to the in-memory rows and to AeleCir. Returns True once all circuits are
    ''' processed, or False after a logged error.
    ''' </summary>
    Public Function CalcAllCircDR(ByVal Quadro As String) ' Function Principal '

        '***** Variáveis
        Dim Tensao As String
        Dim mvar_ChkSemDrE As Boolean
        Dim mVar_Flag As Boolean = False
        Dim Grid_Cir As DataView
        Dim CirQdc As String
        Dim CirEsqTipo As String
        Dim CirCod As String
        Dim CirIp As Double
        Dim vDispInter As String
        Dim CirTen As Double
        Dim RDrAeleCir As DataRow()
        Dim SqlString As String
        Dim cmd As OleDbCommand
        ' This local hides the form-level DrAeleCir, so the loop leaves the circuit selected on
        ' the form untouched.
        Dim DrAeleCir As DataRow
        Dim DrAeleCirSoma As DataRow
        Dim TmpCirDr As Double
        Dim ValueDR As String
        Dim daAeleDP As System.Data.OleDb.OleDbDataAdapter
        Try
            ' Tensao here is the sensitivity key "30" or "300" that RetornaDispDr matches. It is
            ' not a circuit voltage; the circuit voltage is CirTen.
            Tensao = "30"
            mvar_ChkSemDrE = True
            If Option5.Checked Then Tensao = "300"
            ' mvar_ChkSemDrE is passed as InclusoDisj. False selects the alternative device codes
            ' in RetornaDispDr.
            If Option7.Checked Then mvar_ChkSemDrE = False

            '* * * Verifica a variável e seleciona a Tabela AELEDP
            If TabAeleDp Is Nothing Then
                mVar_Flag = True
            Else
                If TabAeleDp.Rows.Count <= 0 Then
                    mVar_Flag = True
                End If
            End If

            '* Variável para verificar a tabela de ajuste do dispositivo
            If mVar_Flag Then
                ' The device table is read from the database only when it is missing or empty.
                ' Otherwise the rows already loaded are reused.
                daAeleDP = New System.Data.OleDb.OleDbDataAdapter("Select * From AeleDp", Component_Library.ConnApower)
                If TabAeleDp Is Nothing Then TabAeleDp = New DataTable
                daAeleDP.Fill(TabAeleDp)
                daAeleDP = Nothing
            End If

            Grid_Cir = New DataView(TabAeleDp)

            '***** Filtra os circuitos de acordo com o quadro selecionado
            RDrAeleCir = tabAeleCir.Select("CirQdc = '" & Quadro & "'")

            ' DataTable.Select returns an empty array when no circuit matches. A board without
            ' circuits therefore runs no iterations, and the function returns True.
            If RDrAeleCir Is Nothing = True Then Return False

            cmd = New OleDbCommand
            With cmd
                .Connection = Component_Library.ConnApower
                .CommandType = CommandType.Text
            End With
            For Each DrAeleCir In RDrAeleCir
                ' Prefixing "0" turns an empty or null CirIp into 0; "12.5" becomes "012.5", which
                ' reads as 12.5.
                CirIp = "0" & DrAeleCir.Item("CirIp")
                CirEsqTipo = DrAeleCir.Item("CirEsqTipo")
                TmpCirDr = 0
                If CirEsqTipo = "" = True Then CirEsqTipo = "2"
                CirTen = DrAeleCir.Item("CirTen")
                '**** Função'de retornar o valor do dispositivo de proteção com DR "nome da função a ser criada" 
                'ACESSO RDSP0035
                ValueDR = RetornaDispDr(Tensao, mvar_ChkSemDrE, CirIp, CirEsqTipo, Grid_Cir, CirTen, True)
                vDispInter = Split(ValueDR, "|")(0)
                ' Field 1 is "0" when the DR value was not computed or RetornaDispDr failed.
                TmpCirDr = Split(ValueDR, "|")(1)
                '**** Para cada CirQdc, atualizar CirDr=Função
                DrAeleCir.BeginEdit()
                DrAeleCir.Item("CirInter") = vDispInter

                ' A SOMA circuit always gets CirDr 0. TmpCirDr is reset as well, so the database
                ' update below also stores 0.
                If DrAeleCir.Item("CIRCOD") <> "SOMA" = True Then
                    DrAeleCir.Item("CirDr") = TmpCirDr
                Else
                    DrAeleCir.Item("CirDr") = 0
                    TmpCirDr = 0
                End If
                DrAeleCir.EndEdit()

                '*** Cria o valuar do circuito de SOMA
                If tabSoma1.Select("CirQdc = '" & Quadro & "'").Length > 0 Then
                    '*** Delcara o circuito de soma e sua devino colocação no quadro
                    DrAeleCirSoma = tabSoma1.Select("CirQdc = '" & Quadro & "'")(0)
                    ' The first SOMA row of this board is rewritten on every pass, so after the
                    ' loop it holds the CirInter of the last circuit processed.
                    DrAeleCirSoma.BeginEdit()
                    DrAeleCirSoma.Item("CirInter") = vDispInter
                    DrAeleCirSoma.Item("CirDr") = 0
                    DrAeleCirSoma.EndEdit()
                End If

                With cmd
                    ' OLE DB binds the ? marks by position, so the parameters must be added in the
                    ' order of the ? marks. Their names are not matched.
                    .CommandText = "Update AeleCir Set CirInter = ?, CirDr = ? Where Id = ? And CirQdc = ? And CirCod = ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@CirInter", vDispInter)
                    .Parameters.AddWithValue("@CirDr", TmpCirDr)
                    .Parameters.AddWithValue("@Id", Id_Tactual)
                    .Parameters.AddWithValue("@CirQdc", DrAeleCir.Item("CirQdc"))
                    .Parameters.AddWithValue("@CirCod", DrAeleCir.Item("CirCod"))
                    ' Each circuit is written as soon as it is processed, with no transaction. An
                    ' exception part way through leaves earlier circuits saved and later ones
                    ' unchanged.
                    .ExecuteNonQuery()
                End With
            Next

            tdbGeral.Refresh()
            Grid_Cir = Nothing

            Return True
        Catch ex As Exception
            '******* Faz tratamento de erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de todos os circuitos de DR - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0015", False, "", "suporte@empresa.example", Nothing)
            ' Errors are logged through LibError and reach the caller only as False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes the same device choice as CalcAllCircDR but stores only the device code, setting CirDr
    ''' to 0 for every circuit.
    ''' </summary>
    Public Function CalcSemDR(ByVal Quadro As String, Optional ByVal EhSoma As Boolean = False) As Boolean

        'TabAeleDp         =       AELEDP
        '**** AJUSTES DO RANK CIR = 30
        '* * * Verifica a variável e seleciona a Tabela AELEDP

        Dim Tensao As String
        Dim mVar_Flag As Boolean = False
        Dim mvar_ChkSemDrE As Boolean
        Dim Grid_Cir As DataView
        Dim CirQdc As String
        Dim CirEsqTipo As String
        Dim CirCod As String
        Dim TabSoma As DataTable
        Dim CirIp As Double
        Dim vDispInter As String
        Dim CirTen As Double
        Dim Rs_AeleCir As DataRow()
        ' As in CalcAllCircDR, this local hides the form-level DrAeleCir.
        Dim DrAeleCir As DataRow
        Dim DrAeleCirSoma As DataRow
        Dim CirDr As Double
        Dim ValueDR As String
        Dim daAeleDP As System.Data.OleDb.OleDbDataAdapter
        Try
            If tabAeleDP Is Nothing Then
                mVar_Flag = True
            Else
                If tabAeleDP.Rows.Count <= 0 Then
                    mVar_Flag = True
                End If
            End If

            '* Variável para verificar a tabela de ajuste do dispositivo
            If mVar_Flag Then
                daAeleDP = New System.Data.OleDb.OleDbDataAdapter("Select * From AeleDp", Component_Library.ConnApower)
                If tabAeleDP Is Nothing Then tabAeleDP = New DataTable
                daAeleDP.Fill(tabAeleDP)
                daAeleDP = Nothing
            End If

            Tensao = "30"
            mvar_ChkSemDrE = True
            If Option5.Checked Then Tensao = "300"
            If Option7.Checked Then mvar_ChkSemDrE = False
            Grid_Cir = New DataView(tabAeleDP)

            '***** Verifica se o quadro selecionado tem circuitos
            If tabAeleCir.Select("CirQdc = '" & Quadro & "'").Length <= 0 Then
                ' Unlike CalcAllCircDR, a board with no circuits returns False here.
                Return False
            End If

            '*** Abre recordset
            Dim cmd As New OleDbCommand
            With cmd
                .Connection = Component_Library.ConnApower
                .CommandType = CommandType.Text
            End With
            '*** Avalia circuito por circuito
            Dim MaxIn As Double
            Dim mVar_Disp As String
            Dim CirTenIn As Double
            '***** Define a valiável dos circulos
            CirDr = 0
            '***** Filtra os circuitos de acordo com o quadro selecionado
            Rs_AeleCir = tabAeleCir.Select("CirQdc = '" & Quadro & "'")
            For Each DrAeleCir In Rs_AeleCir
                '** Implementa as variáveis
                CirIp = "0" & DrAeleCir.Item("CirIp")
                CirEsqTipo = DrAeleCir.Item("CirEsqTipo")
                If CirEsqTipo = "" = True Then CirEsqTipo = "2"
                CirTen = DrAeleCir.Item("CirTen")
                ' CalculaValorDr is False, so only the device code is used and the DR part is
                ' ignored.
                ValueDR = RetornaDispDr(Tensao, mvar_ChkSemDrE, CirIp, CirEsqTipo, Grid_Cir, CirTen, False)
                vDispInter = Split(ValueDR, "|")(0)
                '**** Para cada CirQdc, atualizar CirDr=Função
                DrAeleCir.BeginEdit()
                DrAeleCir.Item("CirInter") = vDispInter
                DrAeleCir.Item("CirDr") = 0
                DrAeleCir.EndEdit()
                '****** Cria o valuar do circuito de SOMA
                '*** Verfica se tem os dados na tabela TabSoma para alterar tambem
                If TabSoma1.Select("CirQdc = '" & Quadro & "'").Length > 0 Then
                    '*** Delcara o circuito de soma e sua devino colocação no quadro
                    DrAeleCirSoma = TabSoma1.Select("CirQdc = '" & Quadro & "'")(0)
                    ' The first SOMA row is rewritten on every pass and ends with the device of
                    ' the last circuit.
                    DrAeleCirSoma.BeginEdit()
                    DrAeleCirSoma.Item("CirInter") = vDispInter
                    DrAeleCirSoma.Item("CirDr") = 0
                    DrAeleCirSoma.EndEdit()
                End If
                With cmd
                    ' CirDr is written as the literal 0, so only three values are bound, in the
                    ' order of the ? marks.
                    .CommandText = "Update AeleCir Set CirInter = ?, CirDr = 0" _
                    & " Where Id = ?" _
                    & " And CirQdc = ?" _
                    & " And CirCod = ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@CirInter", vDispInter)
                    .Parameters.AddWithValue("@Id", Id_Tactual)
                    .Parameters.AddWithValue("@CirQdc", DrAeleCir.Item("CirQdc"))
                    .Parameters.AddWithValue("@CirCod", DrAeleCir.Item("CirCod"))
                    .ExecuteNonQuery()
                End With
            Next
            Grid_Cir = Nothing
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações dos dispositivos sem Dr - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0014", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Chooses a device code from the scheme, TipoMa and InclusoDisj. When CalculaValorDr is True,
    ''' it also takes the DR value from RsAeleDp. The RowFilter of RsAeleDp is changed here and left
    ''' set.
    ''' </summary>
    Public Function RetornaDispDr(ByVal TipoMa As String, ByVal InclusoDisj As Boolean, ByVal CorrenteCirc As Double, ByVal CirEsq As String, ByVal RsAeleDp As DataView, ByVal Tensao As Double, CalculaValorDr As Boolean) As String

        ' Any runtime error jumps to L0, including a scheme string that cannot be compared as a
        ' number in the Select Case below.
        On Error GoTo L0

        '*** Define as varáveis e informações iniciais 
        Dim DispDr As String
        Dim Dr_Cur As String
        Dim CirDr As Double = 0
        Dim DrAeleDpDr As DataRow

        '********* RETORNADISPDR
        '******** Controla o formulação de dr de todos circuitos
        Select Case CirEsq
            Case 1
                DispDr = "001208"
                ' When InclusoDisj is True, the first code of the branch is kept whatever TipoMa
                ' holds.
                If TipoMa = "30" And InclusoDisj = False Then DispDr = "001213"
                If TipoMa = "300" And InclusoDisj = False Then DispDr = "001214"
            Case 3
                DispDr = "001210"
                If TipoMa = "30" And InclusoDisj = False Then DispDr = "001218"
                If TipoMa = "300" And InclusoDisj = False Then DispDr = "001219"
            Case Else
                DispDr = "001209"
                If TipoMa = "30" And InclusoDisj = False Then DispDr = "001216"
                If TipoMa = "300" And InclusoDisj = False Then DispDr = "001217"
        End Select

        'RDSP0017
        '*** --- Ajusta o circuito com passo intermediário de dr
        If CalculaValorDr Then

            '**'**** RETORNADRVALOR
            '*** Ajusta os dados para o funcionamento do sistema
            With RsAeleDp
                ' The filter on the code alone checks that the device has any rows before the
                ' voltage is added. A device with no rows keeps CirDr at 0.
                .RowFilter = "DpCod = '" & DispDr & "'"
                If .ToTable.Rows.Count > 0 Then
                    .RowFilter = "DpCod = '" & DispDr & "' And DpTen = " & Tensao
                    ' No Sort is set on the view, so the first row in table order with DpIn at or
                    ' above the circuit current wins. With rows rated 16, 25 and 40 in that order
                    ' and a current of 20, the row rated 25 supplies DpDr.
                    For Each DrAeleDpDr In .ToTable.Rows
                        If DrAeleDpDr.Item("DpTen") = Tensao And DrAeleDpDr.Item("DpIn") >= CorrenteCirc Then
                            ' Prefixing "0" turns an empty or null DpDr into 0 and leaves a number
                            ' unchanged: "30" becomes "030", which reads as 30.
                            CirDr = "0" & DrAeleDpDr.Item("DpDr")
                            Exit For
                        End If
                    Next
                End If
            End With
        End If
        ' Callers read field 0 as the device code and field 1 as the DR value, for example
        ' "001216|30".
        Return DispDr & "|" & CirDr

' Reached only through the error handler, because the normal path returns above. "|0" keeps the
' two-part shape that callers split on: an empty device code and a DR value of 0.
L0:
        Return "|0"
    End Function

    'Cálculo da proteção para o alimentador, consumidores, capacitores e iluminação. Legenda: ID Quadro + ID do circuito 
    Public Function CalculaSecaoBtn()
        Try
            Dim Msg As String
            Dim Texto As String
            Dim vQuadro As String = lstQuadro.Text
            Dim CalcularSoma As Boolean = False

            If Not DrAeleCir Is Nothing Then

                If DrAeleCir.Item("CIRQDC").ToString <> "" Then
                    '* Verifica se o cirquito soma existe para então não calcular

                    If DrAeleCir.Item("CIRCOD").ToString <> "" Then
                        CalcularSoma = True
                    Else
                        Msg = "Circuito inválido"
                        Texto = "Este circuito não é válido, verifique o seu projeto!"
                        MsgBox(Texto, vbInformation, Msg)
                    End If
                Else
                    Msg = "Quadro inválido"
                    Texto = "Este quadro não é válido, verifique o seu projeto!"
                    MsgBox(Texto, vbInformation, Msg)
                End If
                If CalcularSoma Then
                    If DrAeleCir.Item("CIRCOD") = "SOMA" Then
                        If chkCons.Checked Then
                            Msg = "Calculado pela Concessionária"
                            Texto = "Este circuito Soma (Alimentador) foi calculado de acordo com a concessionária. Se você deseja realizar pela ABNT, desmarque a opção"
                            MsgBox(Texto, vbInformation, Msg)
                            CalcularSoma = False
                        End If
                    End If
                End If

                If CalcularSoma Then
                    If frm_Dimension Is Nothing Then
                        frm_Dimension = New frmDimension
                    End If
                    frm_Dimension.ShowDialog()
                    ' Cleared after the modal dialog closes, so the next call builds a new
                    ' frmDimension.
                    frm_Dimension = Nothing
                End If
            End If

            ' The grid is reloaded after sizing. vQuadro, read before the reload, puts the same
            ' board text back afterwards.
            Inicializa()
            Atualiza_GridGeral()
            lstQuadro.Text = vQuadro
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionadas a seção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0028", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

#End Region

#Region "Valor do DPS - Dimensionamento"


    ''' <summary>
    ''' Função criada em 18/04/2014
    ''' Carrega o valor do DPS de acordo com as tensões disponíveis e disponibilizadas no campo para escolher o DPS
    ''' A tensão deve ser superior a tensão do circuito Soma para visualizar os DPS disponíveis para seleção
    ''' </summary>
    ''' <returns>True se carregou o DPS, false se não carregou o DPS ou deu erro no sistema ao carregar o DPS</returns>
    ''' <remarks></remarks>
    Public Function GetTensaoDPS() As Boolean
        Try
            Dim Quadro As String = ""
            Dim mVar_Flag As Boolean = False
            Dim GridDps As DataView
            Dim TensaoDPS As Double
            Dim daAeleDPS As System.Data.OleDb.OleDbDataAdapter

            '*** Seleção do quadro
            If lstQuadro.SelectedNode Is Nothing Then
                MsgBox("Informe um quadro válido primeiro !", vbInformation, "Quadro inválido")
                Return False
            End If

            If lstQuadro.Nodes.Count <= 0 Then
                MsgBox("Informe um quadro válido primeiro !", vbInformation, "Quadro inválido")
                Return False
            End If
            '*** Valide o nó do quadro
            If lstQuadro.SelectedNode.Tag.toSTRING.Contains("NODE1") Then
                Quadro = lstQuadro.SelectedNode.Parent.Text
            Else
                Quadro = lstQuadro.SelectedNode.Text
            End If

            '* * * Verifica a variável e seleciona a Tabela AELEDPDPS
            If TabAeleDps Is Nothing Then
                ' The DPS table is read from the database once per form instance and reused on
                ' later calls.
                TabAeleDps = New DataTable
                daAeleDPS = New System.Data.OleDb.OleDbDataAdapter("Select * From AeleDpDps", Component_Library.ConnApower)
                daAeleDPS.Fill(TabAeleDps)
            End If

            '***** Pega a tensão do circuito Soma para filtrar na tabela AeleDpDps
            TensaoDPS = 0
            TensaoDPS = GetTensaoQuadro(Quadro)

            GridDps = New DataView(TabAeleDps)
            ' Only protectors with VF at or above the board voltage are listed. With a SOMA
            ' voltage of 220, a row with VF 275 appears and a row with VF 175 does not. If the
            ' board has no usable SOMA voltage, TensaoDPS is 0 and every row with a VF of 0 or
            ' more is listed.
            GridDps.RowFilter = "VF >= " & TensaoDPS & ""

            '*** Carrega os dispositivos de proteççao
            For Each DrAeleCir As DataRow In GridDps.ToTable.Rows
                ' Items are appended; the list is not cleared here.
                lstDps.Items.Add(DrAeleCir.Item("DESCDR").ToString)
            Next

            GridDps = Nothing
            Return True
        Catch ex As Exception
            '******* Faz tratamento de erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de Tensão(DPS) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0024", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Função criada em 18/04/2014
    ''' Salva na base de dados o valor da tensão DPS de acordo com a tensão escolhida no campo feito especificamente para isso - o ListBox lstDps
    ''' A tensão deve ser superior a tensão do circuito Soma para visualizar os DPS disponíveis para seleção
    ''' </summary>
    ''' <returns>True se salvou, false se não foi salvo na base de dados o DPS selecionado ou se deu erro no sistema na hora de salvar as informações do DPS</returns>
    ''' <remarks></remarks>
    Public Function SalvaDpsQuadro() As Boolean
        ' This check runs before the Try, so an empty choice only shows the message and returns
        ' False.
        If lstDps.Text = "" = True Then
            MsgBox("Informe um DPS Válido primeiro !", vbInformation, "Dps inválido")
            lstDps.Focus()
            Return False
        End If

        Try
            Dim Quadro As String = ""
            Dim mVar_Flag As Boolean = False
            Dim GridDps As DataView
            Dim Rs_aeleCir As DataRow
            Dim n As Integer
            Dim cmd As OleDbCommand

            '*** Seleção do quadro
            If lstQuadro.SelectedNode Is Nothing Then
                MsgBox("Informe um quadro válido primeiro !", vbInformation, "Quadro inválido")
                Return False
            End If

            If lstQuadro.Nodes.Count <= 0 Then
                MsgBox("Informe um quadro válido primeiro !", vbInformation, "Quadro inválido")
                Return False
            End If
            '*** Valide o nó do quadro
            If lstQuadro.SelectedNode.Tag.toSTRING.Contains("NODE1") Then
                Quadro = lstQuadro.SelectedNode.Parent.Text
            Else
                Quadro = lstQuadro.SelectedNode.Text
            End If

            '***** Gera a linha que vai ser gravada na tabela aeleCir
            cmd = New OleDbCommand
            With cmd
                .CommandType = CommandType.Text
                .CommandText = "UPDATE AELECIR SET CIRDPS = ? WHERE CIRCOD = 'SOMA' AND ID = ? AND CIRQDC = ?"
                .Parameters.AddWithValue("@CirDps", lstDps.Text)
                .Parameters.AddWithValue("@Id", Id_Tactual)
                .Parameters.AddWithValue("@CirQdc", Quadro)
                .Connection = ConnApower
                ' n counts the SOMA rows updated in the database. Zero means no SOMA row matched
                ' this board and project.
                n = .ExecuteNonQuery
            End With

            '***** Cria o valuar do circuito de SOMA
            If tabAeleCir.Select("CirCod = 'SOMA' And Id = " & Id_Tactual & " And CirQdc = '" & Quadro & "'").Length > 0 Then
                For Each Rs_aeleCir In tabAeleCir.Select("CirCod = 'SOMA' And Id = " & Id_Tactual & " And CirQdc = '" & Quadro & "'")
                    Rs_aeleCir.BeginEdit()
                    Rs_aeleCir.Item("CirDps") = lstDps.Text
                    Rs_aeleCir.EndEdit()
                Next
            End If
            '*** Verfica se tem os dados na tabela TabSoma para alterar tambem
            If TabSoma1.Select("CirCod = 'SOMA' And Id = " & Id_Tactual & " And CirQdc = '" & Quadro & "'").Length > 0 Then
                '*** Delcara o circuito de soma e sua devino colocação no quadro
                For Each Rs_aeleCir In TabSoma1.Select("CirCod = 'SOMA' And Id = " & Id_Tactual & " And CirQdc = '" & Quadro & "'")
                    Rs_aeleCir.BeginEdit()
                    Rs_aeleCir.Item("CirDps") = lstDps.Text
                    Rs_aeleCir.EndEdit()
                Next
            End If

            ' True is returned in both branches; only the message tells whether the database row
            ' was linked.
            If n > 0 = True Then
                MsgBox("Dispositivo DPS relacionado com o circuito SOMA do quadro " & Quadro & " !", vbInformation, "DPS relacionado")
            Else
                MsgBox("O Dispositivo DPS não foi relacionado com o circuito SOMA do quadro selecionado. Verifique se o quadro foi selecionado corretamente !", vbInformation, "DPS não relacionado")
            End If

            tdbGeral.Refresh()

            cmd = Nothing
            Return True
        Catch ex As Exception
            '******* Faz tratamento de erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações relacionadas ao DPS - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0025", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    Public Function GetTensaoQuadro(ByVal Quadro As String, Optional ByVal Circuito As String = "SOMA") As Double
        Try
            '*** Seleciona a tensão de operação do projeto de acordo com o circuito Soma
            '*** Tensão já foi definida anteriormente a abertura do formulário de dimensionamento, então é só pegar essa informação na tabela
            GetTensaoQuadro = 0
            ' Returns 0 when the board has no matching circuit, when CIRTEN is not numeric, or
            ' after a logged error.
            Dim ViewCir As New DataView(tabAeleCir)
            With ViewCir
                .RowFilter = "CIRCOD = '" & Circuito & "' AND ID = " & Id_Tactual & " AND CIRQDC = '" & Quadro & "'"
            End With
            If ViewCir.ToTable.Rows.Count > 0 Then
                If IsNumeric(ViewCir.ToTable.Rows(0)("CIRTEN")) Then
                    ' The string form of CIRTEN is converted to the Double return type, so "380"
                    ' gives 380.
                    GetTensaoQuadro = ViewCir.ToTable.Rows(0)("CIRTEN").ToString
                End If
            End If
            ViewCir = Nothing
            Return GetTensaoQuadro
        Catch ex As Exception
            '******* Faz tratamento de erro
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de Tensão dos quadros - consulta (DPS) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0025", False, "", "suporte@empresa.example", Nothing)
            Return 0
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Selects the stored CIRINTER of the form's current circuit in cbdDispositivoDraft when that
    ''' code exists in TabAeleBaseProt. Otherwise DrAeleBaseProt falls back to the first protection
    ''' row. Nothing happens when either table is empty or CIRINTER is blank.
    ''' </summary>
    Private Sub PosicionaDispositivo()
        Dim Filtro As String
        Try
            If TabAeleBaseProt.Rows.Count > 0 = True Then
                If tabAeleCir.Rows.Count <= 0 = True Then Exit Sub
                If DrAeleCir("CIRINTER").ToString = "" = True Then Exit Sub
                Filtro = "CODELE = '" & DrAeleCir("CIRINTER") & "'"
                If TabAeleBaseProt.Select(Filtro).Length > 0 = True Then
                    cbdDispositivoDraft.SelectedValue = DrAeleCir("CIRINTER")
                Else
                    DrAeleBaseProt = TabAeleBaseProt.Rows(0)
                End If
            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações e posicionamento dos dispositivos de proteção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimens0026", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub
End Class
