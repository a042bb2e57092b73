' Declares the form's shared state: a config file name, a default height value, five empty
' DataTables and a LibraryError instance whose events the class can handle. It also declares the
' Label, TextBox, Panel and GroupBox fields that the form's code reads and writes. The constructor
' calls InitializeComponent, and Dispose releases the components container before passing disposal
' to the base Form.
Option Explicit On
Imports Galravan.Library.Log

Partial Friend Class frmParaRaio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds only a bare file name with no directory, so any code that opens it as a path resolves
    ''' it against the process's current directory.
    ''' </summary>
    Dim gsDratevioCFG As String = "Dratevio.cfg"
    ''' <summary>
    ''' Each DataTable field is created empty when the form is constructed, so code can reference it
    ''' without a null check before any columns or rows are loaded.
    ''' </summary>
    Dim Dt_APARCAPT As New DataTable
    ''' <summary>
    ''' Starts at 3 and is typed Decimal, so fractional values such as 3.5 keep their exact decimal
    ''' digits instead of suffering binary rounding.
    ''' </summary>
    Dim AlturaPadrao As Decimal = 3
    Dim DtB2 As New DataTable
    Dim DtPlano As New DataTable
    Dim Dt_ApwrSpda_EstrutCalc As New DataTable
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to this object's events, and a new
    ''' instance is created for every form instance.
    ''' </summary>
    Friend WithEvents LibraryError As New Galravan.Library.Log.LibraryError

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Do Windows Form Designer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call; when Disposing is
        ' False, other managed objects may already have been finalized, so only the base call
        ' runs.
        If Disposing Then
            ' Checking for Nothing avoids a NullReferenceException when no components container
            ' was ever assigned.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs whatever Disposing is, so the base Form always releases its window handle and child
        ' controls.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' These control fields stay Nothing until InitializeComponent assigns them, so any handler
    ''' that touches one before then throws. They are Public, but because the class is Friend they
    ''' are reachable only inside this assembly.
    ''' </summary>
    Public WithEvents txtY_Isolada As System.Windows.Forms.TextBox
    Public WithEvents Label100 As System.Windows.Forms.Label
    Public WithEvents Label102 As System.Windows.Forms.Label
    Public WithEvents Label101 As System.Windows.Forms.Label
    Public WithEvents picQuadra As System.Windows.Forms.Panel
    Public WithEvents txtCodTPlano As System.Windows.Forms.TextBox
    Public WithEvents txtRaio_Torre As System.Windows.Forms.TextBox
    Public WithEvents Label81 As System.Windows.Forms.Label
    Public WithEvents Label80 As System.Windows.Forms.Label
    Public WithEvents Label79 As System.Windows.Forms.Label
    Public WithEvents picTorre As System.Windows.Forms.Panel
    Public WithEvents txtAlt As System.Windows.Forms.TextBox
    Public WithEvents txtLarg As System.Windows.Forms.TextBox
    Public WithEvents txtComp As System.Windows.Forms.TextBox
    Public WithEvents TXTnIVEL As System.Windows.Forms.TextBox
    Public WithEvents txtCodPlano As System.Windows.Forms.TextBox
    Public WithEvents txtY_Area As System.Windows.Forms.TextBox
    Public WithEvents txtX_Area As System.Windows.Forms.TextBox
    Public WithEvents Label86 As System.Windows.Forms.Label
    Public WithEvents Label85 As System.Windows.Forms.Label
    Public WithEvents Label84 As System.Windows.Forms.Label
    Public WithEvents Label83 As System.Windows.Forms.Label
    Public WithEvents Label82 As System.Windows.Forms.Label
    Public WithEvents picAreaIsolada As System.Windows.Forms.Panel
    Public WithEvents txtY_CCaixa As System.Windows.Forms.TextBox
    Public WithEvents txtX_CCaixa As System.Windows.Forms.TextBox
    Public WithEvents txtAlt_CCaixa As System.Windows.Forms.TextBox
    Public WithEvents Label99 As System.Windows.Forms.Label
    Public WithEvents Label98 As System.Windows.Forms.Label
    Public WithEvents Label97 As System.Windows.Forms.Label
    Public WithEvents Label96 As System.Windows.Forms.Label
    Public WithEvents _Label11_11 As System.Windows.Forms.Label
    Public WithEvents Label95 As System.Windows.Forms.Label
    Public WithEvents Label94 As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents txtDist_Obj As System.Windows.Forms.TextBox
    Public WithEvents txtAltura1_Perfil As System.Windows.Forms.TextBox
    Public WithEvents txtAltura2_Perfil As System.Windows.Forms.TextBox
    Public WithEvents Label93 As System.Windows.Forms.Label
    Public WithEvents Label92 As System.Windows.Forms.Label
    Public WithEvents Label91 As System.Windows.Forms.Label
    Public WithEvents Label90 As System.Windows.Forms.Label
    Public WithEvents Label89 As System.Windows.Forms.Label
    Public WithEvents Label88 As System.Windows.Forms.Label
    Public WithEvents Label87 As System.Windows.Forms.Label
    Public WithEvents picPerfil As System.Windows.Forms.Panel
    Public WithEvents Label64 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label70 As System.Windows.Forms.Label
    Public WithEvents Label69 As System.Windows.Forms.Label
    Public WithEvents Label68 As System.Windows.Forms.Label
    Public WithEvents Label67 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents txtAneis As System.Windows.Forms.TextBox
    Public WithEvents txtEletrodo As System.Windows.Forms.TextBox
    Public WithEvents txtEletro As System.Windows.Forms.TextBox
    Public WithEvents txtNT As System.Windows.Forms.TextBox
    Public WithEvents txtNC As System.Windows.Forms.TextBox
    Public WithEvents txtNL As System.Windows.Forms.TextBox
    Public WithEvents txtEsp As System.Windows.Forms.TextBox
    Public WithEvents Label119 As System.Windows.Forms.Label
    Public WithEvents LBLInfo As System.Windows.Forms.Label
    Public WithEvents _Label11_24 As System.Windows.Forms.Label
    Public WithEvents _Label11_23 As System.Windows.Forms.Label
    Public WithEvents _Label11_22 As System.Windows.Forms.Label
    Public WithEvents _Label11_21 As System.Windows.Forms.Label
    Public WithEvents _Label11_20 As System.Windows.Forms.Label
    Public WithEvents _Label11_17 As System.Windows.Forms.Label
    Public WithEvents Label117 As System.Windows.Forms.Label
    Public WithEvents Label116 As System.Windows.Forms.Label
End Class
