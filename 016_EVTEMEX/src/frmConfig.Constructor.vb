' Declares the frmConfig Windows Forms dialog's constructor, its disposal and its control fields.
' The layout itself is built by InitializeComponent, which the constructor calls and which must
' finish before any control field below is used. The controls are declared WithEvents so handlers
' in the partial class can bind to them with Handles clauses. They are Public so other code can
' read and set them. Dispose releases the designer's components container along with the base
' form.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports System.Math


Imports Autodesk.AutoCAD.ApplicationServices
Imports System.Data.SqlClient
Imports Autodesk.AutoCAD.Runtime
Imports Galravan.Tabelas
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Text
Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts as an empty table, with no columns or rows, for each form instance.
    ''' </summary>
    Dim DtConfigTable As New DataTable
    Private m_IsDisposed As Boolean
    ''' <summary>
    ''' This initializer runs once per instance, right after MyBase.New() and before
    ''' InitializeComponent, so the value is already set when control setup runs.
    ''' </summary>
    Dim Diretorio As String = GALRAVAN_Library.GetAppInstall()

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The base Form constructor must run first. InitializeComponent then creates and places
        ' the controls, and until it returns every WithEvents field below is Nothing.
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed resources are released only on an explicit Dispose call. When Disposing is
        ' False, as in a finalizer call, only the base class cleanup runs.
        If Disposing Then
            ' The flag is set once and stays True, recording that managed disposal has happened.
            If Not m_IsDisposed Then m_IsDisposed = True
            ' components is the designer's container, and it may be Nothing when no component that
            ' needs disposal was added, hence the check.
            If components IsNot Nothing Then components.Dispose()
        End If
        ' This runs whatever Disposing is, so the base Form still releases its window handle and
        ' child controls.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' Assigning a new control to any of these WithEvents fields detaches its Handles-bound event
    ''' handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents labFormatoPapel As System.Windows.Forms.Label
    Public WithEvents labNomeDes As System.Windows.Forms.Label
    Public WithEvents labNomeProj As System.Windows.Forms.Label
    Public WithEvents labFormatoPapelT As System.Windows.Forms.Label
    Public WithEvents labNomeDesT As System.Windows.Forms.Label
    Public WithEvents labNomeProjT As System.Windows.Forms.Label
    Public WithEvents Frame19 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents cboPaletteQuadro As System.Windows.Forms.ComboBox
    Public WithEvents cboPaletteProj As System.Windows.Forms.ComboBox
    Public WithEvents cboEstiloMenu As System.Windows.Forms.ComboBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txtLayerCabDimens As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Image4 As System.Windows.Forms.PictureBox
    Public WithEvents labLayerDimens As System.Windows.Forms.Label
    Public WithEvents labCorBorDimens As System.Windows.Forms.Label
    Public WithEvents labCorCabDimens As System.Windows.Forms.Label
    Public WithEvents labTLinBorDimens As System.Windows.Forms.Label
    Public WithEvents labTLinCabDimens As System.Windows.Forms.Label
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents labConcessionaria As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtDisjuntor As System.Windows.Forms.TextBox
    Public WithEvents labDisjuntor As System.Windows.Forms.Label
    Public WithEvents Frame24 As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame25 As System.Windows.Forms.GroupBox
    Public WithEvents txtFatorQ As System.Windows.Forms.TextBox
    Public WithEvents txtTituloDimens As System.Windows.Forms.TextBox
    Public WithEvents labFatorQ As System.Windows.Forms.Label
    Public WithEvents labTituloDimens As System.Windows.Forms.Label
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Image5 As System.Windows.Forms.PictureBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox

End Class
