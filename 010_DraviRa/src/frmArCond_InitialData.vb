''' <summary>
''' Hosts six user controls in one panel and shows one at a time. The constructor creates them, the
''' Load handler adds them all to pnlUserControl through LoadAllUserControl_ArCond, and each button
''' handler brings its control to the front of the panel. Closing disposes the form, and the
''' Disposed handler then clears the module-level reference ModFramework2017.frm_ArCond_InitialData.
''' TipoForm reads and writes a Shared field, so its value is common to every instance of the form.
''' </summary>
Public Class frmArCond_InitialData

    Private Shared mVar_NameClass As String = "frmArCond_InitialData"

    ''' <summary>
    ''' Being Public Shared, this can be set directly without going through TipoForm, and a value
    ''' set through one instance is seen by all instances.
    ''' </summary>
    Public Shared mVar_TipoForm As String

    Private UserControl_Ambiente As UsrC_ArCond_Ambiente
    Private UserControl_Calculo As UsrC_ArCond_Calculo
    Private UserControl_CalorPessoa As UsrC_ArCond_CalorPessoa
    Private UserControl_Cobertura As UsrC_ArCond_Cobertura
    Private UserControl_CondExt As UsrC_ArCond_CondExt
    Private UserControl_Conforto As UsrC_ArCond_Conforto

    Private LibError As Galravan.Library.Log.LibraryError

    Public Sub New()

        InitializeComponent()

        ' Creating the controls here rather than in Load means the fields are already set when the
        ' click handlers and LoadAllUserControl_ArCond use them.
        UserControl_Conforto = New UsrC_ArCond_Conforto
        UserControl_Cobertura = New UsrC_ArCond_Cobertura
        UserControl_CondExt = New UsrC_ArCond_CondExt
        UserControl_Calculo = New UsrC_ArCond_Calculo
        UserControl_CalorPessoa = New UsrC_ArCond_CalorPessoa
        UserControl_Ambiente = New UsrC_ArCond_Ambiente
        LibError = New Galravan.Library.Log.LibraryError

    End Sub

    Public Property TipoForm() As String
        Get
            Return mVar_TipoForm
        End Get
        Set(ByVal Value As String)
            mVar_TipoForm = Value
        End Set
    End Property

    Private Sub btnDetalhes_Click(sender As Object, e As EventArgs) Handles btnDetalhes.Click
        ' BringToFront only changes the z-order inside pnlUserControl, and the other controls stay
        ' in the panel, so switching back shows the control as it was left.
        UserControl_Calculo.BringToFront()
    End Sub

    Private Sub btnAmbient_Click(sender As Object, e As EventArgs) Handles btnAmbient.Click
        UserControl_Ambiente.BringToFront()
    End Sub

    '********************
    '* Condições externas
    Private Sub btnCondExt_Click(sender As Object, e As EventArgs) Handles btnCondExt.Click
        UserControl_CondExt.BringToFront()
    End Sub

    '********************
    '* Condições de Conforto
    Private Sub btnConforto_Click(sender As Object, e As EventArgs) Handles btnConforto.Click
        UserControl_Conforto.BringToFront()
    End Sub

    Private Sub btnCobertura_Click(sender As Object, e As EventArgs) Handles btnCobertura.Click
        UserControl_Cobertura.BringToFront()
    End Sub

    Private Sub btnCalor_Click(sender As Object, e As EventArgs) Handles btnCalor.Click
        UserControl_CalorPessoa.BringToFront()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing the form raises its Disposed event, which runs the handler below.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' After this the global reference no longer points at a disposed form.
    ''' </summary>
    Private Sub frmArCond_InitialData_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        '** Limpa o valor de seu objeto na variável global de uso...
        ModFramework2017.frm_ArCond_InitialData = Nothing
    End Sub

    '*******************************************************************************************
    '* Preenchimento inicial dos dados de entrada
    Private Sub frmArCond_InitialData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call LoadAllUserControl_ArCond()
    End Sub

    '***********************************************************
    '* Carrega todos os controles do formulário de cadastro de
    '* dados gerais...
    Public Function LoadAllUserControl_ArCond()
        ' Returns True once all six controls are in the panel and Ambiente is in front. Any
        ' exception is logged and returns False, and controls added before the failure stay in the
        ' panel. Ambiente is brought to the front explicitly because, with WinForms z-order, the
        ' first control added, Conforto, would otherwise be on top.
        Try
            '** Adiciona controles ao panel (coloca em memória)...
            Me.pnlUserControl.Controls.Add(Me.UserControl_Conforto)
            Me.pnlUserControl.Controls.Add(Me.UserControl_Cobertura)
            Me.pnlUserControl.Controls.Add(Me.UserControl_Ambiente)
            Me.pnlUserControl.Controls.Add(Me.UserControl_CondExt)
            Me.pnlUserControl.Controls.Add(Me.UserControl_Calculo)
            Me.pnlUserControl.Controls.Add(Me.UserControl_CalorPessoa)

            '** Mostra o primeiro controle...
            UserControl_Ambiente.BringToFront()
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar os componentes do formulário - Usrc (" & ex.Message & ")", False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmArCond_Cadastro001", False, "", "suportetecnico@support.example", False)
            Return False
        End Try
    End Function
End Class
