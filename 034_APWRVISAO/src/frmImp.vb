' Shows a text preview of saved lens field-of-view calculations and writes that preview to a text
' file for printing. On load, the indent width is read from Iniapp.ini and turned into the
' SpaceBefore prefix, and then ConfiguraDados fills the title and RDados from the shared
' DataTable. Printing copies the preview into RDadosPrint under a *HEAD* marker, writes each line
' to Layout1.txt in the install folder, sets flags on GALRAVAN_Library and disposes both forms.
' The property backing fields are Shared, so they must be set before the form loads.
Option Strict Off
Option Explicit On

#Region "Imports"
Imports System.Text
Imports System
Imports System.IO
Imports Microsoft.Win32.Registry
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Collections

Imports System.Data
#End Region

Public Class frmImp

    ''' <summary>
    ''' Prefix put before every line of the preview. Load rebuilds it from the configured count.
    ''' </summary>
    Dim SpaceBefore As String = ""

    Public Property DwgName() As String
        Get
            Return mVar_DwgName
        End Get
        Set(ByVal value As String)
            mVar_DwgName = value
        End Set
    End Property
    Public Property OnlyInfoProject() As Boolean
        Get
            Return mVar_OnlyInfoProject
        End Get
        Set(ByVal value As Boolean)
            mVar_OnlyInfoProject = value
        End Set
    End Property
    Public Property DataSource() As Object
        Get
            Return mVar_DataSource
        End Get
        Set(ByVal value As Object)
            mVar_DataSource = value
        End Set
    End Property
    ''' <summary>
    ''' Shared, so a value set through any instance applies to all of them. The DataSource setter
    ''' takes Object but stores it here, so it must be given a DataTable or Nothing.
    ''' </summary>
    Private Shared mVar_DataSource As DataTable
    Private Shared mVar_OnlyInfoProject As Boolean
    Private Shared mVar_DwgName As String

#Region "Comandos de Formulário"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Dispose(True)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        PrintInfo()
    End Sub

#End Region

    Private Sub frmImp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' A missing or non-numeric setting falls back to the default of 2 spaces.
        SpaceBefore = APWR_Library.Galravan_GetCfg("Configuration", "SpaceBefore", GALRAVAN_Library.GetAppInstall() & "Iniapp.ini")

        If Not IsNumeric(SpaceBefore) Then
            SpaceBefore = "2"
        End If

        Dim Spaces As Byte
        Spaces = CByte(SpaceBefore)
        SpaceBefore = ""
        ' One space is added per pass, but the loop exits after the third pass, so the width is
        ' capped at three. A setting of 5 gives three spaces, and 0 gives none because For 1 To 0
        ' runs no passes.
        For i As Byte = 1 To Spaces
            SpaceBefore &= " "
            If i > 2 Then Exit For
        Next

        Call ConfiguraDados()

    End Sub

#Region "Visualização de Impressao de Atributos"
    ''' <summary>
    ''' Returns False and shows a message when there is nothing to show, and True otherwise. Rows
    ''' are appended to RDados.Text rather than replacing it.
    ''' </summary>
    Function ConfiguraDados()
        Dim flag As Boolean = False
        Dim num As Int16
        Dim dv As DataView
        Dim str As String
        Dim orient As String = "Vertical"
        num = 0
        str = ""

        ' A Nothing table and an empty table both lead to the same message.
        If mVar_DataSource Is Nothing Then
            flag = True
        Else
            If mVar_DataSource.Rows.Count <= 0 Then
                flag = True
            End If
        End If

        If flag Then
            With Me
                .RDados.Text = "Não existem informações salvas a serem visualizadas !"
                ConfiguraDados = False
            End With
        Else
            dv = New DataView(mVar_DataSource)
            If mVar_OnlyInfoProject Then
                ' Keeps only the rows whose DES_DWG equals DwgName. Single quotes are doubled so
                ' the filter expression stays valid, for example a'b becomes a''b.
                dv.RowFilter = "DES_DWG = '" & Replace(mVar_DwgName, "'", "''") & "'"
                dv.Sort = "DES_DESCRICAOBLOCK Asc"
            Else
                dv.Sort = "DES_DESCRICAOBLOCK Asc"
            End If

            With Me
                .txtTitulo.Text = SpaceBefore & " CÁLCULO DO CAMPO DE VISÃO (LENTES)"
                ' ToTable takes the filtered and sorted rows. Each row becomes one block, and num
                ' adds a separator line before every block except the first.
                For Each myRow As DataRow In dv.ToTable.Rows

                    With .RDados
                        .Text &= SpaceBefore & ControlChars.NewLine
                        If num > 0 Then
                            .Text &= SpaceBefore & "===========================================" & ControlChars.NewLine
                        End If
                        num += 1
                        .Text &= SpaceBefore & "Cálculos da câmera : " & myRow.Item("DES_DESCRICAOBLOCK").ToString() & ControlChars.NewLine
                        .Text &= SpaceBefore & ControlChars.NewLine
                        .Text &= SpaceBefore & "Distância focal : " & myRow.Item("NUM_DFOCAL").ToString() & ControlChars.NewLine

                        ' The comparison is case-insensitive, so h or H gives horizontal. Any
                        ' other value, including empty, gives Vertical.
                        If myRow.Item("IDT_MAISSIG").ToString().ToLower() = "H".ToLower() Then
                            orient = "horizontal"
                        Else
                            orient = "Vertical"
                        End If

                        .Text &= SpaceBefore & "Tamanho do Objeto : " & myRow.Item("NUM_TAM").ToString() & " (Mais significativo na " & orient & ")" & ControlChars.NewLine

                        str = ""
                        ' CCD codes 1 to 5 map to a sensor format label. Any other code leaves the
                        ' format blank.
                        Select Case myRow.Item("IDT_CCD").ToString()
                            Case "1"
                                str = "1/2 ''"
                            Case "2"
                                str = "1/3 ''"
                            Case "3"
                                str = "1/4 ''"
                            Case "4"
                                str = "2/3 ''"
                            Case "5"
                                str = "1 ''"
                        End Select

                        .Text &= SpaceBefore & "Ccd (Formato) : " & str & ControlChars.NewLine & ControlChars.NewLine

                        .Text &= SpaceBefore & "Resultados : " & ControlChars.NewLine

                        .Text &= SpaceBefore & "Tamanho da lente : " & myRow.Item("NUM_TAMFOCAL").ToString() & ControlChars.NewLine

                        .Text &= SpaceBefore & "Ângulo de abertura da lente : " & myRow.Item("NUM_ANG").ToString() & ControlChars.NewLine
                        .Text &= SpaceBefore & "Lente sugerida : " & myRow.Item("NUM_LENTESUG").ToString() & ControlChars.NewLine
                    End With
                Next
            End With

            ConfiguraDados = True
        End If

    End Function
#End Region

#Region "Criação de arquivo para impressão"
    ''' <summary>
    ''' FieldText must be enumerable, and each item is written as one line. The file is overwritten
    ''' and uses the system default encoding. On any error a message is shown and False is returned.
    ''' </summary>
    Function WriteFileTxt_PrintLayout(ByVal FieldText As Object, ByVal NameFileTxt As String)
        Dim FileID As Long
        Dim FullName As String
        Dim oItem As Object

        FullName = GALRAVAN_Library.GetAppInstall() & NameFileTxt

        Try
            FileID = Microsoft.VisualBasic.FreeFile()

            Using wrtr As New StreamWriter(FullName, False, System.Text.Encoding.Default)

            For Each oItem In FieldText
                wrtr.WriteLine(oItem.ToString)
            Next
            End Using

            Return True
        Catch ex As Exception
            MsgBox("Error write file for priting - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Steps run in order: build the text, write the file, then set flags and dispose. If writing
    ''' fails, the method returns False early and the form stays open.
    ''' </summary>
    Public Function PrintInfo()
        Dim newArray As New ArrayList
        Dim ControlLine As Object

        Try
            With RDadosPrint
                ' The *HEAD* marker comes first, then the trimmed title, then the body. Lines
                ' splits the result at line breaks, and each line becomes one array entry.
                .Text = "*HEAD*" & ControlChars.NewLine
                .Text &= txtTitulo.Text.Trim() & ControlChars.NewLine
                .Text &= RDados.Text

                For Each ControlLine In .Lines
                    newArray.Add(ControlLine.ToString)
                Next
                If Not CBool(WriteFileTxt_PrintLayout(newArray, "Layout1.txt")) Then Return False

            End With

            ' The flags are set before the forms are disposed. After a successful print the method
            ' returns giReturnDoModal_Class, which is 2.
            GALRAVAN_Library.giReturnDoModal_Class = 2
            GALRAVAN_Library.gbReadyToClose = True

            APPLICATION_Library.frm_Visao.Dispose()
            Me.Dispose(True)

            Return GALRAVAN_Library.giReturnDoModal_Class
        Catch ex As Exception
            MsgBox("Erro ao imprimir os dados - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try

    End Function
#End Region

End Class
