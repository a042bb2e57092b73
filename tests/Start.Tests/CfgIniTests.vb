
''' <summary>
''' 014's dialog (the drawing's utility, voltage and system), built once as 010's frmCfgIni and
''' opened on the plug-in's connections (which its start, (Load_ApwrIni), opens).
''' </summary>
Public Class CfgIniTests

    <Fact>
    Public Sub Ok_StoresTheDrawingDefaultsInTheProjectCfg()
        ' The program folder gets exactly one trailing backslash, whichever separator
        ' BaseDirectory ends with, and file names are appended to it directly.
        Dim Pasta As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"
        ' ".cfg": the drawing's settings, named after no project and no drawing.
        Dim Guardados As Dictionary(Of String, String) = Guardar(Pasta, "dratevio.cfg", "projeto.cfg", ".cfg")
        ' Utility 990 is added for the dialog to select and is deleted again in Finally.
        Banco.Exec("Insert Into AeleCebr (CodCons, CebDesc, CebProc) Values (?, ?, ?)", "990", "0 Concessionária de teste", "N")
        Try
            ' No current project (Dratevio.cfg as installed): the dialog writes the projeto.cfg of the
            ' program folder.
            Dim PlugIn As Reflection.Assembly = Reflection.Assembly.LoadFrom(Pasta & "DraviRa.dll")
            ' Passing True makes GetType throw when the type is missing, so a missing form fails
            ' here and not later.
            Dim CfgIni As Type = PlugIn.GetType("DraviRa.frmCfgIni", True)
            Using d As New Dialogs(Function(f)
                                       If f.GetType() IsNot CfgIni Then Return True
                                       CType(f.Controls.Find("cbdConcesUtil", True)(0), ComboBox).SelectedValue = "990"
                                       CType(f.Controls.Find("cbSistema", True)(0), ComboBox).SelectedValue = "FNT"
                                       With CType(f.Controls.Find("cbTensao", True)(0), ComboBox)
                                           ' FindStringExact returns the index of the item whose
                                           ' text is exactly "220", or -1 when no such item
                                           ' exists.
                                           .SelectedIndex = .FindStringExact("220")
                                       End With
                                       CType(f.Controls.Find("btnOk", True)(0), Button).PerformClick()
                                       Return False
                                   End Function)
                ' The target is Nothing because ValidateConnection is called as a Shared method.
                ' It runs before the dialog is created.
                PlugIn.GetType("DraviRa.Component_Library", True).GetMethod("ValidateConnection").Invoke(Nothing, {"all"})
                CType(Activator.CreateInstance(CfgIni), Form).ShowDialog()
            End Using
            ' The values are read back from the DIMENSIONAMENTO section of projeto.cfg in the
            ' program folder.
            Assert.Equal("990", Ler("CONCESSIONARIA", Pasta & "projeto.cfg"))
            ' A standard voltage and the system F+N+T, as shipped.
            Assert.Equal("220", Ler("TENSAO", Pasta & "projeto.cfg"))
            Assert.Equal("FNT", Ler("SISTEMA", Pasta & "projeto.cfg"))
        Finally
            For Each Arquivo In Guardados
                ' Files that were absent are deleted and the rest are rewritten with their saved
                ' text, leaving the folder as it was found.
                If Arquivo.Value Is Nothing Then IO.File.Delete(Arquivo.Key) Else IO.File.WriteAllText(Arquivo.Key, Arquivo.Value)
            Next
            Banco.Exec("Delete From AeleCebr Where CodCons = ?", "990")
        End Try
    End Sub

    <Fact>
    Public Sub Ok_WithNoUtilityRegistered_AsksForOne()
        Dim Pasta As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"
        Dim Guardados As Dictionary(Of String, String) = Guardar(Pasta, "dratevio.cfg", "projeto.cfg", ".cfg")
        Try
            ' A fresh install has no utility (AeleCebr ships empty), so the list has none to choose.
            Dim PlugIn As Reflection.Assembly = Reflection.Assembly.LoadFrom(Pasta & "DraviRa.dll")
            Dim CfgIni As Type = PlugIn.GetType("DraviRa.frmCfgIni", True)
            Using d As New Dialogs(Function(f)
                                       If f.GetType() IsNot CfgIni Then Return True
                                       CType(f.Controls.Find("btnOk", True)(0), Button).PerformClick()
                                       Return True
                                   End Function)
                PlugIn.GetType("DraviRa.Component_Library", True).GetMethod("ValidateConnection").Invoke(Nothing, {"all"})
                Using Janela As Form = CType(Activator.CreateInstance(CfgIni), Form)
                    Janela.ShowDialog()
                End Using
                ' Clicking OK with no utility chosen must show a message recorded as "Campo
                ' inválido | …" in d.Shown.
                Assert.Contains("Campo inválido | Informe uma concessionaria primeiro !", d.Shown)
            End Using
        Finally
            For Each Arquivo In Guardados
                If Arquivo.Value Is Nothing Then IO.File.Delete(Arquivo.Key) Else IO.File.WriteAllText(Arquivo.Key, Arquivo.Value)
            Next
        End Try
    End Sub

    Private Shared Function Ler(Chave As String, Arquivo As String) As String
        Dim Valor As String = Space(260)
        ' GetPrivateProfileString copies the value into a 260-character buffer and returns how
        ' many characters it wrote. Left trims the padding, and a missing key gives the default ""
        ' with a length of 0.
        Dim Tamanho As Integer = GetPrivateProfileString("DIMENSIONAMENTO", Chave, "", Valor, 260, Arquivo)
        Return Left(Valor, Tamanho)
    End Function

    ''' <summary>The contents of the program folder's files of these names (any case), Nothing when absent.</summary>
    Private Shared Function Guardar(Pasta As String, ParamArray Nomes() As String) As Dictionary(Of String, String)
        Dim Guardados As New Dictionary(Of String, String)
        For Each Nome As String In Nomes
            ' Files are matched by their lower-cased names, so DRATEVIO.CFG on disk is found for
            ' "dratevio.cfg". The names passed in must therefore be lower case.
            Dim Existente As String = IO.Directory.GetFiles(Pasta.TrimEnd("\"c)).FirstOrDefault(Function(x) IO.Path.GetFileName(x).ToLower() = Nome)
            If Existente Is Nothing Then
                ' An absent file is recorded under its expected path with Nothing, which the
                ' restore step turns into a delete.
                Guardados(IO.Path.Combine(Pasta.TrimEnd("\"c), Nome)) = Nothing
            Else
                Guardados(Existente) = IO.File.ReadAllText(Existente)
            End If
        Next
        Return Guardados
    End Function

End Class
