' Edits the properties of one drawing object in a form. On Load it reads the element's class,
' legend and layer through LibrarySymbol, lays out the numbered LBLn/TXTn/CBOn controls from the
' class's attribute list, and fills the panel and circuit combos from what the drawing holds. OK
' validates the fields, packs the element code, layer, tag|value pairs and extended-data buffers
' into ArrayReturnForm through SetDataBlock, then disposes the form; disposing without OK erases
' the object at HandleObj through a LISP entdel. SetDataBlock_NET writes layer, attributes and
' extended data to the block directly, while SetDataBlock_LISP only moves the object at HandleObj
' to the layer. CodEle, HandleObj, IsIndicacao and the block id must be set before the form loads,
' and because most backing fields are Shared their values carry over from one form instance to the
' next.
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports JalriRa
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Public Class frmProp

#Region " Propriedades "

    ''' <summary>
    ''' Attribute description table from GetLabelForm(""); ConfigureLayout looks rows up by Des_Att
    ''' and shows their Des_Description as label text.
    ''' </summary>
    Dim DtApwrProp As New DataTable

    ''' <summary>
    ''' Shared fields belong to the class, not to an instance, so a value set on one frmProp is
    ''' still there when the next one opens. GetInformationObject and ConfigureLayout overwrite
    ''' CodClas, CodEle, CodLay and LayCor on every Load.
    ''' </summary>
    Private Shared mVar_CodClas As String
    Private Shared mVar_DwgName As String
    Private Shared mVar_CodEle As String
    Private Shared mVar_CodLay As String
    Private Shared mVar_BlockRef_ObjectID As ObjectId
    ''' <summary>
    ''' Handle of the drawing object this form edits; EraseObject deletes it and SetDataBlock_LISP
    ''' finds it by this handle.
    ''' </summary>
    Private Shared mVar_HandleObj As String = ""
    ''' <summary>
    ''' Layer color passed to CreateAndAssignALayer; stays 1, or keeps the previous form's value,
    ''' when the element lookup finds no row.
    ''' </summary>
    Private Shared mVar_LayCor As Short = 1
    Private Shared mVar_HandleTub As String = ""
    Private Shared mVar_HandleGroup As String
    Private Shared mVar_NameGroup As String
    Private Shared mVar_IsIndicacao As String

    Private Shared mVar_NameClass As String = "frmProp"

    ''' <summary>
    ''' Element 0 of ConfigFormClas: one attribute tag per control position, where list index i
    ''' drives LBL(i+1), TXT(i+1) and, for the first two, CBO(i+1).
    ''' </summary>
    Private ArrayLayoutCodClas
    ''' <summary>
    ''' Element 1 of ConfigFormClas: extended-data type codes in the same positions as
    ''' ArrayLayoutCodClas, so the code at index i is paired with the text of TXT(i+1).
    ''' </summary>
    Private ArrayLayoutXData

    Private ArrayList_AttributeSymbol As ArrayList
    ''' <summary>
    ''' Unlike the block's ObjectId field this one is per instance; SetDataBlock_NET and EditBlock
    ''' read ObjectId and Rotation from it through late binding.
    ''' </summary>
    Private mVar_BlockRef As Object
    ''' <summary>
    ''' Panel and circuit rows returned by SumQDC_Drawing; the code reads its Quadro, Circuito,
    ''' Tensao, PotVA and PotW columns.
    ''' </summary>
    Private DtQdc As DataTable

    ''' <summary>
    ''' Set only after validation in btnOk_Click; the Disposed handler erases the object whenever it
    ''' is still False.
    ''' </summary>
    Dim OkPress As Boolean = False

    ''' <summary>
    ''' Connection taken from LibrarySymbol on Load and closed in the Disposed handler, but only if
    ''' it is still open.
    ''' </summary>
    Private ApwrConn_ As OleDbConnection

#End Region

    ''' <summary>
    ''' Only builds the controls. Load reads mVar_CodEle, so the element code has to be set through
    ''' the CodEle property, or already sit in the shared field, before the form is shown.
    ''' </summary>
    Public Sub New(ByVal CodEle As String)

        InitializeComponent()

    End Sub

#Region " Propriedades Publicas "

    ''' <summary>
    ''' Writes a Shared field, so the id set here is also what later instances see; SetDataBlock_NET
    ''' and EditBlock open the block by this id.
    ''' </summary>
    Public Property BlockRef_ObjectID As ObjectId
        Get
            Return mVar_BlockRef_ObjectID
        End Get
        Set(value As ObjectId)
            mVar_BlockRef_ObjectID = value
        End Set
    End Property

    Public Property BlockRef As Object
        Get
            Return mVar_BlockRef
        End Get
        Set(value As Object)
            mVar_BlockRef = value
        End Set
    End Property

    ''' <summary>
    ''' "LOG" adds a second, complementary extended-data buffer in SetDataBlock and
    ''' SetDataBlock_NET, compared case-sensitively there. ReadAllQdcBlock compares it
    ''' case-insensitively and hides the grid for "log" and "sec". It must not be Nothing when the
    ''' form loads, because ReadAllQdcBlock calls ToLower on it.
    ''' </summary>
    Public Property IsIndicacao As String
        Get
            Return mVar_IsIndicacao
        End Get
        Set(value As String)
            mVar_IsIndicacao = value
        End Set
    End Property

    ''' <summary>
    ''' HandleTub, HandleGroup and NameGroup are written only into the complementary "LOG" buffer.
    ''' </summary>
    Public Property HandleTub As String
        Get
            Return mVar_HandleTub
        End Get
        Set(value As String)
            mVar_HandleTub = value
        End Set
    End Property

    Public Property HandleGroup As String
        Get
            Return mVar_HandleGroup
        End Get
        Set(value As String)
            mVar_HandleGroup = value
        End Set
    End Property

    Public Property NameGroup As String
        Get
            Return mVar_NameGroup
        End Get
        Set(value As String)
            mVar_NameGroup = value
        End Set
    End Property

    Public Property HandleObj As String
        Get
            Return mVar_HandleObj
        End Get
        Set(value As String)
            mVar_HandleObj = value
        End Set
    End Property

    ''' <summary>
    ''' GetInformationObject replaces this with the CodEle column of the row it looks up.
    ''' </summary>
    Public Property CodEle As String
        Get
            Return mVar_CodEle
        End Get
        Set(value As String)
            mVar_CodEle = value
        End Set
    End Property

    Public Property DwgName As String
        Get
            Return mVar_DwgName
        End Get
        Set(value As String)
            mVar_DwgName = value
        End Set
    End Property

    ''' <summary>
    ''' Any value set here is replaced on Load by GetCodClas_Object in ConfigureLayout.
    ''' </summary>
    Public Property CodClas As String
        Get
            Return mVar_CodClas
        End Get
        Set(value As String)
            mVar_CodClas = value
        End Set
    End Property

#End Region

#Region " Eventos Formulario "

    ''' <summary>
    ''' Txt1 and cbo1 mirror each other: leaving Txt1 copies its text into the combo, and a combo
    ''' change copies back. Empty text is not copied, so clearing one box leaves the other as it
    ''' was.
    ''' </summary>
    Private Sub Txt1_Leave(sender As Object, e As EventArgs) Handles Txt1.Leave
        If Txt1.Text <> "" Then
            cbo1.Text = Txt1.Text
        End If
    End Sub

    Private Sub Txt1_TextChanged(sender As Object, e As EventArgs) Handles Txt1.TextChanged

    End Sub

    Private Sub cbo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each change of the selected panel also rebuilds the circuit grid for that panel.
    ''' </summary>
    Private Sub cbo1_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbo1.SelectedValueChanged
        If cbo1.Text <> "" Then
            Txt1.Text = cbo1.Text
        End If
        ReadCircSomaQuadro()
    End Sub

    Private Sub cbo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Copies the chosen circuit into Txt2 only; unlike cbo1 it does not refresh the grid.
    ''' </summary>
    Private Sub cbo2_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbo2.SelectedValueChanged
        If cbo2.Text <> "" Then
            Txt2.Text = cbo2.Text
        End If
    End Sub


    ''' <summary>
    ''' The order matters: OkPress is set only after validation passes, so a failed check keeps the
    ''' form open, and a pass keeps the Disposed handler from erasing the object. SetDataBlock's
    ''' result is discarded; the caller reads ArrayReturnForm.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        If Not ValidateFields() Then
            Exit Sub
        Else
            OkPress = True
        End If

        SetDataBlock()

        Dispose(True)

    End Sub

    ''' <summary>
    ''' Disposes without setting OkPress, so the Disposed handler erases the object.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dispose(True)

    End Sub

    ''' <summary>
    ''' Runs on every Dispose(True) call in this class, including the one inside SetDataBlock_NET.
    ''' </summary>
    Private Sub frmProp_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        If Not ApwrConn_ Is Nothing Then
            If ApwrConn_.State = ConnectionState.Open Then
                ApwrConn_.Close()
                ApwrConn_ = Nothing
            End If
        End If

        If OkPress = False Then
            EraseObject()
        End If

    End Sub

    ''' <summary>
    ''' The order is required: GetInformationObject fills the labels and layer first;
    ''' ConfigureLayout then sets CodClas and enables or disables the combos; ReadAllQdcBlock must
    ''' run after it because it fills only enabled combos. Defaults are applied only when the layout
    ''' succeeded. Load goes on even when GetInformationObject fails.
    ''' </summary>
    Private Sub frmProp_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim ConnApower As New LibrarySymbol
        ApwrConn_ = ConnApower.ValidateConnApower_
        ConnApower = Nothing

        Dim ReturnGetInf = GetInformationObject()

        Dim ReturnConfig = ConfigureLayout()
        If ReturnConfig = True Then
            ConfigureAelePVal_ValueDefault()
        End If

        ReadAllQdcBlock()

    End Sub

    ''' <summary>
    ''' Builds (entdel (handent "H")) from the trimmed handle, with double quotes and backslashes
    ''' removed so they cannot end the LISP string early; for handle 1A3F it sends (entdel (handent
    ''' "1A3F")). SendStringToExecute queues the command on the active document rather than running
    ''' it now, and DoEvents lets the message loop run.
    ''' </summary>
    Private Sub EraseObject()
        Dim LISPstring As String = "(entdel (handent """ & mVar_HandleObj.ToString.Trim.Replace("""", "").Replace("\", "") & """))" & vbCrLf
        Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(LISPstring, True, False, False)
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

#Region " Metodos: Propriedades de Formulario "

    ''' <summary>
    ''' Returns Nothing after a message when no element code is set, True when the lookup ran (the
    ''' labels stay as they are if no row is found), and False with no message on any exception.
    ''' </summary>
    Function GetInformationObject()

        Dim cls As New LibraryCad
        Dim CmpConn As New LibrarySymbol

        Try

            If mVar_CodEle Is Nothing Or mVar_CodEle = "" Then
                MessageBox.Show("Não foi possível carregar as propriedades do objeto. Tente novamente !", "Propriedades", MessageBoxButtons.OK)
                Return Nothing
            End If

            Dim sym As DataRow = CmpConn.GetRow_CodEle(mVar_CodEle)

            If Not sym Is Nothing Then
                mVar_CodClas = sym("CodClas").ToString
                mVar_CodEle = sym("CodEle").ToString
                LblObjeto.Text = sym("EleLeg")
                mVar_CodLay = sym("CodLay").ToString
                ' The layer row is found through the element's CodLay; LayCor is converted
                ' implicitly to Short.
                Dim layer As DataRow = CmpConn.GetRow_Layer(sym("CodLay"))
                lblLayer.Text = layer("LayNome").ToString
                mVar_LayCor = layer("LayCor")
            End If

            Return True

        Catch ex As Exception

            Return False

        Finally

            CmpConn = Nothing
            cls = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Txt1 is required only when it is both enabled and visible. Classes 0201, 0202 and 0204 also
    ''' require numbers in the boxes whose text SetDataBlock writes into the complementary buffer:
    ''' 0201 checks Txt6 and Txt7, 0202 checks Txt5, and 0204 checks Txt6. An empty box fails
    ''' IsNumeric. Any other class passes after the Txt1 check.
    ''' </summary>
    Function ValidateFields() As Boolean

        If Txt1.Enabled And Txt1.Visible = True Then
            If Txt1.Text = "" Then
                MsgBox("Informe o campo " & LBL1.Text & " primeiro !", MsgBoxStyle.Information, "Campo inválido")
                Txt1.Focus()
                Return False
            End If
        End If

        Select Case mVar_CodClas
            Case "0201" '	Pontos de Energia
                If IsNumeric(Txt6.Text) = False Then
                    MsgBox("Informe somente números para o campo Ponto Inicial !", MsgBoxStyle.Information, "Campo inválido")
                    Txt6.Focus()
                    Return False
                End If
                If IsNumeric(Txt7.Text) = False Then
                    MsgBox("Informe somente números para o campo Ponto Final !", MsgBoxStyle.Information, "Campo inválido")
                    Txt7.Focus()
                    Return False
                End If
            Case "0202" '	Eletrodutos e Canaletas
                If IsNumeric(Txt5.Text) = False Then
                    MsgBox("Informe somente números para o campo de quantidade de cabos !", MsgBoxStyle.Information, "Campo inválido")
                    Txt5.Focus()
                    Return False
                End If
            Case "0204" '	Caixas de Inspeção
                If IsNumeric(Txt6.Text) = False Then
                    MsgBox("Informe somente números para o campo de quantidade de cabos !", MsgBoxStyle.Information, "Campo inválido")
                    Txt6.Focus()
                    Return False
                End If

        End Select

        Return True

    End Function

    ''' <summary>
    ''' For each entry of ArrayLayoutCodClas, position n (from 1) shows LBLn with the entry's
    ''' description and shows TXTn tagged with the entry. TXTn is disabled when the label is empty,
    ''' and positions 1 and 2 do the same for CBO1 and CBO2. Example: ["ABC","","DEF"] tags TXT1
    ''' "ABC", leaves LBL2 blank with TXT2 and CBO2 disabled but visible, and tags TXT3 "DEF". A tag
    ''' missing from DtApwrProp, or more entries than LBL controls, makes an index (0) throw; the
    ''' catch shows a message and returns False.
    ''' </summary>
    Function ConfigureLayout()

        Dim ctLbl As Short = 1
        Dim LblText As String = ""

        Dim JInfo As New LibrarySymbol

        Try

            With JInfo

                ' Re-derives the class from the element code, replacing the value
                ' GetInformationObject set moments before.
                mVar_CodClas = .GetCodClas_Object(mVar_CodEle)
                DtApwrProp = .GetLabelForm("")
                ArrayList_AttributeSymbol = .ConfigFormClas(mVar_CodClas)

                ArrayLayoutCodClas = ArrayList_AttributeSymbol(0)
                ArrayLayoutXData = ArrayList_AttributeSymbol(1)

            End With

            For Each item As String In ArrayLayoutCodClas
                LblText = ""
                If item.ToString <> "" Then
                    LblText = DtApwrProp.Select("Des_Att = '" & item.ToString & "'")(0)("Des_Description").ToString
                End If
                ' "LBL1" finds the control named Txt1's sibling LBL1, and "TXT1" finds Txt1,
                ' because Controls.Find matches names without regard to case and searches child
                ' containers as well.
                DirectCast(Controls.Find("LBL" & ctLbl, True)(0), Label).Text = LblText
                DirectCast(Controls.Find("LBL" & ctLbl, True)(0), Label).Visible = True
                DirectCast(Controls.Find("LBL" & ctLbl, True)(0), Label).Refresh()
                Refresh()


                If DirectCast(Controls.Find("LBL" & ctLbl, True)(0), Label).Text = "" Then
                    DirectCast(Controls.Find("TXT" & ctLbl, True)(0), TextBox).Enabled = False
                End If
                DirectCast(Controls.Find("TXT" & ctLbl, True)(0), TextBox).Visible = True
                DirectCast(Controls.Find("TXT" & ctLbl, True)(0), TextBox).Tag = item.ToString
                DirectCast(Controls.Find("TXT" & ctLbl, True)(0), TextBox).Refresh()
                Refresh()


                Select Case ctLbl
                    Case 1
                        If DirectCast(Controls.Find("LBL" & ctLbl, True)(0), Label).Text = "" Then
                            DirectCast(Controls.Find("CBO" & ctLbl, True)(0), ComboBox).Enabled = False
                        End If

                        DirectCast(Controls.Find("CBO" & ctLbl, True)(0), ComboBox).Visible = True
                    Case 2
                        If DirectCast(Controls.Find("LBL" & ctLbl, True)(0), Label).Text = "" Then
                            DirectCast(Controls.Find("CBO" & ctLbl, True)(0), ComboBox).Enabled = False
                        End If

                        DirectCast(Controls.Find("CBO" & ctLbl, True)(0), ComboBox).Visible = True
                End Select
                Refresh()

                ctLbl += 1

            Next

            Return True

        Catch ex As Exception

            MsgBox("Falha ao configurar o formulário de propriedades - " & ex.Message, MsgBoxStyle.Information, "Configuração")
            Return False

        Finally

            JInfo = Nothing

        End Try

    End Function

    Function AppendAttBlock(ByVal Tr As Transaction, ByVal ArrayAttribute As Object, ByVal BlockRef As BlockReference)
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the block for write, and for each attribute writes the text of the first "TAG|value"
    ''' entry whose first three characters equal the attribute tag. The text is taken from character
    ''' 5 onward (up to 255 characters) and trimmed, so "ABC|Tomada 1" writes "Tomada 1" to tag ABC,
    ''' which means tags are expected to be exactly three characters. Attributes with no matching
    ''' entry are left unchanged.
    ''' </summary>
    Sub EditBlock(ByVal ArrayTagValue As ArrayList, ByVal RotateAtt As Boolean, ByVal RotateValue As Object, ByVal db As Database, ByVal BlockObjID As ObjectId)

        Dim Value As String = ""

        Try

            Using tr As Transaction = db.TransactionManager.StartTransaction()

                Dim br As BlockReference = TryCast(tr.GetObject(BlockObjID, OpenMode.ForWrite), BlockReference)

                ' Check each of the attributes...
                If Not br.AttributeCollection Is Nothing Then

                    For Each id As ObjectId In br.AttributeCollection

                        ' When the block's APWR extended data carries class 0201 after the
                        ' application name, rotation is turned off for every attribute.
                        Dim Xdata As Object = br.GetXDataForApplication("APWR")
                        If Not Xdata Is Nothing Then
                            If UBound(Xdata.asarray) >= 1 Then
                                If Xdata.asarray()(1).Value.ToString = "0201" Then
                                    RotateAtt = False
                                End If
                            End If
                        End If

                        Dim attRef As AttributeReference = TryCast(id.GetObject(OpenMode.ForWrite, False), AttributeReference)
                        attRef.UpgradeOpen()


                        For Each item In ArrayTagValue
                            If item.ToString <> "" Then
                                If Mid(item.ToString, 1, 3) = attRef.Tag Then
                                    Value = Trim(Mid(item, 5, 255))
                                    attRef.TextString = Value
                                    If RotateAtt = True Then
                                        ' Rotation rule: Nothing gives 0, -1 copies the Rotation
                                        ' of this form's BlockRef, and any other value is used as
                                        ' given. SetDataBlock_NET passes RotateAtt False, so
                                        ' rotation is not changed on that path.
                                        If RotateValue Is Nothing Then
                                            attRef.Rotation = 0
                                        Else
                                            If RotateValue = -1 Then
                                                attRef.Rotation = BlockRef.Rotation
                                            Else
                                                attRef.Rotation = RotateValue
                                            End If
                                        End If
                                    End If
                                    attRef.DowngradeOpen()
                                    Exit For
                                End If
                            End If
                        Next


                    Next
                End If
                ' Commit runs only if the loop finishes; an exception leaves the Using block
                ' before it, and the transaction's changes are not committed.
                tr.Commit()
            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions are caught here. Err.Number 13 ends the call
            ' silently, and any other error is logged through LibraryError; other exception types
            ' reach the caller.
            Dim EvalError As Int32 = Err.Number
            If EvalError = 13 Then
                Exit Sub
            End If
            Dim NewError As New LibraryError
            NewError.CreateErrorGalravan(ex, "Error settings BlockAtt - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FRMPRop005", False, "", "suporte@fornecedor.example", False)
            NewError = Nothing

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Layout of ArrayReturnForm: [0] CodEle, [1] "layer|color", then one "TAG|text" per tagged TXT
    ''' box, then the main ResultBuffer, then the complementary buffer only for "LOG", then both log
    ''' lists. With three tagged boxes and "LOG", the logs sit at 7 and 8; without "LOG" they sit at
    ''' 6 and 7, and the second log is empty. Consumers must allow for this shift.
    ''' </summary>
    Function SetDataBlock()

        Try

            Dim rb As New ResultBuffer
            Dim ArrayLlyLog As New ArrayList
            Dim ArrayLyComp As New ArrayList

            ArrayReturnForm = Nothing
            ArrayReturnForm = New ArrayList
            With ArrayReturnForm

                .Add(mVar_CodEle)
                .Add(lblLayer.Text & "|" & mVar_LayCor)

                'VALIDATE VALUES
                Dim ctl As Integer = 1
                ' Scans the fixed range TXT1..TXT11. Boxes that ConfigureLayout never tagged have
                ' Tag Nothing, which compares equal to "" here, so they are skipped.
                While ctl <= 11
                    If DirectCast(Controls.Find("TXT" & ctl, True)(0), TextBox).Tag <> "" Then
                        .Add(DirectCast(Controls.Find("TXT" & ctl, True)(0), TextBox).Tag.ToString & "|" & DirectCast(Controls.Find("TXT" & ctl, True)(0), TextBox).Text)
                    End If
                    ctl += 1
                End While


                'SET VALUES FOR XDATA ENABLE TRUE
                With rb
                    ' The main buffer holds the app name, class, element and Txt1, then the layout
                    ' codes from index 2 on paired with TXT(index+1). Indexes 0 and 1 are skipped,
                    ' so Txt2 is never written. Example: codes [1000,1000,1000,1040] add TXT3
                    ' under 1000 and TXT4 under 1040.
                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataRegAppName), mVar_AdsAppName))
                    ArrayLlyLog.Add(DxfCode.ExtendedDataRegAppName.ToString & "|" & mVar_AdsAppName)

                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), mVar_CodClas))
                    ArrayLlyLog.Add(DxfCode.ExtendedDataAsciiString.ToString & "|" & mVar_CodClas)

                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), mVar_CodEle))
                    ArrayLlyLog.Add(DxfCode.ExtendedDataAsciiString.ToString & "|" & mVar_CodEle)

                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), Txt1.Text))
                    ArrayLlyLog.Add(DxfCode.ExtendedDataAsciiString.ToString & "|" & Txt1.Text)

                    ctl = 0

                    For Each item In ArrayLayoutXData
                        If ctl >= 2 Then
                            .Add(New TypedValue(item, DirectCast(Controls.Find("TXT" & ctl + 1, True)(0), TextBox).Text))
                            ArrayLlyLog.Add(item.ToString & "|" & DirectCast(Controls.Find("TXT" & ctl + 1, True)(0), TextBox).Text)
                        End If
                        ctl += 1
                    Next
                End With

                'SET VALUES FOR XDATA ENABLE FALSE
                .Add(rb)

                'SET VALUES FOR ARRAY VALIDATE CODCLASS
                Select Case mVar_IsIndicacao
                    ' The complementary buffer appends TubHandle, group handle and name, and a
                    ' 1040 real, then exactly three class-specific values: 0201 gives "0", Txt6,
                    ' Txt7; 0202 gives Txt5, "0", "0"; 0204 gives Txt6, "0", "0". Any other class
                    ' adds none. Its log uses numeric codes such as "1000|", while the main log
                    ' uses enum names such as "ExtendedDataAsciiString|".
                    Case "LOG"
                        rb = Nothing
                        rb = New ResultBuffer
                        With rb
                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataRegAppName), mVar_AdsAppNameComplement))
                            ArrayLyComp.Add(DxfCode.ExtendedDataRegAppName.ToString & "|" & mVar_AdsAppNameComplement)

                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), mVar_CodClas))
                            ArrayLyComp.Add(DxfCode.ExtendedDataAsciiString.ToString & "|" & mVar_CodClas)

                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), mVar_CodEle))
                            ArrayLyComp.Add(DxfCode.ExtendedDataAsciiString.ToString & "|" & mVar_CodEle)

                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), Txt1.Text))
                            ArrayLyComp.Add(DxfCode.ExtendedDataAsciiString.ToString & "|" & Txt1.Text)

                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), mVar_HandleTub))
                            ArrayLyComp.Add("1000|" & mVar_HandleTub)

                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), mVar_HandleGroup))
                            ArrayLyComp.Add("1000|" & mVar_HandleGroup)

                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), mVar_NameGroup))
                            ArrayLyComp.Add("1000|" & mVar_NameGroup)

                            .Add(New TypedValue(CInt(DxfCode.ExtendedDataReal), TamanhoSubidaTub))
                            ArrayLyComp.Add("1040|" & TamanhoSubidaTub)

                            Select Case mVar_CodClas
                                Case "0201" '	Pontos de Energia
                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), "0"))
                                    ArrayLyComp.Add("1000|0")

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), Txt6.Text))
                                    ArrayLyComp.Add("1000|" & Txt6.Text)

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), Txt7.Text))
                                    ArrayLyComp.Add("1000|" & Txt7.Text)

                                Case "0202" '	Eletrodutos e Canaletas

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), Txt5.Text))
                                    ArrayLyComp.Add("1000|" & Txt5.Text)

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), "0"))
                                    ArrayLyComp.Add("1000|0")

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), "0"))
                                    ArrayLyComp.Add("1000|0")

                                Case "0204" '	Caixas de Inspeção

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), Txt6.Text))
                                    ArrayLyComp.Add("1000|" & Txt6.Text)

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), "0"))
                                    ArrayLyComp.Add("1000|0")

                                    .Add(New TypedValue(CInt(DxfCode.ExtendedDataAsciiString), "0"))
                                    ArrayLyComp.Add("1000|0")

                            End Select

                        End With

                        .Add(rb)

                End Select

                .Add(ArrayLlyLog)
                .Add(ArrayLyComp)

            End With

            Return ArrayReturnForm

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions are handled; they leave ArrayReturnForm as Nothing.
            ' Other exceptions propagate into btnOk_Click.
            ArrayReturnForm = Nothing
            Return Nothing

        Finally

        End Try

    End Function

#Region " Aplicar: Propriedades origem NET "

    ''' <summary>
    ''' Applies everything to the drawing in this order: a layer named "DIVERSOS" when none is set,
    ''' the block's layer in its own transaction, attribute text through EditBlock, main extended
    ''' data, then for "LOG" the complementary data. That complementary buffer has no 1040 real, so
    ''' its class values sit one position earlier than in SetDataBlock. Disposing at the end raises
    ''' frmProp_Disposed, which erases the object at HandleObj unless OK was already pressed.
    ''' </summary>
    Function SetDataBlock_NET()

        Try

            Dim cls As New LibraryCad
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim ed As Editor = doc.Editor

            If lblLayer.Text = "" Then lblLayer.Text = "DIVERSOS"
            cls.CreateAndAssignALayer(lblLayer.Text, mVar_LayCor, False)

            ed.WriteMessage(vbCrLf + "Validando propriedades...")

            ' SetXData below takes the id from the BlockRef object, while the layer change and
            ' EditBlock use BlockRef_ObjectID, so both properties must refer to the same block.
            Dim br_ObjID As ObjectId = mVar_BlockRef.ObjectId
            Using Tr As Transaction = db.TransactionManager.StartTransaction()
                Dim br As BlockReference = TryCast(Tr.GetObject(mVar_BlockRef_ObjectID, OpenMode.ForWrite), BlockReference)
                br.Layer = lblLayer.Text
                Tr.Commit()
            End Using

            ed.WriteMessage(vbCrLf + "Aplicando propriedades...")
            System.Windows.Forms.Application.DoEvents()

            Dim ArrayTagValue As New ArrayList

            Dim ctL As Byte = 1
            For ctL = 1 To 11
                If DirectCast(Controls.Find("TXT" & ctL, True)(0), TextBox).Tag <> "" Then
                    ArrayTagValue.Add(DirectCast(Controls.Find("TXT" & ctL, True)(0), TextBox).Tag.ToString & "|" & DirectCast(Controls.Find("TXT" & ctL, True)(0), TextBox).Text)
                End If
            Next

            ed.WriteMessage(vbCrLf + "Editando propriedades...")

            EditBlock(ArrayTagValue, False, 0, db, mVar_BlockRef_ObjectID)

            'SET VALUES FOR XDATA ENABLE TRUE
            Dim rb As New ResultBuffer
            With rb
                .Add(New TypedValue(DxfCode.ExtendedDataRegAppName, mVar_AdsAppName))
                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, mVar_CodClas))
                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, mVar_CodEle))
                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, Txt1.Text))
                ctL = 0
                For Each item In ArrayLayoutXData
                    If ctL >= 2 Then
                        .Add(New TypedValue(item, DirectCast(Controls.Find("TXT" & ctL + 1, True)(0), TextBox).Text))
                    End If
                    ctL += 1
                Next
            End With

            cls.SetXData(mVar_BlockRef.ObjectId, mVar_AdsAppName, rb, True, Nothing)

            'SET VALUES FOR ARRAY VALIDATE CODCLASS
            Select Case mVar_IsIndicacao
                Case "LOG"

                    rb = Nothing
                    rb = New ResultBuffer
                    With rb
                        .Add(New TypedValue(DxfCode.ExtendedDataRegAppName, mVar_AdsAppNameComplement))
                        .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, mVar_CodClas))
                        .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, mVar_CodEle))
                        .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, Txt1.Text))
                        .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, mVar_HandleTub))
                        .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, mVar_HandleGroup))
                        .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, mVar_NameGroup))

                        Select Case mVar_CodClas
                            Case "0201" '	Pontos de Energia
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, "0"))
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, Txt6.Text))
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, Txt7.Text))

                            Case "0202" '	Eletrodutos e Canaletas
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, Txt5.Text))
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, "0"))
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, "0"))

                            Case "0204" '	Caixas de Inspeção
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, Txt6.Text))
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, "0"))
                                .Add(New TypedValue(DxfCode.ExtendedDataAsciiString, "0"))

                        End Select

                    End With

                    cls.SetXData(mVar_BlockRef.ObjectId, mVar_AdsAppNameComplement, rb, True, Nothing)

            End Select

            Me.Dispose(True)

            Return True

        Catch ex As Exception

            MsgBox("Restrição na edição das propriedades do objeto - Cad - " & ex.Message, MsgBoxStyle.Information, "Restrição de CAD")
            Return False

        End Try

   End Function

#End Region

#Region " Aplicar: Propriedades origem LISP "

    ''' <summary>
    ''' Finds the entity by HandleObj and moves it to the layer. It returns Nothing on success and
    ''' False on any exception, including a NullReferenceException when the entity is not a
    ''' BlockReference and TryCast yields Nothing.
    ''' </summary>
    Function SetDataBlock_LISP()

        Try

            Dim cls As New LibraryCad

            If lblLayer.Text = "" Then lblLayer.Text = "DIVERSOS"
            cls.CreateAndAssignALayer(lblLayer.Text, mVar_LayCor, False)

            System.Windows.Forms.Application.DoEvents()

            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim en As Entity = cls.ObjectFromHandle(mVar_HandleObj, Nothing)
            Dim ObjID As ObjectId = en.ObjectId

            Using Tr As Transaction = db.TransactionManager.StartTransaction()
                Dim br As BlockReference = TryCast(Tr.GetObject(ObjID, OpenMode.ForWrite), BlockReference)
                br.Layer = lblLayer.Text
                Tr.Commit()
            End Using

            Return Nothing

        Catch ex As Exception

            Return False

        End Try

    End Function

#End Region

#End Region

#Region " QDC - Soma de circuitos lidos no desenho "

    ''' <summary>
    ''' Fills the grid with one row per distinct (Circuito, Tensao) of the panel chosen in cbo1,
    ''' sorted by circuit. PotVA and PotW are summed over the whole filtered view, so every row
    ''' shows the panel's total. Example: Q1 rows C1 100 VA, C1 200 VA and C2 50 VA give two rows,
    ''' each with 350 VA. It returns False with an empty grid when no panel is chosen.
    ''' </summary>
    Function ReadCircSomaQuadro()

        Dim CReg As New LibraryRegister

        DgQdc.DataSource = Nothing

        If cbo1.Text = "" Then
            Return False
        End If

        Try

            Dim DtQuadro As DataTable = CReg.CreateTable("quadro", 20)

            Dim viewQdc As New DataView(DtQdc)
            With viewQdc

                .Sort = "Circuito ASC"
                .RowFilter = "Quadro = '" & cbo1.Text & "'"

                For Each item As DataRow In .ToTable(True, "Circuito", "Tensao").Rows

                    Dim row As DataRow = DtQuadro.NewRow

                    Dim PotVA = .ToTable.Compute("Sum(PotVA)", "")
                    Dim PotW = .ToTable.Compute("Sum(PotW)", "")

                    row("Quadro") = cbo1.Text
                    row("Circuito") = item("Circuito").ToString
                    row("PotVA") = PotVA
                    row("PotW") = PotW
                    row("Tensao") = item("Tensao").ToString

                    DtQuadro.Rows.Add(row)

                Next

            End With

            DgQdc.DataSource = DtQuadro

            ' The header texts assume the created table's columns come in the order Quadro,
            ' Circuito, PotVA, PotW, Tensao; column 0, the panel, is hidden because every row has
            ' the same value.
            With DgQdc
                .Columns(0).Visible = False

                .Columns(1).HeaderText = "Circuito"
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(2).HeaderText = "Potência VA"
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(3).HeaderText = "Potência W"
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

                .Columns(4).HeaderText = "Tensão"
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            End With

            Return True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            Return False

        Finally


        End Try

    End Function

#End Region

#Region " Combos dos quadros e circuitos do DWG "

    ''' <summary>
    ''' Loads DtQdc, hides the grid for "log" and "sec", and clears both combos and returns False
    ''' when no table comes back. Otherwise cbo1 gets the distinct panels, and cbo2 gets the
    ''' distinct (panel, circuit) pairs shown by circuit, so rows (Q1,C1), (Q1,C1), (Q2,C1) give
    ''' cbo1 Q1, Q2 and cbo2 C1, C1. Only combos that ConfigureLayout left enabled are filled.
    ''' </summary>
    Function ReadAllQdcBlock()

        Dim JS As New LibrarySymbol
        Dim CmpConn As New Galravan.Library.Component.LibraryComponent

        Try

            DtQdc = JS.SumQDC_Drawing()

            Select Case mVar_IsIndicacao.ToLower
                Case "LOG".ToLower
                    DgQdc.Visible = False
                    lblInfoCompl.Text = "Informações sobre indicações e objetos de lógica. Informe os campos acima para que sejam relacionados ao objeto..."
                Case "SEC".ToLower
                    DgQdc.Visible = False
                    lblInfoCompl.Text = "Informações sobre indicações e objetos de segurança. Informe os campos acima para que sejam relacionados ao objeto..."
                Case Else
                    DgQdc.Visible = True
            End Select

            If DtQdc Is Nothing Then
                cbo1.DataSource = Nothing
                cbo2.DataSource = Nothing
                cbo1.Items.Clear()
                cbo2.Items.Clear()
                Return False
            End If

            Dim ViewQdc As New DataView(DtQdc)
            Dim ViewQdcCir As New DataView(DtQdc)
            Dim ViewQdcTensao As New DataView(DtQdc)

            ViewQdc.Sort = "Quadro ASC"
            ViewQdcCir.Sort = "Quadro ASC, Circuito ASC"

            With CmpConn
                If cbo1.Enabled = True Then .FillCombo(cbo1, ViewQdc.ToTable(True, "Quadro"), "Quadro", "Quadro", False, True)
                If cbo2.Enabled = True Then .FillCombo(cbo2, ViewQdcCir.ToTable(True, "Quadro", "Circuito"), "Circuito", "Circuito", False, True)
            End With

            Return True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            Return False

        Finally

            JS = Nothing
            CmpConn = Nothing

        End Try

    End Function

#End Region

End Class
