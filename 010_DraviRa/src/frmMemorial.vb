' Designer-side part of a Windows Forms form: it declares the form's controls, a Dispose override
' and class-level data fields. Controls are declared WithEvents so that methods elsewhere in the
' class can bind to their events through Handles clauses. The DataRow, DataTable and Decimal
' fields are plain class state that any member of the form can read or assign.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Galravan.Library.Log
Imports Library_ObviNix
Imports Galravan.Library.Relato
Imports System.Drawing.Printing
Imports Galravan.Library.Component
Imports System.Windows.Forms
Imports Microsoft.ReportViewer.WinForms
Imports System.Data
Imports System.Data.OleDb
Imports Galravan.CadSolution.Table
Imports Galravan.Library.Db

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone, and components is Nothing when no designer component was ever added to
            ' it.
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
    ''' With WithEvents, assigning a new control to one of these fields moves any Handles-bound
    ''' event handlers to the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents txtMemorial As System.Windows.Forms.RichTextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnSpda As System.Windows.Forms.Button
    Friend WithEvents lblR1 As System.Windows.Forms.Label
    Friend WithEvents lblR2 As System.Windows.Forms.Label
    Friend WithEvents lblR3 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubTitulo As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabResult As System.Windows.Forms.TabPage
    Friend WithEvents tabAnexo As System.Windows.Forms.TabPage
    Friend WithEvents txtAnexo As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents RDadosPrint As System.Windows.Forms.RichTextBox
    Friend WithEvents btnDraw As System.Windows.Forms.Button
    Friend WithEvents TabAjuste As System.Windows.Forms.TabPage
    Friend WithEvents txtAjustado As System.Windows.Forms.RichTextBox
    Friend WithEvents lblR3_Rec As System.Windows.Forms.Label
    Friend WithEvents lblR2_Rec As System.Windows.Forms.Label
    Friend WithEvents lblR1_Rec As System.Windows.Forms.Label
    ''' <summary>
    ''' These declarations use short type names, which resolve only because System.Windows.Forms is
    ''' imported at the top of the file.
    ''' </summary>
    Friend WithEvents pnLResultAjust As Panel
    Friend WithEvents btnConfig As Button
    Friend WithEvents pnlConfig As Panel
    Friend WithEvents chkAjustado As CheckBox
    Friend WithEvents rdoSimplificado As RadioButton
    Friend WithEvents rdoCompleto As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents chkread As CheckBox
    Friend WithEvents TxtMemorialSimplificado As RichTextBox
    Friend WithEvents RdoVisSimplificado As RadioButton
    Friend WithEvents RdoVisCompleto As RadioButton
    Friend WithEvents RDadosPrintSimplificado As RichTextBox
    Friend WithEvents btnVarZero As Button
    Friend WithEvents pnlVariaveis As Panel
    Friend WithEvents gridVariaveis As DataGridView
    Friend WithEvents btnPnlVar As Button
    Friend WithEvents lblR4 As Label
    Friend WithEvents lblR4_Rec As Label

    ''' <summary>
    ''' Each DataRow field holds a single row reference and stays Nothing until code assigns it, so
    ''' readers must check for Nothing first.
    ''' </summary>
    Private Dr_ESTRUT As DataRow
    Private Dr_ZONA As DataRow
    Private Dr_LINHAENERGIA As DataRow
    Private Dr_LINHADADOS As DataRow
    Private Dr_ESTRUTADJ As DataRow

    ''' <summary>
    ''' Holds a LibraryError instance at form level, so one reference is reachable from every member
    ''' of the class.
    ''' </summary>
    Private LibraryError As LibraryError

    ''' <summary>
    ''' A DataTable field, Nothing until assigned.
    ''' </summary>
    Private DtAuditoria As DataTable

    'Trazendo as tabelas para deixar em escopo global
    Private Dt_ApwrSpda_C3 As DataTable
    Private Dt_ApwrSpda_C4 As DataTable
    Private Dt_ApwrSpda_C5 As DataTable
    Private Dt_ApwrSpda_C6 As DataTable
    Private Dt_ApwrSpda_C2 As DataTable
    Private Dt_ApwrSpda_B6 As DataTable
    Private Dt_ApwrSpda_B9 As DataTable
    Private Dt_ApwrSpda_C8 As DataTable
    Private Dt_ApwrSpda_C12 As DataTable

    'Linhas divisorias para diferenciar Ambientes e Fases
    'Resultados Recuperados
    Private R1 As Decimal
    ''' <summary>
    ''' Like R1, fields R2 through R4 are Decimal, so they start at 0D and avoid the binary rounding
    ''' of Double, and a read before any assignment yields 0 rather than an error.
    ''' </summary>
    Private R2 As Decimal
    Private R3 As Decimal
    Private R4 As Decimal

End Class
