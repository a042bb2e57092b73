Option Explicit On


''' <summary>
''' Dimensionamento dos cabos e caixas telefônicas: cabos de entrada geral, da caixa de distribuição
''' e da caixa de passagem, raio de curvatura e comprimento da emenda do cabo de entrada, braçadeira
''' e caixa AGS. Nada é gravado: os resultados ficam na tela.
''' </summary>
Friend Class frmDimens
    Inherits System.Windows.Forms.Form

    ' Tabelas em memória
    Private AtelQuantPtos As New DataTable
    Private AtelCaboInt As New DataTable
    Private AtelTipoCabo As New DataTable
    Private AtelEmenda As New DataTable
    Private TIPOEDIF As Short

    ''' <summary>
    ''' Loads the project's point summary and the sizing tables, then selects the building type.
    ''' </summary>
    Private Sub frmDimens_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Rs As OleDb.OleDbDataAdapter

        On Error GoTo Erro_frmDimens_Load

        If Not APPLICATION_Library.Initialize() Then
            Me.Close()
            Exit Sub
        End If

        ' Preenche AtelQuantPtos
        Rs = New OleDb.OleDbDataAdapter("select * from ATELQUANTPTOS where ID = ?", Conn)
        Rs.SelectCommand.Parameters.AddWithValue("@ID", IDProj)
        Rs.Fill(AtelQuantPtos)

        ' Preenche AtelTipoCabo
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDTIPOCABO", Conn)
        Rs.Fill(AtelTipoCabo)

        ' Preenche AtelEmenda, TabRaioC e TabBrac (em ordem crescente de capacidade)
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDEMENDA order by CAPAC", Conn)
        Rs.Fill(AtelEmenda)
        TabRaioC.Clear()
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDRAIOC order by CAPAC", Conn)
        Rs.Fill(TabRaioC)
        TabBrac.Clear()
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDBRAC", Conn)
        Rs.Fill(TabBrac)
        Rs = Nothing

        ' Tipo de edificação e total de pontos do prédio
        If AtelQuantPtos.Rows.Count > 0 Then
            With AtelQuantPtos.Rows(0)
                If .Item("INSTALACAO").ToString.Trim <> "" Then TIPOEDIF = CShort(.Item("INSTALACAO"))
                txtPtosEnt.Text = .Item("TOTAL").ToString.Trim
            End With
        End If

        Select Case TIPOEDIF
            Case 1
                Option1.Enabled = False
                Option2.Checked = True
            Case 2
                Option1.Checked = True
            Case Else
                Option2.Enabled = False
                Option1.Checked = True
        End Select

        Exit Sub

Erro_frmDimens_Load:
        GALRAVAN_ShowError(Err(), "3801", True)
    End Sub

    ''' <summary>
    ''' Reloads the cable range table for the building type chosen (0 residencial, 1 comercial).
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        Dim Rs As OleDb.OleDbDataAdapter

        On Error GoTo Erro_Option_CheckedChanged

        If Not eventSender.Checked Then Exit Sub

        AtelCaboInt.Clear()
        Rs = New OleDb.OleDbDataAdapter("select * from ATELDCABOINT where TIPOEDIFICIO = ?", Conn)
        Rs.SelectCommand.Parameters.AddWithValue("@TIPOEDIFICIO", IIf(Option2.Checked, 1, 0))
        Rs.Fill(AtelCaboInt)
        Rs = Nothing

        Exit Sub

Erro_Option_CheckedChanged:
        GALRAVAN_ShowError(Err(), "3802", False)
    End Sub

    ''' <summary>
    ''' Sizes the three cables from their point counts, then the entry cable's bend radius, splice
    ''' length and clamp, and the AGS box from the number of blocks.
    ''' </summary>
    Private Sub CalculaDimens()
        Dim NroPtos As Double, NroPtosDis As Double, NroPtosPas As Double, NroPares As Double, Blocos As Double

        On Error GoTo Erro_CalculaDimens

        NroPtos = Val(txtPtosEnt.Text)
        NroPtosDis = Val(txtPtosDist.Text)
        NroPtosPas = Val(txtPtosPas.Text)
        Blocos = Val(txtBlocos.Text)

        CalcCaboEntGeral(AtelCaboInt, AtelTipoCabo, NroPtos, txtParesEnt, txtDescEnt)
        CalcCaboCxDist(AtelCaboInt, AtelTipoCabo, NroPtosDis, txtParesDis, txtDescDis, txtDExt, txtCNom)
        CalcCaboCxPas(AtelCaboInt, AtelTipoCabo, NroPtosPas, txtParesPas, txtDescPas)

        NroPares = Val(txtParesEnt.Text)
        RaioCurvatura(NroPares, txtCI, txtCTP)
        ComprEmenda(AtelEmenda, NroPares, txtEmenda)
        Bracadeira(NroPtos, txtBrac)
        CalculaAGS(Blocos, txtAGS, txtAGSD, txtAGSL, txtAGSA, txtAGSO)

        Exit Sub

Erro_CalculaDimens:
        GALRAVAN_ShowError(Err(), "3803", False)
    End Sub

    Private Sub btnCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc.Click
        CalculaDimens()
    End Sub

    Private Sub btnOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOk.Click
        giReturnDoModal_Class = 1
        gbReadyToClose = True
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        giReturnDoModal_Class = 0
        gbReadyToClose = True
        Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        APWR_HELP.CallHelp()
    End Sub

    Private Sub txtPtos_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPtosEnt.KeyPress, txtPtosDist.KeyPress, txtPtosPas.KeyPress, txtBlocos.KeyPress
        Trata_Keypress(eventArgs, True, False, False, False)
    End Sub

End Class
