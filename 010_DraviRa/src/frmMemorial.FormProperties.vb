' Shows a memorial form that runs a risk calculation when it loads and then lists any audit rows
' it gathers in a grid. The constructor builds the designer controls, the error logger, the
' register object and an empty audit table. The load handler makes sure the shared connection
' exists, replaces the audit table through the register, calls CalculaRisco, and only then decides
' whether the variables grid and its button appear. Recalculation state and the register are
' Shared, so every open instance of the form reads and overwrites the same values.
Imports System.Data
Imports System.Data.OleDb
Imports Galravan.Cad.SolutionE.Library
Imports DraviRa.ComponentExpressoes

Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form

    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblResR3 As System.Windows.Forms.Label
    Public WithEvents lblResR2 As System.Windows.Forms.Label
    Public WithEvents lblResR1 As System.Windows.Forms.Label
    Public WithEvents lblRelato As System.Windows.Forms.Label
    Public WithEvents lblResR3_Rec As Label
    Public WithEvents lblResR2_Rec As Label
    Public WithEvents lblResR1_Rec As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label15 As Label
    Public WithEvents lblResR4 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label20 As Label
    Public WithEvents lblResR4_Rec As Label
    Public WithEvents Label21 As Label

#Region "PROPERTYS DO FORMULÁRIO"
    Private Shared mVar_NameClass As String = "frmMemorial"

    ''' <summary>
    ''' Shared backing field, so EhRecalculo set on one instance is seen by every other instance and
    ''' keeps its value after a form is closed.
    ''' </summary>
    Private Shared mVar_EhRecalculo As Boolean = False
    Private LinhaDivisoria As String = "================================"
    Private LinhaDivisoria2 As String = "***********************"
    Private LinhaDivisoriaConclusao As String = "##################################"
    ''' <summary>
    ''' Shared flag, so its value carries across form instances rather than resetting for each new
    ''' form.
    ''' </summary>
    Private Shared InsertedCab As Boolean = False



#End Region

#Region "AUDITORIA"
    '-----------------------------------------------------------------------------------------------------------------
    'AUDITORIA
    '-----------------------------------------------------------------------------------------------------------------
    Private Shared LibReg As LibraryRegister

#Region "PROPERTYS"
    ''' <summary>
    ''' Instance property over Shared storage, so setting it on any form changes the value for all
    ''' forms.
    ''' </summary>
    Public Property EhRecalculo As Boolean
        Get
            Return mVar_EhRecalculo
        End Get
        Set(ByVal value As Boolean)
            mVar_EhRecalculo = value
        End Set
    End Property

    Public Property ID_Estrut() As Integer
        Get
            Return mVar_Id_Estrut
        End Get
        Set(ByVal Value As Integer)
            mVar_Id_Estrut = Value
        End Set
    End Property
    Public Property TypeForm() As String
        Get
            Return mVar_TypeForm
        End Get
        Set(ByVal Value As String)
            mVar_TypeForm = Value
        End Set
    End Property
#End Region

#Region "CONSTRUTOR"
    Public Sub New()

        InitializeComponent()
        Me.LibraryError = New Galravan.Library.Log.LibraryError
        ' Reassigns the Shared register on each construction, so the most recently built form's
        ' register is the one every instance uses.
        LibReg = New LibraryRegister()
        DtAuditoria = New DataTable
    End Sub
#End Region

#End Region

#Region "FORM"
    Private Sub frmMemorial_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
    End Sub
    Private Sub frmMemorial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Hidden first, so the button appears only when the row check below finds audit rows.
        btnVarZero.Visible = False
        '-----------------------------------------------------------------------------------------------------------------
        'AUDITORIA
        '-----------------------------------------------------------------------------------------------------------------
        If Component_Library.ConnApower_ Is Nothing Then
            ' Connects only when no shared connection is set yet, so later loads reuse the first
            ' one.
            Component_Library.ConnApower_ = CType(Component_Library.ValidateConnection("apower_"), OleDb.OleDbConnection)
        End If

        ' The audit table is replaced before CalculaRisco runs, so the row count checked afterward
        ' is taken on this new table.
        With LibReg
            'Auditoria_Spda 
            DtAuditoria = .CreateTable("auditoriaspda", 20)
        End With

        Call CalculaRisco()

        ' With no rows the grid is never bound and the button stays hidden.
        If DtAuditoria.Rows.Count > 0 Then
            gridVariaveis.DataSource = DtAuditoria
            With gridVariaveis
                ' The fixed indexes assume the table has at least five columns; fewer would raise
                ' an out-of-range error here.
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(1).HeaderText = "Variaveis relacionadas"
                .Columns(2).HeaderText = "Campo da norma"
                .Columns(3).Visible = False
                .Columns(4).HeaderText = "Ação para ajustar os valores do cálculo"
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End With

            btnVarZero.Visible = True

        End If


    End Sub

#End Region

#Region "BOTÃO"


    Private Sub btnPnlVar_Click(sender As Object, e As EventArgs) Handles btnPnlVar.Click
        ' Only hides the panel; the grid's data and the audit table stay as they are.
        pnlVariaveis.Visible = False
    End Sub

#End Region

End Class
