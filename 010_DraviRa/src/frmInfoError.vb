''' <summary>
''' Shows an error dialog: callers set InfoText and optionally InfoTitulo, then the Load handler
''' copies them into the labels. Button1 disposes the form, and the Disposed handler clears
''' frm_InfoError.
''' </summary>
Public Class frmInfoError
    '''''''''''''''''''''''''''
    ' variaveis publicas 
    Private Shared mVar_InfoText As String
    ''' <summary>
    ''' Backed by a Shared field, so the value is kept across instances and must be set before the
    ''' form loads.
    ''' </summary>
    Public Property InfoText
        Get
            Return (mVar_InfoText)
        End Get
        Set(value)
            mVar_InfoText = value
        End Set
    End Property
    Private Shared mVar_InfoTitulo As String
    Public Property InfoTitulo
        Get
            Return (mVar_InfoTitulo)
        End Get
        Set(value)
            mVar_InfoTitulo = value
        End Set
    End Property
    '''''''''''''''''''''''''''''

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dispose(True)
    End Sub

    Private Sub frmInfoError_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        frm_InfoError = Nothing
    End Sub

    Private Sub frmInfoError_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '***
        '07/10/2016
        ' logo
        Me.lblConfig.Text = My.Settings.Application & " " & My.Settings.Aplication_AutoCadName
        Me.lblBody.Text = mVar_InfoText
        ' An empty or unset title leaves the label's designer text in place.
        If mVar_InfoTitulo <> "" Then Me.lblTitulo.Text = mVar_InfoTitulo
    End Sub
End Class
