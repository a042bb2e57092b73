''' <summary>
''' Dados da tubulação do fotovoltaico: recebe a tubulação (handle, ObjectId e dados) e o modo
''' ("new" ou "edit").
''' </summary>
Public Class frm_FotoV_Tub
    Inherits System.Windows.Forms.Form

    Public GALRAVAN_ArrayInfoTub As Object
    Public GALRAVAN_ObjID_Tub As Object
    Public GALRAVAN_Handle_Tub As String = ""
    Public GALRAVAN_Id_Form As String = ""

    Public Sub New()
        Me.Text = "Tubulação fotovoltaica"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
