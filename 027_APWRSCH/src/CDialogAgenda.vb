
''' <summary>
''' Entrada do agendamento de tarefas para o AutoCAD: abre frmAgenda (modal quando FormInicial).
''' </summary>
<ProgId("CDialogAgenda_NET.CDialogAgenda")> _
Public Class CDialogAgenda
    Public Function DoModal(Optional ByVal FormInicial As Boolean = False) As Integer
        giReturnDoModal_Class = -1
        gbFormInicial_Class = FormInicial
        Main()
        DoModal = giReturnDoModal_Class
    End Function
End Class
