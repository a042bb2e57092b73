' Sets up frmDimens: the constructor resets the form's working state (tables, flags, QuadroAtual,
' Area) before InitializeComponent builds the controls, and the Disposed handler clears
' Frm_Dimens.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports TORROTIX
Imports APWRPANI
Imports APWRCON
Imports APWRIPOT
Imports APWRPAED
Imports APWRPANV
Imports APWRFUTI
Imports APWRVIS
Imports APWRDEM
Imports APWRPASI
Imports APWRLOGCAL
Imports Galravan.Library.Component.Utils
Imports System.Math
Imports System.Drawing.Color
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Galravan.Library.Component
Imports Autodesk.AutoCAD.EditorInput
Imports System.Management

Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

    Private Shared mVar_NameClass As String = "frmDimens"

    Public Sub New()
        MyBase.New()

        Diretorio = Component_Library.GetAppInstall
        LibError = New LibraryError

        IsCalculateDr = True

        ' TabAeleSoma and TabAeleDps start as Nothing, while TabAeleBaseProt and tabAeleSMin start
        ' as empty DataTables, so code reading them must handle both cases.
        TabAeleSoma = Nothing
        TabAeleBaseProt = New DataTable
        tabAeleSMin = New DataTable
        QuadroAtual = ""
        TabAeleDps = Nothing
        FormLoaded = False
        Area = 0

        InitializeComponent()
        LibError = New LibraryError()

    End Sub

    Private Sub frmDimens_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Once the form is disposed, Frm_Dimens no longer points at it.
        Frm_Dimens = Nothing
    End Sub

End Class
