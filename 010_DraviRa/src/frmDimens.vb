' Declares the designer-generated half of a Windows Forms dialog: the control fields it exposes
' with WithEvents, a Dispose override that releases designer-owned components before the base form
' cleans up, and a set of instance and shared fields holding tables, views, rows and flags. Public
' fields can be read and replaced by code outside the class, while the Private and Shared ones are
' reachable only from within frmDimens.
Imports JalriRa
Imports Galravan.Library.Interface
Imports Galravan.Library

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the form's handle and child controls are still released.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), because
            ' on the finalizer path other managed objects may already have been collected. The
            ' Nothing check covers a form that has no designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
    ''' new control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstQuadro As System.Windows.Forms.TreeView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labFase As System.Windows.Forms.Label
    Friend WithEvents cmbFase As System.Windows.Forms.ComboBox
    Friend WithEvents chkCons As System.Windows.Forms.CheckBox
    Friend WithEvents chkDem As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDemTodos As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents tabDimens As System.Windows.Forms.TabControl
    Friend WithEvents tabGeral As System.Windows.Forms.TabPage
    Friend WithEvents tabDr As System.Windows.Forms.TabPage
    Friend WithEvents tdbGeral As System.Windows.Forms.DataGridView
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdDesenhar As System.Windows.Forms.Button
    Friend WithEvents cmdSecao As System.Windows.Forms.Button
    Friend WithEvents cmdErros As System.Windows.Forms.Button
    Friend WithEvents panCons As System.Windows.Forms.Panel
    Friend WithEvents cmbCriCons As System.Windows.Forms.ComboBox
    Friend WithEvents labCriCons As System.Windows.Forms.Label
    Friend WithEvents cbdProtecao As System.Windows.Forms.ComboBox
    Friend WithEvents labProtecao As System.Windows.Forms.Label
    Friend WithEvents tdgQuadros As System.Windows.Forms.DataGridView
    Friend WithEvents cbdDispositivoDraft As System.Windows.Forms.ComboBox
    Friend WithEvents tdgComp As System.Windows.Forms.DataGridView
    Friend WithEvents tabDps As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optSoma As System.Windows.Forms.RadioButton
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Option7 As System.Windows.Forms.RadioButton
    Friend WithEvents Option6 As System.Windows.Forms.RadioButton
    Friend WithEvents Option5 As System.Windows.Forms.RadioButton
    Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlLoad As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkAllQdc As System.Windows.Forms.CheckBox
    Friend WithEvents lblInfoCompl As System.Windows.Forms.Label
    Friend WithEvents btnCriterios As System.Windows.Forms.Button
    Friend WithEvents cmdCalc As System.Windows.Forms.Button
    Friend WithEvents btnSaveDPS As System.Windows.Forms.Button
    Friend WithEvents btnDeleteDps As System.Windows.Forms.Button
    Friend WithEvents optQdcAll As System.Windows.Forms.RadioButton
    Friend WithEvents optQdc As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lstDps As System.Windows.Forms.ListBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblQuadro As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnDispDr As System.Windows.Forms.Button
    Friend WithEvents panCombos As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label

    ''' <summary>
    ''' Until it is assigned, this String is Nothing, not an empty string.
    ''' </summary>
    Private Diretorio As String
    ''' <summary>
    ''' These Boolean flags start False for every new instance of the form.
    ''' </summary>
    Private CalcRepeticoes As Boolean
    Private SomAgrup As Boolean
    Private ExecutaSomaFinal As Boolean
    ''' <summary>
    ''' Shared, so this flag and the next one belong to the class rather than to one form: a value
    ''' set by one instance is seen by every other open or later instance.
    ''' </summary>
    Private Shared bPosicionaRecord As Boolean
    Private Shared mbCalcSecao As Boolean
    Private LibError As LibraryError
#Region "Variáveis Gerais"
    ''' <summary>
    ''' Dim at class level declares a Private field.
    ''' </summary>
    Dim IsCalculateDr As Boolean
    ''' <summary>
    ''' These tables are Public, so code outside the form can read or replace them, and each one
    ''' starts as Nothing.
    ''' </summary>
    Public TabAeleSoma As DataTable
    Public TabAeleBaseProt As DataTable
    Public tabAeleSMin As DataTable
    Public QuadroAtual As String
    ''' <summary>
    ''' Each DataView starts as Nothing. Once set, it shows the rows of an underlying DataTable, and
    ''' edits made through the view change that table.
    ''' </summary>
    Public tabAeleCir2 As DataView
    Public tabAeleCir3 As DataView
    Public tabAeleCir4 As DataView
    Public tabAeleCir5 As DataView
    Public RsSoma5 As DataView
    Private TabAeleDps As DataTable
    Private FormLoaded As Boolean
    ''' <summary>
    ''' These DataRow fields start as Nothing, so reading a column through one before it is assigned
    ''' raises a NullReferenceException.
    ''' </summary>
    Public DrAeleCir As DataRow
    Public DrAeleBaseProt As DataRow
    ''' <summary>
    ''' This Integer field is 0 until it is assigned.
    ''' </summary>
    Public Area As Integer
#End Region
End Class
