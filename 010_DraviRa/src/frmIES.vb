' Windows form that imports a luminaire photometry file in the IES text format. The user picks a
' file, and reading it fills the description, manufacturer, lamp count, lumens, dimensions and
' power boxes, and adds one table row per angle for each value line. On load the form makes sure
' the shared database connection exists, fills the layer, class and voltage combos from it, and
' reads power factor, voltage and two symbol images from configuration files under the install
' directory. The import button calls the reader only when the path in the text box names an
' existing file. Most helpers catch their own exceptions and return True or False instead of
' raising.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Math
Imports System.Convert
Imports System.Collections
Imports System.Data.OleDb
Imports System.IO
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports Galravan.Library.Files
Imports Galravan.Library
Imports Galravan.Library.Log
Imports Galravan.CadSolution.Cad

Public Class frmIES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Class name passed to the error reporter so logged errors show where they came from.
    ''' </summary>
    Private Shared mVar_NameClass As String = ("frmIES")
    Dim LibraryError As New LibraryError
    ''' <summary>
    ''' Install directory, set during Load; GetFieldInformation declares its own local of the same
    ''' name, so it does not change this field.
    ''' </summary>
    Private Diretorio As String

    Private Sub cboClass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboClass.KeyPress
        ' All three combos send key presses to the same AutoComplete helper with the same
        ' arguments.
        AutoComplete(cboClass, e, True, Nothing, False)
    End Sub

    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged

    End Sub

    Private Sub cboLayer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboLayer.KeyPress
        AutoComplete(cboLayer, e, True, Nothing, False)
    End Sub

    Private Sub cboLayer_SelectedIndexChanged(ByVal sender As System.Object, _
               ByVal e As System.EventArgs) Handles cboLayer.SelectedIndexChanged
    End Sub
    Private Sub cboForma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboForma.KeyPress
        AutoComplete(cboForma, e, True, Nothing, False)
    End Sub

    Private Sub cboForma_SelectedIndexChanged(ByVal sender As System.Object, _
              ByVal e As System.EventArgs) Handles cboForma.SelectedIndexChanged
    End Sub
    Private Sub frmIES_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears frm_IES so that reference stops pointing at this disposed form; btnClose reaches
        ' here through Dispose.
        frm_IES = Nothing
    End Sub
    Private Sub frmIES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' The connection is checked before the Fill calls because all three of them query
            ' ConnApower.
            If ConnApower Is Nothing Then
                ValidateConnection("all")
            End If

            ' The Fill methods and GetFieldInformation swallow their own errors and return False,
            ' and Load ignores those results. So this Catch only sees failures from
            ' ValidateConnection or GetAppInstall.
            FillLayer()
            FillClass()
            FillTensao()

            Diretorio = GetAppInstall()

            GetFieldInformation()

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmIES_Load", True, "", "suporte@empresa.example", Nothing)
        End Try

    End Sub
    Private Sub btnImport_Click(ByVal sender As System.Object, _
              ByVal e As System.EventArgs) Handles btnImport.Click

        'Primeiro, valida, verificando se o arquivo selecionado existe...
        If Not My.Computer.FileSystem.FileExists(txtFileIes.Text) Then
            MsgBox("Informe um arquivo válido IES para a importação !", MsgBoxStyle.Information, "Arquivo inválido")
            btnSearch.Focus()
        Else
            ' The Boolean that ReadFile_IES returns is not checked here; read errors are reported
            ' inside the reader.
            ReadFile_IES(txtFileIes.Text)
        End If

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Dispose(True)

    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles btnSearch.Click

        With CDialogOpen
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Ies files (*.ies)|*.ies|All files (*)|*.*"
            .Multiselect = False
            .ShowDialog()
            ' The dialog result is not read; only an empty FileName counts as no selection.
            If .FileName = "" Then
                MsgBox("Não foi selecionado um arquivo válido. Verifique por favor !", MsgBoxStyle.Information, "Arquivo inválido")
                txtFileIes.Text = ""
            Else
                txtFileIes.Text = .FileName
            End If
        End With

    End Sub

    Private Sub txtFileIes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileIes.Leave

    End Sub
    Private Sub txtFileIes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileIes.TextChanged
        ' The info panel stays visible unless the text contains ".ies" in any letter case and the
        ' file exists, so "C:\x\a.IES" for an existing file hides it.
        pnlInfo.Visible = True
        If txtFileIes.Text.ToLower.Contains(".ies".ToLower) Then
            With My.Computer.FileSystem
                If .FileExists(txtFileIes.Text) Then
                    pnlInfo.Visible = False
                End If
            End With
        End If
    End Sub

    Public Function ReadFile_IES(ByVal AppFile As String)

        Dim Num_Linha As String = ""
        Dim Num_Contador As Integer = 0
        Dim BlnField As Boolean = False
        Dim _FieldInicio As String = My.Settings.IES_FieldTitl

        Dim ListValoresAng As New ArrayList
        Dim ListValoresLum As New ArrayList
        Dim strValor, File_Ies As String
        Dim _NumPrametro As Object

        Dim dtbTemp As DataTable
        Dim LibraryRegister As LibraryRegister
        File_Ies = ""
        Dim objRead As Object = True

        Try

            LibraryRegister = New LibraryRegister
            ' Rows built in the value section go into this table, using the column names written
            ' further down.
            dtbTemp = LibraryRegister.CreateTable("curvapolar", 20)

            If My.Computer.FileSystem.FileExists(AppFile) Then

                'Pega o arquivo sem o path...
                File_Ies = Dir(AppFile)

                Dim sr As New StreamReader(AppFile, System.Text.Encoding.Default)

                Do While sr.Peek <> -1

                    Num_Linha = sr.ReadLine()

                    If Num_Linha.StartsWith("[LUMINAIRE]") Then
                        txtDescricao.Text = (Num_Linha.Replace("[LUMINAIRE]", ""))
                    End If
                    If Num_Linha.StartsWith("[LUMINÁRIA]") Then
                        txtDescricao.Text = (Num_Linha.Replace("[LUMINAIRE]", ""))
                    End If
                    If Num_Linha.StartsWith("[MANUFAC]") Then
                        txtFabricante.Text = (Num_Linha.Replace("[MANUFAC]", ""))
                    End If
                    If Num_Linha.StartsWith("[EMPRESA]") Then
                        txtFabricante.Text = (Num_Linha.Replace("[EMPRESA]", ""))
                    End If
                    ' When the marker line itself is processed, Num_Contador is 0, so it falls
                    ' into Case Else. The angle list is still empty there, so no rows are added
                    ' and the counter just moves on to 1.
                    If Num_Linha.StartsWith(_FieldInicio) Then
                        BlnField = True
                    End If

                    If BlnField Then

                        Select Case Num_Contador

                            Case 1 'Números de lâmpadas, potência total e fluxo total...

                                Dim _NumLampada As Decimal = 0D
                                Dim _PotLampada As Decimal = 0D
                                Dim NumLargura As Decimal = 0D
                                Dim NumAltura As Decimal = 0D
                                Dim NumComprim As Decimal = 0D

                                ' Fields are separated by single spaces. Two spaces in a row
                                ' produce an empty token, and assigning that to a Decimal throws,
                                ' which sends control to the Catch.
                                _NumPrametro = Num_Linha.Split(" ")

                                If _NumPrametro.Length() >= 1 Then
                                    _NumLampada = _NumPrametro(0)
                                End If
                                If _NumPrametro.Length() >= 2 Then
                                    _PotLampada = _NumPrametro(1)
                                End If
                                If _NumPrametro.Length() >= 8 Then
                                    NumLargura = _NumPrametro(7)
                                End If
                                If _NumPrametro.Length() >= 9 Then
                                    NumAltura = _NumPrametro(8)
                                End If
                                If _NumPrametro.Length() >= 10 Then
                                    NumComprim = _NumPrametro(9)
                                End If

                                txtNroLamp.Text = _NumLampada
                                ' Lumens are the first field times the second, so "2 3200 ..."
                                ' gives 6400. The same value is copied into both flux boxes.
                                txtLumens.Text = _NumLampada * _PotLampada

                                txtLargCompAlt.Text = NumLargura & " / " & NumAltura & " / " & NumComprim

                                'A medida que vai passando, preenche os campos de fluxo luminoso...
                                txtFluxoVertical.Text = txtLumens.Text
                                txtFluxoHorizontal.Text = txtLumens.Text

                                Num_Contador = Num_Contador + 1

                            Case 2 'Lê potências... 

                                _NumPrametro = Nothing
                                Dim _AreaLuminaria As Decimal = 0D
                                _NumPrametro = Num_Linha.Split(" ")
                                If _NumPrametro.Length() >= 3 Then
                                    _AreaLuminaria = _NumPrametro(2)
                                End If
                                txtPot.Text = _AreaLuminaria
                                ' The description is lamps, "x", power per lamp, then "W"; with 2
                                ' lamps and a power of 72 it reads "2x36W".
                                txtDesc.Text = txtNroLamp.Text & "x" & (txtPot.Text / (txtNroLamp.Text)).ToString & "W"
                                Num_Contador = Num_Contador + 1

                            Case 3 'Intensidade luminosa

                                ' The counter moves past 3 here, so every later line goes to Case
                                ' Else.
                                Num_Contador = Num_Contador + 1

                                _NumPrametro = Nothing
                                'Esta linha pode conter dois ou mais campos
                                'com várias correspondências de ângulos...
                                _NumPrametro = Num_Linha.Split(" ")
                                ' Every token on this line becomes a horizontal angle, and Case
                                ' Else uses the list for all later value lines.
                                For Each strValor In _NumPrametro
                                    ListValoresAng.Add(strValor.ToString)
                                Next

                            Case Else
                                'Aqui fica linha de valores isolados...
                                Num_Contador = Num_Contador + 1
                                _NumPrametro = Nothing
                                _NumPrametro = Num_Linha.Split(" ")

                                ' Makes one row per stored angle. Each row pairs the angle with
                                ' the whole current line text, then reads the next line. With
                                ' angles "0 90 180", three rows are added and three lines are
                                ' consumed.
                                For Each _Iten As String In ListValoresAng

                                    ' Stops early at end of stream so ReadLine is not called past
                                    ' the last line.
                                    If sr.Peek = -1 Then
                                        Exit For
                                    End If

                                    Dim dtrItensValue As DataRow = dtbTemp.NewRow
                                    dtrItensValue("CodEle") = ""
                                    dtrItensValue("Des_FileIes") = File_Ies
                                    dtrItensValue("Num_AngVert") = ""
                                    dtrItensValue("Num_AngHor") = _Iten.ToString

                                    dtrItensValue("Num_Value") = Num_Linha.ToString

                                    dtbTemp.Rows.Add(dtrItensValue)

                                    Num_Linha = sr.ReadLine()

                                Next

                        End Select

                    End If

                Loop
                sr.Close()

            Else
                MsgBox("O arquivo informado não foi encontrado ou pode estar sendo utilizado. Verifique por favor !", MsgBoxStyle.Information, "Arquivo inválido")

            End If
            ' Also reached when the file was not found, so that case still returns True.
            objRead = True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ReadFile_IES", True, "", "suporte@empresa.example", Nothing)
            objRead = False
        End Try

        ReadFile_IES = objRead

    End Function

    Public Function FillClass()

        Try

            ' Builds one "?" placeholder for each pipe-separated code in IES_CodClas. "A|B|C"
            ' gives "(?,?,?)", and the Replace removes the trailing comma.
            Dim strClass As String = "("
            Dim strFild As String = "", strArray() As String, iA As Integer

            strFild = My.Settings.IES_CodClas
            strArray = strFild.Split("|")
            For iA = 0 To strArray.Length - 1
                strClass = strClass & "?,"
            Next
            strClass = strClass & ")"
            strClass = strClass.Replace(",)", ")")

            Dim objDa As New OleDbDataAdapter("Select CodClas, ClasDes From AeleClas Where CodClas in " & strClass, ConnApower)
            ' OleDb binds "?" placeholders by position, so these values must be added in the same
            ' order as the codes; the "@p" names are not used for matching. An empty setting
            ' splits into one empty string, giving "(?)" bound to "".
            For iA = 0 To strArray.Length - 1
                objDa.SelectCommand.Parameters.AddWithValue("@p" & iA, strArray(iA))
            Next
            Dim objDt As New DataTable
            objDa.Fill(objDt)

            Dim objLib As LibraryComponent
            objLib = New LibraryComponent
            ' The combo shows ClasDes and uses CodClas as the value.
            objLib.FillCombo(cboClass, objDt, "ClasDes", "CodClas", False, True)

            objLib = Nothing
            objDa = Nothing
            objDt = Nothing

            FillClass = True
            Exit Function

        Catch ex As Exception
            ' The error is swallowed; the caller only gets False and the combo keeps whatever it
            ' held before.
            FillClass = False
            Exit Function
        End Try

    End Function
    Public Function FillLayer()

        Try

            Dim objDa As New OleDbDataAdapter("Select CodLay, LayNome From AeleLay Order By LayNome ASC", ConnApower)
            Dim objDt As New DataTable
            objDa.Fill(objDt)

            Dim objLib As LibraryComponent
            objLib = New LibraryComponent
            ' Layers are shown by name in ascending order, with CodLay as the value.
            objLib.FillCombo(cboLayer, objDt, "LayNome", "CodLay", False, True)

            objLib = Nothing
            objDa = Nothing
            objDt = Nothing

            FillLayer = True
            Exit Function

        Catch ex As Exception
            FillLayer = False
            Exit Function
        End Try

    End Function

    Public Function FillTensao()

        Try

            Dim objTab As New DataTable
            Dim objDa As New OleDbDataAdapter("SELECT * FROM TPADRAO ORDER BY TENS ASC", ConnApower)
            objDa.Fill(objTab)

            ' Cleared first so that calling this again does not duplicate the voltages.
            cboTensao.Items.Clear()
            For Each objDr As DataRow In objTab.Rows
                cboTensao.Items.Add(objDr("TENS").ToString)
            Next

            objTab = Nothing
            objDa = Nothing
            objDa = Nothing

            FillTensao = True

        Catch ex As Exception
            FillTensao = False
            Exit Function
        End Try

    End Function

    Public Function GetDataSymbolGeral()
    End Function
    Public Function GetFieldInformation()

        Dim Diretorio, Diretorio_Projeto, NomeProjeto As String
        Dim Image1, Image2 As Image
        Dim _PathImage1, _PathImage2, _Tensao As String

        'Vamos buscar algumas informações que precisaremos na tela...
        Try

            NomeProjeto = ""
            Diretorio_Projeto = GetAppInstall()

            Diretorio = ""
            _Tensao = ""
            Dim _val As Decimal = 0
            ' Prefixing "0" lets an empty config value parse as 0, and "0.85" becomes "00.85",
            ' which still parses as 0.85.
            _val = Decimal.Parse("0" & Galravan_GetCfg("DimenQuadro", "FatPotLum", Diretorio_Projeto & My.Settings.File_IniApp))
            txtFatPot.Text = _val.ToString

            NomeProjeto = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio_Projeto & FileDratevio)
            Diretorio = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio_Projeto & FileDratevio)
            ' The project config path is the install directory, then the project name, then the
            ' drawing folder, then Projeto.cfg, with the names taken from the two AppData keys
            ' just read.
            _Tensao = Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", Diretorio_Projeto & NomeProjeto & "\" & Diretorio & "\Projeto.cfg")
            ' Sets the voltage text directly, so a value not among the items loaded by FillTensao
            ' still shows.
            cboTensao.Text = _Tensao

            'Imagens para a tela...
            _PathImage1 = Galravan_GetCfg("Layout", "Padrao_1", Diretorio_Projeto & My.Settings.File_IniApp)
            _PathImage2 = Galravan_GetCfg("Layout", "Padrao_2", Diretorio_Projeto & My.Settings.File_IniApp)
            ' Both image paths in the layout section are relative to the install directory. A
            ' missing file throws, which skips the rest and returns False.
            Image1 = Image.FromFile(Diretorio_Projeto & _PathImage1)
            Image2 = Image.FromFile(Diretorio_Projeto & _PathImage2)
            PicSymbol1.Image = Image1
            PicSymbol2.Image = Image2

            GetFieldInformation = True

        Catch ex As Exception
            GetFieldInformation = False
            Exit Function
        End Try

    End Function

End Class
