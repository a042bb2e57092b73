Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

    Private Class Table_AeleSoma
        Public Property ID As Integer
        Public Property CIRSOMA As String
        Public Property CIRQDC As String
        Public Property CIRREP As String
    End Class

End Class
