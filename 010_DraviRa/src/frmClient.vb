' Declares the fields behind a Windows Forms dialog: the disposal override, the designer's
' component container, the controls bound with WithEvents, and state shared by every instance of
' the form. Dispose releases the designer-owned components first and then hands off to the base
' Form. The Shared fields hold an integer id and three DataTables, which outlive any single form
' instance. The business-object fields start as Nothing until code assigns them.
Imports Galravan.Library.Log


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the components container
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects must
            ' not be touched. The container stays Nothing when no components were added to it.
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
    ''' WithEvents lets handler methods attach through Handles clauses. Assigning a new control to
    ''' one of these fields moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnMemorial As Button
    Friend WithEvents txtID_CLIENTE As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label30 As Label
    Friend WithEvents pnlFind As Panel
    Friend WithEvents btnSelect As Button
    Friend WithEvents btnCloseFind As Button
    Friend WithEvents txtInfoClient As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents cboClient As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents lblTitfind As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents lblInfoCliente As LinkLabel
    Friend WithEvents lblQtdDesenho As Label
    Friend WithEvents lblQtdProjeto As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents lblCliente As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents cboDwgProj As ComboBox
    Friend WithEvents Label36 As Label
    Friend WithEvents btnNewAcomp As Button
    Friend WithEvents pnlAcomp As Panel
    Friend WithEvents Label37 As Label
    Friend WithEvents btnCancelAcomp As Button
    Friend WithEvents btnDelAcomp As Button
    Friend WithEvents btnSaveAcomp As Button
    Friend WithEvents Label40 As Label
    Friend WithEvents txtID_Acomp As TextBox
    Friend WithEvents txtDes_Acomp As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents txtDes_Resp As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents txtDt_Acomp As MaskedTextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents chkIdt_Ativo As CheckBox
    Friend WithEvents txtNum_Horas As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents lblInfoAcomp As LinkLabel
    Friend WithEvents txtPrjNomeDwg As TextBox
    Friend WithEvents txtIdProj_Acomp As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents lblInfoSave As LinkLabel
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents txtTotalHoras As TextBox
    Friend WithEvents Label49 As Label

    ''' <summary>
    ''' These Shared fields belong to the class, not to one form. Every open frmClient reads and
    ''' writes the same values, and the values remain after a form closes.
    ''' </summary>
    Private Shared mVar_Id_Cliente As Integer
    Private Shared mVar_Dt_GalravanCli As DataTable
    Private Shared mVar_Dt_GalravanDef As DataTable
    Private Shared mvar_Dt_GalravanAcomp As DataTable
    Private Shared mVar_Id As Integer

    'Declaração de variáveis de erros
    Private LibError As LibraryError

    'Declaração dos objetos de negócios
    Private GalravanCliBLL As JalriRa.GalravanCliBLL
    Private GalravanDESBLL As JalriRa.GalravanDesBLL

    Private GalravanACompBLL As JalriRa.GalravanACompBLL
End Class
