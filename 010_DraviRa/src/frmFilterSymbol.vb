' Windows form that lets the user pick an element class and shows that class's attributes in a
' grid. On load it reads the ApwrProp and ApwrPropClas tables through the ConnApower_ OleDb
' connection, then fills the class combo through LibReg. Choosing a class clears the grid and
' calls FillGridAtt with the selected code. Errors are reported through LibError with a distinct
' code per method, not thrown.
Imports Galravan.Library
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Public Class frmFilterSymbol
#Region "Objetos e Declarações || ial_All..."
    Inherits System.Windows.Forms.Form

    Private LibError As LibraryError
    Private LibComp As LibraryComponent
    Private LibReg As LibraryRegister

    ''' <summary>
    ''' Passed to every error report so it names this form as the source.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmFilterSymbol"

    ''' <summary>
    ''' Cache of the class list: Nothing means not loaded yet, so FillCboClass knows whether to pass
    ''' a table back in.
    ''' </summary>
    Dim DtAeleClas As DataTable = Nothing
    Dim DtApwrPropClas_ As New DataTable
    Dim DtApwrProp_ As New DataTable
#End Region

#Region "Objetos e Declarações || ial_Private..."

#End Region

#Region "Métodos || ial_Public..."
    Public Sub New()
        InitializeComponent()
        LibError = New LibraryError
        LibComp = New LibraryComponent
        LibReg = New LibraryRegister
    End Sub

    Private Sub cboAeleClas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAeleClas.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The grid is cleared first so rows from the previous class never remain. Only a numeric,
    ''' non-zero value fills it, so "0" or a non-numeric value leaves it empty. AndAlso stops before
    ''' ToString when IsNumeric is False, which covers a Nothing selection.
    ''' </summary>
    Private Sub cboAeleClas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboAeleClas.SelectedValueChanged
        GridAtt.DataSource = Nothing

        If IsNumeric(cboAeleClas.SelectedValue) AndAlso cboAeleClas.SelectedValue.ToString <> "0" Then
            FillGridAtt(cboAeleClas.SelectedValue)
        End If
    End Sub

    Private Sub frmFilterSymbol_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Carrega os dados existentes
        Try
            ' Properties are ordered by description, ascending.
            Dim DaApwrProp As New OleDb.OleDbDataAdapter("Select * From ApwrProp Order By Des_Description ASC", ConnApower_)
            DaApwrProp.Fill(DtApwrProp_)
            DaApwrProp = Nothing

            DaApwrProp = New OleDb.OleDbDataAdapter("Select * From ApwrPropClas", ConnApower_)
            DaApwrProp.Fill(DtApwrPropClas_)

            ' The combo is filled only after both tables load; any failure above skips it and
            ' reports frmFilterSymbol002.
            FillCboClass()
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Ocorrência de restrição ao carregar os dados do formulário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmFilterSymbol002", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Declared without a type, so it returns True or False as Object instead of raising errors.
    ''' </summary>
    Public Function FillCboClass()
        Try
            With LibReg
                'Popula o combo com as classes existentes
                If DtAeleClas Is Nothing Then
                    DtAeleClas = New DataTable
                    DtAeleClas = .FillCbo_AeleClas(cboAeleClas, "ClasDes", "CodClas", Nothing, False, True)
                Else
                    ' Later calls hand the cached table back instead of Nothing.
                    .FillCbo_AeleClas(cboAeleClas, "ClasDes", "CodClas", DtAeleClas, False, True)
                End If
            End With

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Ocorrência de restrição - Carregando lista de objetos a serem consultados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmFilterSymbol001", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function

    Public Function FillGridAtt(CodClas As String)
        Try

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Ocorrência de restrição - Carregando lista de atributos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmFilterSymbol003", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function
#End Region

#Region "Métodos || ial_Private..."

#End Region
End Class
