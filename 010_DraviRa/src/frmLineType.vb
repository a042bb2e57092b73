''' <summary>
''' Escolha do tipo de linha do desenho (ConfiTubEsp3): os tipos de linha carregados no desenho
''' ativo; o escolhido volta ao LISP em ResultBf_Default, e Cancelar devolve Nothing.
''' </summary>
Public Class frmLineType
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstTipoLinha As New ListBox
    Friend WithEvents btnOk As New Button
    Friend WithEvents btnCancel As New Button

    ''' <summary>
    ''' Enter triggers OK and Escape triggers Cancelar through AcceptButton and CancelButton.
    ''' </summary>
    Public Sub New()
        Me.Name = "frmLineType"
        Me.Text = "Tipo de linha"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.ClientSize = New Size(280, 300)
        lstTipoLinha.Name = "lstTipoLinha" : lstTipoLinha.SetBounds(10, 10, 260, 245)
        btnOk.Name = "btnOk" : btnOk.Text = "&Ok" : btnOk.SetBounds(114, 265, 75, 25)
        btnCancel.Name = "btnCancel" : btnCancel.Text = "&Cancelar" : btnCancel.SetBounds(195, 265, 75, 25)
        Me.Controls.AddRange(New Control() {lstTipoLinha, btnOk, btnCancel})
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
    End Sub

    Private Sub frmLineType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing the result first means closing the window any other way leaves Nothing, the
        ' same as Cancelar.
        ResultBf_Default = Nothing
        ' Lists the name of each record in the active drawing's linetype table, in the order the
        ' table yields them.
        Dim Db As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
        Using Tr As Autodesk.AutoCAD.DatabaseServices.Transaction = Db.TransactionManager.StartTransaction()
            ' The transaction only reads and ends uncommitted.
            Dim Tabela As Autodesk.AutoCAD.DatabaseServices.LinetypeTable = Tr.GetObject(Db.LinetypeTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            For Each Id As Autodesk.AutoCAD.DatabaseServices.ObjectId In Tabela
                lstTipoLinha.Items.Add(CType(Tr.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.LinetypeTableRecord).Name)
            Next
        End Using
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' With nothing selected, the form stays open and focus returns to the list.
        If lstTipoLinha.SelectedIndex < 0 Then
            MsgBox("Selecione um tipo de linha válido primeiro !", MsgBoxStyle.Information, "Tipo de linha inválido")
            lstTipoLinha.Focus()
            Exit Sub
        End If
        ' The chosen name goes back as a single LISP text value in the result buffer.
        ResultBf_Default = New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, lstTipoLinha.Text))
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ResultBf_Default = Nothing
        Me.Close()
    End Sub

End Class
