''' <summary>
''' Tela de espera: mostra o título e o texto informativo das rotinas demoradas; aberta com
''' ShowDialog, fecha-se sozinha no primeiro tique do Timer1, depois de exibida.
''' </summary>
Public Class frmLoading
    Inherits System.Windows.Forms.Form

    Public IDForm As String = ""
    ''' <summary>RichTextBox: Load_Screen/Update_Screen (ConfigureText_FrmLoading) write only into one.</summary>
    Friend WithEvents txtInfo As New RichTextBox
    Friend WithEvents PBar As New ProgressBar
    Friend WithEvents Timer1 As New Timer

    Public Sub New()
        Me.Text = "Carregando"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ClientSize = New Size(420, 130)
        With txtInfo
            .Multiline = True
            .ReadOnly = True
            .ScrollBars = RichTextBoxScrollBars.Vertical
            .SetBounds(10, 10, 400, 80)
        End With
        With PBar
            .SetBounds(10, 100, 400, 20)
            .Visible = False
        End With
        Timer1.Interval = 200
        Me.Controls.Add(txtInfo)
        Me.Controls.Add(PBar)
    End Sub

    Public Property TituloForm As String
        Get
            Return Me.Text
        End Get
        Set(value As String)
            Me.Text = value
        End Set
    End Property

    Public Property InfoText As String
        Get
            Return txtInfo.Text
        End Get
        Set(value As String)
            txtInfo.Text = value
        End Set
    End Property

    Private Sub frmLoading_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Me.Modal Then Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If Me.Modal Then Me.Close()
    End Sub

End Class
