' Designer half of a partial form class: it declares the form's labels, panels and button, public
' DataTable and DataView fields that other code can read or replace, private working state, and
' Win32 declarations for loading a library and a bitmap resource from it. Dispose releases the
' designer's component container before handing off to the base Form disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDimension
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is disposed only on explicit disposal (disposing True), since managed
            ' objects must not be touched during finalization, and it stays Nothing when the form
            ' holds no container-based components.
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
    ''' WithEvents lets Handles clauses attach to these controls; assigning a new control to a field
    ''' moves its handlers to that control.
    ''' </summary>
    Friend WithEvents labManeira As System.Windows.Forms.Label
    Friend WithEvents labF3 As System.Windows.Forms.Label
    Friend WithEvents labF2 As System.Windows.Forms.Label
    Friend WithEvents labF1 As System.Windows.Forms.Label
    Friend WithEvents labIpCorrigido As System.Windows.Forms.Label
    Friend WithEvents panMagnetico As System.Windows.Forms.Panel
    Friend WithEvents panHarmonicas As System.Windows.Forms.Panel
    Friend WithEvents panEsqAterramento As System.Windows.Forms.Panel
    Friend WithEvents cmdCCircuito As System.Windows.Forms.Button
    Friend WithEvents cmdMaioresInformacoes As System.Windows.Forms.Label
    Friend WithEvents pnlLoad As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

    ''' <summary>
    ''' With no initializers, these public tables and views start as Nothing until some caller
    ''' assigns them.
    ''' </summary>
    Public tabAeleBaseProt As DataTable
    Public tabAeleSMin As DataView
    Public tabAeleSMin_Original As DataTable
    Public tabAeleMan As DataView
    Public DatPadroniza As DataTable
    Public tabAeleEsq As DataView
    Public tabAeleEsq_Original As DataTable
    Public tabAeleBase As DataTable

#Region "Variáveis do Form"


    Private LibError As Galravan.Library.Log.LibraryError
    Private Dr As DataRow
    Private LibComp As Galravan.Library.Component.LibraryComponent
    Private Const SecaoCFG As String = "DIMENSIONAMENTO"
    Dim mbActivate As Boolean
#End Region


#Region "Declaração de Funções da API"
    ''' <summary>
    ''' LoadLibraryA is the ANSI entry point, so the path string is marshalled as ANSI; IntPtr.Zero
    ''' signals failure, and each successful load needs a matching FreeLibrary.
    ''' </summary>
    Private Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As IntPtr
    Private Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As IntPtr) As Integer
    ''' <summary>
    ''' Handles are pointer-sized, so they move through these declarations and the Resource field as
    ''' IntPtr.
    ''' </summary>
    Private Declare Function LoadBitmap Lib "user32" Alias "LoadBitmapA" (ByVal hInstance As IntPtr, ByVal lpBitmapName As String) As IntPtr
#End Region

    Dim Calcula As Boolean
    Dim FazerBalanc As Boolean
    Dim DrAeleMan As DataRow
    Dim DrAeleBase As DataRow
    Dim DrAeleSMin As DataRow
    Dim DrAeleEsq As DataRow
    Dim DrAeleBaseProt As DataRow
    Dim DrAelePVal As DataRow
    Dim OldValue As Double
    Dim Resource As IntPtr
    Dim TempPadrao As Integer
    Dim CirMagPadrao As String


End Class
