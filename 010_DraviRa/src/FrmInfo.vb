Imports Autodesk.AutoCAD.DatabaseServices

Public Class FrmInfo
    ''' <summary>
    ''' Must hold ObjectIds of text entities before the form loads.
    ''' </summary>
    Public ArrayFilter
    Public FormId As String
    Public FilterExecute As Boolean
    Private LibraryCad As LibraryCad
    Private Shared mVar_NameClass As String = "frmInfo"
    Private LibraryError As LibraryError
    '**********************
    'acerta layout do formulario frmInfo
    '**********************

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LibraryError = New LibraryError
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' Only "ambiente" and "tsaida" apply the choice; any other FormId just closes the form.
        Select Case FormId
            Case "ambiente"
                ' FindStringExact ignores case, as the database compares names, so the name is
                ' saved only when no listed entry has the same whole text.
                If frm_Ambiente.lstAmbiente.FindStringExact(Me.lstReg.Text) = -1 Then
                    frm_Ambiente.Text = Me.lstReg.Text
                    frm_Ambiente.Save_Ambiente(Me.lstReg.Text)
                    Application.DoEvents()
                End If
                ' Refill first so the entry saved above can be found and selected below.
                frm_Ambiente.FillLst_Ambiente()
                frm_Ambiente.txtAmbiente.Text = Me.lstReg.Text
                If frm_Ambiente.lstAmbiente.FindString(Me.lstReg.Text) <> -1 Then
                    frm_Ambiente.lstAmbiente.Text = Me.lstReg.Text
                End If
            Case "tsaida"
                frm_TSaida.txtTipoSaida.Text = Me.lstReg.Text
        End Select

        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub
    Private Sub FrmInfo_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        frm_Info = Nothing
    End Sub
    Private Sub FrmInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ''*****
        '' carrega os elementos visiveis no CAD
        ''*****
        Me.FilterAllObjects_Text()
        '' 1.0.0.2 - 31/01/2018
        Dim LibraryComp As New Galravan.Library.Component.LibraryComponent
        LibraryComp.ConfigFont_Component(frm_Info)
        LibraryComp = Nothing

    End Sub
    Public Function FilterAllObjects_Text()
        '***************
        ' filtra automaticamente todos os textos existentes
        '**************
        Try
            ' An empty selection closes the form from inside Load and returns False.
            If Me.ArrayFilter.Count <= 0 Then
                MsgBox("Não foram encontrados objetos válidos na seleção feita !", vbInformation, "Seleção inválida")
                Dispose(True)
                Return (False)
            End If
            '
            ' Get the current document
            Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document
            acDoc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim titleDb As New Database(False, True)
            '************
            ' identifica o valor de quantidade de itens do arrayFilter
            ' esse valor será usado na PBar1
            Dim VCountItens As Double = ArrayFilter.Count
            ' One step per id, so 40 ids run the bar from 0 to 40.
            Me.PBar1.Maximum = VCountItens
            '************ identifica que o contador CountItem esta zerado
            Me.PBar1.Value = 0
            '************
            If LibraryCad Is Nothing Then LibraryCad = New LibraryCad
            Using titleDb

                ' Loop through the selected objects
                titleDb = acDoc.Database
                Using acTrans As Transaction = titleDb.TransactionManager.StartTransaction
                    For Each objArray As ObjectId In Me.ArrayFilter

                        ' Open the selected object for read
                        Dim acEnt As Object
                        Dim acObjid As ObjectId
                        ' **
                        acObjid = objArray
                        ' Throws for an id that is not an Entity, or for an entity without
                        ' TextString; the Catch then ends the load with the list only partly
                        ' filled.
                        acEnt = CType(acTrans.GetObject(acObjid, OpenMode.ForRead), Entity)
                        If Not acEnt Is Nothing Then
                            ''***********
                            'identifica se ManTxt já existe, com o mesmo conteudo ou seja o Mtext
                            'se não existir inclui um novo register
                            If Not lstReg.Items.Contains(acEnt.TextString) Then
                                lstReg.Items.Add(acEnt.TextString)
                            End If
                        End If
                        ' Guarded because a Value above Maximum throws.
                        If Me.PBar1.Value < Me.PBar1.Maximum Then Me.PBar1.Value = Me.PBar1.Value + 1
                        ' Repaints the bar during the loop.
                        Application.DoEvents()

                    Next
                End Using
            End Using

            Me.lblInfo.Visible = False
            Me.PBar1.Visible = False
            Return (True)
        Catch exError As Exception
            ' Errors are logged, not rethrown; the caller only sees False.
            LibraryError.CreateErrorGalravan(exError, "Error FilterAllObj - " & exError.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmInfo001", False, "", "suporte@empresa.example", Nothing)
            Return (False)
        End Try
    End Function
End Class
