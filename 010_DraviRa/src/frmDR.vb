' Designer-side half of the frmDR form: it declares the form's panels, list box, labels, text
' boxes and buttons plus several DataTable fields, and releases the designer's component container
' when the form is disposed. The fields are only declared here, so each stays Nothing until other
' code of the class assigns it.
Imports Galravan.Library.Component
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDR
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True);
            ' on the finalizer path, or when no container was created, this step is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, this runs even if disposing the container throws, so the base Form
            ' always gets its own cleanup with the same disposing value.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class bind to these controls through Handles
    ''' clauses, and Friend makes them reachable anywhere in the assembly.
    ''' </summary>
    Friend WithEvents btnCancelCurve As System.Windows.Forms.Button
    Friend WithEvents txtDispSelCurva As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlDisp As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtDisj As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCorrente As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnSaveDisp As System.Windows.Forms.Button
    Friend WithEvents btnCancelDisp As System.Windows.Forms.Button
    Friend WithEvents txtDispositivo As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lstTipoDisp As System.Windows.Forms.ListBox
    Friend WithEvents lblInfoDisp As System.Windows.Forms.Label
    Friend WithEvents txtTensao As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtCapacidade As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtRuptura As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtDispDr As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtFatorCaract As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txt5seg As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCodele As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtAction As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes these tables Private; none is created here, so reading one before
    ''' it is assigned throws a NullReferenceException.
    ''' </summary>
    Dim DtDr As DataTable
    Dim DtTensao As DataTable
    Dim DtAELEDPI2T As DataTable
    Dim DtAELEDPpropriedades As DataTable

#Region "DECLARAÇÕES"
    ''' <summary>
    ''' Held per form instance and, like the table below, Nothing until assigned.
    ''' </summary>
    Private LibraryError As LibraryError
    Private DtAeleBase As DataTable

#End Region
End Class
