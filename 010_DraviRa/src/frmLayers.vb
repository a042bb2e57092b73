' A Windows Forms dialog that lists the active drawing's layers for multi-selection and hands the
' chosen names back as one semicolon-separated string. On load it fills and sorts the list from
' LibraryCad.LayersToList, and each selection change rebuilds the text box. Picking an entity
' hides the dialogs, reads that entity's layer in a read-only transaction, then looks it up in the
' list. Confirming copies the string to frm_RecArq.ListLayer only when Id_Form is "frmrecarq", and
' disposal clears the shared frm_Layers reference.
Imports System.Windows.Forms
Imports System.Resources
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Public Class frmLayers
    Dim LibraryCad As LibraryCad
    Dim LibraryError As LibraryError
    ''' <summary>
    ''' Shared, so Id_Form holds one value for every instance of the form.
    ''' </summary>
    Private Shared mVar_Id_Form As String
    Private Shared mVar_NameClass As String = "frmLayers"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        LibraryError = New LibraryError
    End Sub

    Public Property Id_Form() As String
        Get
            Return mVar_Id_Form
        End Get
        Set(ByVal value As String)
            mVar_Id_Form = value
        End Set
    End Property

    Private Sub lstLayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLayer.SelectedIndexChanged
    End Sub

    Private Sub lstLayer_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstLayer.SelectedValueChanged
        Dim itemSelected As String
        ' The text is rebuilt from empty on each change; selecting "A" and "B" gives "A; B; ",
        ' with a trailing separator.
        Me.txtLayerSelected.Text = ""
        For Each itemSelected In Me.lstLayer.SelectedItems
            Me.txtLayerSelected.Text = Me.txtLayerSelected.Text & itemSelected & "; "
        Next
    End Sub

    Private Sub btnSelectLayer_Click(sender As Object, e As EventArgs) Handles btnSelectLayer.Click
        SelectEntityLayer()
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim vID_Form As String
        ' An empty text box means nothing is selected, so the message is shown and the dialog
        ' stays open.
        If Me.txtLayerSelected.Text = "" Then
            MsgBox("Não foi selecionado nenhum layer. Selecione um layer válido primeiro!", vbOKOnly + vbInformation, "Nenhum registro selecionado")
        Else
            vID_Form = Me.Id_Form
            Select Case vID_Form
                ' The comparison is case-sensitive against a lowercase literal. Any other Id_Form
                ' copies nothing, but the dialog still closes.
                Case "frmrecarq".ToLower
                    If ModFramework2017.frm_RecArq IsNot Nothing Then
                        ModFramework2017.frm_RecArq.ListLayer = txtLayerSelected.Text
                    End If
            End Select
            ' The result is Cancel even after a successful copy; the chosen layers reach the
            ' caller only through ListLayer.
            Me.DialogResult = DialogResult.Cancel
            Dispose(True)
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

    Private Sub frmLayers_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Stops the module from keeping a reference to the disposed form.
        ModFramework2017.frm_Layers = Nothing
    End Sub

    Private Sub frmLayers_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' LibraryCad is created only on the first load and reused afterwards.
        If (Me.LibraryCad Is Nothing) Then
            Me.LibraryCad = New LibraryCad
        End If

        Dim vLayers As Object
        vLayers = Me.LibraryCad.LayersToList

        Dim itens As Object
        For Each itens In vLayers
            Me.lstLayer.Items.Add(itens.ToString)
        Next
        Me.lstLayer.Sorted = True
    End Sub
    
    Private Sub SelectEntityLayer()
        Try
            ' Get the current document and database
            Dim acDoc As Document =
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database = acDoc.Database

            ' Get the current document editor
            Dim acDocEd As Editor = acDoc.Editor
            Dim vName As String = ""

            ' Both dialogs are hidden so the user can click in the drawing. This acts on the
            ' shared frm_Layers reference rather than Me.
            ModFramework2017.frm_Layers.Visible = False
            If ModFramework2017.frm_RecArq IsNot Nothing Then ModFramework2017.frm_RecArq.Visible = False

            ' Request for objects to be selected in the drawing area
            Dim acEntSelOpts As PromptEntityOptions =
                New PromptEntityOptions("Selecione a entidade para obter seu layer:")
            acEntSelOpts.AllowNone = False

            ' Get the entity
            Dim acSSPrompt As PromptEntityResult =
            acDocEd.GetEntity(acEntSelOpts)

            ' Escape or any other non-OK status ends the pick here. The Finally block still shows
            ' frm_RecArq again.
            If acSSPrompt.Status <> PromptStatus.OK Then
                acDocEd.WriteMessage(vbLf &
                "Comando cancelado pelo usuário...")
                ModFramework2017.frm_Layers.Visible = True
                Exit Sub
            End If

            ' Start a transaction
            Using acTrans As Transaction =
            acCurDb.TransactionManager.StartTransaction()
                ' Open the selected object for read
                Dim acEntObj As Entity =
                acTrans.GetObject(acSSPrompt.ObjectId,
                OpenMode.ForRead)

                If Not acEntObj Is Nothing Then
                    ' The entity is only read; the commit just ends the transaction.
                    vName = acEntObj.Layer.ToString
                End If

                acTrans.Commit()
            End Using

            ModFramework2017.frm_Layers.Visible = True
            ' The list is searched only when a layer name was actually read.
            If vName <> "" Then
                Dim vComponent As LibraryFComponent
                vComponent = New LibraryFComponent
                vComponent.FindMyString_ListBox(Me.lstLayer, vName, True)
                vComponent = Nothing
            End If
        Catch ex As System.Exception
            ' Exceptions are reported through LibraryError and not rethrown.
            LibraryError.CreateErrorGalravan(ex, "Restrição de seleção de objetos - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, mVar_NameClass & "001", True, "", "suporte@empresa.example", Nothing)
        Finally
            ' Runs on every exit, including the early Exit Sub, so the calling form always
            ' reappears.
            If ModFramework2017.frm_RecArq IsNot Nothing Then ModFramework2017.frm_RecArq.Visible = True
        End Try

    End Sub
End Class
