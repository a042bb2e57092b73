' Part of the client form that reacts when its text boxes change or lose focus. Changing the
' client ID reloads the client, its projects and its follow-ups in a fixed order. Changing the
' follow-up ID fills the follow-up fields from a cached table. The ConsultaInfoCli flag and the
' cached follow-up table are shared between these handlers.
Imports JalriRa
Imports Galravan.Library.Log
Imports Library_ObviNix

Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While False, the follow-up ID handler returns at once, so code can set txtID_Acomp without
    ''' clearing or refilling any field.
    ''' </summary>
    Public ConsultaInfoCli As Boolean = True
    Public ExistRegAlterClient As Boolean = False

    ''' <summary>
    ''' Passed to LibError so that logged errors name this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmClient"

    Private mVar_Id_Formatacao As String = ""

    Public Property Id_Formatacao() As String
        Get
            Return mVar_Id_Formatacao
        End Get
        Set(ByVal value As String)
            mVar_Id_Formatacao = value
        End Set
    End Property
    Public Property Id_Cliente() As Integer
        Get
            Return mVar_Id_Cliente
        End Get
        Set(ByVal value As Integer)
            mVar_Id_Cliente = value
        End Set
    End Property

    Public Property Dt_GalravanCli() As DataTable
        Get
            Return mVar_Dt_GalravanCli
        End Get
        Set(ByVal value As DataTable)
            mVar_Dt_GalravanCli = value
        End Set
    End Property

    Sub New()

        InitializeComponent()

        ' Created here so that the handlers' Catch blocks can report errors.
        LibError = New LibraryError()

        GalravanCliBLL = New GalravanCliBLL
        GalravanDESBLL = New GalravanDesBLL
        GalravanACompBLL = New GalravanACompBLL

    End Sub

    Private Sub txtNum_Horas_Leave(sender As Object, e As EventArgs) Handles txtNum_Horas.Leave

        If IsNumeric(txtNum_Horas.Text) = True Then

            ' Assigning the Double back to Text puts the number in standard form, so "007" becomes
            ' "7". Text that is not numeric is left as typed.
            txtNum_Horas.Text = Double.Parse(txtNum_Horas.Text)

        End If

    End Sub

    Private Sub txtNum_Horas_TextChanged(sender As Object, e As EventArgs) Handles txtNum_Horas.TextChanged

    End Sub


    Private Sub txtID_Acomp_TextChanged(sender As Object, e As EventArgs) Handles txtID_Acomp.TextChanged

        Dim getRowProjAcomp As DataRow

        Try

            ' This returns before ClearFields_Acomp, so the fields keep their values while the
            ' flag is False.
            If ConsultaInfoCli = False Then Exit Sub

            ClearFields_Acomp()

            ' An empty ID means a new follow-up is being entered, and any other text means an
            ' existing one is being edited.
            If txtID_Acomp.Text = "" Then

                lblInfoAcomp.Text = "CADASTRANDO NOVO ACOMPANHAMENTO..."

            Else

                lblInfoAcomp.Text = "EDITANDO ACOMPANHAMENTO EXISTENTE..."

            End If

            ' The follow-up table is created and filled only once. Later ID changes reuse it until
            ' mvar_Dt_GalravanAcomp is set back to Nothing.
            If mvar_Dt_GalravanAcomp Is Nothing Then

                mvar_Dt_GalravanAcomp = New DataTable

                FillData_ProjAcomp()

            End If

            'Verificação necessária, pois ao cadastrar um registro novo, o ID assume um valor não numérico (Returno da identity inserida)
            If Not IsNumeric(txtID_Acomp.Text) Then

                Exit Sub

            End If


            ' The BLL is rebuilt if it was released, because its column-name members are needed to
            ' build the filter below.
            If GalravanACompBLL Is Nothing Then GalravanACompBLL = New GalravanACompBLL

            With GalravanACompBLL

                ' The filter reads "<ID column> = <text>", for example "= 42". Only the first
                ' matching row is used.
                If mvar_Dt_GalravanAcomp.Select(._ID_ACOMP & " = " & txtID_Acomp.Text).Length > 0 Then

                    getRowProjAcomp = mvar_Dt_GalravanAcomp.Select(GalravanACompBLL._ID_ACOMP & " = " & txtID_Acomp.Text)(0)

                    txtDes_Acomp.Text = getRowProjAcomp(._DES_ACOMP).ToString
                    ' The date is copied only when it is non-empty and parses. Otherwise
                    ' txtDt_Acomp keeps the value left by ClearFields_Acomp.
                    If getRowProjAcomp(._DT_ACOMP).ToString <> "" Then
                        If IsDate(getRowProjAcomp(._DT_ACOMP)) Then
                            txtDt_Acomp.Text = getRowProjAcomp(._DT_ACOMP).ToString
                        End If
                    End If
                    txtDes_Resp.Text = getRowProjAcomp(._DES_RESP).ToString
                    txtNum_Horas.Text = getRowProjAcomp(._NUM_HORAS).ToString
                    If getRowProjAcomp(._PRJDWGNOME).ToString <> "" Then txtPrjNomeDwg.Text = getRowProjAcomp(._PRJDWGNOME).ToString
                    txtIdProj_Acomp.Text = getRowProjAcomp(._ID)
                    ' Only "T" checks the box. Any other value, including an empty one, unchecks
                    ' it.
                    If getRowProjAcomp(._IDT_ATIVO).ToString = "T" Then
                        chkIdt_Ativo.Checked = True
                    Else
                        chkIdt_Ativo.Checked = False
                    End If

                End If


            End With


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro de acompanhamentos - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmClient005", False, "", "support@vendor.example", False)
        End Try

    End Sub

    Private Sub txtDes_Nome_TextChanged(sender As Object, e As EventArgs) Handles txtDes_Nome.TextChanged

        lblCliente.Text = txtDes_Nome.Text

    End Sub

    Private Sub txtID_CLIENTE_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtID_CLIENTE.TextChanged

        ' The button text defaults to new-record mode and switches to edit mode only when the ID
        ' is numeric.
        btnSave.Text = "Salvar novo"

        If IsNumeric(txtID_CLIENTE.Text) = True Then

            lblInfoCliente.Text = "Editando dados do cliente..."
            btnSave.Text = "Editar dados"

        Else

            lblInfoCliente.Text = "Cadastrando novo cliente..."

        End If

        ' These calls run in this order on every change to the client ID, even when the ID is
        ' blank or not numeric.
        GetData_Client()

        GetData_ProjClient()

        FillCbo_ProjCliente()

        ' FillData_ProjAcomp is called here on every change, whereas the follow-up handler calls
        ' it only when its table is Nothing.
        FillData_ProjAcomp()

        GetData_ProjAcomp()

    End Sub

End Class
