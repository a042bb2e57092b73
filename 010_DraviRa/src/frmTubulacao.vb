' Dialog that edits piping settings. On load it reads the group, class and base element tables
' through the business layers. It fills the type combo with the classes of the group held in
' GrupoConduto, then restores the last values from the current drawing's .cfg file under the
' TUBULACOES section, falling back to the application ini file. Choosing a type refills the
' conduit list with the base elements of that class. Values are written back to the drawing's .cfg
' when the form is disposed, unless Cancel set IsCancel first.
Imports System.Windows.Forms
Public Class frmTubulacao
    ''' <summary>
    ''' Shared backing field of GrupoConduto, so every instance sees the same group code. It must be
    ''' set before the form loads, because APWR_FillCboTipo filters classes by it during Load.
    ''' </summary>
    Private Shared mVar_ListConduto As Integer

    Private Shared mVar_NameClass As String = "frmTubulacao"
    Private LibError As LibraryError
    Private AELEGrpBLL As JalriRa.AeleGrpBLL
    Private LibComp As Galravan.Library.Component.LibraryComponent
    Private DtAeleGrp As DataTable
    Private DtAeleClas As DataTable
    Private DtAeleBase As DataTable
    Private AELEBaseBLL As JalriRa.AeleBaseBLL
    Private AELEClasBLL As JalriRa.AeleClasBLL
    ''' <summary>
    ''' Set only by Cancel. When True, the Disposed handler skips writing the configuration.
    ''' </summary>
    Private IsCancel As Boolean = False
    ''' <summary>
    ''' Section name under which every key of this form is read and written, in both the drawing's
    ''' .cfg and the application ini file.
    ''' </summary>
    Private Shared FieldCfg_Tub As String = "TUBULACOES"

    ' *********************************************************************
    ' PROPRIEDADES 
    ' *********************************************************************
    Public Property GrupoConduto() As Integer
        Get
            Return mVar_ListConduto
        End Get
        Set(ByVal value As Integer)
            mVar_ListConduto = value
        End Set
    End Property

    ''' <summary>
    ''' Creates the business objects and empty tables. The tables are replaced by the query results
    ''' in frmTubulacao_Load.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        LibError = New LibraryError
        AELEGrpBLL = New JalriRa.AeleGrpBLL
        AELEBaseBLL = New JalriRa.AeleBaseBLL
        AELEClasBLL = New JalriRa.AeleClasBLL
        DtAeleGrp = New DataTable
        DtAeleClas = New DataTable
        DtAeleBase = New DataTable
        LibComp = New Galravan.Library.Component.LibraryComponent

    End Sub

    Private Sub Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Help.Click
        CallHelp()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Only hides the settings panel; nothing is saved until the form is disposed.
        pnlConfig.Visible = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ca_Ca.Click
        ' The flag must be set before Dispose, because Dispose raises the Disposed handler, which
        ' checks it before saving.
        IsCancel = True
        Dispose()
    End Sub

    Private Sub Configuracoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Configuracoes.Click
        pnlConfig.Visible = True
    End Sub

    ''' <summary>
    ''' Confirms: the values are written when the form is disposed.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Saves the form's values when it is disposed, so any path that disposes the form without
    ''' setting IsCancel (the confirm button, for instance) writes the file.
    ''' </summary>
    Private Sub frmTubulacao_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        Dim NameFileCfg As String

        Dim DirInst As String


        If IsCancel = True Then
            Exit Sub
        End If

        ' The target is the .cfg named after the current drawing inside the current project's
        ' folder under Diretorio. APWR_FillValueDefault reads this same file first.
        NameFileCfg = Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg"
        DirInst = Component_Library.GetAppInstall & My.Settings.File_ProjectCfg.ToString

        ' Type and conduit are written only when something is selected; otherwise their keys are
        ' left unwritten.
        If Tipo.SelectedValue IsNot Nothing Then Galravan_SetCfg(FieldCfg_Tub, "TIPO", Tipo.SelectedValue.ToString, NameFileCfg)
        If Conduto.SelectedValue IsNot Nothing Then Galravan_SetCfg(FieldCfg_Tub, "CONDUTO", Conduto.SelectedValue.ToString, NameFileCfg)
        ' Text fields are written as typed, including empty strings.
        Galravan_SetCfg(FieldCfg_Tub, "DIAMETRO", Diametro.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "ALTURA", Altura.Text.ToString, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "LARGURA", Largura.Text.ToString, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "ESPESSURA", EMedida.Text.ToString, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "ENTRE", DMedida.Text.ToString, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "TRACADO", 1, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "PISOCOR", CorPiso.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "PISOLTY", TipoPiso.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "TETOCOR", TetoCor.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "TETOLTY", TipoTeto.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "OUTROSCOR", OutrosCor.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "OUTROSLTY", TipoOutros.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "COR", CorTub.Text, NameFileCfg)
        Galravan_SetCfg(FieldCfg_Tub, "TIPOLINHA", TipoLinhaTub.Text, NameFileCfg)
        ' TRACADO ends as 1 for Piso, 2 for Teto and 3 otherwise. APWR_FillValueDefault maps 1 and
        ' 2 back and anything else to Outros, so 3 round-trips to Outros.
        If Piso.Checked = True Then
            Galravan_SetCfg(FieldCfg_Tub, "TRACADO", 1, NameFileCfg)
        ElseIf Teto.Checked = True Then
            Galravan_SetCfg(FieldCfg_Tub, "TRACADO", 2, NameFileCfg)
        Else
            Galravan_SetCfg(FieldCfg_Tub, "TRACADO", 3, NameFileCfg)
        End If

    End Sub

    Private Sub frmTubulacao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' All three tables must be loaded before the fill calls below, which filter them in
            ' memory through DataViews.
            With AELEGrpBLL
                .CODGRP = 0
                DtAeleGrp = .S_sp_AeleGrp
            End With

            With AELEBaseBLL
                .CODELE = ""
                DtAeleBase = .S_sp_AeleBase
            End With
            With AELEClasBLL
                .CODCLAS = ""
                DtAeleClas = .S_sp_AeleClas
            End With

            ' Order matters here. The type combo is filled before the defaults, so setting
            ' Tipo.SelectedValue can match an item. Its SelectedIndexChanged then refills the
            ' conduit list before Conduto.SelectedValue is set.
            APWR_FillCboTipo()
            APWR_FillValueDefault()

        Catch ex As Exception
            ' A failure is reported and the form stays open with whatever was loaded up to that
            ' point.
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de tubulação - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                             mVar_NameClass, "", False)
        End Try


    End Sub

    Private Sub cboTipo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Tipo.KeyPress
        AutoComplete(Tipo, e, True)
    End Sub

    Private Sub cboTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tipo.SelectedIndexChanged
        ' Each type change rebuilds the conduit list for the newly selected class.
        APWR_FillLstConduto()
    End Sub

    ''' <summary>
    ''' Loads the saved values into the controls and returns True, or reports the error and returns
    ''' False.
    ''' </summary>
    Public Function APWR_FillValueDefault()

        Try

            Dim Tipos As String
            Dim Condutos As String
            Dim Diametros As String
            Dim Alturas As String
            Dim Larguras As String
            Dim Espessuras As String
            Dim Distancias As String
            Dim Tracados As String

            Dim NameFileCfg As String
            Dim DirInst As String

            NameFileCfg = Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg"
            DirInst = Component_Library.GetAppInstall & My.Settings.File_ProjectCfg.ToString

            Tipos = Galravan_GetCfg(FieldCfg_Tub, "TIPO", NameFileCfg)
            Condutos = Galravan_GetCfg(FieldCfg_Tub, "CONDUTO", NameFileCfg)
            Diametros = Galravan_GetCfg(FieldCfg_Tub, "DIAMETRO", NameFileCfg)
            Alturas = Galravan_GetCfg(FieldCfg_Tub, "ALTURA", NameFileCfg)
            Larguras = Galravan_GetCfg(FieldCfg_Tub, "LARGURA", NameFileCfg)
            Espessuras = Galravan_GetCfg(FieldCfg_Tub, "ESPESSURA", NameFileCfg)
            Distancias = Galravan_GetCfg(FieldCfg_Tub, "ENTRE", NameFileCfg)
            Tracados = Galravan_GetCfg(FieldCfg_Tub, "TRACADO", NameFileCfg)
            ' Prefixing "0" lets an empty value parse as 0, which falls to Outros; "2" becomes
            ' "02" and selects Teto. A non-numeric value throws and ends in the Catch.
            Select Case (Integer.Parse("0" & Tracados))
                Case 1
                    Piso.Checked = True
                Case 2
                    Teto.Checked = True
                Case Else
                    Outros.Checked = True
            End Select
            CorPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOCOR", NameFileCfg)
            TipoPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOLTY", NameFileCfg)
            TetoCor.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOCOR", NameFileCfg)
            TipoTeto.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOLTY", NameFileCfg)
            OutrosCor.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSCOR", NameFileCfg)
            TipoOutros.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSLTY", NameFileCfg)
            CorPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOCOR", NameFileCfg)
            TipoPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOLTY", NameFileCfg)
            TetoCor.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOCOR", NameFileCfg)
            TipoTeto.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOLTY", NameFileCfg)
            OutrosCor.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSCOR", NameFileCfg)
            TipoOutros.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSLTY", NameFileCfg)
            TipoLinhaTub.Text = Galravan_GetCfg(FieldCfg_Tub, "TIPOLINHA", NameFileCfg)
            CorTub.Text = Galravan_GetCfg(FieldCfg_Tub, "COR", NameFileCfg)
            ' An empty floor color is taken to mean the drawing has no saved settings. Every value
            ' is then re-read from the application ini file under the same section, overwriting
            ' what was just read.
            If CorPiso.Text = "" Then
                Tipos = Galravan_GetCfg(FieldCfg_Tub, "TIPO", Diretorio & My.Settings.File_IniApp)
                Condutos = Galravan_GetCfg(FieldCfg_Tub, "CONDUTO", Diretorio & My.Settings.File_IniApp)
                Diametros = Galravan_GetCfg(FieldCfg_Tub, "DIAMETRO", Diretorio & My.Settings.File_IniApp)
                Alturas = Galravan_GetCfg(FieldCfg_Tub, "ALTURA", Diretorio & My.Settings.File_IniApp)
                Larguras = Galravan_GetCfg(FieldCfg_Tub, "LARGURA", Diretorio & My.Settings.File_IniApp)
                Espessuras = Galravan_GetCfg(FieldCfg_Tub, "ESPESSURA", Diretorio & My.Settings.File_IniApp)
                Distancias = Galravan_GetCfg(FieldCfg_Tub, "ENTRE", Diretorio & My.Settings.File_IniApp)
                Tracados = Galravan_GetCfg(FieldCfg_Tub, "TRACADO", Diretorio & My.Settings.File_IniApp)

                Select Case (Integer.Parse("0" & Tracados))
                    Case 1
                        Piso.Checked = True
                    Case 2
                        Teto.Checked = True
                    Case Else
                        Outros.Checked = True
                End Select
                CorPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOCOR", Diretorio & My.Settings.File_IniApp)
                TipoPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOLTY", Diretorio & My.Settings.File_IniApp)
                TetoCor.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOCOR", Diretorio & My.Settings.File_IniApp)
                TipoTeto.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOLTY", Diretorio & My.Settings.File_IniApp)
                OutrosCor.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSCOR", Diretorio & My.Settings.File_IniApp)
                TipoOutros.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSLTY", Diretorio & My.Settings.File_IniApp)
                CorPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOCOR", Diretorio & My.Settings.File_IniApp)
                TipoPiso.Text = Galravan_GetCfg(FieldCfg_Tub, "PISOLTY", Diretorio & My.Settings.File_IniApp)
                TetoCor.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOCOR", Diretorio & My.Settings.File_IniApp)
                TipoTeto.Text = Galravan_GetCfg(FieldCfg_Tub, "TETOLTY", Diretorio & My.Settings.File_IniApp)
                OutrosCor.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSCOR", Diretorio & My.Settings.File_IniApp)
                TipoOutros.Text = Galravan_GetCfg(FieldCfg_Tub, "OUTROSLTY", Diretorio & My.Settings.File_IniApp)
                TipoLinhaTub.Text = Galravan_GetCfg(FieldCfg_Tub, "TIPOLINHA", Diretorio & My.Settings.File_IniApp)
                CorTub.Text = Galravan_GetCfg(FieldCfg_Tub, "COR", Diretorio & My.Settings.File_IniApp)
            End If

            ' Type and conduit are applied only when numeric, so an empty key leaves the current
            ' selection untouched.
            If IsNumeric(Tipos) Then Tipo.SelectedValue = Tipos
            If IsNumeric(Condutos) Then Conduto.SelectedValue = Condutos
            Diametro.Text = Diametros.ToString
            EMedida.Text = Espessuras.ToString
            DMedida.Text = Distancias.ToString
            Largura.Text = Larguras.ToString
            Altura.Text = Alturas.ToString

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "restrição ao carregar as informações padrões das tubulações - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                              mVar_NameClass, "LIBENTI001")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills Tipo with the classes whose group column equals mVar_ListConduto, sorted by class
    ''' description.
    ''' </summary>
    Public Function APWR_FillCboTipo()
        Try

            Dim dv As New System.Data.DataView(DtAeleClas)
            Dim where As String
            where = ""
            ' For group 5 this builds "<group column> = 5And ", then appends ")" to give "5And )".
            ' The Replace strips "And )", leaving "<group column> = 5".
            where = where & AELEGrpBLL._CODGRP & " = " & mVar_ListConduto & "And "
            where = where & ")"
            where = where.Replace("And )", "")
            dv.RowFilter = where
            dv.Sort = AELEClasBLL._CLASDES & " Asc"

            LibComp.FillCombo(Tipo, dv.ToTable, AELEClasBLL._CLASDES, AELEClasBLL._CODCLAS, False, True)

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações dos tipos de tubulação - " & ex.Message, _
                                        False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds Conduto from the base elements whose class code equals the selected type. With no
    ''' numeric positive type it returns False and leaves the list empty.
    ''' </summary>
    Public Function APWR_FillLstConduto()
        Try
            Dim sw As String
            Dim dv As System.Data.DataView
            Dim dvconduto As System.Data.DataView

            ' The data source is detached before clearing, because WinForms does not allow the
            ' Items of a bound list control to be modified.
            Conduto.DataSource = Nothing
            Conduto.Items.Clear()
            If Not IsNumeric(Tipo.SelectedValue) Then Return False
            If Tipo.SelectedValue <= 0 Then Return False

            dv = New System.Data.DataView(DtAeleClas)
            ' The code is quoted as text, so type 12 gives "<class column> = '12'". The filter is
            ' applied to the base element table.
            sw = AELEClasBLL._CODCLAS & " = '" & Tipo.SelectedValue & "'"
            dvconduto = New System.Data.DataView(DtAeleBase)
            dvconduto.RowFilter = sw
            LibComp.FillListBox(Conduto, dvconduto.ToTable, AELEBaseBLL._ELELEG, AELEBaseBLL._CODELE, False)

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações dos tipos de tubulação - " & ex.Message, _
                                       False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False)
        End Try

    End Function

End Class
