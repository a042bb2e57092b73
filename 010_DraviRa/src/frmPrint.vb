' Builds a plain-text calculation report from a shared DataTable and lets the user insert it
' through a table routine. On Load, TypeForm picks one of three builders (lighting, camera field
' of view, SPDA grounding); each fills txtTitulo with a title and RDados with one block per row.
' The user can read and edit that text before pressing Insert. PrintInfo then writes a marker
' line, the title and the report lines to Layout1.txt in the install folder, and calls
' LibraryTable.SetFileRTF_PrintLayout1. Finally it disposes the calling form and this one. All
' settings are Shared fields, so a caller must set them before the form loads, and they keep their
' values between openings.
Imports System.IO

Public Class frmPrint
    ''' <summary>
    ''' These are Shared rather than per instance, so every frmPrint reads the same values, and a
    ''' value left by one opening is still present at the next.
    ''' </summary>
    Shared mVar_RBox As RichTextBox
    Shared mVar_DataSource As DataTable
    Shared mVar_TypeForm As String
    Shared mVar_TypePrint As String

    Shared mVar_OnlyInfoProject As Boolean
    Shared mVar_DwgName As String

    Private Shared mVar_NameClass As String
    ''' <summary>
    ''' Created in Load and cleared in Disposed; PrintReport_ApwrVisao logs its failures through it,
    ''' which is why the report builders run only after it is created.
    ''' </summary>
    Private LibraryError As LibraryError

    ''' <summary>
    ''' Each report builder reads this table during Load, so it must be assigned before the form is
    ''' shown.
    ''' </summary>
    Public Property DataSource() As System.Data.DataTable
        Get
            Return (mVar_DataSource)
        End Get
        Set(ByVal vNewValue As System.Data.DataTable)
            mVar_DataSource = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' PrintInfo turns Nothing into an empty string before comparing; with the shown branches, any
    ''' value reaches the same SetFileRTF_PrintLayout1 call.
    ''' </summary>
    Public Property TypePrint() As String
        Get
            Return (mVar_TypePrint)
        End Get
        Set(ByVal vNewValue As String)
            mVar_TypePrint = vNewValue
        End Set
    End Property


    ''' <summary>
    ''' Compared case-insensitively with "Lumens", "ApwrVisao" and "Aterramento" in Load, Close and
    ''' PrintInfo; any other value leaves the report empty. It must be set before Load, because Load
    ''' calls ToLower on it.
    ''' </summary>
    Public Property TypeForm() As String
        Get
            Return (mVar_TypeForm)
        End Get
        Set(ByVal vNewValue As String)
            mVar_TypeForm = vNewValue
        End Set
    End Property
    Public Property RBox() As RichTextBox
        Get
            Return (mVar_RBox)
        End Get
        Set(ByVal vNewValue As RichTextBox)
            mVar_RBox = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Used only when OnlyInfoProject is True, as the DES_DWG value that the field-of-view rows
    ''' must match.
    ''' </summary>
    Public Property DwgName() As String
        Get
            Return (mVar_DwgName)
        End Get
        Set(ByVal vNewValue As String)
            mVar_DwgName = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Only PrintReport_ApwrVisao reads this flag; the other reports always list every row.
    ''' </summary>
    Public Property OnlyInfoProject() As Boolean
        Get
            Return (mVar_OnlyInfoProject)
        End Get
        Set(ByVal vNewValue As Boolean)
            mVar_OnlyInfoProject = vNewValue
        End Set
    End Property


    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        ' On success, PrintInfo disposes this form itself, so nothing further is needed here.
        Call PrintInfo()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Only the grounding form is shown again on Close; the lighting and field-of-view callers
        ' are left as they are.
        Select Case mVar_TypeForm.ToLower
            Case "Aterramento".ToLower
                If frm_AterramentoSpda IsNot Nothing Then
                    frm_AterramentoSpda.Show()
                End If
        End Select

        Me.DialogResult = DialogResult.Cancel
        ' Disposing raises the Disposed handler, which drops the LibraryError instance.
        Dispose(True)
    End Sub
    Private Sub frmPrint_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        LibraryError = Nothing
    End Sub
    Private Sub frmPrint_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LibraryError = New LibraryError

        ' The report text is built during Load, so the user sees it, and can change it, before
        ' Insert writes it out.
        Select Case mVar_TypeForm.ToLower
            Case "Lumens".ToLower
                Me.lblTitle.Text = "Memorial luminotécnico"
                Call PrintReport_Lumens()

            Case "ApwrVisao".ToLower
                Me.lblTitle.Text = "Campo de visão - Imprimir"
                Call PrintReport_ApwrVisao()

            Case "Aterramento".ToLower
                Me.lblTitle.Text = "Cálculos simplificados de aterramento - SPDA"
                Call PrintReport_Aterramento()
        End Select
    End Sub
    ''' <summary>
    ''' Writes each element of FieldText as one line, using its ToString, to the named file in the
    ''' install folder. It returns True on success; on an exception it shows a message and returns
    ''' False. FieldText must be enumerable.
    ''' </summary>
    Public Function WriteFileTxt_PrintLayout(FieldText As Object, NameFileTxt As String)
        Dim nSourFile As Long
        Dim strFileToImport As String

        strFileToImport = DraviRa.GetAppInstall & NameFileTxt

        Try
            nSourFile = FreeFile()
            Dim SR As StreamWriter

            ' The False argument makes the writer replace any existing file instead of appending.
            ' System.Text.Encoding.Default writes with the system's default code page.
            SR = New StreamWriter(strFileToImport, False, System.Text.Encoding.Default)

            For Each line As Object In FieldText
                SR.WriteLine(line.ToString())
            Next

            SR.Close()
            SR = Nothing

            Return (True)
        Catch exc As Exception
            MsgBox("Error write file for priting - " & exc.Message, MsgBoxStyle.Information, "Erro")
            Return (False)
        End Try
    End Function

    Public Function PrintInfo()
        Dim lineWrite As New ArrayList

        Dim item As Object

        Try
            ' RDados_Codigo collects the text to export. Its Lines property splits on line breaks,
            ' so the file starts with "*HEAD*", then the trimmed title, then one file line for
            ' each line of the report.
            With Me.RDados_Codigo
                .Text = "*HEAD*" & vbCrLf
                .Text &= Me.txtTitulo.Text.Trim() & vbCrLf
                .Text &= RDados.Text

                For Each item In .Lines
                    lineWrite.Add(item.ToString)
                Next

                ' The file is written before the table call below. If writing fails, nothing is
                ' inserted.
                If WriteFileTxt_PrintLayout(lineWrite, "Layout1.txt") = False Then
                    Return (False)
                End If
            End With

            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument()

            ' Normalising Nothing to an empty string lets the ToLower call below run without
            ' throwing.
            If mVar_TypePrint Is Nothing Then
                mVar_TypePrint = ""
            End If
            Select Case mVar_TypePrint.ToString.ToLower
                Case "printlayout1".ToLower
                    Dim objTable As New LibraryTable

                    objTable.SetFileRTF_PrintLayout1(Nothing)

                    System.Windows.Forms.Application.DoEvents()

                    objTable = Nothing
                Case Else
                    Dim objTable As New LibraryTable
                    objTable.SetFileRTF_PrintLayout1(Nothing)
                    System.Windows.Forms.Application.DoEvents()

                    objTable = Nothing

            End Select

            ' After the insert, this form and the calling form are disposed for the lighting and
            ' field-of-view reports. The grounding caller is neither disposed nor shown again
            ' here.
            Me.DialogResult = DialogResult.Cancel
            Select Case mVar_TypeForm.ToLower
                Case "Lumens".ToLower
                    frm_Lumens.Dispose()

                Case "ApwrVisao".ToLower
                    frm_Visao.Dispose()
            End Select

            Me.Dispose()

            Return (True)

        Catch exc As Exception
            MsgBox("Erro ao imprimir os dados - " & exc.Message, MsgBoxStyle.Information, "Erro")
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Returns False and writes a "not generated" banner into RDados only when no table was
    ''' assigned. A table with zero rows passes, and its report then shows just the title.
    ''' </summary>
    Public Function ValidateDataSource()
        If mVar_DataSource Is Nothing Then
            Me.RDados.Text = "========================================" & vbCrLf
            Me.RDados.Text &= "VISUALIZAÇÃO NÃO GERADA !" & vbCrLf
            Me.RDados.Text &= "========================================"

            Return (False)
        End If

        If mVar_DataSource Is Nothing Then
            Me.RDados.Text = "========================================"
            Me.RDados.Text = "VISUALIZAÇÃO NÃO GERADA !"
            Me.RDados.Text &= "========================================"

            Return (False)
        Else
            Return (True)
        End If
    End Function

    Public Function PrintReport_ApwrVisao()

        Try
            Dim space As String = ""

            ' The indent width comes from the SpaceBefore key of the Configuration section in
            ' Iniapp.ini.
            space = Galravan_GetCfg("Configuration", "SpaceBefore", DraviRa.GetAppInstall & "Iniapp.ini")

            ' A missing or non-numeric setting falls back to an indent of 2.
            If IsNumeric(space) = False Then
                space = 2
            End If

            ' Assigning to a Byte rounds the number, and it throws for values outside 0..255; the
            ' Catch below then logs the error. The loop stops after its third pass, so the indent
            ' is at most three spaces. For example, a setting of 5 runs passes 1, 2 and 3, exits
            ' on 3, and gives three spaces; a setting of 0 gives no indent.
            Dim vq As Byte = space
            space = ""
            For index As Byte = 1 To vq
                space &= " "
                If index > 2 Then
                    Exit For
                End If
            Next

            Dim mError As Boolean = False

            Dim vCont As Int16 = 0

            Dim vVal As String = "Vertical"
            Dim vCCD As String = ""

            With Me.RDados

                ' A missing table or one with no rows shows a message instead of a report and
                ' returns False.
                If mVar_DataSource Is Nothing Then
                    mError = True
                ElseIf mVar_DataSource.Rows.Count <= 0 Then
                    mError = True
                End If

                If mError = True Then
                    .Text = "Não existem informações salvas a serem visualizadas !"
                    Return (False)
                End If

                Dim drv = New DataView(mVar_DataSource)

                ' Define Sort, RowFilter, RowState, and Find criteria on DataView.
                If mVar_OnlyInfoProject = True Then
                    ' Doubling single quotes keeps a drawing name that contains ' valid inside the
                    ' RowFilter string literal. For example, A'B becomes 'A''B'.
                    drv.RowFilter = "DES_DWG = '" & Replace(mVar_DwgName, "'", "''") & "'"
                    drv.Sort = "DES_DESCRICAOBLOCK Asc"
                Else
                    drv.Sort = "DES_DESCRICAOBLOCK Asc"
                End If


                Me.txtTitulo.Text = space & " CÁLCULO DO CAMPO DE VISÃO (LENTES)"


                ' ToTable copies the view's filtered and sorted rows. Every camera block after the
                ' first is preceded by a separator line, counted with vCont.
                For Each row As DataRow In drv.ToTable.Rows
                    .Text &= space & vbCrLf
                    If vCont > 0 Then
                        .Text &= space & "===========================================" & vbCrLf
                    End If

                    vCont += 1
                    .Text &= space & "Cálculos da câmera : " & row("DES_DESCRICAOBLOCK").ToString & vbCrLf

                    .Text &= space & vbCrLf
                    .Text &= space & "Distância focal : " & row("NUM_DFOCAL").ToString & vbCrLf

                    ' The comparison ignores case: "H" or "h" gives horizontal, and every other
                    ' value, including empty, gives Vertical.
                    If row("IDT_MAISSIG").ToString.ToLower = "H".ToLower Then
                        vVal = "horizontal"
                    Else
                        vVal = "Vertical"
                    End If

                    .Text &= space & "Tamanho do Objeto : " & row("NUM_TAM").ToString & " (Mais significativo na " & vVal & ")" & vbCrLf

                    ' A code outside 1..5 prints an empty format.
                    vCCD = ""
                    Select Case row("IDT_CCD").ToString
                        Case "1"
                            vCCD = "1/2 ''"
                        Case "2"
                            vCCD = "1/3 ''"
                        Case "3"
                            vCCD = "1/4 ''"
                        Case "4"
                            vCCD = "2/3 ''"
                        Case "5"
                            vCCD = "1 ''"
                    End Select

                    .Text &= space & "Ccd (Formato) : " & vCCD & vbCrLf & vbCrLf

                    .Text &= space & "Resultados : " & vbCrLf
                    .Text &= space & "Tamanho da lente : " & row("NUM_TAMFOCAL").ToString & vbCrLf
                    .Text &= space & "Ângulo de abertura da lente : " & row("NUM_ANG").ToString & vbCrLf
                    .Text &= space & "Lente sugerida : " & row("NUM_LENTESUG").ToString & vbCrLf
                Next
            End With

            Return (True)

        Catch exc As Exception
            ' Logging here needs the LibraryError instance created in Load.
            Call LibraryError.CreateErrorGalravan(exc, exc.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "PrintReport_ApwrVisao",
                                               True, "", "suporte@empresa.example", ConnApower_)
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Lists rooms in the table's own row order, with no sort or filter. The first block is
    ''' preceded by an extra blank line, and later blocks by a separator.
    ''' </summary>
    Public Function PrintReport_Lumens()
        Try
            If ValidateDataSource() = False Then
                Return (False)
            End If

            Dim vCont As Int16 = 0

            With Me.RDados
                Me.txtTitulo.Text = "Memorial luminotécnico - Informações sobre os ambientes" & vbCrLf

                For Each row As DataRow In mVar_DataSource.Rows
                    .Text &= vbCrLf
                    If vCont > 0 Then
                        .Text &= "=============================================" & vbCrLf
                    Else
                        .Text &= vbCrLf
                    End If

                    vCont += 1
                    .Text += "Ambiente : " & row("DES_AMBIENTE") & vbCrLf

                    .Text &= "Medidas da área : " & vbCrLf
                    .Text += "     Comprimento : " & row("NUM_COMPR") & vbCrLf
                    .Text += "     Largura : " & row("NUM_LARG") & vbCrLf
                    .Text += "     Altura : " & row("NUM_ALT") & vbCrLf & vbCrLf

                    .Text &= "Luminária utilizada : " & row("DES_LUMINARIA").ToString & vbCrLf

                    .Text &= "Fatores : " & vbCrLf
                    .Text += "     Utilização : " & row("NUM_FATUTIL") & vbCrLf
                    .Text += "     Depreciação : " & row("NUM_DEPRE") & vbCrLf
                    .Text += "     Nível de Iluminamento : " & row("NUM_LUX") & vbCrLf & vbCrLf

                    .Text &= "Resultados : " & vbCrLf
                    .Text += "     Número total de luminárias : " & row("NUM_LUMINARIA") & vbCrLf
                    .Text &= "     Lux Real : " & row("NUM_LUXREAL").ToString & vbCrLf

                    ' The observations line is written only when DES_OBS has text, so rows without
                    ' notes end at the Lux Real line.
                    If row("DES_OBS").ToString = "" Then
                    Else
                        .Text &= "     Observações : " & row("DES_OBS").ToString & vbCrLf & vbCrLf
                    End If
                Next
            End With

            Return (True)

        Catch exc As Exception
            MsgBox("Não foi possível visualizar os dados de ambientes cadastrados - " & exc.Message,
                  MsgBoxStyle.Information, "Visualização negada")
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Each grounding row produces two sections, first the vertical or aligned rods and then the
    ''' horizontally buried conductor. The first row starts with a blank line, and every later row
    ''' with a separator.
    ''' </summary>
    Public Function PrintReport_Aterramento()
        Try
            If ValidateDataSource() = False Then
                Return (False)
            End If

            Dim vCont As Int16 = 0

            With Me.RDados
                Me.txtTitulo.Text = "Memorial de cálculos - Aterramento SPDA" & vbCrLf

                For Each row As DataRow In mVar_DataSource.Rows
                    If vCont > 0 Then
                        .Text &= "=============================================" & vbCrLf
                    Else
                        .Text &= vbCrLf
                    End If

                    vCont += 1
                    .Text += "ATERRAMENTO: " & row("DES_ATERRAMENTO") & vbCrLf

                    .Text += "Cálculo Haste Vertical/ Hastes Alinhadas" & vbCrLf
                    .Text += "     Resistência desejada: " & row("NUM_RESDES_HASTE") & vbCrLf
                    .Text += "     Resistividade do solo: " & row("NUM_RESSOLO_HASTE") & vbCrLf
                    .Text += "     Tamanho da haste: " & row("NUM_TAM_HASTE") & vbCrLf
                    .Text += "     Raio da haste ou Diâmetro/2: " & row("NUM_RAIO_HASTE") & vbCrLf
                    .Text &= "     Resultados:" & vbCrLf
                    .Text += "          Resistência da Haste: " & row("NUM_REST_HASTE") & vbCrLf
                    .Text += "          Quantidade Hastes:: " & row("NUM_QTD_HASTE") & vbCrLf
                    .Text += "          Resistência final: " & row("NUM_RESFINAL_HASTE") & vbCrLf & vbCrLf

                    .Text += "Cálculo Condutor enterrado horizontalmente" & vbCrLf
                    .Text += "     Resistência desejada: " & row("NUM_RESDES_HOR") & vbCrLf
                    .Text += "     Resistividade do solo: " & row("NUM_RESSOLO_HOR") & vbCrLf
                    .Text += "     Área: " & row("NUM_AREA_HOR") & vbCrLf
                    .Text += "     Profundidade: " & row("NUM_PROF_HOR") & vbCrLf
                    .Text &= "     Resultados:" & vbCrLf
                    .Text += "          Comprimento do Cabo: " & row("NUM_COMPCABO_HOR") & vbCrLf
                Next
            End With

            Return (True)

        Catch exc As Exception
            ' Any failure while reading a column, such as a missing one, stops the report at that
            ' point. The text written so far stays in RDados, and a message is shown.
            MsgBox("Não foi possível visualizar os dados de cálculos de aterramentos cadastrados - " & exc.Message,
                  MsgBoxStyle.Information, "Visualização negada")
            Return (False)
        End Try
    End Function
End Class
