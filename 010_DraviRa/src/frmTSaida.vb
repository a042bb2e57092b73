' Provides a WinForms dialog that maintains the output-type rows stored in table AELETSAIDA and
' collects drawing objects from a preloaded selection. On load it reads the current Id into the
' shared IdTactual, fills the list box from the database, and scans SSetProject in the active
' AutoCAD drawing. That scan puts qualifying block references in ArrayFilter and text handles in
' ArrayFilterTexto. The toolbar buttons add, rename and delete rows through one lazily opened OLE
' DB connection kept in ConnApwr, refill the list after each change and raise
' UpdateLst_AmbienteSaida. Rename and delete then pass old and new descriptions to
' SetAllObjects_TSaida, while OK passes the insert action.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Galravan.Library.Component

Public Class frmTSaida
    Private LibraryComponent As LibraryComponent
    Dim LibraryError As LibraryError
    Private Shared Conn As OleDb.OleDbConnection
    ''' <summary>
    ''' Opened by whichever database method runs first, then reused by every later query and command
    ''' on this form instance.
    ''' </summary>
    Private ConnApwr As OleDb.OleDbConnection
    Private LibraryConnection As Galravan.Library.Db.LibraryConnection
    Dim LibraryReference As LibraryReference
    ''' <summary>
    ''' Shared, so the single instance created lazily in FilterAllObjects_SelectionSet serves every
    ''' instance of this form.
    ''' </summary>
    Private Shared LibraryCad As LibraryCad
    ''' <summary>
    ''' Class name handed to the error logger so logged errors can be traced back to this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmTSaida"
    ''' <summary>
    ''' Shared across instances; it starts at 1 and is replaced on each form load. Save_TSaida
    ''' stores it as the Id of new rows, and Rename_TSaida requires a match on it.
    ''' </summary>
    Private Shared IdTactual As Int16 = 1

    Public Const FilePrint As String = "layout4.txt"
    ''' <summary>
    ''' Set to True after any add, rename or delete attempt so the caller can tell the stored list
    ''' may have changed; nothing here resets it.
    ''' </summary>
    Public UpdateLst_AmbienteSaida As Boolean = False
    ''' <summary>
    ''' Receives ObjectIds of block references whose XData code matches. It is never cleared here,
    ''' so a second scan appends to earlier results.
    ''' </summary>
    Public ArrayFilter As New ArrayList
    ''' <summary>
    ''' Receives the handles, as strings, of every MText and DBText object in the selection.
    ''' </summary>
    Public ArrayFilterTexto As New ArrayList

    ''' <summary>
    ''' Late-bound array of ObjectIds. It must be assigned before the form loads, because the Load
    ''' handler scans it straight away.
    ''' </summary>
    Public SSetProject

    Public SSetFilter

#Region " Eventos do Formulário "

    Private Sub frmTSaida_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        If LibraryReference Is Nothing Then
            LibraryReference = New LibraryReference
        End If
        ' The Id is read before anything else so that a save made from this form uses the current
        ' value rather than the default of 1.
        IdTactual = LibraryReference.Return_TactualID

        Me.FillLst_TSaida()

        Me.FilterAllObjects_SelectionSet()

        ' This local shadows the LibraryComponent field, which stays untouched. The font setup is
        ' applied to the module-level frm_TSaida rather than to Me.
        Dim LibraryComponent As New LibraryComponent
        LibraryComponent.ConfigFont_Component(ModFramework.frm_TSaida)
        LibraryComponent = Nothing

    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Me.LibraryError = New LibraryError

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click

        ' primeiro inserir os dados no vetor

        If Me.lstTipoSaida.Text = "" Then
            MsgBox("Selecione um Tipo de TSaida válido primeiro na lista !", MsgBoxStyle.Information, "Tipo de TSaida inválido")
            Me.lstTipoSaida.Focus()
            Exit Sub
        End If

        ' Only a non-empty selection reaches this call. The two empty strings fill the name
        ' arguments that rename and delete use.
        Me.SetAllObjects_TSaida("insert", "", "")

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel is set before Dispose so that a caller reading DialogResult after ShowDialog
        ' returns sees Cancel.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub tbtnnew_Click(sender As System.Object, e As System.EventArgs) Handles tbtnnew.Click
        ' The flag below is raised whether or not Save_TSaida succeeded.
        Me.Save_TSaida()
        Me.UpdateLst_AmbienteSaida = True
    End Sub

    Private Sub tbtnRename_Click(sender As System.Object, e As System.EventArgs) Handles tbtnRename.Click
        Dim txt As String = ""

        If Me.lstTipoSaida.Text = "" Then
            MsgBox("Informe um Tipo de TSaida válido primeiro na lista !", MsgBoxStyle.Information, "Tipo de TSaida inválido")
            Exit Sub
        Else
            ' InputBox returns an empty string on cancel, so both cancelling and a blank entry
            ' leave through the check below. The prompt opens 30 pixels up and to the left of
            ' frm_TSaida.
            txt = InputBox("Renomeando Tipo de TSaida " & Me.txtTipoSaida.Text & ". Informe a nova descrição :", "Renomeando", Me.txtTipoSaida.Text, frm_TSaida.Location.X - 30, frm_TSaida.Location.Y - 30)

            If Trim(txt) = "" Then Exit Sub

            ' The trimmed value is passed, so leading and trailing spaces never reach the stored
            ' description.
            Me.Rename_TSaida(Trim(txt))
            Me.UpdateLst_AmbienteSaida = True
        End If
    End Sub

    Private Sub tbtndelete_Click(sender As System.Object, e As System.EventArgs) Handles tbtndelete.Click
        If Me.lstTipoSaida.Text = "" Then
            MsgBox("Informe um abiente válido primeiro na lista !", MsgBoxStyle.Information, "TSaida inválido")
            Exit Sub
        Else
            ' Delete_TSaida asks for confirmation itself, and the flag is raised even when the
            ' user answers No.
            Me.Delete_TSaida()
            Me.UpdateLst_AmbienteSaida = True
        End If
    End Sub

    Private Sub lstTipoSaida_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstTipoSaida.SelectedIndexChanged
        ' Keeps the text box in step with the list, because Save_TSaida and the rename prompt read
        ' the text box.
        Me.txtTipoSaida.Text = Me.lstTipoSaida.Text
    End Sub

#End Region

#Region " Métodos de Seleção de Objetos "

    ''' <summary>
    ''' Returns True or False boxed as Object because no return type is declared. The data source is
    ''' cleared before Items.Clear because WinForms rejects changes to the Items of a bound list.
    ''' Every row is loaded regardless of Id, displayed by Des_TSaida with Cod_TSaida as the value.
    ''' </summary>
    Function FillLst_TSaida()

        Dim dataA As OleDbDataAdapter
        Dim ds As New DataTable
        Dim dt As New DataTable

        Me.lstTipoSaida.DataSource = Nothing
        Me.lstTipoSaida.Items.Clear()

        Try
            '______________________________________________________________________________________________________________________
            If Me.LibraryConnection Is Nothing Then
                Me.LibraryConnection = New Galravan.Library.Db.LibraryConnection
            End If
            ' TypeDb is set on every call here, whereas the other methods set it only when they
            ' open the connection.
            Me.LibraryConnection.TypeDb = "APOWER"

            If Me.ConnApwr Is Nothing Then
                Me.ConnApwr = Me.LibraryConnection.Galravan_OpenConnectionDB
            End If
            '______________________________________________________________________________________________________________________

            dataA = New OleDb.OleDbDataAdapter("SELECT * FROM AELETSAIDA ORDER BY Des_TSaida ASC", ConnApwr)
            dataA.Fill(ds)

            If Me.LibraryComponent Is Nothing Then
                Me.LibraryComponent = New LibraryComponent
            End If

            With Me.LibraryComponent
                .FillListBox(Me.lstTipoSaida, ds, "Des_TSaida", "Cod_TSaida", False)
            End With

        Catch erro As Exception
            ' Any failure is logged under code frmTSaida001 and returns False. The list stays
            ' empty because it was cleared before the Try.
            Me.LibraryError.CreateErrorGalravan(erro, "Error in fill list of ambient - " & erro.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, Me.mVar_NameClass, "frmTSaida001", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

        dt = Nothing

        Return True
    End Function

    Function Save_TSaida() As Boolean

        Try
            ' This emptiness check uses the raw text, while the lookup and the insert below use
            ' the trimmed text.
            If Me.txtTipoSaida.Text = "" Then
                MsgBox("Informe a descrição do tipo de saida primeiro !", MsgBoxStyle.Information, "Tipo de saida inválido")
                Return False
            Else
                '______________________________________________________________________________________________________________________
                If Me.LibraryConnection Is Nothing Then
                    Me.LibraryConnection = New Galravan.Library.Db.LibraryConnection
                End If

                If Me.ConnApwr Is Nothing Then
                    Me.LibraryConnection.TypeDb = "APOWER"
                    Me.ConnApwr = Me.LibraryConnection.Galravan_OpenConnectionDB
                End If
                '______________________________________________________________________________________________________________________

                Dim cmd As New OleDbCommand

                Dim ds As New DataTable
                Dim dataA As OleDbDataAdapter
                dataA = New OleDb.OleDbDataAdapter("SELECT * FROM AELETSAIDA WHERE Des_TSaida = ? ORDER BY Des_TSaida ASC", ConnApwr)
                ' The lookup trims the text and ignores Id, so a description that exists under any
                ' Id blocks the insert. The INSERT below stores the trimmed text as well.
                dataA.SelectCommand.Parameters.AddWithValue("@Des_TSaida", Trim(Me.txtTipoSaida.Text))
                dataA.Fill(ds)
                ' Any matching row blocks the insert and returns False without touching the list.
                If ds.Rows.Count > 0 Then
                    MsgBox("O tipo de TSaida informado já se encontra cadastrado na lista do projeto. Verifique por favor !", MsgBoxStyle.Information, "Tipo de TSaida já cadastrado")
                    Return False
                Else
                    ' criar pra gravar a saida

                    With cmd
                        .Connection = Me.ConnApwr
                        .CommandText = "INSERT INTO AELETSAIDA (Des_TSaida, Id) VALUES (?, ?)"
                        .Parameters.AddWithValue("@Des_TSaida", Trim(Me.txtTipoSaida.Text))
                        .Parameters.AddWithValue("@Id", CInt(IdTactual))
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                    End With

                    ' The text is saved before the refill because FillLst_TSaida rebinds the list,
                    ' which can change the selection and, through it, the text box.
                    Dim txt As String = Me.txtTipoSaida.Text

                    System.Windows.Forms.Application.DoEvents()
                    MsgBox("Tipo de TSaida cadastrado com sucesso !", MsgBoxStyle.Information, "Registro salvo")

                    ' atualizar lista
                    Me.FillLst_TSaida()
                    Me.lstTipoSaida.Refresh()

                    System.Windows.Forms.Application.DoEvents()
                    ' Setting Text selects the new entry, and its SelectedIndexChanged copies it
                    ' back into the text box.
                    Me.lstTipoSaida.Text = txt
                End If

                Return True
            End If

        Catch erro As System.Exception
            Me.LibraryError.CreateErrorGalravan(erro, "Error save Tipo de TSaida - " & erro.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' NewDesc arrives already trimmed from the rename button. Returns False when no row has the
    ''' selected description under the current Id.
    ''' </summary>
    Function Rename_TSaida(ByVal NewDesc As String) As Boolean

        Try
            '______________________________________________________________________________________________________________________
            If Me.LibraryConnection Is Nothing Then
                Me.LibraryConnection = New Galravan.Library.Db.LibraryConnection
            End If

            If Me.ConnApwr Is Nothing Then
                Me.LibraryConnection.TypeDb = "APOWER"
                Me.ConnApwr = Me.LibraryConnection.Galravan_OpenConnectionDB
            End If
            '______________________________________________________________________________________________________________________

            Dim cmd As New OleDbCommand

            ' Captured now because FillLst_TSaida below clears and rebinds the list, after which
            ' the old text is gone.
            Dim OldName As String = Me.lstTipoSaida.Text

            Dim ds As New DataTable
            Dim dataA As OleDbDataAdapter
            dataA = New OleDb.OleDbDataAdapter("SELECT * FROM AELETSAIDA WHERE Des_TSaida = ? AND Id = ? ORDER BY Des_TSaida ASC", ConnApwr)
            dataA.SelectCommand.Parameters.AddWithValue("@Des_TSaida", Me.lstTipoSaida.Text)
            dataA.SelectCommand.Parameters.AddWithValue("@Id", CInt(IdTactual))
            dataA.Fill(ds)
            If ds.Rows.Count <= 0 Then
                MsgBox("O Tipo de TSaida não se encontra cadastrado na lista do projeto. Verifique por favor !", MsgBoxStyle.Information, "Tipo de TSaida não cadastrado")
                Return False
            Else

                ' atualizar saida

                With cmd
                    .Connection = Me.ConnApwr
                    ' The WHERE clause matches on description only, so every row with the old
                    ' description is renamed whatever its Id. The Id check above only decides
                    ' whether the update runs.
                    .CommandText = "UPDATE AELETSAIDA SET Des_TSaida = ?  WHERE Des_TSaida = ?"
                    .Parameters.AddWithValue("@NewDesc", NewDesc)
                    .Parameters.AddWithValue("@Des_TSaida", Me.lstTipoSaida.Text)
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                End With

                MsgBox("Tipo de TSaida renomeado com sucesso !", MsgBoxStyle.Information, "Registro renomeado")

                System.Windows.Forms.Application.DoEvents()

                ' atualizar lista

                Me.FillLst_TSaida()
                ' Selecting NewDesc before the project update keeps the list and the text box on
                ' the renamed entry.
                Me.lstTipoSaida.Text = NewDesc

                ' atualizar no projeto
                Me.SetAllObjects_TSaida("rename", NewDesc, OldName)

            End If

            Return True
        Catch erro As System.Exception
            Me.LibraryError.CreateErrorGalravan(erro, "Error rename Tipo de TSaida - " & erro.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "frmTSaida002", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

    End Function

    Function Delete_TSaida() As Boolean

        Try
            If Me.lstTipoSaida.Text = "" Then
                MsgBox("Informe um Tipo de TSaida válido primeiro para excluir !", MsgBoxStyle.Information, "Tipo de TSaida inválido")
                Me.lstTipoSaida.Focus()
                Return False
            Else
                '______________________________________________________________________________________________________________________
                If Me.LibraryConnection Is Nothing Then
                    Me.LibraryConnection = New Galravan.Library.Db.LibraryConnection
                End If

                If Me.ConnApwr Is Nothing Then
                    Me.LibraryConnection.TypeDb = "APOWER"
                    Me.ConnApwr = Me.LibraryConnection.Galravan_OpenConnectionDB
                End If
                '______________________________________________________________________________________________________________________

                Dim cmd As New OleDbCommand

                Dim txt As String = Me.txtTipoSaida.Text
                If Not Me.lstTipoSaida.Text = "" Then

                    ' Answering No returns False before anything is deleted. Chr(13) puts the
                    ' warning on a second line.
                    If MsgBox("Deseja realmente excluir os dados relacionados ao Tipo de TSaida selecionado?" & Chr(13) & "ATENÇÃO : Ao excluir os dados do Tipo de TSaida, o sistema terá que atualizar todas as informações relacionadas ao mesmo.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Return False
                    End If

                    With cmd
                        .Connection = ConnApwr
                        ' Deletes by description only, so rows with that description are removed
                        ' under every Id.
                        .CommandText = "DELETE FROM AELETSAIDA WHERE Des_TSaida = ?"
                        .Parameters.AddWithValue("@Des_TSaida", Me.lstTipoSaida.Text)
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                    End With
                Else
                    MsgBox("O Tipo de TSaida informado não se encontra cadastrado na lista do projeto. Verifique por favor !", MsgBoxStyle.Information, "Tipo de TSaida não cadastrado")
                    Return False
                End If

                ' Read after the delete but before FillLst_TSaida, while the list still shows the
                ' deleted description. The same name then fills both name arguments.
                Dim OldName As String = Me.lstTipoSaida.Text
                Me.txtTipoSaida.Text = ""
                MsgBox("Tipo de TSaida excluido com sucesso !", MsgBoxStyle.Information, "Registro excluido")
                System.Windows.Forms.Application.DoEvents()
                Me.FillLst_TSaida()

                ' atualizar no projeto
                Me.SetAllObjects_TSaida("delete", OldName, OldName)

                ' A successful delete returns True.
                cmd = Nothing
                Return True

            End If

        Catch erro As System.Exception
            Me.LibraryError.CreateErrorGalravan(erro, "Error deleting Tipo de TSaida - " & erro.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "frmTSaida003", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

    End Function

#End Region

#Region " Métodos de Declarados Pelo Usuário "

    ''' <summary>
    ''' Returns Nothing on every path, including errors. Results are left in ArrayFilter,
    ''' ArrayFilterTexto and lblQuant.
    ''' </summary>
    Function FilterAllObjects_SelectionSet()

        Dim dData As String
        Dim k As Double
        Dim i As Double
        Dim n As Double

        Try
            Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database

            acCurDb = New Database(False, True)

            ' An empty array has a UBound of -1 and ends the scan with a message. If SSetProject
            ' was never assigned, UBound throws and the catch below logs the error.
            If UBound(Me.SSetProject) < 0 Then
                MsgBox("Não foram encontrados objetos válidos na seleção feita !", MsgBoxStyle.Information, "Seleção inválida")
                Return Nothing
            End If

            Dim TipoSaida As String = Me.lstTipoSaida.Text

            ' k is the element count. For example, three ObjectIds give a UBound of 2 and k = 3,
            ' so the bar runs from 0 to 3 in one step per object.
            k = UBound(Me.SSetProject) + 1
            i = 0
            n = 0

            ' inicia a progressao
            Me.PBar1.Maximum = k
            Me.PBar1.Value = 0

            If LibraryCad Is Nothing Then
                LibraryCad = New LibraryCad
            End If

            Using acCurDb

                acCurDb = acDoc.Database

                ' One transaction covers the whole scan. Objects are opened only for read, so
                ' ending without Commit changes nothing in the drawing.
                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                    For Each idEnty As ObjectId In SSetProject

                        Dim gr As Entity = acTrans.GetObject(idEnty, OpenMode.ForRead)

                        If TypeOf gr Is BlockReference Then

                            Dim objectCollection As Object
                            ' Block references without XData registered under APWR jump to Skip,
                            ' which still advances the progress bar.
                            objectCollection = gr.GetXDataForApplication("APWR")
                            If objectCollection Is Nothing Then
                                GoTo Skip
                            End If

                            ' Index 1 is the second value in the XData buffer, and it is read as
                            ' the code string compared below.
                            dData = objectCollection.asArray(1).Value

                            Select Case dData

                                ' Only these codes are collected. A block with any other code is
                                ' passed over without a message.
                                Case "0005", "0006", "0011", "0015", "0016", "0017", "0018", "0120", "0121", "0122", "0126", "0127"

                                    ArrayFilter.Add(gr.ObjectId)

                            End Select

                        End If

                        ' Text objects are collected regardless of XData and are stored by handle
                        ' string rather than by ObjectId.
                        If TypeOf gr Is MText Or TypeOf gr Is DBText Then

                            ArrayFilterTexto.Add(gr.Handle.ToString)

                        End If

Skip:

                        ' incrementa a progressbar
                        Me.PBar1.Value = Me.PBar1.Value + 1
                        ' DoEvents lets the bar repaint during long selections, but it also lets
                        ' other form events run in the middle of the scan.
                        System.Windows.Forms.Application.DoEvents()

                    Next

                End Using

            End Using

            ' Shows only the block count; the collected text handles are not counted here.
            Me.lblQuant.Text = ArrayFilter.Count

            ' escode os labels
            Me.lblInfo.Visible = False
            Me.PBar1.Visible = False

            Return Nothing

        Catch erro As System.Exception
            ' Any failure, including an unassigned or non-array SSetProject, is logged under code
            ' frmTSaida004.
            Me.LibraryError.CreateErrorGalravan(erro, "Error filterAllObj - " & erro.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "frmTSaida004", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing

        End Try

    End Function

#End Region

End Class
