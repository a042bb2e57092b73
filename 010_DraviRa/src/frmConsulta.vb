' Shows a selection dialog that lists registered records in a tree view and passes the chosen
' record's identifier on to another form or a shared variable. The mode comes from the shared
' TypeForm value and must be set before the form loads. The load handler picks the source table
' and column list for that mode and fills the tree. A click on a record node stores its text and
' identifier, and the Select button routes that identifier by mode and disposes the form.
Imports Galravan.Library.Log


Public Class frmConsulta
    ''' <summary>
    ''' Shared, so a mode set through one instance is seen by every instance until it is set again.
    ''' </summary>
    Shared mVar_TypeForm As String
    Dim Dt_Consult As DataTable = Nothing
    Dim RegSelected As String
    ''' <summary>
    ''' Untyped; holds the part of the clicked node's tag after the first "|", and stays Nothing
    ''' until a record node is clicked.
    ''' </summary>
    Dim Id_Register = Nothing

    Shared mVar_Dt_Data As DataTable

    Shared mVar_NameClass As String = "frmConsulta"
    ''' <summary>
    ''' Shared; only the "fotovoltaico" mode reads it, so callers assign DtSource before showing the
    ''' form in that mode.
    ''' </summary>
    Shared mVar_DtSource As DataTable
    Dim LibraryError As LibraryError
    Property TypeForm() As String
        Get
            Return mVar_TypeForm
        End Get
        Set(ByVal value As String)
            mVar_TypeForm = value
        End Set
    End Property


    Property DtSource() As DataTable
        Get
            Return mVar_DtSource
        End Get
        Set(ByVal value As DataTable)
            mVar_DtSource = value
        End Set
    End Property

    Public Sub New()
        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        Me.LibraryError = New LibraryError
        ' Shared, so each new instance replaces the table seen by all instances.
        mVar_Dt_Data = New DataTable
        ' Adicione qualquer inicialização depois da chamada InitializeComponent().

    End Sub

    Private Sub frmConsulta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Dt_Data As DataTable = New DataTable
        pnlCidade.Visible = False

        Try

            Diretorio = GetAppInstall()
            Id_Atual = Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & My.Settings.File_Dratevio)

            ' Modes other than "estrutura", "estrutura_memorial" and "fotovoltaico", including
            ' "cidade", leave the tree empty.
            Select Case mVar_TypeForm
                Case "estrutura"
                    Dim NColl As New ArrayList
                    lblTitulo.Text = "Consulta de tabelas da norma 2015 SPDA - Selecione a informação abaixo e clique em 'Selecionar'. Em caso de dúvidas entre em contato com nosso suporte técnico..."

                    Dim dv As DataView = New DataView(Dt_ApwrSpda_Estrut)
                    ' The filter is built by concatenation, so Id_Tactual = 7 gives "ID = 7".
                    dv.RowFilter = "ID = " & Id_Tactual

                    ' Positional list for FillTreeView: a caption, then column names, then a flag.
                    NColl.Add("Estruturas cadastradas para o projeto")
                    NColl.Add("ESTRUT")
                    NColl.Add("ID_ESTRUT")

                    NColl.Add("DES_ESTRUT")
                    NColl.Add("DES_ESTRUT")
                    NColl.Add("SIM")

                    FillTreeView(Trv, "", True, Dt_ApwrSpda_Estrut, NColl, "", "dd/mm/yyyy", Nothing, True)

                Case "estrutura_memorial"
                    lblTitulo.Text = "Selecione uma estrutura já cadastrada no sistema para a visualização dos dados. Para mais informações, selecione o cadastro de estruturas..."
                    Me.Refresh()
                    Dim dv As DataView = New DataView(Dt_ApwrSpda_Estrut)
                    dv.RowFilter = "ID = " & Id_Tactual

                    Dim NColl As New ArrayList

                    NColl.Add("Estruturas cadastradas para o projeto")
                    NColl.Add("ESTRUT")
                    NColl.Add("ID_ESTRUT")

                    NColl.Add("DES_ESTRUT")
                    NColl.Add("DES_ESTRUT")
                    NColl.Add("SIM")

                    ' This branch passes the filtered copy, so only rows whose ID matches
                    ' Id_Tactual are listed.
                    FillTreeView(Trv, "", True, dv.ToTable, NColl, "", "dd/mm/yyyy", Nothing, True)

                Case "fotovoltaico"

                    Dim dtApwrFotoV_SistBLL As New JalriRa.ApwrFotoV_SistBLL
                    lblTitulo.Text = "Selecione um sistema fotovoltaico já cadastrado para a visualização dos dados. Para mais informações, selecione o cadastro de sistemas..."
                    Me.Refresh()
                    Dim dv As DataView = New DataView(mVar_DtSource)

                    Dim NColl As New ArrayList

                    NColl.Add("Sistemas fotoVoltaicos cadastrados para o projeto")
                    ' Column names come from the business object's fields rather than literals.
                    NColl.Add(dtApwrFotoV_SistBLL._DES_SIST)
                    NColl.Add(dtApwrFotoV_SistBLL._ID_SIST)

                    NColl.Add(dtApwrFotoV_SistBLL._DES_SIST)
                    NColl.Add(dtApwrFotoV_SistBLL._DES_SIST)
                    NColl.Add("SIM")

                    FillTreeView(Trv, "", True, dv.ToTable, NColl, "", "dd/mm/yyyy", Nothing, True)
                    dtApwrFotoV_SistBLL = Nothing
            End Select
        Catch ex As Exception

            ' Any load failure is reported under the method name "LoadForm", and the form still
            ' opens.
            Me.LibraryError.CreateErrorGalravan(Nothing, "Restrição ao salvar os dados do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LoadForm", False, "", "suporte@fornecedor.example", False)
        End Try


    End Sub

    Private Sub Trv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Trv.AfterSelect

    End Sub

    Private Sub Trv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Trv.NodeMouseClick


        Dim GrpItem As String
        Dim Item As String

        Try

            ' Cleared first, so a click on a non-record node makes Select reject the click.
            RegSelected = ""
            lblSelected.Text = "Nenhum item válido selecionado !"


            ' A tag of "NODE1|42" yields Id_Register "42". A Nothing tag or a tag without "|"
            ' throws, and the catch below shows the message.
            If e.Node.Tag.ToString.Contains("NODE1") Then
                GrpItem = e.Node.Parent.Text.ToString
                Item = e.Node.Text.ToString
                RegSelected = Item
                Id_Register = e.Node.Tag.ToString.Split("|"c)(1)
                lblSelected.Text = RegSelected

            End If


        Catch ex As Exception
            MsgBox("Restrição de consulta - " & ex.Message, MsgBoxStyle.Information, "Registro inválido")


        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Dispose runs straight after, so the caller regains control as the dialog closes.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        ' Stays empty until a node tagged "NODE1" has been clicked.
        If RegSelected = "" Then

            MsgBox("Não foi informado um registro válido. Selecione o registro desejado primeiro !", MsgBoxStyle.Information, "Registro inválido")
            Trv.Focus()
            Exit Sub
        Else

            Select Case mVar_TypeForm

                Case "estrutura"
                    ' "estrutura" writes into frm_Planos' text box, while "estrutura_memorial"
                    ' stores the identifier in the shared Id_Estrutura.
                    frm_Planos.txt_ID_ESTRUT.Text = Id_Register
                Case "estrutura_memorial"
                    Id_Estrutura = Id_Register
                Case "cidade"
                    Exit Select
                Case "fotovoltaico"
                    ' The dialog is hidden while the result form runs modally. Its reference is
                    ' cleared afterwards, so the next selection builds a new one.
                    Me.Hide()

                    If frm_FotoVResultado Is Nothing Then
                        frm_FotoVResultado = New frm_FotoV_Resultado
                    End If


                    With frm_FotoVResultado

                        .ID_SIST = Id_Register

                        .ShowDialog()
                    End With
                    frm_FotoVResultado = Nothing
                    Exit Select

            End Select
        End If


        ' The result is Cancel even after a successful selection, so callers read the choice from
        ' the target form or variable.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)


    End Sub
End Class
