' Computes potential differences along a conductor from the form's inputs and shows whether they
' reach an admissible limit. A click on btnCalc runs a fixed chain: ValidaCampos swaps dots for
' commas and checks the height boxes, then CalculaIndutancia or CalculaIndutanciaMM2 sets the
' Indutancia field, then CalculaTensaoDescida turns it into the Tensao field, and each height is
' multiplied by Tensao for points C, A, B and D. Writing the point C box raises its TextChanged
' handler, which colours the result labels against DifPotAdmissivel. Standard-cable inductances
' come from the APARINDUT table, read once into RsInd when the form loads. Option Strict Off lets
' the code assign numbers to text properties and convert text implicitly.
Option Strict Off
Option Explicit On
Imports Galravan.Library.Db
Imports Galravan.Library.Component
Imports System.Data.OleDb

''' <summary>
''' Results are kept in fields between clicks, so a step that does not run leaves the previous
''' click's inductance or voltage in place.
''' </summary>
Friend Class frmDif
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Limit compared with the voltage box in txtPtoC_TextChanged; Load and Option3 set it to 900,
    ''' Option2 to 1800.
    ''' </summary>
    Private DifPotAdmissivel As Double
    ''' <summary>
    ''' Set by the last successful CalculaIndutancia or CalculaIndutanciaMM2 call and read by
    ''' CalculaTensaoDescida, so one of them must run first.
    ''' </summary>
    Private Indutancia As Double
    ''' <summary>
    ''' Written by CalculaTensaoDescida; step 4 of btnCalc_Click multiplies each height by it.
    ''' </summary>
    Private Tensao As Double
    ''' <summary>
    ''' Filled once in frmDif_Load; CalculaIndutanciaMM2 finds the selected cable's INDUT here by
    ''' its CONDUT value.
    ''' </summary>
    Private RsInd As New DataTable
    Private LibraryConnection As LibraryConnection
    ''' <summary>
    ''' Created in frmDif_Load only while still Nothing, and used there to fill List2 from RsInd.
    ''' </summary>
    Private LibraryComponent As LibraryComponent
    ' *************************************************************************************************
    ' FUNÇÃO PRINCIPAL PARA CÁLCULO DAS DIFERENÇAS DE POTENCIAL
    '**************************************************************************************************
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' ************************************************************************
        ' PASSO 1 : VALIDAR OS CAMPOS DA TELA
        ' ************************************************************************
        If ValidaCampos() = False Then
            ' Leaving here keeps the earlier outputs untouched; ValidaCampos has already shown its
            ' message and moved focus.
            Exit Sub
        End If
        ' ************************************************************************
        ' PASSO 2 : CALCULAR A INDUTÂNCIA DO CONDUTOR UTILIZADO
        ' ************************************************************************
        If optCircular.Checked = True And OptInformar.Checked = True Then
            If txtDiam.Text = "" Then
                MsgBox("Informe um diâmetro válido primeiro !", 64, "Campo inválido")
                txtDiam.Focus()
                Exit Sub
            Else
                'Calcula indutancia informando diametro
                Call CalculaIndutancia(CSng(txtDiam.Text), "circular")
            End If
        ElseIf optCircular.Checked = True And optPadrao.Checked = True Then
            'Calcula Indutancia por diametro padrao
            Call CalculaIndutanciaMM2()
        ElseIf OptRetangular.Checked = True Then
            ' Width and thickness are both required because the rectangular formula adds them
            ' together.
            If txtLarg.Text = "" Then
                MsgBox("Informe uma largura válida primeiro !", 64, "Campo inválido")
                txtLarg.Focus()
                Exit Sub
            ElseIf txtEsp.Text = "" Then
                MsgBox("Informe uma espessura válida primeiro !", 64, "Campo inválido")
                txtEsp.Focus()
                Exit Sub
            Else
                ' The rectangular case ignores the diameter argument and reads txtLarg and txtEsp
                ' itself, so 0 only fills the parameter.
                Call CalculaIndutancia(0, "retangular")
            End If
        End If
        ' ************************************************************************
        ' PASSO 3 : CALCULAR A TENSÃO POR METRO DE DESCIDA 
        ' ************************************************************************
        Call CalculaTensaoDescida()

        ' ************************************************************************
        ' PASSO 4 : CALCULAR OS PONTOS : C, A, B E D
        ' ************************************************************************
        txtPtoC.Text = CStr(Application_Library.Arredonda(CDbl(txtCotaC.Text) * Tensao, 5))
        ' Each point is its height times Tensao, rounded to 5 places, e.g. height 10 with Tensao
        ' 109.315 gives 1093.15. The point C assignment just above raises txtPtoC_TextChanged,
        ' which recolours the labels from the txtTensao value CalculaTensaoDescida has just
        ' written.
        txtPtoA.Text = CStr(Application_Library.Arredonda(CDbl(txtCotaA.Text) * Tensao, 5))
        txtPtoB.Text = CStr(Application_Library.Arredonda(CDbl(txtCotaB.Text) * Tensao, 5))
        txtPtoD.Text = CStr(Application_Library.Arredonda(CDbl(txtCotaD.Text) * Tensao, 5))


    End Sub

    ''' <summary>
    ''' Dispose(True) releases the form and its controls, which also takes it off screen.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' A new frmImp is kept in frm_Imp, shown modally so this form waits, and the reference is
    ''' cleared once the dialog returns.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        frm_Imp = New frmImp
        frm_Imp.ShowDialog()
        frm_Imp = Nothing
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Application_Library.CallHelp()
    End Sub

    ''' <summary>
    ''' Each Enter handler gives focus to its own box; each Leave handler puts focus back when
    ''' Application_Library.EhNumero returns False for that box, so the user stays on it until that
    ''' check passes.
    ''' </summary>
    Private Sub txtCotaA_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaA.Enter
        txtCotaA.Focus()
    End Sub
    ''' <summary>
    ''' The Boolean is named Cancel, but a False result is what keeps focus here.
    ''' </summary>
    Private Sub txtCotaA_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaA.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtCotaA)
        If Not Cancel Then
            txtCotaA.Focus()
        End If
    End Sub

    Private Sub txtCotaB_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaB.Enter
        txtCotaB.Focus()
    End Sub
    Private Sub txtCotaB_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaB.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtCotaB)
        If Not Cancel Then
            txtCotaB.Focus()
        End If
    End Sub

    Private Sub txtCotaC_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaC.Enter
        txtCotaC.Focus()
    End Sub
    Private Sub txtCotaC_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaC.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtCotaC)
        If Not Cancel Then
            txtCotaC.Focus()
        End If
    End Sub

    Private Sub txtCotaD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaD.Enter
        txtCotaD.Focus()
    End Sub
    Private Sub txtCotaD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCotaD.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtCotaD)
        If Not Cancel Then
            txtCotaD.Focus()
        End If
    End Sub

    Private Sub txtDiam_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiam.Enter
        txtDiam.Focus()
    End Sub
    Private Sub txtDiam_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiam.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtDiam)
        If Not Cancel Then
            txtDiam.Focus()
        End If
    End Sub

    Private Sub txtEletro_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEletro.TextChanged
        If Not IsNumeric(txtEletro.Text) Then Exit Sub

        ' The value is a percentage that CalculaTensaoDescida divides by 100, hence the 0–100
        ' range. Empty or non-numeric text is skipped because CDbl raises an error on it; on
        ' leaving the box EhNumero asks for a number.
        If CDbl(txtEletro.Text) < 0 Or CDbl(txtEletro.Text) > 100 Then
            ' The message appears as soon as the typed value leaves the range, e.g. on typing 150;
            ' focus stays in the box and the text is left as typed.
            MsgBox("Informe valores de 0 a 100 somente !", 64, "Intervalo inválido")
            txtEletro.Focus()
        End If
    End Sub


    Private Sub txtEletro_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEletro.Enter
        txtEletro.Focus()
    End Sub
    Private Sub txtEletro_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEletro.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtEletro)
        If Not Cancel Then
            txtEletro.Focus()
        End If
    End Sub

    Private Sub txtEsp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEsp.Enter
        txtEsp.Focus()
    End Sub
    Private Sub txtEsp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEsp.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtEsp)
        If Not Cancel Then
            txtEsp.Focus()
        End If
    End Sub

    Private Sub txtIndut_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIndut.Enter
        txtIndut.Focus()
    End Sub
    Private Sub txtIndut_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIndut.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtIndut)
        If Not Cancel Then
            txtIndut.Focus()
        End If
    End Sub

    Private Sub txtLarg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLarg.Enter
        txtLarg.Focus()
    End Sub
    Private Sub txtLarg_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLarg.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtLarg)
        If Not Cancel Then
            txtLarg.Focus()
        End If
    End Sub

    Private Sub txtPtoA_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoA.Enter
        txtPtoA.Focus()
    End Sub
    Private Sub txtPtoA_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoA.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtPtoA)
        If Not Cancel Then
            txtPtoA.Focus()
        End If
    End Sub

    Private Sub txtPtoB_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoB.Enter
        txtPtoB.Focus()
    End Sub
    Private Sub txtPtoB_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoB.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtPtoB)
        If Not Cancel Then
            txtPtoB.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Raised by writes to txtPtoC and called directly by Option2 and Option3. Empty text resets
    ''' all three labels to black; otherwise the colour comes from txtTensao against
    ''' DifPotAdmissivel, e.g. 109.315 against 900 turns Label20 blue.
    ''' </summary>
    Private Sub txtPtoC_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoC.TextChanged
        If txtPtoC.Text = "" Then
            Label20.ForeColor = System.Drawing.Color.Black
            Label20.Text = "Ponto C < ddp  não há perigo de centelha"
            Label17.ForeColor = System.Drawing.Color.Black
            Label18.ForeColor = System.Drawing.Color.Black
        Else
            Label20.Text = "Ponto C (" + txtTensao.Text + " kv) < ddp  não há perigo de centelha"
            Label17.Text = "Ponto C (" + txtTensao.Text + " kv) >= ddp há perigo de centelha"
            ' This handler has no error handling, so CDbl raises an error here if txtTensao is
            ' empty or not a number.
            If CDbl(txtTensao.Text) < DifPotAdmissivel Then
                Label20.ForeColor = System.Drawing.Color.Blue
                Label17.ForeColor = System.Drawing.Color.Black
                Label18.ForeColor = System.Drawing.Color.Black
            Else
                Label20.ForeColor = System.Drawing.Color.Black
                Label17.ForeColor = System.Drawing.Color.Blue
                Label18.ForeColor = System.Drawing.Color.Blue
            End If
        End If
    End Sub
    Private Sub txtPtoC_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoC.Enter
        txtPtoC.Focus()
    End Sub
    Private Sub txtPtoC_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoC.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtPtoC)
        If Not Cancel Then
            txtPtoC.Focus()
        End If
    End Sub

    Private Sub txtPtoD_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoD.Enter
        txtPtoD.Focus()
    End Sub
    Private Sub txtPtoD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPtoD.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtPtoD)
        If Not Cancel Then
            txtPtoD.Focus()
        End If
    End Sub

    Private Sub txtRaio_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRaio.Enter
        txtRaio.Focus()
    End Sub
    Private Sub txtRaio_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRaio.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtRaio)
        If Not Cancel Then
            txtRaio.Focus()
        End If
    End Sub

    Private Sub txtTensao_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTensao.Enter
        txtTensao.Focus()
    End Sub
    Private Sub txtTensao_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTensao.Leave
        Dim Cancel As Boolean = Application_Library.EhNumero(txtTensao)
        If Not Cancel Then
            txtTensao.Focus()
        End If
    End Sub

#Region "Carga Inicial"
    ''' <summary>
    ''' The Resume Next handler reports any failing statement through CreateErr and continues with
    ''' the next one, so a failed query leaves RsInd and List2 empty but loading carries on.
    ''' </summary>
    Private Sub frmDif_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' If Initialize returns False the form is disposed before any control is set up.
        If Application_Library.Initialize() = False Then
            Me.Dispose()
            Exit Sub
        End If

        List2.Enabled = False
        Label12.Enabled = False
        With List1
            .Items.Add("I")
            .Items.Add("II")
            .Items.Add("III")
            .Items.Add("IV")
            ' Selecting index 2 ("III") raises List1_SelectedIndexChanged, which puts 100 in
            ' txtRaio.
            .SelectedIndex = 2
        End With

        ' Starting limit, the same value Option3 sets.
        DifPotAdmissivel = 900
        If LibraryComponent Is Nothing Then
            LibraryComponent = New LibraryComponent
        End If
        ' The adapter opens Application_Library.Conn for the fill if it is closed, and Fill adds
        ' the APARINDUT rows to RsInd.
        Dim L_DaTa As New OleDbDataAdapter("select * from APARINDUT", Application_Library.Conn)
        L_DaTa.Fill(RsInd)
        ' CONDUT and INDUT are the column names passed for List2; CalculaIndutanciaMM2 later
        ' filters RsInd on CONDUT using List2.Text.
        LibraryComponent.FillListBox(List2, RsInd, "CONDUT", "INDUT", False)

        Dim DadoDocumento As Double = 16

        ' With Option Strict Off the Double 16 becomes the text "16"; setting a ListBox's Text
        ' selects the item with that text when one exists.
        List2.Text = DadoDocumento
        List2.Enabled = True

        lblDDP.Text = "Diferença de potencial admissivel = 1800 kV"
        Exit Sub
L0:
        Application_Library.CreateErr(Err.Number, Err.Description)
        Resume Next
    End Sub
#End Region

    ''' <summary>
    ''' The shape options switch which frame is usable; btnCalc_Click reads optCircular and
    ''' OptRetangular to choose the formula.
    ''' </summary>
    Private Sub optCircular_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCircular.CheckedChanged
        frameCirc.Enabled = True
        FrameRet.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables the diameter entry and disables the cable list; optPadrao_CheckedChanged does the
    ''' reverse, matching the two circular branches in btnCalc_Click.
    ''' </summary>
    Private Sub OptInformar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptInformar.CheckedChanged
        Label32.Enabled = True
        Label13.Enabled = True
        txtDiam.Enabled = True
        List2.Enabled = False
        Label12.Enabled = False
    End Sub

    ''' <summary>
    ''' Level mode takes the current from List1; CalculaTensaoDescida reads OptNivel to choose
    ''' between List1 and txtRaio.
    ''' </summary>
    Private Sub OptNivel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptNivel.CheckedChanged
        txtRaio.Enabled = False
        Label9.Enabled = False
        List1.Enabled = True
    End Sub

    Private Sub OptRaio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptRaio.CheckedChanged
        txtRaio.Enabled = True
        Label9.Enabled = True
        List1.Enabled = False
    End Sub

    Private Sub OptRetangular_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptRetangular.CheckedChanged
        frameCirc.Enabled = False
        FrameRet.Enabled = True
    End Sub

    Private Sub optPadrao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPadrao.CheckedChanged
        Label32.Enabled = False
        Label13.Enabled = False
        txtDiam.Enabled = False
        List2.Enabled = True
        Label12.Enabled = True
    End Sub

    ''' <summary>
    ''' Calling txtPtoC_TextChanged directly recolours the labels with the new limit without
    ''' rerunning the calculation.
    ''' </summary>
    Private Sub Option3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged
        DifPotAdmissivel = 900
        lblDDP.Text = "Diferença de potencial admissivel = 900 kV"
        txtPtoC_TextChanged(txtPtoC, New System.EventArgs())
    End Sub
    Private Sub Option2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option2.CheckedChanged
        DifPotAdmissivel = 1800
        lblDDP.Text = "Diferença de potencial admissivel = 1800 kV"
        txtPtoC_TextChanged(txtPtoC, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' These currents must agree with the Select in CalculaTensaoDescida, which maps the same
    ''' levels itself and does not read txtRaio in level mode.
    ''' </summary>
    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Select Case List1.Text
            Case "I" : txtRaio.Text = CStr(200)
            Case "II" : txtRaio.Text = CStr(150)
            Case "III" : txtRaio.Text = CStr(100)
            Case "IV" : txtRaio.Text = CStr(100)
        End Select
    End Sub
    '*******************************************************************
    Public Function CalculaIndutancia(ByRef Diametro As Single, Optional ByRef Tipo As String = "circular") As Double

        ' Both formulas take log10 as Log(ratio)/Log(10), and 2.303 times that is close to the
        ' natural log. Circular example: Diametro 8 gives ratio 500, log10 2.69897, Ind = 0.2 ×
        ' (6.21573 − 0.75) ≈ 1.09315.
        On Error GoTo L0
        Dim ratio, Ind As Double
        Dim y2 As Double
        Select Case Tipo
            Case "circular"
                ' A zero diameter makes this floating-point ratio infinite instead of raising an
                ' error, so Ind also becomes infinite.
                ratio = 4000 / Diametro
                y2 = Math.Log(ratio) / Math.Log(10)
                Ind = 0.2 * (2.303 * y2 - 0.75)
            ' Example: width 30 and thickness 3 give ratio 2000/33 ≈ 60.606, log10 ≈ 1.78252, Ind
            ' = 0.2 × (4.10513 + 0.5 + 0.00738) ≈ 0.92250.
            Case "retangular"
                ratio = 2000 / (CDbl(txtLarg.Text) + CDbl(txtEsp.Text))
                y2 = Math.Log(ratio) / Math.Log(10)
                Ind = 0.2 * (2.303 * y2 + 0.5 + 0.2235 * (CDbl(txtLarg.Text) + CDbl(txtEsp.Text)) / 1000)
            ' Any other Tipo falls back to the circular formula after a notice.
            Case Else
                MsgBox("Cálculo da Indutância feito considerando seção circular !", 64, "Atenção")
                ratio = 4000 / Diametro
                y2 = Math.Log(ratio) / Math.Log(10)
                Ind = 0.2 * (2.303 * y2 - 0.75)
        End Select
        ' The result is returned, stored in Indutancia for CalculaTensaoDescida and shown in
        ' txtIndut; after an error the handler reports it and the function returns 0 with the
        ' field and box unchanged.
        CalculaIndutancia = Ind
        Indutancia = Ind
        txtIndut.Text = CStr(Application_Library.Arredonda(Ind, 5))
        Exit Function
L0:
        Application_Library.CreateErr(Err.Number, Err.Description)
    End Function

    'Efetua calculo da tensão por metro baseado nas leituras do nível da proteção ou na carga do raio
    Public Function CalculaTensaoDescida()
        ' With Resume Next a failing conversion only skips its statement: text in txtRaio that
        ' CShort cannot convert, or a value above 32767, leaves Corrente 0, and bad text in
        ' txtEletro skips the T assignment; either way T is 0.
        On Error Resume Next
        Dim Corrente As Short
        Dim T As Double

        ' Level currents mirror List1_SelectedIndexChanged: I 200, II 150, III and IV 100.
        If OptNivel.Checked = True Then
            Select Case List1.Text
                Case "I" : Corrente = 200
                Case "II" : Corrente = 150
                Case "III" : Corrente = 100
                Case "IV" : Corrente = 100
            End Select
        Else
            Corrente = CShort(txtRaio.Text)
        End If

        ' Voltage is inductance times current times the txtEletro percentage, e.g. Indutancia
        ' 1.09315, level I (200) and 50 give 1.09315 × 200 × 0.5 = 109.315.
        T = CDbl(Indutancia * Corrente * (CDbl(txtEletro.Text) / 100))
        Tensao = T
        ' Both the field and the box are set: btnCalc_Click's point step reads the field,
        ' txtPtoC_TextChanged reads the box.
        txtTensao.Text = CStr(Application_Library.Arredonda(T, 5))

    End Function
    '****************************************************************************************
    '           ESTA FUNÇÃO EFETUA CALCULO DA INDUTANCIA, SE NAO FOR INFORMADO O DIAMETRO
    '           O SISTEMA VERIFICA O CABO QUE ESTA SELECIONADO NA LISTA DA TELA
    '****************************************************************************************
    Public Function CalculaIndutanciaMM2()
        ' Looks the selected cable up in RsInd instead of computing; the handler resumes at the
        ' next statement, so the function reaches the True assignment even after an error.
        On Error GoTo Er_CalculaIndutanciaMM2_Err

        Dim Row As DataRow
        With RsInd
            If .Rows.Count < 0 Then
                txtIndut.Text = ""
                Indutancia = 0
            Else
                ' List2.Text is inserted unquoted, so "16" gives the filter CONDUT = 16, and only
                ' the first match is used. With no match the index fails, each following line then
                ' errors and is skipped, and txtIndut and Indutancia keep their earlier values.
                Row = RsInd.Select("CONDUT = " & List2.Text)(0)
                txtIndut.Text = Row.Item("INDUT").ToString
                Indutancia = CDbl(Row.Item("INDUT").ToString)
            End If
        End With
        CalculaIndutanciaMM2 = True
        Exit Function

Er_CalculaIndutanciaMM2_Err:
        Application_Library.CreateErr(Err.Number, Err.Description)
        Resume Next
    End Function
    '**************************************************************
    '   FUNÇÃO PARA VALIDAR OS CAMPOS IMPORTANTES NA TELA
    '**************************************************************
    Public Function ValidaCampos() As Boolean
        ' Returns False unless all four height boxes hold text; only emptiness is tested here, and
        ' other checks are left to the Leave handlers.
        Dim ok As Boolean = False

        ' Dots become commas in each listed box before the checks; CDbl follows the current
        ' culture, so later conversions read these as decimals only where the comma is the decimal
        ' separator. Writing txtPtoC here can raise its TextChanged handler.
        txtCotaA.Text = Replace(txtCotaA.Text, ".", ",")
        txtCotaB.Text = Replace(txtCotaB.Text, ".", ",")
        txtCotaC.Text = Replace(txtCotaC.Text, ".", ",")
        txtCotaD.Text = Replace(txtCotaD.Text, ".", ",")
        txtDiam.Text = Replace(txtDiam.Text, ".", ",")
        txtLarg.Text = Replace(txtLarg.Text, ".", ",")
        txtEsp.Text = Replace(txtEsp.Text, ".", ",")
        txtRaio.Text = Replace(txtRaio.Text, ".", ",")
        txtEletro.Text = Replace(txtEletro.Text, ".", ",")
        txtIndut.Text = Replace(txtIndut.Text, ".", ",")
        txtTensao.Text = Replace(txtTensao.Text, ".", ",")
        txtPtoC.Text = Replace(txtPtoC.Text, ".", ",")
        txtPtoA.Text = Replace(txtPtoA.Text, ".", ",")

        ' Checks stop at the first empty height, in the order A, B, C, D, and focus moves to that
        ' box.
        If txtCotaA.Text = "" Then
            MsgBox("Informe o valor da cota A primeiro !", 64, "Campo Inválido")
            txtCotaA.Focus()
            Exit Function
        ElseIf txtCotaB.Text = "" Then
            MsgBox("Informe o valor da cota B primeiro !", 64, "Campo Inválido")
            txtCotaB.Focus()
            Exit Function
        ElseIf txtCotaC.Text = "" Then
            MsgBox("Informe o valor da cota C primeiro !", 64, "Campo Inválido")
            txtCotaC.Focus()
            Exit Function
        ElseIf txtCotaD.Text = "" Then
            MsgBox("Informe o valor da cota D primeiro !", 64, "Campo Inválido")
            txtCotaD.Focus()
            Exit Function
        Else
            ok = True
        End If

        Return ok
    End Function

    ''' <summary>
    ''' Only txtLarg is checked; when it is empty a warning is shown and focus moves to it.
    ''' </summary>
    Public Function VerificaCampos() As Boolean
        Dim ok As Boolean

        If txtLarg.Text = "" Then
            MsgBox("Informe a largura primeiro !", 64, "Campo inválido")
            txtLarg.Focus()
            Exit Function
        End If

        Return ok
    End Function

End Class
