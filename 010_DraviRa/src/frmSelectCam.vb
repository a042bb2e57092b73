' Lets the user pick which AeleBase objects belong to one of two saved lists, chosen by TypeForm:
' "visao" stores its list under CampoVisao/ObjetosCam and "captor" under SPDA/ObjetosCaptor in the
' application's ini file. On load, the combo is filled with AeleBase rows whose class code is in
' that mode's pipe-separated setting. The grid is filled with the rows whose CodEle is in the
' saved ini list. Adding or deleting edits the in-memory DtAeleBaseTemp table, rewrites the whole
' pipe-separated list to the ini file and rebinds the grid. TypeForm must be set before the form
' loads, because loading reads it to choose labels, queries and ini keys.
Imports Library_ObviNix
Imports System.Data.OleDb
Imports Galravan.Library.Relato
Imports System.Drawing.Printing
Imports Galravan.Library.Component

Public Class frmSelectCam

    Dim LibrarYError As LibraryError
    ''' <summary>
    ''' Candidate objects for the combo, queried from AeleBase by class code only while this field
    ''' is Nothing, so later calls to FillCboObject on the same instance reuse it.
    ''' </summary>
    Dim DtAeleBase As DataTable = Nothing
    ''' <summary>
    ''' Objects in the saved list. Its CodEle values are what gets written back to the ini file, so
    ''' grid, table and ini stay in step only while every add and delete goes through SaveOject and
    ''' DeleteOject.
    ''' </summary>
    Dim DtAeleBaseTemp As DataTable = Nothing
    Private Shared mVar_NameClass As String = "frmSelectCam"
    ''' <summary>
    ''' Shared, so setting TypeForm on any instance changes the value every frmSelectCam instance
    ''' reads afterwards.
    ''' </summary>
    Private Shared mVar_TypeForm As String


    Public Property TypeForm() As String
        Get
            Return (mVar_TypeForm)
        End Get
        Set(ByVal myTypeForm As String)
            mVar_TypeForm = myTypeForm
        End Set
    End Property

#Region " Inicialização "


    Public Sub New()
        InitializeComponent()
        LibrarYError = New LibraryError()
    End Sub

#End Region

#Region " Objetos de formulário "


    Private Sub frmSelectCam_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Opens the shared connection only when none exists yet; both fill methods below query
        ' through it.
        If Component_Library.ConnApower Is Nothing Then
            Component_Library.ValidateConnection("all")
        End If

        ' A mode other than these two leaves the labels as designed, and the fill methods below
        ' find no matching case either.
        Select Case mVar_TypeForm
            Case "visao"
                lblTit.Text = "Seleção de objetos para seleção de campos de visão"
                lblSubTit.Text = "Os objetos selecionados abaixo poderão ser visualizados na lista de cálculo de campo de visão. Estes objetos poderão ser utilizados para visualizar as áreas"
                lblSubTit.Text &= " de abrangências das câmeras e para simulações de áreas de acordo com os cálculos efetuados. Em caso de dúvidas, entre em contato com nosso suporte técnico..."
                lblClass.Text = "PONTOS DE CIRCUITO TV"
            Case "captor"
                lblTit.Text = "Seleção de objetos para seleção de captores - SPDA"
                lblSubTit.Text = "Os objetos selecionados abaixo poderão ser visualizados na lista de pontos de para-raios - Captores. Estes objetos poderão ser utilizados para visualizar as áreas"
                lblSubTit.Text &= " de proteção do SPDA - Norma NBR 5419-2015, de acordo com os cálculos efetuados. Em caso de dúvidas, entre em contato com nosso suporte técnico..."
                lblClass.Text = "PONTOS DE PARA-RAIOS"
        End Select

        'Preenche combo de objetos
        FillCboObject(mVar_TypeForm)

        'Preenche a grid de objetos relacionados
        FillGridObject(mVar_TypeForm)

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        DeleteOject()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        SaveOject()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        CallHelp()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing disposes the form rather than hiding it.
        Me.Dispose(True)
    End Sub


    Private Sub cboObjeto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboObjeto.KeyPress
        AutoComplete(cboObjeto, e, True, Nothing, False)
    End Sub

    Private Sub cboObjeto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboObjeto.SelectedIndexChanged

    End Sub

#End Region

#Region " Preenchimento de dados "

    ''' <summary>
    ''' Reads the mode's pipe-separated CodEle list from the ini file and loads the matching
    ''' AeleBase rows into DtAeleBaseTemp, with one OleDb parameter per code, then binds the grid.
    ''' The query runs only while DtAeleBaseTemp is Nothing, so a second call on the same instance
    ''' only rebinds.
    ''' </summary>
    Private Sub FillGridObject(TypeForm As String)

        Try
            'Preenche o grid
            Dim StrCodEle As String = ""
            ' An unmatched mode leaves StrCodEle empty, which ends in the NULL list below.
            Select Case TypeForm

                Case "visao"
                    StrCodEle = Galravan_GetCfg("CampoVisao", "ObjetosCam", Component_Library.GetAppInstall() & My.Settings.File_IniApp)

                Case "captor"
                    StrCodEle = Galravan_GetCfg("SPDA", "ObjetosCaptor", Component_Library.GetAppInstall() & My.Settings.File_IniApp)

            End Select


            gridObjeto.DataSource = Nothing

            Dim StrCodEleCmd As String = ""
            Dim LstCodEle As New List(Of String)

            'Cria lista de objetos para mapa
            For Each CodEle As String In StrCodEle.Split("|")
                ' Empty entries, such as those from a trailing or doubled pipe, are skipped so
                ' that each placeholder has exactly one value.
                If CodEle <> "" Then
                    StrCodEleCmd &= "?,"
                    LstCodEle.Add(CodEle)
                End If
            Next
            ' Trims the trailing comma. For "12|15|" the loop gives "?,?,", appending ")" makes
            ' "?,?,)", and the replaces leave "?,?". With no codes the string becomes just ")",
            ' and the second replace empties it.
            StrCodEleCmd &= ")"
            StrCodEleCmd = StrCodEleCmd.Replace(",)", "")
            StrCodEleCmd = StrCodEleCmd.Replace(")", "")
            ' An empty list still needs a valid IN clause, so NULL is used to match no rows.
            If StrCodEleCmd = "" Then StrCodEleCmd = "NULL"

            If DtAeleBaseTemp Is Nothing Then
                DtAeleBaseTemp = New DataTable()
                Dim adpt As New OleDbDataAdapter("Select CodEle, EleLEg, EleMenu From AeleBase Where CodEle in (" & StrCodEleCmd & ")", Component_Library.ConnApower)
                ' OleDb parameters are positional, so they are added in the same order as the
                ' placeholders were built.
                For Each CodEle As String In LstCodEle
                    adpt.SelectCommand.Parameters.AddWithValue("?", CodEle)
                Next
                adpt.Fill(DtAeleBaseTemp)
            End If

            UpdateGridData()

        Catch ex As Exception
            LibrarYError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FillGridObject", True, "", "suporte@empresa.example", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Rebinds the grid to DtAeleBaseTemp after each change. Columns follow the select order, so
    ''' column 0 (CodEle) and column 2 (EleMenu) are hidden, leaving only the EleLEg text visible.
    ''' Always returns True, as an untyped Function value.
    ''' </summary>
    Public Function UpdateGridData()

        With gridObjeto
            .DataSource = DtAeleBaseTemp

            .Columns(0).Visible = False
            Select Case mVar_TypeForm
                Case "visao"
                    .Columns(1).HeaderText = "Descrição - Objetos a serem visualizados (Câmeras e outros)"
                Case "captor"
                    .Columns(1).HeaderText = "Descrição - Objetos a serem selecionados (Captores e outros)"
            End Select

            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).Visible = False
        End With

        Return True
    End Function

    ''' <summary>
    ''' Fills the combo with the AeleBase rows whose CodClas is in the mode's pipe-separated class
    ''' setting, shown by EleLeg and valued by CodEle. As with the grid, the query runs only while
    ''' DtAeleBase is Nothing. Returns False after logging if anything throws.
    ''' </summary>
    Public Function FillCboObject(TypeForm As String)

        Try
            'Preenche o combo 
            Dim CodClass As Object = Nothing
            Dim StrCodClass As String = ""
            Dim LstCodClass As New List(Of String)

            Select Case TypeForm
                Case "visao"
                    CodClass = My.Settings.CampoVisao_CodClasCam.ToString.Split("|")
                Case "captor"
                    CodClass = My.Settings.CampoVisao_CodClasCaptor.ToString.Split("|")
            End Select

            For Each Cod As String In CodClass
                If Cod <> "" Then
                    StrCodClass &= "?,"
                    LstCodClass.Add(Cod)
                End If
            Next
            ' With class codes "3|7", the placeholders become "?,?," then "?,?,)" and finally
            ' "?,?".
            StrCodClass &= ")"
            StrCodClass = StrCodClass.Replace(",)", "")

            If DtAeleBase Is Nothing Then
                DtAeleBase = New DataTable()
                Dim adpt As New OleDbDataAdapter("Select CodEle, EleLEg, EleMenu From AeleBase Where CodClas in (" & StrCodClass & ")", Component_Library.ConnApower)
                For Each Cod As String In LstCodClass
                    adpt.SelectCommand.Parameters.AddWithValue("?", Cod)
                Next
                adpt.Fill(DtAeleBase)
            End If

            Dim ObjComp As New LibraryComponent
            With ObjComp
                .FillCombo(cboObjeto, DtAeleBase, "EleLeg", "CodEle", True, True)
            End With
            ObjComp = Nothing

            Return True

        Catch ex As Exception
            LibrarYError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FillCboObject", True, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function


#End Region

#Region " Ações de registro e controle de dados "

    Public Function SaveOject() As Boolean
        Try
            'Verifica combo de objetos
            If cboObjeto.SelectedValue Is Nothing OrElse cboObjeto.SelectedValue.ToString = "" Or cboObjeto.Text.ToString = "" Then
                MsgBox("Informe um objeto válido na lista acima !", MsgBoxStyle.Information, "Objeto inválido")
                cboObjeto.Focus()
                Return False
            End If

            'Verifica se o item já foi relacionado
            If DtAeleBaseTemp.Select("CodEle = '" & cboObjeto.SelectedValue & "'").Length > 0 Then
                MsgBox("O objeto desejado já se encontra salvo na lista abaixo !", MsgBoxStyle.Information, "Objeto relacionado")
                cboObjeto.Focus()
                Return False
            End If

            ' EleMenu has no combo source, so it also takes the displayed text; only CodEle is
            ' persisted to the ini file.
            Dim dr As DataRow = DtAeleBaseTemp.NewRow()
            dr("CodEle") = cboObjeto.SelectedValue
            dr("EleLeg") = cboObjeto.Text
            dr("EleMenu") = cboObjeto.Text
            DtAeleBaseTemp.Rows.Add(dr)

            UpdateGridData()

            Dim StrCodEle As String = ""

            ' Rebuilds the whole list rather than appending to it: rows 12 and 15 give "12|15|)",
            ' and removing "|)" leaves "12|15", the format FillGridObject splits.
            For Each dre As DataRow In DtAeleBaseTemp.Rows
                StrCodEle += dre("CodEle") & "|"
            Next
            StrCodEle &= ")"
            StrCodEle = StrCodEle.Replace("|)", "")

            ' The grid is already rebound at this point, so if this write throws, the new row
            ' stays visible until the form is reopened.
            Select Case mVar_TypeForm
                Case "visao"
                    Galravan_SetCfg("CampoVisao", "ObjetosCam", StrCodEle, Component_Library.GetAppInstall() & My.Settings.File_IniApp)
                Case "captor"
                    Galravan_SetCfg("SPDA", "ObjetosCaptor", StrCodEle, Component_Library.GetAppInstall() & My.Settings.File_IniApp)
            End Select

            Return True

        Catch ex As Exception
            LibrarYError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveObject", True, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Removes the grid's current row from the saved list. The hidden column 0 holds CodEle and
    ''' must be numeric. The row is then looked up in DtAeleBaseTemp and the list is rewritten
    ''' without it; only after that is the row removed from the table and the grid rebound.
    ''' </summary>
    Public Function DeleteOject() As Boolean

        Try
            'Exclui item da grid / banco de dados
            If gridObjeto.CurrentRow Is Nothing Then
                MsgBox("Informe um objeto válido na lista de objetos já relacionados !", MsgBoxStyle.Information, "Objeto inválido")
                gridObjeto.Focus()
                Return False
            End If

            If Not IsNumeric(gridObjeto.CurrentRow.Cells(0).Value) Then
                MsgBox("Informe um objeto válido na lista de objetos já relacionados !", MsgBoxStyle.Information, "Objeto inválido")
                gridObjeto.Focus()
                Return False
            End If

            Dim CodObject As Integer = 0

            'Verifica se o item já foi relacionado
            If DtAeleBaseTemp.Select("CodEle = '" & gridObjeto.CurrentRow.Cells(0).Value & "'").Length <= 0 Then
                MsgBox("O objeto desejado não é valido. Verifique por favor na lista de objetos cadastrados e selecione-o.", MsgBoxStyle.Information, "Objeto inválido")
                gridObjeto.Focus()
                Return False
            End If

            Dim dr As DataRow = DtAeleBaseTemp.Select("CodEle = '" & gridObjeto.CurrentRow.Cells(0).Value & "'")(0)

            Dim StrCodEle As String = ""

            For Each dre As DataRow In DtAeleBaseTemp.Rows
                ' Keeps every code except the deleted one. For example, deleting 15 from rows 12
                ' and 15 gives "12|)" after the append and then "12".
                If dr("CodEle") <> dre("CodEle") Then
                    StrCodEle += dre("CodEle") & "|"
                End If
            Next
            StrCodEle &= ")"
            StrCodEle = StrCodEle.Replace("|)", "")
            ' When the deleted row was the only one, the string is just ")", and this replace
            ' stores an empty list.
            StrCodEle = StrCodEle.Replace(")", "")

            Select Case mVar_TypeForm
                Case "visao"
                    Galravan_SetCfg("CampoVisao", "ObjetosCam", StrCodEle, Component_Library.GetAppInstall() & My.Settings.File_IniApp)
                Case "captor"
                    Galravan_SetCfg("SPDA", "ObjetosCaptor", StrCodEle, Component_Library.GetAppInstall() & My.Settings.File_IniApp)
            End Select

            ' Delete followed by AcceptChanges removes the row from the table outright, so it
            ' drops out of the grid at the rebind and is no longer found by later duplicate
            ' checks.
            dr.Delete()
            DtAeleBaseTemp.GetChanges()
            DtAeleBaseTemp.AcceptChanges()
            UpdateGridData()

            Return True

        Catch ex As Exception
            LibrarYError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveObject", True, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function


#End Region

End Class
