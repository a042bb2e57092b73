Imports Xunit

''' <summary>
''' 014's dialog (the drawing's utility, voltage and system), built once as 010's frmCfgIni and
''' opened on the plug-in's connections (which its start, (Load_ApwrIni), opens).
''' </summary>
Public Class CfgIniTests

    <Fact>
    Public Sub Ok_StoresTheDrawingDefaultsInTheProjectCfg()
        Dim Projeto As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "projeto.cfg")
        Dim Antes As String = If(IO.File.Exists(Projeto), IO.File.ReadAllText(Projeto), Nothing)
        Banco.Exec("Insert Into AeleCebr (CodCons, CebDesc, CebProc) Values (?, ?, ?)", "990", "0 Concessionária de teste", "N")
        Banco.Exec("Insert Into TPADRAO (TENS) Values (?)", 990.0)
        Banco.Exec("Insert Into AELEESQ (CODESQ, ESQDES) Values (?, ?)", "990", "0 Sistema de teste")
        Try
            Dim PlugIn As Reflection.Assembly = Reflection.Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DraviRa.dll"))
            Dim CfgIni As Type = PlugIn.GetType("DraviRa.frmCfgIni", True)
            Using d As New Dialogs(Function(f)
                                       If f.GetType() IsNot CfgIni Then Return True
                                       CType(f.Controls.Find("cbdConcesUtil", True)(0), ComboBox).SelectedValue = "990"
                                       CType(f.Controls.Find("cbSistema", True)(0), ComboBox).SelectedValue = "990"
                                       With CType(f.Controls.Find("cbTensao", True)(0), ComboBox)
                                           .SelectedIndex = .FindStringExact("990")
                                       End With
                                       CType(f.Controls.Find("btnOk", True)(0), Button).PerformClick()
                                       Return False
                                   End Function)
                PlugIn.GetType("DraviRa.Component_Library", True).GetMethod("ValidateConnection").Invoke(Nothing, {"all"})
                CType(Activator.CreateInstance(CfgIni), Form).ShowDialog()
            End Using
            Dim Gravado As String = IO.File.ReadAllText(Projeto)
            Assert.Contains("CONCESSIONARIA=990", Gravado)
            Assert.Contains("TENSAO=990", Gravado)
            Assert.Contains("SISTEMA=990", Gravado)
        Finally
            If Antes Is Nothing Then IO.File.Delete(Projeto) Else IO.File.WriteAllText(Projeto, Antes)
            Banco.Exec("Delete From AeleCebr Where CodCons = ?", "990")
            Banco.Exec("Delete From TPADRAO Where TENS = ?", 990.0)
            Banco.Exec("Delete From AELEESQ Where CODESQ = ?", "990")
        End Try
    End Sub

End Class
