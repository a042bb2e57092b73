' Keeps a per-tactual list of named environments in the AELEAMB table and collects AutoCAD
' entities from a selection so they can be linked to one of them. On load it reads the tactual id,
' fills the list, and scans SSetProject: block references with a matching APWR code go to
' ArrayFilter, and MText/DBText entities go to ArrayFilterTexto. The new, rename and delete
' buttons change rows through one lazily opened OleDb connection and then refill the list through
' FillLst_Ambiente. Rename and delete then pass the old and new names to SetAllObjects_Ambiente so
' the drawing follows. Every query is filtered by the shared IdTactual, so it must be read before
' the list is filled.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Imports Acad = Autodesk.AutoCAD.ApplicationServices.Application
Imports System.Management
Public Class frmAmbiente

    Dim LibraryComponent As Galravan.Library.Component.LibraryComponent
    Dim LibraryError As LibraryError
    Dim ConnApwr As OleDb.OleDbConnection
    Dim LibraryConnection As Galravan.Library.Db.LibraryConnection
    Dim LibraryReference As LibraryReference
    ''' <summary>
    ''' Set to True after each new, rename or delete click, whether or not the change succeeded.
    ''' </summary>
    Dim UpdateLst_AmbienteSaida As Boolean = False
    Shared Conn As OleDb.OleDbConnection
    ''' <summary>
    ''' Shared across form instances and created on first use in FilterAllObjects_SelectionSet.
    ''' </summary>
    Shared LibraryCad As LibraryCad
    Public Const FilePrint = "layout4.txt"
    ''' <summary>
    ''' ObjectIds of block references whose APWR code is in the accepted list; its count is what
    ''' lblQuant shows.
    ''' </summary>
    Public ArrayFilter As New ArrayList
    ''' <summary>
    ''' ObjectIds of every MText or DBText in the selection, handed to FrmInfo by the text buttons.
    ''' </summary>
    Public ArrayFilterTexto As New ArrayList

    Public SSetProject
    Public SSetFilter

    Shared mVar_NameClass As String = "frmAmbiente"
    ''' <summary>
    ''' Starts at 1 but is overwritten on each load; every SELECT, INSERT, UPDATE and DELETE on
    ''' AELEAMB is limited to this id.
    ''' </summary>
    Shared IdTactual As Int16 = 1

    ''' <summary>
    ''' Only the error helper is built here; the connection, component and reference helpers are
    ''' created on first use.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        LibraryError = New LibraryError
    End Sub


    Private Sub frmAmbiente_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The tactual id must be read before FillLst_Ambiente, because the list query filters on
        ' IdTactual. The selection scan runs last and needs SSetProject to hold an array of
        ' ObjectIds by then.
        If LibraryReference Is Nothing Then
            LibraryReference = New LibraryReference
        End If


        'lê o ID da tactual que está sendo manipulada pelo usuário
        IdTactual = LibraryReference.Return_TactualID()

        'preenche o formulário 
        FillLst_Ambiente()

        'Carrega os objetos da seleção feita pelo usuário
        FilterAllObjects_SelectionSet()

        ' A local instance that hides the field of the same name; it only sets fonts on the shared
        ' frm_Ambiente reference.
        Dim LibraryComponent As New Galravan.Library.Component.LibraryComponent
        LibraryComponent.ConfigFont_Component(frm_Ambiente)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' A zero count stops here with a message; otherwise FrmInfo opens modally with the text ids
    ''' and FormId "ambiente".
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles btnTextos1.Click
        'Verifica se foram encontrados textos no ambiente
        If ArrayFilterTexto.Count <= 0 Then
            MsgBox("Não foram encontrados textos na seleção feita pelo usuário !", MsgBoxStyle.Information, "Seleção inválida")
        Else
            'Exibe o formulário de info/filtro feito no projeto
            frm_Info = New FrmInfo
            With frm_Info
                .ArrayFilter = ArrayFilterTexto
                .FormId = "ambiente"
                .ShowDialog()
            End With
        End If
    End Sub

    ''' <summary>
    ''' An empty argument makes Save_Ambiente take the trimmed text of txtAmbiente.
    ''' </summary>
    Private Sub tbtnnew_Click(sender As System.Object, e As System.EventArgs) Handles tbtnnew.Click
        'Salva o novo ambiente digitado pelo usuário
        Save_Ambiente("")
        'Atualiza o código que está sendo ateriormente atualizado
        UpdateLst_AmbienteSaida = True
    End Sub


    Private Sub tbtnRename_Click(sender As System.Object, e As System.EventArgs) Handles tbtnRename.Click
        Dim Kresponse As String = ""
        'Verifica se o ambiente está selecionado na lista do form
        If lstAmbiente.Text = "" Then
            MsgBox("Informe um ambiente válido primeiro na lista !", MsgBoxStyle.Information, "Ambiente inválido")
            Exit Sub
        End If

        ' The default answer is the current name, and the box opens 30 pixels up and left of the
        ' form. Cancel returns an empty string, which the next check treats as no change.
        Kresponse = InputBox("Renomeando ambiente " & Me.txtAmbiente.Text & ". Informe a nova descrição :", "Renomeando", Me.txtAmbiente.Text, ModFramework.frm_Ambiente.Location.X - 30, ModFramework.frm_Ambiente.Location.Y - 30)

        If Trim(Kresponse) = "" Then
            Exit Sub
        End If

        ' The name is trimmed here; Rename_Ambiente uses it exactly as given.
        Rename_Ambiente(Trim(Kresponse))

        'Atualiza o código que está sendo ateriormente atualizado
        UpdateLst_AmbienteSaida = True

    End Sub

    Private Sub tbtndelete_Click(sender As System.Object, e As System.EventArgs) Handles tbtndelete.Click
        'Verifica se o ambiente está selecionado na lista do form
        If lstAmbiente.Text = "" Then
            MsgBox("Informe um abiente válido primeiro na lista !", MsgBoxStyle.Information, "Ambiente inválido")
            Exit Sub
        End If

        'Exclui o ambiente cadastrado pelo usuário
        Delete_Ambiente()
        'Atualiza o código que está sendo ateriormente atualizado
        UpdateLst_AmbienteSaida = True
    End Sub

    ''' <summary>
    ''' Same behaviour as the btnTextos1 handler above.
    ''' </summary>
    Private Sub tbtnText_Click(sender As System.Object, e As System.EventArgs) Handles tbtnText.Click
        'Verifica se foram encontrados textos no ambiente
        If ArrayFilterTexto.Count <= 0 Then
            MsgBox("Não foram encontrados textos na seleção feita pelo usuário !", MsgBoxStyle.Information, "Seleção inválida")
        Else
            'Exibe o formulário de info/filtro feito no projeto
            frm_Info = New FrmInfo
            With frm_Info
                .ArrayFilter = ArrayFilterTexto
                .FormId = "ambiente"
                .ShowDialog()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same body as the two text handlers above.
    ''' </summary>
    Private Sub btnTextos_Click(sender As System.Object, e As System.EventArgs)
        'Verifica se foram encontrados textos no ambiente
        If ArrayFilterTexto.Count <= 0 Then
            MsgBox("Não foram encontrados textos na seleção feita pelo usuário !", MsgBoxStyle.Information, "Seleção inválida")
        Else
            'Exibe o formulário de info/filtro feito no projeto
            frm_Info = New FrmInfo
            With frm_Info
                .ArrayFilter = ArrayFilterTexto
                .FormId = "ambiente"
                .ShowDialog()
            End With
        End If
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        'Verifica se o ambiente está selecionado na lista do form
        If lstAmbiente.Text = "" Then
            MsgBox("Selecione um ambiente válido primeiro na lista !", MsgBoxStyle.Information, "Ambiente inválido")
            lstAmbiente.Focus()
            Exit Sub
        End If

        'Faz o apontamento em todos os objetos para o ambiente ao que selecionado no form
        SetAllObjects_Ambiente("insert", "", "")

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Hides this form and shows frmSetAmbiente, creating it if needed, then disposes this
        ' instance. The collected arrays and the connection field go with it, so the next use
        ' needs a new form.
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
        If frm_SetAmbiente Is Nothing Then
            frm_SetAmbiente = New frmSetAmbiente
        End If
        frm_SetAmbiente.Visible = True

        Me.Dispose(True)
    End Sub

    Private Sub lstAmbiente_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstAmbiente.SelectedIndexChanged
        ' Copying the selection into txtAmbiente gives the rename prompt its default text and
        ' gives a later new-entry click its text.
        Me.txtAmbiente.Text = lstAmbiente.Text
    End Sub
    ''' <summary>
    ''' Preenche a lista de ambientes do projeto
    ''' </summary>
    ''' <remarks></remarks>
    Function FillLst_Ambiente()
        ' Returns True, or False after logging an error. The return type is untyped, so callers
        ' get a Boolean boxed as Object.
        Dim dataAdaptAmbAdap As OleDb.OleDbDataAdapter
        Dim DataAmbAdapter As New System.Data.DataTable
        Dim DataAmbTable As New System.Data.DataTable

        ' The DataSource is detached first because WinForms does not allow Items.Clear on a bound
        ' list. If the query then fails, the list stays empty.
        lstAmbiente.DataSource = Nothing
        lstAmbiente.Items.Clear()

        Try
            If LibraryConnection Is Nothing Then
                LibraryConnection = New Galravan.Library.Db.LibraryConnection
            End If

            ' TypeDb is set on every call, but the connection itself is opened only once and then
            ' reused by all database methods of this form.
            LibraryConnection.TypeDb = "APOWER"

            If ConnApwr Is Nothing Then
                ConnApwr = LibraryConnection.Galravan_OpenConnectionDB
            End If

            ' Loads all environments of the current tactual, sorted by description. FillListBox
            ' shows Des_Amb and keeps Cod_Amb as the value.
            dataAdaptAmbAdap = New OleDb.OleDbDataAdapter("SELECT * FROM AELEAMB WHERE Id = " & IdTactual & " ORDER BY Des_Amb ASC", ConnApwr)
            dataAdaptAmbAdap.Fill(DataAmbAdapter)

            If LibraryComponent Is Nothing Then
                LibraryComponent = New Galravan.Library.Component.LibraryComponent
            End If
            With LibraryComponent
                .FillListBox(lstAmbiente, DataAmbAdapter, "Des_Amb", "Cod_Amb", False)
            End With

        Catch ex As Exception
            'cria um novo erro
            LibraryError.CreateErrorGalravan(ex, "Error in fill list of ambient - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAmbiente001", False, "", "suporte@exemplo.example", Nothing)
            Return False
        End Try

        DataAmbTable = Nothing

        Return True
    End Function

    ''' <summary>
    ''' The argument takes precedence over the textbox, and only the textbox value is trimmed. For
    ''' example, "" with txtAmbiente " Cozinha " saves "Cozinha". Blank in both gives a message and
    ''' False.
    ''' </summary>
    Function Save_Ambiente(Optional ByVal TextoAmbiente As String = "") As Boolean
        Dim dataAdaptAmb As OleDb.OleDbDataAdapter
        Try
            'Verifica se a descrição do ambiente foi informada
            If Trim(TextoAmbiente) = "" And Trim(txtAmbiente.Text) = "" Then
                MsgBox("Informe a descrição do ambiente primeiro !", MsgBoxStyle.Information, "Ambiente inválido")
                Return False
            End If
            If TextoAmbiente = "" Then
                TextoAmbiente = Me.txtAmbiente.Text.Trim
            End If
            'Abre a conexão com o banco de dados
            If LibraryConnection Is Nothing Then
                LibraryConnection = New Galravan.Library.Db.LibraryConnection
            End If

            If ConnApwr Is Nothing Then
                LibraryConnection.TypeDb = "APOWER"
                ConnApwr = LibraryConnection.Galravan_OpenConnectionDB
            End If

            Dim Command As New OleDb.OleDbCommand : Dim Table As New System.Data.DataTable

            ' Duplicate check on the exact description within the current tactual. OleDb binds "?"
            ' parameters by position, so the order of AddWithValue calls must follow the SQL.
            dataAdaptAmb = New OleDb.OleDbDataAdapter("SELECT * FROM AELEAMB WHERE Des_Amb = ? AND Id = " & IdTactual & " ORDER BY Des_Amb ASC", ConnApwr)
            dataAdaptAmb.SelectCommand.Parameters.AddWithValue("?", TextoAmbiente)
            dataAdaptAmb.Fill(Table)

            ' If a row already exists, for example "Sala" when "Sala" is stored, nothing is
            ' inserted and the method returns False.
            If Table.Rows.Count > 0 Then
                MsgBox("O Ambiente informado já se encontra cadastrado na lista do projeto. Verifique por favor !", MsgBoxStyle.Information, "Ambiente já cadastrado")
                Return False
            End If

            With Command
                ' Only the description is a parameter. Cod_Amb is not supplied here, so it comes
                ' from the table.
                .Connection = ConnApwr : .CommandText = "INSERT INTO AELEAMB (Des_Amb, Id) VALUES (?, " & IdTactual & ")" : .CommandType = CommandType.Text
                .Parameters.AddWithValue("?", TextoAmbiente)
                .ExecuteNonQuery()
            End With

            ' The name is kept so it can be reselected after FillLst_Ambiente rebinds the list.
            Dim Kdesc As String = TextoAmbiente

            System.Windows.Forms.Application.DoEvents()
            MsgBox("Ambiente cadastrado com sucesso !", MsgBoxStyle.Information, "Registro salvo")
            FillLst_Ambiente()

            lstAmbiente.Refresh()
            System.Windows.Forms.Application.DoEvents()

            ' Setting Text selects the matching item, and the selection handler then copies it
            ' back into txtAmbiente.
            lstAmbiente.Text = Kdesc
        Catch ex As Exception
            'cria um novo erro
            LibraryError.CreateErrorGalravan(ex, "Error save ambient - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@exemplo.example", Nothing)
            Return False
        End Try
        Return True
    End Function

    'Funções de manipulação do ambientes
    Function Rename_Ambiente(ByVal NewDesc As String) As Boolean
        ' Takes the old name from the list selection and checks that it exists. It then rejects a
        ' name already used by another row, updates the row, refills the list, and passes both
        ' names to SetAllObjects_Ambiente.
        Dim dataAdaptAmb As OleDb.OleDbDataAdapter
        Try

            If LibraryConnection Is Nothing Then
                LibraryConnection = New Galravan.Library.Db.LibraryConnection
            End If

            If ConnApwr Is Nothing Then
                LibraryConnection.TypeDb = "APOWER"
                ConnApwr = LibraryConnection.Galravan_OpenConnectionDB
            End If

            Dim Command As New OleDb.OleDbCommand
            ' The old name is the list entry the UPDATE below renames. It has to be captured here,
            ' before the refill and the new selection below. The drawing update at the end needs
            ' the name as it was.
            Dim OldDesc As String = Me.lstAmbiente.Text
            Dim Table As New System.Data.DataTable

            ' The selected name must still exist for this tactual; if it does not, nothing changes
            ' and the method returns False.
            dataAdaptAmb = New OleDb.OleDbDataAdapter("SELECT * FROM AELEAMB WHERE Des_Amb = ? AND Id = " & IdTactual & " ORDER BY Des_Amb ASC", ConnApwr)
            dataAdaptAmb.SelectCommand.Parameters.AddWithValue("?", OldDesc)
            dataAdaptAmb.Fill(Table)

            If Table.Rows.Count <= 0 Then
                MsgBox("O Ambiente não se encontra cadastrado na lista do projeto. Verifique por favor !", MsgBoxStyle.Information, "Ambiente não cadastrado")
                Return False
            End If

            Dim TableNew As New System.Data.DataTable
            ' Finds other rows already named NewDesc. The Des_Amb <> ? clause lets a rename to the
            ' same name pass: for Old "Sala" and New "Sala" the query returns no rows, and the
            ' update leaves the row as it is.
            dataAdaptAmb = New OleDb.OleDbDataAdapter("SELECT * FROM AELEAMB WHERE Des_Amb = ? AND Des_Amb <> ? AND Id = " & IdTactual, ConnApwr)
            dataAdaptAmb.SelectCommand.Parameters.AddWithValue("?", NewDesc)
            dataAdaptAmb.SelectCommand.Parameters.AddWithValue("?", OldDesc)
            dataAdaptAmb.Fill(TableNew)

            If TableNew.Rows.Count > 0 Then
                MsgBox("O Ambiente informado já se encontra cadastrado na lista do projeto. Verifique por favor !", MsgBoxStyle.Information, "Ambiente já cadastrado")
                Return False
            End If

            With Command
                ' The first parameter is the new name and the second is the WHERE value, matching
                ' the order of the "?" marks.
                .Connection = ConnApwr : .CommandText = "UPDATE AELEAMB SET Des_Amb = ? " & " WHERE Des_Amb = ? AND Id = " & IdTactual & "" : .CommandType = CommandType.Text
                .Parameters.AddWithValue("?", NewDesc)
                ' The list has not been refilled yet, so its Text still equals OldDesc here.
                .Parameters.AddWithValue("?", lstAmbiente.Text)
                .ExecuteNonQuery()
            End With

            MsgBox("Ambiente renomeado com sucesso !", MsgBoxStyle.Information, "Registro renomeado")
            System.Windows.Forms.Application.DoEvents()
            ' The refill comes before the drawing update, so the new name is already selected in
            ' the list when SetAllObjects_Ambiente runs.
            FillLst_Ambiente()
            lstAmbiente.Text = NewDesc
            SetAllObjects_Ambiente("rename", NewDesc, OldDesc)
            Return True
        Catch ex As Exception
            'cria um novo erro
            LibraryError.CreateErrorGalravan(ex, "Error rename ambient - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAmbiente002", False, "", "suporte@exemplo.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Asks for confirmation and deletes the row named by the list selection. It then clears the
    ''' textbox, refills the list and passes the deleted name to SetAllObjects_Ambiente.
    ''' </summary>
    Function Delete_Ambiente() As Boolean
        Try
            'Verifica se o ambiente está selecionado na lista do form
            If lstAmbiente.Text = "" Then
                MsgBox("Informe um ambiente válido primeiro para excluir !", MsgBoxStyle.Information, "Ambiente inválido")
                lstAmbiente.Focus()
                Return False
            End If
            If LibraryConnection Is Nothing Then
                LibraryConnection = New Galravan.Library.Db.LibraryConnection
            End If

            If ConnApwr Is Nothing Then
                LibraryConnection.TypeDb = "APOWER"
                ConnApwr = LibraryConnection.Galravan_OpenConnectionDB
            End If

            Dim Command As New OleDb.OleDbCommand : Dim Kdescambdeleted As String = Me.txtAmbiente.Text

            If lstAmbiente.Text <> "" Then
                ' Answering No returns False before anything is deleted.
                If MsgBox("Deseja realmente excluir os dados relacionados ao ambiente selecionado?" & Chr(13) & "ATENÇÃO : Ao excluir os dados do ambiente, o sistema terá que atualizar todas as informações relacionadas ao mesmo.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Return False
                End If
                With Command
                    ' All rows with this description for the current tactual are removed.
                    .Connection = ConnApwr : .CommandText = "DELETE FROM AELEAMB WHERE Des_Amb = ? AND Id = " & IdTactual & "" : .CommandType = CommandType.Text
                    .Parameters.AddWithValue("?", lstAmbiente.Text)
                    .ExecuteNonQuery()
                End With
            Else
                MsgBox("O Ambiente informado não se encontra cadastrado na lista do projeto. Verifique por favor !", MsgBoxStyle.Information, "Ambiente não cadastrado")
                Return False
            End If

            ' The name of the deleted entry is saved before the list is refilled, since the
            ' drawing update after the refill still needs it.
            Dim KtextareaDesc As String
            KtextareaDesc = Me.lstAmbiente.Text
            ' Clearing the textbox stops a later new-entry click from saving the deleted name
            ' again.
            Me.txtAmbiente.Text = ""
            MsgBox("Ambiente excluido com sucesso !", MsgBoxStyle.Information, "Registro excluido")
            System.Windows.Forms.Application.DoEvents()
            FillLst_Ambiente()

            ' The same name is passed as both new and old name for a delete.
            SetAllObjects_Ambiente("delete", KtextareaDesc, KtextareaDesc)

            Command = Nothing
            Return True

        Catch ex As Exception
            'cria um novo erro
            LibraryError.CreateErrorGalravan(ex, "Error deleting ambient - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAmbiente003", False, "", "suporte@exemplo.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns nothing on either path; its results are the two arrays, lblQuant and the progress
    ''' bar.
    ''' </summary>
    Function FilterAllObjects_SelectionSet()
        Dim DblAcad As Autodesk.AutoCAD.DatabaseServices.Database
        Dim DocActive As Autodesk.AutoCAD.ApplicationServices.Document
        Dim TransactionAutosys As Autodesk.AutoCAD.DatabaseServices.Transaction
        Dim EntityDBObject As Autodesk.AutoCAD.DatabaseServices.Entity
        Dim ObjectIdActual As Autodesk.AutoCAD.DatabaseServices.ObjectId

        Try
            DocActive = Acad.DocumentManager.MdiActiveDocument
            'Cria um novo database do objeto
            DblAcad = New Autodesk.AutoCAD.DatabaseServices.Database(False, True)

            ' An empty array has UBound -1, so this shows a message and leaves the progress bar
            ' and info label as they were.
            If UBound(SSetProject) < 0 Then
                MsgBox("Não foram encontrados objetos válidos na seleção feita !", MsgBoxStyle.Information, "Seleção inválida")
                Exit Function
            End If

            Dim KSelecting As String = lstAmbiente.Text

            'Faz a seleção de todos objetos da seleção filtrada para o ambiente informado
            Dim KProject As Double = UBound(SSetProject) + 1
            Dim kValor As Double = 0
            Dim KPercent As Double = 0
            Dim KdesencaixeInsert As String

            'Faz a iteração em cada trecho da seleção da automação feita pelo usuário
            PBar1.Maximum = CInt(KProject)
            PBar1.Value = 0

            If LibraryCad Is Nothing Then
                LibraryCad = New LibraryCad
            End If

            Using DblAcad
                'Pega o database do projeto
                DblAcad = DocActive.Database
                ' Entities are opened only for read, so the transaction ends when the Using block
                ' disposes it, without a Commit.
                TransactionAutosys = DblAcad.TransactionManager.StartTransaction
                Using TransactionAutosys
                    For Each ObjectIdActual In SSetProject
                        EntityDBObject = TransactionAutosys.GetObject(ObjectIdActual, OpenMode.ForRead)

                        If TypeOf EntityDBObject Is Autodesk.AutoCAD.DatabaseServices.BlockReference Then
                            ' Returns Nothing when the block carries no APWR xdata. Such blocks
                            ' skip the filters but still advance the progress bar.
                            Dim XdataApwr2 As Object = EntityDBObject.GetXDataForApplication("APWR")

                            If XdataApwr2 Is Nothing Then
                                GoTo ProxEntity
                            End If

                            ' Element 0 of the xdata holds the registered application name, so the
                            ' code compared below is the first value after it, read as a string.
                            KdesencaixeInsert = XdataApwr2.asArray()(1).Value 'DESENCAIXE
                            Select Case KdesencaixeInsert

                                ' Only these exact codes are kept. Any other code, and any block
                                ' without APWR data, stays out of ArrayFilter.
                                Case "0005", "0006", "0011", "0015", "0016", "0017", "0018", "0120", "0121", "0122", "0126", "0127"
                                    ArrayFilter.Add(EntityDBObject.ObjectId)
                            End Select

                            'verifica se o objeto é um texto
                        End If
                        ' Text entities are collected whatever their xdata, so ArrayFilterTexto
                        ' can be filled while ArrayFilter stays empty.
                        If TypeOf EntityDBObject Is Autodesk.AutoCAD.DatabaseServices.MText Or TypeOf EntityDBObject Is Autodesk.AutoCAD.DatabaseServices.DBText Then
                            ArrayFilterTexto.Add(EntityDBObject.ObjectId)
                        End If

ProxEntity:
                        PBar1.Value = PBar1.Value + 1
                        ' DoEvents on every entity keeps the bar repainting and the form
                        ' responsive during long selections.
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End Using
            End Using


            ' Shows only the block count; texts are not included. On an exception these label
            ' updates are skipped, so the bar and info label stay visible.
            lblQuant.Text = CStr(ArrayFilter.Count)
            lblInfo.Visible = False
            PBar1.Visible = False

        Catch ex As Exception
            'cria um novo erro
            LibraryError.CreateErrorGalravan(ex, "Error filterAllObj - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmAmbiente004", False, "", "suporte@exemplo.example", Nothing)
        End Try
    End Function


End Class
