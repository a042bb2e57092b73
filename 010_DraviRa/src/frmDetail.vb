' Holds the Windows Forms designer half of frmDetail: its Dispose override, the designer component
' container, the WithEvents controls, and private fields for business-layer objects, library
' helpers and DataTable or DataView data.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports JalriRa
Imports System.Drawing.Imaging
Imports System.IO.MemoryStream
Imports Galravan.Library.Component
Imports Galravan.CadSolution.Table
Imports Galravan.Library.Relato

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetail
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call; during finalization
            ' (disposing False) it is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the class attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents txtCodEleSel As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents btnSelectDwg As Button
    Friend WithEvents PicDetailCad As PictureBox
    Friend WithEvents btnGDetail As Button
    Friend WithEvents btnCloseCad As Button
    Friend WithEvents btnDeleteDetail As Button
    Friend WithEvents btnSaveDetail As Button
    Friend WithEvents btnNewDetail As Button
    Friend WithEvents txtDescRes As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtDwgPath As TextBox
    Friend WithEvents OpenDialog As OpenFileDialog
    Friend WithEvents rdoTypeTubTrecho As RadioButton
    Friend WithEvents rdoTypeTubFull As RadioButton

    Private LibError As LibraryError
    Private AeleBaseBLL As AeleBaseBLL
    Private LibComp As LibraryComponent
    Private DvAeleBase As DataView
    Private DtAeleGrp As DataTable
    Private DtAeleClas As DataTable
    Private LibSymbol As LibrarySymbol
    Private AeleCompBLL As AeleCompBLL
    Private DtAeleComp As DataTable
    Private AeleInsuBLL As AeleInsuBLL
    Private DtAeleInsu As DataTable
    Private AeleClasBLL As AeleClasBLL
    Private AeleConjBLL As AeleConjBLL
    Private LibCad As LibraryCad

    Private DtAeleBaseFull As DataTable


    ''' <summary>
    ''' Shared, so these two values are common to every frmDetail instance rather than kept per
    ''' form.
    ''' </summary>
    Private Shared mVar_CodGrp As Integer
    Private Shared mVar_GRPACTIVATE As Boolean

End Class
