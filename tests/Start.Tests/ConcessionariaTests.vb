Imports Xunit

''' <summary>
''' 015's utility editor, opened as 010's Load_Apwrcon opens it (CDialogConcessionaria.DoModal).
''' </summary>
Public Class ConcessionariaTests

    <Fact>
    Public Sub NovaConcessionaria_IsSavedWithItsFirstRange()
        Dim Nome As String = "Concessionária " & DateTime.Now.Ticks.ToString()
        Using d As New Dialogs(Function(f)
                                   If f.Name <> "frmConcessionaria" Then Return True
                                   Try
                                   Console.WriteLine("a")
                                   CType(f.Controls.Find("cmdNova", True)(0), Button).PerformClick()
                                   Console.WriteLine("b")
                                   f.Controls.Find("txtCONCES", True)(0).Text = Nome
                                   CType(f.Controls.Find("cmdRenomear", True)(0), Button).PerformClick()
                                   Console.WriteLine("c")
                                   CType(f.Controls.Find("btnClose", True)(0), Button).PerformClick()
                                   Catch ex As Exception
                                   Console.WriteLine(ex.ToString())
                                   End Try
                                   Return False
                               End Function)
            Call New APWRCON.CDialogConcessionaria().DoModal()
            Console.WriteLine(String.Join(vbLf, d.Shown))
        End Using

        Dim Conn As OleDb.OleDbConnection = New Galravan.Library.Db.LibraryConnection() With {.TypeDb = "APOWER"}.Galravan_OpenConnectionDB()
        Try
            Dim Cebr As New DataTable
            Dim Da As New OleDb.OleDbDataAdapter("Select * From AeleCebr Where CebDesc = ?", Conn)
            Da.SelectCommand.Parameters.AddWithValue("CebDesc", Nome)
            Da.Fill(Cebr)
            Assert.Equal(1, Cebr.Rows.Count)
            Dim Cons As New DataTable
            Da = New OleDb.OleDbDataAdapter("Select * From AeleCons Where CodCons = ?", Conn)
            Da.SelectCommand.Parameters.AddWithValue("CodCons", Cebr.Rows(0)("CodCons").ToString())
            Da.Fill(Cons)
            Assert.Equal(1, Cons.Rows.Count)
        Finally
            Conn.Close()
        End Try
    End Sub

End Class
