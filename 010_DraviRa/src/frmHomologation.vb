''' <summary>
''' Homologação das reservas do quadro: mostra o texto das reservas (RBox_Teste).
''' </summary>
Public Class frmHomologation
    Inherits System.Windows.Forms.Form

    Public Dt As DataTable
    Public Dt2 As DataTable
    Private WithEvents mVar_RBox As RichTextBox

    Public Sub New()
        Me.Text = "Homologação"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(480, 320)
    End Sub

    Public Property RBox_Teste As RichTextBox
        Get
            Return mVar_RBox
        End Get
        Set(value As RichTextBox)
            ' Assigning a box takes the old one out of Controls and docks the new one read-only
            ' over the whole client area, while assigning Nothing only removes the current box.
            If mVar_RBox IsNot Nothing Then Me.Controls.Remove(mVar_RBox)
            mVar_RBox = value
            If mVar_RBox IsNot Nothing Then
                mVar_RBox.Dock = DockStyle.Fill
                mVar_RBox.ReadOnly = True
                Me.Controls.Add(mVar_RBox)
            End If
        End Set
    End Property

End Class
