' Shows the results of a photovoltaic calculation for printing: a header table and a monthly table
' of month, generation in kWh/month and savings in R$, each in its own grid. The caller sets both
' DataTables and ID_FORM through the properties before showing the form, because Load reads the
' tables at once. The Draw button hides the result and initial-data forms, hands both tables to
' LibraryTable.FormatarTabela_LayoutFotoV and hides this dialog. Every handler catches its own
' exceptions and reports them through LibError with its own identifier.
Imports Galravan.Library.Log
Imports Galravan.Library.Db
Imports Galravan.Library.Component
Imports Galravan.CadSolution.Table
Imports System.Data.OleDb
Public Class frm_FotoV_Print

    ''' <summary>
    ''' These fields are Shared, so each instance of the form reads and writes the same values, and
    ''' setting a property on one instance changes what every other instance shows.
    ''' </summary>
    Private Shared mVar_Id_Form As String
    Private Shared mVar_Dt_Geracao As DataTable
    Private Shared mVar_Dt_Cabecalho As DataTable

    Dim LibError As New LibraryError
    Dim LibComp As New LibraryComponent

    ''' <summary>
    ''' Passed as the class name in every error report from this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = ""


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Must hold at least one row and four columns, since Load reads Rows(0) and sets up Columns(0)
    ''' to Columns(3).
    ''' </summary>
    Public Property Dt_Geracao As DataTable
        Get
            Return mVar_Dt_Geracao
        End Get
        Set(value As DataTable)
            mVar_Dt_Geracao = value
        End Set
    End Property
    ''' <summary>
    ''' Must hold at least four columns; Load labels the first two and hides the third and fourth.
    ''' </summary>
    Public Property Dt_Cabecalho As DataTable
        Get
            Return mVar_Dt_Cabecalho
        End Get
        Set(value As DataTable)
            mVar_Dt_Cabecalho = value
        End Set
    End Property
    Public Property ID_FORM As String
        Get
            Return mVar_Id_Form
        End Get
        Set(value As String)
            mVar_Id_Form = value
        End Set
    End Property

#Region "Form Controls"
    ''' <summary>
    ''' Hides the two other photovoltaic forms only when their instances exist, so drawing works
    ''' even if either was never opened.
    ''' </summary>
    Private Sub btnDraw_Click(sender As Object, e As EventArgs) Handles btnDraw.Click
        Try

            If frm_FotoVResultado IsNot Nothing Then
                frm_FotoVResultado.Hide()
            End If

            If frm_FotoVInitialData IsNot Nothing Then
                frm_FotoVInitialData.Hide()
            End If


            Dim LibTable As New LibraryTable
            With LibTable
                .FormatarTabela_LayoutFotoV("FotoVoltaico - Teste", "", mVar_Dt_Cabecalho, mVar_Dt_Geracao)
                ' Sets Cancel even after a successful draw, so a caller using ShowDialog gets the
                ' same result here as from Close. Hide keeps the instance alive, unlike btnClose.
                Me.DialogResult = DialogResult.Cancel
                Me.Hide()
            End With

        Catch ex As Exception
            ' Any failure, including one thrown inside the table builder, is reported with
            ' identifier frm_FotoV_Print005 and does not reach the caller.
            LibError.CreateErrorGalravan(ex, "Restrição ao desenhar a tabela com os resultados dos cálculos - FotoVoltaico - " & ex.Message, False,
                                  mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Print005", False, "", "suporte@fornecedor.example", False)

        End Try
    End Sub

    ''' <summary>
    ''' Disposes the form instead of hiding it, so this instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()

    End Sub
#End Region

#Region "Formulario"

    Private Sub frm_FotoV_Print_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            gridPrincCab.DataSource = mVar_Dt_Cabecalho
            ' If Dt_Geracao is Nothing or has no rows, this line throws and control jumps to the
            ' catch with identifier frm_FotoV_Print004 before GridPrint is bound.
            Dim Col_Row As DataRow = mVar_Dt_Geracao.Rows(0)
            Dim Col As DataView = New DataView(mVar_Dt_Geracao)

            GridPrint.DataSource = mVar_Dt_Geracao

            With Me.gridPrincCab
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells


                ' Header column sorting is turned off, so rows keep the order they have in the
                ' DataTable.
                .Columns(0).HeaderText = ""
                .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(1).HeaderText = "Resultados"
                .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

                .Columns(2).Visible = False
                .Columns(3).Visible = False
            End With

            ' Month, generation and savings columns are relabelled and made unsortable so the
            ' months stay in table order; the fourth column is hidden.
            With Me.GridPrint
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

                .Columns(0).HeaderText = "Mês. Referência"
                .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(1).HeaderText = "Geração(KWh/mês)"
                .Columns(2).HeaderText = "Economia(R$)"
                .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(3).Visible = False
            End With

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações para imprimir os resultados - " & ex.Message, False,
                                      mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Print004", False, "", "suporte@fornecedor.example", False)

        End Try
    End Sub

#End Region

#Region "Metodos Genericos"
    ''' <summary>
    ''' Walks only the direct children of the form, not controls inside containers. The name
    ''' comparison ignores case. Checkboxes are set to checked, not cleared.
    ''' </summary>
    Private Sub GALRAVAN_ClearFields(Optional ExcludeComponent As String = "")

        For Each item As Control In Me.Controls
            If item.Name.ToLower <> ExcludeComponent.ToLower Then

                ' Matching on the exact runtime type name means only plain TextBox, CheckBox and
                ' ComboBox controls match, not subclasses of them.
                Select Case item.GetType.Name.ToLower

                    Case "textbox".ToLower

                        CType(item, TextBox).Text = ""

                    Case "checkbox".ToLower

                        CType(item, CheckBox).Checked = True


                    Case "combobox".ToLower

                        CType(item, ComboBox).SelectedValue = -1

                End Select

            End If
        Next
    End Sub


    ''' <summary>
    ''' Always returns False, so GALRAVAN_SaveData returns False before either confirmation prompt
    ''' appears.
    ''' </summary>
    Private Function GALRAVAN_ValidateFields() As Boolean

        Return False

    End Function

    ''' <summary>
    ''' CodReg is not used. The method only sets shorter header texts than Load does and returns
    ''' True, boxed as Object.
    ''' </summary>
    Public Function GALRAVAN_GetData(ByVal CodReg As Integer) As Object
        Try

            With Me.gridPrincCab
                .Columns(0).HeaderText = ""
                .Columns(1).HeaderText = "Resultados"
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            End With


            With Me.GridPrint
                .Columns(0).HeaderText = "Mês"
                .Columns(1).HeaderText = "Geração"
                .Columns(2).HeaderText = "Economia"
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            End With

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False,
                                  mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Print001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The returned Object holds a Boolean. A CodReg of zero or less gets the "save new" prompt and
    ''' a positive one gets the "edit" prompt; No at either prompt returns False.
    ''' </summary>
    Public Function GALRAVAN_SaveData(ByVal CodReg As Integer) As Object
        Try

            If GALRAVAN_ValidateFields() = False Then
                Return False
            End If

            If CodReg <= 0 Then

                If MsgBox("Deseja SALVAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                    Return False
                End If

            Else

                If MsgBox("Deseja EDITAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then
                    Return False
                End If

            End If


            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False,
                                  mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Print002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A CodReg of zero or less is refused with a message before any confirmation or database
    ''' access.
    ''' </summary>
    Public Function GALRAVAN_DeleteData(ByVal CodReg As Integer) As Object
        Try


            If CodReg <= 0 Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.Information, "Excluir dados")
                Return False
            End If

            If MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" & vbCr & "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If

            Dim sSQL As String = ""
            Dim Registros As Integer = 0

            sSQL = "Delete * From "
            sSQL = sSQL & " Where = " & CodReg


            Dim cmd As New OleDb.OleDbCommand

            With cmd
                .CommandText = sSQL
                .CommandType = CommandType.Text
                ' ExecuteNonQuery requires ConnApower_ to be open already; a closed connection
                ' throws and the catch returns False.
                .Connection = ConnApower_
                Registros = .ExecuteNonQuery()
            End With


            Return True

        Catch ex As Exception
            ' Errors here are reported with the same identifier as GALRAVAN_SaveData.
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False,
                                  mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Print002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only makes sure LibComp exists and returns True; no combo box is filled.
    ''' </summary>
    Public Function GALRAVAN_FillCbo() As Object
        Try

            If LibComp Is Nothing Then
                LibComp = New LibraryComponent
            End If

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False,
                                  mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Print003", False, "", "suporte@fornecedor.example", False)

            Return False
        End Try
    End Function

#End Region

End Class
