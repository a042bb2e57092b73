' Imports pending symbol packages from the update folder into the OLE DB database and records the
' result in a log box. On load, every ".aen" file in that folder is read for its code and display
' name and listed in chkFiles, all checked. btnUpdate_Click walks the list. Each checked file goes
' through UpdateFileAEN, which parses it, inserts rows across several tables and copies its
' drawing and slide files; on failure it deletes what it added. Each unchecked file and its ".dwg"
' and ".sld" companions are moved to the not-imported subfolder. If any file got past its database
' inserts, UpdateGalravanDt3 then rewrites a pipe-separated export of five tables.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Collections
Imports System.IO
Public Class frmUpdateObjectWeb

    ''' <summary>
    ''' Used by every catch block in the form to report exceptions; created in the constructor so it
    ''' exists before Load runs.
    ''' </summary>
    Private LibraryError As LibraryError
    ''' <summary>
    ''' Lookup caches, each filled from its table the first time UpdateFileAEN needs it and then
    ''' reused for every later file in the same form instance; rows inserted afterwards are not
    ''' added to them.
    ''' </summary>
    Private Dt_FluxoLuminoso As DataTable = Nothing
    Private Dt_IntensidadeLuminosa As DataTable = Nothing
    Private Dt_AeleUtil As DataTable = Nothing
    Private Dt_AelePVal As DataTable = Nothing
    ''' <summary>
    ''' Cache of ApwrUpdateSymbol, read through ConnApower_ rather than ConnApower; a row whose
    ''' Id_Symbol equals a package's base file name marks that package as already imported.
    ''' </summary>
    Private Dt_ApwrUpdateSymbol As DataTable = Nothing

    ''' <summary>
    ''' Backs the checked list. Column order matters: btnUpdate_Click reads the file name back as
    ''' ItemArray(1), so NameFile must stay the second column.
    ''' </summary>
    Private Dt_Files As New DataTable
    ''' <summary>
    ''' Class table read once on load so each package's class code can be turned into a description
    ''' without another query.
    ''' </summary>
    Private Dt_AeleClas As New DataTable
    ''' <summary>
    ''' Set True by UpdateFileAEN once a file has passed all its database inserts; btnUpdate_Click
    ''' rebuilds the export file only when it is True. It is never reset, so it stays True for later
    ''' clicks.
    ''' </summary>
    Private IsUpdateGalravanDt3 As Boolean = False

    ''' <summary>
    ''' Class name passed to the error logger to identify where an exception came from.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmUpdateObjectWeb"

    Public Sub New()
        InitializeComponent()
        ' Must run before any handler can reach a catch block that calls LibraryError.
        Me.LibraryError = New LibraryError
    End Sub

    ''' <summary>
    ''' Builds the list of importable packages before the user decides which ones to import.
    ''' </summary>
    Private Sub frmUpdateObjectWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Install folder used as the prefix for every path in the form; the settings folder names
        ' are appended to it directly, with no separator added in between.
        Dim Folder_DwgExercicio = Component_Library.GetAppInstall
        ' Counts ".aen" files found, including ones later skipped for being empty, so the label
        ' can exceed the list: three files with one empty shows 3 with only 2 listed.
        Dim LblQuantidadeDisponivel = 0
        Dim NameObjContent As String = ""

        Dim da As New OleDbDataAdapter("Select * From AeleClas", ConnApower)
        Dim lcCx_ As String = ""

        Dim lcFlg_ As Boolean = False

        ' The not-imported subfolder must exist before btnUpdate_Click moves unchecked files into
        ' it.
        If My.Computer.FileSystem.DirectoryExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsNotImp) = False Then _
            My.Computer.FileSystem.CreateDirectory(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsNotImp)


        ' Loaded once here and queried per file below, so a package's class description costs no
        ' extra database round trip.
        da.Fill(Dt_AeleClas)

        ' Declared before the file loop so each package becomes one row with these four string
        ' columns.
        With Dt_Files.Columns
            .Add("Codigo", GetType(String))
            .Add("NameFile", GetType(String))
            .Add("Classe", GetType(String))
            .Add("NameObject", GetType(String))
        End With

        ' GetFiles lists only the top level of the update folder, so packages already moved into
        ' the success, failed or not-imported subfolders are not listed again.
        For Each RFile As FileInfo In My.Computer.FileSystem.GetDirectoryInfo(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols).GetFiles()

            lcFlg_ = False

            ' Compared in lower case so ".AEN" and ".aen" both qualify; any other extension,
            ' including the ".dwg" and ".sld" companions, is left out.
            If RFile.Extension.ToString.ToLower = ".aen".ToLower Then

                LblQuantidadeDisponivel += 1
                NameObjContent = ""
                ' The Using block disposes the reader even when Continue For leaves an empty file
                ' early.
                Using ReadFile As New StreamReader(RFile.FullName)
                Dim RwFiles As DataRow = Dt_Files.NewRow

                ' The first line is the package code, kept as Codigo; a file with no lines is
                ' skipped without adding a row.
                lcCx_ = ReadFile.ReadLine

                If lcCx_ Is Nothing Then Continue For
                RwFiles("Codigo") = lcCx_.ToString

                RwFiles("NameFile") = RFile.Name

                ' The second line is pipe-separated: field 0 is the class code and field 2
                ' supplies the display text. A file with only one line is also skipped.
                lcCx_ = ReadFile.ReadLine
                If lcCx_ Is Nothing Then Continue For
                ' The display text reads index 2, so this line needs at least three pipe fields.
                Dim lcDt_ As Object = lcCx_.ToString.Split("|")

                ' Matches the class code as a string against CodClas. NameObjContent is reset for
                ' every file, so an unknown code leaves the class empty: "A1|Name|P9" with A1
                ' unmatched shows "() - P9", and with A1 described as "Luz" shows "(Luz) - P9".
                If Dt_AeleClas.Select("CodClas = '" & lcDt_(0).ToString() & "'").Length > 0 Then _
                NameObjContent = Dt_AeleClas.Select("CodClas = '" & lcDt_(0).ToString() & "'")(0)("ClasDes")

                RwFiles("Classe") = NameObjContent
                RwFiles("NameObject") = "(" & NameObjContent & ") - " & lcDt_(2).ToString

                Dt_Files.Rows.Add(RwFiles)

                ReadFile.Close()
                End Using

            End If

        Next
        ' Hands the table to the shared component with NameObject and NameFile as the columns to
        ' use; btnUpdate_Click later casts each item back to a DataRowView.
        Dim clsCommon As New Galravan.Library.Component.LibraryComponent
        With clsCommon
            .SetData_CheckedListBox(chkFiles, Dt_Files, "NameObject", "NameFile", False, "")
        End With

        ' Every item starts checked, so clicking update without changes imports every listed
        ' package.
        With chkFiles
            For Count = 0 To .Items.Count - 1
                .SetItemCheckState(Count, CheckState.Checked)
            Next Count
        End With

        ' Shows the number of ".aen" files found, not the number listed.
        lblQtd.Text = LblQuantidadeDisponivel.ToString

    End Sub

    ''' <summary>
    ''' Saves the session log, then closes the form.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Try
            ' The log is written as RTF into the success subfolder, named after today's short date
            ' with "/" replaced by "_", so saves on the same day overwrite each other. Any
            ' failure, such as that subfolder not existing yet, is ignored so that closing always
            ' goes ahead.
            txtUpdate.SaveFile(
                Component_Library.GetAppInstall &
                My.Settings.Folder_UpdateSymbols & "\" &
                My.Settings.Folder_UpdateSymbolsSuccess & "\Importado_" &
                Date.Today.ToShortDateString.Replace("/", "_") &
                ".rtf")

        Catch ex As Exception

        End Try

        ' Disposing closes the form and releases its controls.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the whole import synchronously on the UI thread, one list item at a time.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Dim Folder_DwgExercicio = Component_Library.GetAppInstall

        Dim NameFile As String = ""
        Dim NewFileNAme As String = ""

        ' Shows and repaints the log box before the loop, because the form cannot repaint on its
        ' own until the handler returns.
        txtUpdate.Visible = True
        txtUpdate.Refresh()
        Me.Refresh()
        Try

            ' The panel colours and message are set and repainted by hand for the same reason: the
            ' loop below blocks the message pump.
            pnlInfo.BackColor = Color.LightSteelBlue
            lblPnlInfo.BackColor = Color.CornflowerBlue
            lblPnlInfo.Text = "ATENÇÃO : O arquivo está sendo atualizado. Aguarde o procedimento terminar por favor..."
            pnlInfo.Refresh()
            lblPnlInfo.Refresh()
            Me.Refresh()

            ' Visits items by index in list order, so the log entries follow the order shown to
            ' the user.
            For Files_ = 0 To chkFiles.Items.Count - 1

                If chkFiles.GetItemCheckState(Files_) = CheckState.Checked Then
                    ' ItemArray(1) is NameFile, given the column order set up in Load.
                    NameFile = DirectCast(chkFiles.Items(Files_), System.Data.DataRowView).Row.ItemArray(1)
                    ' The function's True or False result is not checked here; each failure is
                    ' already written to the log by the function itself.
                    UpdateFileAEN(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & NameFile)

                Else

                    ' Unchecked packages are moved, with overwrite, into the not-imported
                    ' subfolder together with their ".dwg" and ".sld" companions, so they are not
                    ' listed again on the next load.
                    NameFile = DirectCast(chkFiles.Items(Files_), System.Data.DataRowView).Row.ItemArray(1)
                    If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & NameFile) = True Then

                        My.Computer.FileSystem.MoveFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & NameFile,
                                                        Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsNotImp & "\" & NameFile,
                                                        True)

                    End If

                    ' The base name is everything before the first dot, so "abc.v2.aen" gives
                    ' "abc" and looks for "abc.dwg"; UpdateFileAEN derives its base name by the
                    ' same rule.
                    NewFileNAme = NameFile.ToString.Split(".")(0) & ".dwg"

                    If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & NewFileNAme) = True Then

                        My.Computer.FileSystem.MoveFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & NewFileNAme,
                                                        Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsNotImp & "\" & NewFileNAme,
                                                        True)
                    End If

                    NewFileNAme = NameFile.ToString.Split(".")(0) & ".sld"

                    If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & NewFileNAme) = True Then

                        My.Computer.FileSystem.MoveFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & NewFileNAme,
                                                        Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsNotImp & "\" & NewFileNAme,
                                                        True)

                    End If

                    ' Records the skip between separator lines so it stands apart from the import
                    ' entries.
                    With txtUpdate
                        .Text &= My.Settings.SeparatorText & vbCr
                        .Text &= "Arquivo " & NameFile & " não selecionado pelo usuário..." & vbCr
                        .Text &= My.Settings.SeparatorText & vbCr
                    End With

                End If


            Next
            ' The export is rebuilt only when at least one file got past its database inserts,
            ' which is when UpdateFileAEN sets the flag.
            If IsUpdateGalravanDt3 = True Then UpdateGalravanDt3()

            ' The success message is shown even if some files failed, because per-file failures
            ' only appear in the log.
            pnlInfo.BackColor = Color.DarkSeaGreen
            lblPnlInfo.BackColor = Color.DarkGreen
            lblPnlInfo.Text = "Arquivos atualizados com sucesso. Continue a abertura de seu software..."
            pnlInfo.Refresh()
            lblPnlInfo.Refresh()

            MsgBox("Informações de importação executadas. Em caso de dúvidas, entre em contato com nosso suporte técnico...", vbInformation, "Importação de objetos")
            ' Disabled so the same list, whose files have already been moved or deleted, cannot be
            ' run a second time.
            btnUpdate.Enabled = False

        Catch ex As Exception
            ' Reached only for exceptions raised outside UpdateFileAEN, which catches its own; the
            ' Finally block still hides the panel after Exit Sub.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "btnUpdate_Click", True, "", "suporte@suporte.example", Nothing)
            Exit Sub
        Finally
            ' Runs on both success and failure, so the waiting panel never stays visible.
            pnlInfo.Visible = False
        End Try

    End Sub

    Public Function UpdateFileAEN(FileAen As String)

        Dim lcCx_ As String = ""
        Dim SymbolCode As String = ""
        Dim AeleBaseCod As String = ""
        Dim SymbolNameExtended As String = ""
        Dim PatrimonyCode As String = ""
        Dim SymbolNameDWG As String = ""

        ' Defaults for symbol fields 5 to 8, kept when those fields are missing or blank in the
        ' file.
        Dim ObjFlgBt = "0010"
        Dim ObjFlgBe = "256"
        Dim ObjPatt = "REAL"
        Dim ObjLayr = "BYLAYER"
        Dim ObjWDth As Double = 0
        Dim ObjDpth As Double = 0
        Dim ObjNam As String = ""
        Dim RFileAtributes As Object = False

        Dim AeleCOMP_LastID As String = ""
        Dim NameCMP_Insert As String = ""
        Dim UndMedidaCMP As String = ""
        Dim CategoriaUnid As String = ""
        Dim ObsComposicao As String = ""
        Dim AeleINSU_LastID As String = ""
        Dim NameINS_Insert As String = ""
        Dim InsuVol As String = ""
        ' Default unit for inputs. It is only overwritten when an "I" line gives a unit and is
        ' never reset, so a later input with a blank unit takes the unit of the previous one.
        Dim InsuCodUndMedida As String = "0003"
        Dim IdxSymbol As Integer = 0

        Dim ObjCode As String = ""
        Dim NameLogErrosDatabase = ""
        Dim CodModelByOrigin As String = ""

        Dim Folder_DwgExercicio = Component_Library.GetAppInstall
        Dim ObjFileImp As Boolean = False
        Dim ObjParamPattern As String = ""
        Dim NameTableLogInsertDatabase As String = ""
        ' These three lists hold only the rows this call actually inserted; reused existing rows
        ' are kept out, so the rollback deletes nothing that was there before.
        Dim AeleINSU_Inserted As New ArrayList
        Dim AeleCOMP_Inserted As New ArrayList
        Dim AeleConj_Inserted As New ArrayList
        Dim ObjData As StreamReader = Nothing

        Dim UpdateOK As Integer

        ' FileName is the base name before the first dot; it keys the ApwrUpdateSymbol check and
        ' locates the ".dwg" and ".sld" companions.
        Dim FileNmLog = My.Computer.FileSystem.GetFileInfo(FileAen).Name.ToString
        Dim FileName = FileNmLog.Split(".")(0)

        Try

            ' A file removed since the list was built is reported and returns False without
            ' touching the database.
            If My.Computer.FileSystem.FileExists(FileAen) = False Then
                txtUpdate.Text &= "O arquivo " & FileAen & " não está disponível para atualização. Verifique se o mesmo foi removido do diretório de atualizações de objetos..." & vbCr
                UpdateFileAEN = False
                Exit Function
            End If

            ' The success and failed subfolders must exist before the package is moved at the end
            ' or in the catch block.
            If My.Computer.FileSystem.DirectoryExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsSuccess) = False Then _
                My.Computer.FileSystem.CreateDirectory(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsSuccess)

            If My.Computer.FileSystem.DirectoryExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsFailed) = False Then _
                My.Computer.FileSystem.CreateDirectory(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsFailed)

            ' Connections are validated only when still Nothing; ApwrUpdateSymbol is reached
            ' through ConnApower_, while every other table uses ConnApower.
            If ConnApower Is Nothing Then Call ValidateConnection("all")
            If ConnApower_ Is Nothing Then ConnApower_ = ValidateConnection("apower_")

            ' Loaded once per form instance and shared by every later file.
            If Dt_ApwrUpdateSymbol Is Nothing Then
                Dt_ApwrUpdateSymbol = New DataTable
                Dim da_ As New OleDbDataAdapter("Select * From ApwrUpdateSymbol", ConnApower_)
                da_.Fill(Dt_ApwrUpdateSymbol)
            End If

            ' A package already recorded is not imported again: its ".aen", ".dwg" and ".sld"
            ' files are deleted from the update folder and the call returns True. A failed delete
            ' is only logged.
            If Dt_ApwrUpdateSymbol.Select("Id_Symbol = '" & FileName & "'").Length > 0 Then
                txtUpdate.Text &= "O Arquivo " & FileName & " já se encontra atualizado no banco de dados. Lendo próximo arquivo..." & vbCr
                Try

                    If My.Computer.FileSystem.FileExists(FileAen) = True Then My.Computer.FileSystem.DeleteFile(FileAen)
                    If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg") = True Then My.Computer.FileSystem.DeleteFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg")
                    If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".sld") = True Then My.Computer.FileSystem.DeleteFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".sld")

                Catch ex As Exception
                    txtUpdate.Text &= "Atualizando dados dos arquivos. Ajustando dados. Aguarde..." & vbCr
                End Try
                txtUpdate.Text &= My.Settings.SeparatorText & vbCr

                UpdateFileAEN = True
                Exit Function
            End If

            ' Opened only after the skip check; it is closed explicitly below, or in the catch
            ' block, so the file can be moved afterwards.
            ObjData = New StreamReader(FileAen.ToString)

            ' The trimmed first line is used only in the failure message shown to the user.
            Dim ObjFirstContent As Object = ObjData.ReadLine()
            If Not ObjFirstContent Is Nothing Then ObjCode = ObjFirstContent.ToString.Trim

            ObjFirstContent = ObjData.ReadLine()
            If Not ObjFirstContent Is Nothing Then lcCx_ = ObjFirstContent

            ' If the second line is missing, lcCx_ stays "" and Split returns one empty element,
            ' so every symbol field keeps its default.
            Dim NameCmp As Object = lcCx_.ToString.Split("|")

            ' Fields map by position: code, extended name, patrimony code, drawing name, four flag
            ' and style fields, width, depth, a name, and a twelfth field. A blank field keeps its
            ' default.
            If NameCmp.Length >= 1 Then If NameCmp(0).ToString.Trim <> "" Then SymbolCode = NameCmp(0)
            If NameCmp.Length >= 2 Then If NameCmp(1).ToString.Trim <> "" Then SymbolNameExtended = NameCmp(1)
            If NameCmp.Length >= 3 Then If NameCmp(2).ToString.Trim <> "" Then PatrimonyCode = NameCmp(2)
            If NameCmp.Length >= 4 Then If NameCmp(3).ToString.Trim <> "" Then SymbolNameDWG = NameCmp(3)
            If NameCmp.Length >= 5 Then If NameCmp(4).ToString.Trim <> "" Then ObjFlgBt = NameCmp(4)
            If NameCmp.Length >= 6 Then If NameCmp(5).ToString.Trim <> "" Then ObjFlgBe = NameCmp(5)
            If NameCmp.Length >= 7 Then If NameCmp(6).ToString.Trim <> "" Then ObjPatt = NameCmp(6)
            If NameCmp.Length >= 8 Then If NameCmp(7).ToString.Trim <> "" Then ObjLayr = NameCmp(7)
            ' Width and depth are taken only when numeric; anything else leaves them at 0.
            If NameCmp.Length >= 9 Then If NameCmp(8).ToString.Trim <> "" Then If IsNumeric(NameCmp(8)) Then ObjWDth = NameCmp(8)
            If NameCmp.Length >= 10 Then If NameCmp(9).ToString.Trim <> "" Then If IsNumeric(NameCmp(9)) Then ObjDpth = NameCmp(9)
            If NameCmp.Length >= 11 Then If NameCmp(10).ToString.Trim <> "" Then ObjNam = NameCmp(10)
            If NameCmp.Length >= 12 Then If NameCmp(11).ToString.Trim <> "" Then RFileAtributes = NameCmp(11)

            Dim MultiText_Category = ""
            Dim MultiText_IntensLuminous = ""
            Dim MultiText_TextList As New ArrayList
            Dim MultiText_TextListCMP As New ArrayList
            Dim MultiText_TextListINS As New ArrayList
            Dim AeleINSU_LastIDinsertCMP As New ArrayList
            Dim AeleCOMP_LastIDinsertINS As New ArrayList

            Dim IniTextModel = "0005"
            Dim IniTextModelAlt = "0006"
            Dim IniTextModelLogNvl = "0005"

            Dim IniTextModelMural = "0005"
            Dim IniTextModelMuralAlt = "0005"
            Dim IniTextModelMuralLogNvl = "0005"
            Dim MNulti_TextSPecificINSTV = "0005"
            Dim MNulti_TextSPecificINSTV_Line1 = "0005"

            ' The ini entry lists up to eight pipe-separated class codes; positions it does not
            ' supply keep the built-in defaults above. A SymbolCode equal to any of them selects
            ' the luminaire path below.
            Dim ListaClasseLum As String = Galravan_GetCfg("Configuration", "ListaClasseLum", Folder_DwgExercicio & My.Settings.File_IniApp)
            Dim ObjMultiTextTypeClass As Object = ListaClasseLum.ToString.Split("|")


            If ObjMultiTextTypeClass.length >= 1 Then IniTextModel = ObjMultiTextTypeClass(0)
            If ObjMultiTextTypeClass.length >= 2 Then IniTextModelAlt = ObjMultiTextTypeClass(1)
            If ObjMultiTextTypeClass.length >= 3 Then IniTextModelLogNvl = ObjMultiTextTypeClass(2)


            If ObjMultiTextTypeClass.length >= 4 Then IniTextModelMural = ObjMultiTextTypeClass(3)
            If ObjMultiTextTypeClass.length >= 5 Then IniTextModelMuralAlt = ObjMultiTextTypeClass(4)
            If ObjMultiTextTypeClass.length >= 6 Then IniTextModelMuralLogNvl = ObjMultiTextTypeClass(5)
            If ObjMultiTextTypeClass.length >= 7 Then MNulti_TextSPecificINSTV = ObjMultiTextTypeClass(6)
            If ObjMultiTextTypeClass.length >= 8 Then MNulti_TextSPecificINSTV_Line1 = ObjMultiTextTypeClass(7)

            ' The third line is the parameter pattern; left blank, no AelePVal row is written.
            ObjFirstContent = ObjData.ReadLine()
            If Not ObjFirstContent Is Nothing Then ObjParamPattern = ObjFirstContent

            Dim LoadNextObjects As Boolean = False

            ' Only luminaire codes have the category, intensity and "F" lines, so other symbols go
            ' straight to the "C" and "I" section.
            Select Case SymbolCode

                Case IniTextModel, IniTextModelAlt, IniTextModelLogNvl, IniTextModelMural, IniTextModelMuralAlt, IniTextModelMuralLogNvl, MNulti_TextSPecificINSTV, MNulti_TextSPecificINSTV_Line1

                    ObjFirstContent = ObjData.ReadLine()
                    If Not ObjFirstContent Is Nothing Then MultiText_Category = ObjFirstContent

                    ObjFirstContent = ObjData.ReadLine()
                    If Not ObjFirstContent Is Nothing Then MultiText_IntensLuminous = ObjFirstContent

                    ObjFirstContent = ObjData.ReadLine()
                    ' Collects consecutive "F" lines. Replace removes every "F" in the line, not
                    ' only the first character, so "FABC|F1" is stored as "ABC|1".
                    Do While ObjFirstContent IsNot Nothing AndAlso ObjFirstContent.ToString.StartsWith("F")
                        MultiText_TextList.Add(ObjFirstContent.ToString.Replace("F", ""))
                        LoadNextObjects = True
                        ObjFirstContent = ObjData.ReadLine()
                    Loop
                    ' Set so the next loop handles the line already read, which ended the "F" run,
                    ' instead of reading past it.
                    LoadNextObjects = True

            End Select

            Do While Not ObjFirstContent Is Nothing

                If LoadNextObjects = False Then ObjFirstContent = ObjData.ReadLine() Else LoadNextObjects = False

                If Not ObjFirstContent Is Nothing Then
                    ' Sorts lines by their first character; the first line that is neither "C" nor
                    ' "I" ends the section. An empty line makes Substring throw, which sends the
                    ' file to the failure handling.
                    Select Case ObjFirstContent.ToString.Substring(0, 1)
                        Case "C"
                            MultiText_TextListCMP.Add(ObjFirstContent.ToString.Substring(1, ObjFirstContent.ToString.Length - 1))
                        Case "I"
                            MultiText_TextListINS.Add(ObjFirstContent.ToString.Substring(1, ObjFirstContent.ToString.Length - 1))
                        Case Else : Exit Do
                    End Select
                End If

            Loop

            ' Closed before any insert so the package can be moved to the success or failed folder
            ' later.
            ObjData.Close()

            ' The new element code is the highest existing CodEle plus one: a maximum of 123 gives
            ' 124 before CompleteString formats it with width 6.
            Dim da As New OleDbDataAdapter("Select MAX(CodEle) As MaiorCod From AeleBase", ConnApower)
            Dim dt As New DataTable
            Dim SqlQr As String = ""

            da.Fill(dt)

            If dt.Rows.Count <= 0 Then

                With txtUpdate
                    .Text &= "Ocorreu uma restrição de cadastro do objeto. ALBase não disponível (0x00010). Caso persista esta mensagem, informe nosso departamento de suporte técnico !" & vbCr
                    .Text &= My.Settings.SeparatorTextError & vbCr

                End With

                Return False
                Exit Function

            End If

            AeleBaseCod = Integer.Parse(dt.Rows(0)("MaiorCod")) + 1
            AeleBaseCod = CompleteString(AeleBaseCod, 6, 0, True)

            Dim TObjSql As New OleDbCommand

            With TObjSql
                ' TObj receives the new code first. NameTableLogInsertDatabase collects a marker
                ' for each table written, and the catch block reads those markers to decide what
                ' to delete.
                .CommandText = "Insert Into TObj Values ('" & AeleBaseCod.ToString & "')"
                .CommandType = CommandType.Text
                .Connection = ConnApower
                UpdateOK = .ExecuteNonQuery()
            End With
            NameTableLogInsertDatabase = "TOBJ"

            txtUpdate.Text &= "Iniciando importação do objeto : " & SymbolNameExtended & vbCr
            txtUpdate.Text &= "Verificando informações de imagens e slides..." & vbCr
            ' Drawing files are copied only when a ".dwg" companion exists; the ".sld" copy then
            ' expects its companion as well, and a failed copy sends the file to the failure
            ' handling.
            If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg") Then
                ' Rejects a drawing name that resolves outside the DWG folder, such as one
                ' containing "..\", before anything is copied.
                If Not IsInsideFolder(Folder_DwgExercicio & "DWG\", Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".dwg") Then _
                    Throw New IOException("Nome de desenho inválido : " & SymbolNameDWG)

                ' If the name is taken, a suffix of day, month, year, minute and millisecond,
                ' without padding, is appended so the existing drawing is not overwritten.
                If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".dwg") Then _
                    SymbolNameDWG += "_" & Today.Day.ToString & Today.Month.ToString & Today.Year.ToString & "_" & Now.Minute.ToString & Now.Millisecond.ToString

                My.Computer.FileSystem.CopyFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg", Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".dwg")
                My.Computer.FileSystem.CopyFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".sld", Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".sld")
                ' Tells the rollback that copies exist in the DWG folder and must be deleted.
                ObjFileImp = True
            End If

            ' Width and depth are written with the invariant culture so the decimal separator is
            ' always a dot (1.5, never "1,5"); the ten "?" placeholders are filled by position in
            ' the order of the values passed.
            SqlQr = "Insert Into AeleBase Values (0, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & ObjWDth.ToString(Globalization.CultureInfo.InvariantCulture) & ",  " & ObjDpth.ToString(Globalization.CultureInfo.InvariantCulture) & ", ?, FALSE )"
            UpdateOK = ExecuteWithParameters(TObjSql, SqlQr, AeleBaseCod, SymbolCode, SymbolNameExtended, PatrimonyCode, SymbolNameDWG, ObjFlgBt, ObjFlgBe, ObjPatt, ObjLayr, ObjNam)
            NameTableLogInsertDatabase &= "AELEBASE"

            'Se existiar Parâmetros Para este Objeto ENTÃO
            If ObjParamPattern <> "" Then
                Dim SymbolBuildCat As String = ""
                Dim SymbolBuildLaying As String = ""
                Dim SymbolBuildRating As String = ""
                Dim SymbolBuildType As String = ""
                Dim SymbolBuildVoltage As String = ""
                Dim SymbolBuildCurrent As String = ""

                Dim SymbolBuildPhaseQt As String = ""
                Dim SymbolBuildCablingQt As String = ""
                Dim SymbolBuildGrndCbQt As String = ""
                Dim SymbolBuildNeutCbQt As String = ""

                Dim SymbolBuildConvID As String = ""
                Dim SymbolBuildConvDescExt As String = ""
                Dim SymbolBuildConvDescSht As String = ""

                Dim SymbolBuildLineDesc As String = ""
                Dim SymbolBuildPhaseType As String = ""
                Dim SymbolBuildLinePosX As String = ""


                If Dt_AelePVal Is Nothing Then
                    Dt_AelePVal = New DataTable
                    da = Nothing
                    da = New OleDbDataAdapter("Select * From AelePVal", ConnApower)
                    da.Fill(Dt_AelePVal)
                End If

                ' Parameters are written only once per element code, checked against the cached
                ' AelePVal rows.
                If Dt_AelePVal.Select("CodEle = '" & AeleBaseCod & "'").Length <= 0 Then

                    ' The pattern has up to sixteen pipe fields mapped by position; missing ones
                    ' are inserted as empty strings.
                    Dim ParamPatternData As Object = ObjParamPattern.ToString.Split("|")
                    Dim ListCount As Integer = ParamPatternData.Length

                    If ListCount >= 1 Then SymbolBuildCat = ParamPatternData(0)
                    If ListCount >= 2 Then SymbolBuildLaying = ParamPatternData(1)
                    If ListCount >= 3 Then SymbolBuildRating = ParamPatternData(2)
                    If ListCount >= 4 Then SymbolBuildType = ParamPatternData(3)
                    If ListCount >= 5 Then SymbolBuildVoltage = ParamPatternData(4)
                    If ListCount >= 6 Then SymbolBuildCurrent = ParamPatternData(5)

                    If ListCount >= 7 Then SymbolBuildPhaseQt = ParamPatternData(6)
                    If ListCount >= 8 Then SymbolBuildCablingQt = ParamPatternData(7)
                    If ListCount >= 9 Then SymbolBuildGrndCbQt = ParamPatternData(8)
                    If ListCount >= 10 Then SymbolBuildNeutCbQt = ParamPatternData(9)

                    If ListCount >= 11 Then SymbolBuildConvID = ParamPatternData(10)
                    If ListCount >= 12 Then SymbolBuildConvDescExt = ParamPatternData(11)
                    If ListCount >= 13 Then SymbolBuildConvDescSht = ParamPatternData(12)

                    If ListCount >= 14 Then SymbolBuildLineDesc = ParamPatternData(13)
                    If ListCount >= 15 Then SymbolBuildPhaseType = ParamPatternData(14)
                    If ListCount >= 16 Then SymbolBuildLinePosX = ParamPatternData(15)

                    SqlQr = "Insert Into AelePVal Values (0, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                    UpdateOK = ExecuteWithParameters(TObjSql, SqlQr, AeleBaseCod, SymbolBuildCat, SymbolBuildLaying, SymbolBuildRating, SymbolBuildType, SymbolBuildVoltage, SymbolBuildCurrent, SymbolBuildPhaseQt, SymbolBuildCablingQt, SymbolBuildGrndCbQt, SymbolBuildNeutCbQt, SymbolBuildConvID, SymbolBuildConvDescExt, SymbolBuildConvDescSht, SymbolBuildLineDesc, SymbolBuildPhaseType, SymbolBuildLinePosX)
                    NameTableLogInsertDatabase &= "AELEPVAL"

                End If

            End If

            da = Nothing
            da = New OleDb.OleDbDataAdapter("Select * From AeleINSU", ConnApower)
            Dim EleInsuInsert As New DataTable

            da.Fill(EleInsuInsert)

            ' The next input code is the highest CodInsu in the loaded table plus one: a maximum
            ' of 41 gives 42 before CompleteString formats it with width 6.
            Dim LastEleInsuInsert As String = Convert.ToDouble(EleInsuInsert.Compute("MAX(CodInsu)", String.Empty))
            LastEleInsuInsert = CompleteString(Double.Parse(LastEleInsuInsert) + 1, 6, "0", True)

            AeleINSU_LastID = LastEleInsuInsert

            txtUpdate.Text &= "Verificando informações de Insumos e composições..." & vbCr

            'INSERÇÃO DE INSUMOS
            For Each RDt_Insu In MultiText_TextListINS
                ' Each "I" line is name|volume|unit and needs at least three fields; a blank
                ' volume is stored as a single space.
                Dim InsuData As Object = RDt_Insu.ToString.Split("|")
                NameINS_Insert = InsuData(0).ToString
                InsuVol = InsuData(1).ToString

                If InsuData(2).ToString <> "" Then
                    InsuCodUndMedida = InsuData(2)
                End If
                If InsuVol = "" Then
                    InsuVol = " "
                End If

                ' An input whose description already exists is reused by its code, with quotes
                ' doubled for the Select filter. It is linked, but not recorded as inserted, so
                ' the rollback leaves it alone.
                If EleInsuInsert.Select("InsuDes = '" & NameINS_Insert.Replace("'", "''") & "'").Length > 0 Then
                    AeleINSU_LastIDinsertCMP.Add(EleInsuInsert.Select("InsuDes = '" & NameINS_Insert.Replace("'", "''") & "'")(0)("CodInsu").ToString)

                Else
                    SqlQr = "Insert Into AeleInsu (CODINSU, INSUDES, INSUVOL, CODUNIT) Values (?, ?, ?, ?)"
                    UpdateOK = ExecuteWithParameters(TObjSql, SqlQr, AeleINSU_LastID, NameINS_Insert, InsuVol, InsuCodUndMedida)

                    NameTableLogInsertDatabase &= "AELEINSU"

                    ' A code counts as inserted only when the insert reported an affected row.
                    If UpdateOK > 0 Then
                        AeleINSU_LastIDinsertCMP.Add(AeleINSU_LastID)
                        AeleINSU_Inserted.Add(AeleINSU_LastID)
                    End If

                    ' The next code advances only after an insert. The loaded table is not
                    ' updated, so two "I" lines with the same name in one file each insert a row.
                    LastEleInsuInsert = CompleteString(Double.Parse(AeleINSU_LastID) + 1, 6, "0", True)
                    AeleINSU_LastID = LastEleInsuInsert

                End If

            Next

            da = Nothing
            da = New OleDb.OleDbDataAdapter("Select * From AeleComp", ConnApower)
            Dim EleCompInsert As New DataTable

            da.Fill(EleCompInsert)

            Dim LastEleCompInsert As String = Convert.ToDouble(EleCompInsert.Compute("MAX(CodComp)", String.Empty))
            LastEleCompInsert = CompleteString(Double.Parse(LastEleCompInsert) + 1, 6, "0", True)

            AeleCOMP_LastID = LastEleCompInsert

            'INSERÇÃO DE COMPOSIÇÕES

            For Each RDt_Cmp In MultiText_TextListCMP
                ' Each "C" line is name|unit|category|note and needs at least four fields; a blank
                ' unit is stored as a single space.
                Dim CompData As Object = RDt_Cmp.ToString.Split("|")
                NameCMP_Insert = CompData(0).ToString
                UndMedidaCMP = CompData(1).ToString
                CategoriaUnid = CompData(2).ToString
                ObsComposicao = CompData(3).ToString

                If UndMedidaCMP = "" Then
                    UndMedidaCMP = " "
                End If

                ' An existing composition is reused by exact description, in the same way as
                ' inputs.
                If EleCompInsert.Select("CompDes = '" & NameCMP_Insert.Replace("'", "''") & "'").Length > 0 Then
                    AeleCOMP_LastIDinsertINS.Add(EleCompInsert.Select("CompDes = '" & NameCMP_Insert.Replace("'", "''") & "'")(0)("CodComp").ToString)
                Else

                    SqlQr = "Insert Into AeleComp Values (?, ?, ?, ?, ?)"
                    UpdateOK = ExecuteWithParameters(TObjSql, SqlQr, AeleCOMP_LastID, NameCMP_Insert, UndMedidaCMP, CategoriaUnid, ObsComposicao)

                    NameTableLogInsertDatabase &= "AELECOMP"

                    If UpdateOK > 0 Then
                        AeleCOMP_LastIDinsertINS.Add(AeleCOMP_LastID)
                        AeleCOMP_Inserted.Add(AeleCOMP_LastID)
                    End If

                    LastEleCompInsert = CompleteString(Double.Parse(AeleCOMP_LastID) + 1, 6, "0", True)
                    AeleCOMP_LastID = LastEleCompInsert

                End If

            Next


            txtUpdate.Text &= "Verificando relacionamentos..." & vbCr

            da = Nothing
            da = New OleDb.OleDbDataAdapter("Select * From AeleConj", ConnApower)
            Dim DtSearchConj As New DataTable
            da.Fill(DtSearchConj)

            ' Every composition in the file is linked to every input in the file with quantity 1,
            ' skipping pairs already present: 2 compositions and 3 inputs give up to 6 AeleConj
            ' rows.
            For Each CodComp As String In AeleCOMP_LastIDinsertINS
                For Each CodInsu As String In AeleINSU_LastIDinsertCMP
                    If DtSearchConj.Select("CodComp = '" & CodComp & "' And CodInsu = '" & CodInsu & "'").Length <= 0 Then
                        With TObjSql
                            SqlQr = "Insert Into AeleConj Values ('" & CodComp & "', '" & CodInsu & "',1)"
                            .CommandText = SqlQr

                            UpdateOK = .ExecuteNonQuery
                            NameTableLogInsertDatabase &= "AELECONJ"
                            ' Each new pair is recorded so the rollback deletes only the links
                            ' this call created.
                            AeleConj_Inserted.Add(New String() {CodComp, CodInsu})
                        End With
                    End If
                Next

            Next
            da = Nothing


            da = New OleDb.OleDbDataAdapter("Select * From AelePConSym", ConnApower)
            Dim DtSearchPConsym As New DataTable
            da.Fill(DtSearchPConsym)

            ' Links each composition of this file to the new element, skipping pairs already
            ' present.
            For Each CodCmp As String In AeleCOMP_LastIDinsertINS
                If DtSearchPConsym.Select("CodComp = '" & CodCmp & "' And CodEle = '" & AeleBaseCod & "'").Length <= 0 Then
                    With TObjSql
                        SqlQr = "Insert Into AelePConSym Values (0, '" & AeleBaseCod & "', '" & CodCmp & "')"
                        .CommandText = SqlQr
                        UpdateOK = .ExecuteNonQuery
                        NameTableLogInsertDatabase &= "AELEPCONSYM"
                    End With
                End If
            Next

            txtUpdate.Text &= "Verificando informações complementares e finalizando importação do objeto " & SymbolNameExtended & vbCr
            txtUpdate.Text &= My.Settings.SeparatorText & vbCr & vbCr

            ' Luminaire data has its own handler: an error here is only logged, nothing is rolled
            ' back, and the import still completes.
            Try

                Select Case SymbolCode

                    Case IniTextModel, IniTextModelAlt, IniTextModelLogNvl, IniTextModelMural, IniTextModelMuralAlt, IniTextModelMuralLogNvl, MNulti_TextSPecificINSTV, MNulti_TextSPecificINSTV_Line1


                        Dim MULTI_LUX_W As Double = 0
                        Dim MULTI_LUX_LX As Double = 0

                        ' The category line is "W|LX"; each part is converted from string to
                        ' Double by implicit conversion.
                        If MultiText_Category.Trim <> "" Then
                            If MultiText_Category.Split("|").Length >= 1 Then MULTI_LUX_W = MultiText_Category.Split("|")(0)
                            If MultiText_Category.Split("|").Length >= 2 Then MULTI_LUX_LX = MultiText_Category.Split("|")(1)

                            If Dt_FluxoLuminoso Is Nothing Then
                                Dt_FluxoLuminoso = New DataTable
                                da = Nothing
                                da = New OleDb.OleDbDataAdapter("Select * From TFluxoLuminoso", ConnApower)
                                da.Fill(Dt_FluxoLuminoso)
                            End If

                            ' At most one flux row per element, checked against the cached table.
                            If Dt_FluxoLuminoso.Select("CodEle = '" & AeleBaseCod & "'").Length <= 0 Then

                                With TObjSql
                                    .CommandText = "Insert Into TFluxoLuminoso Values ('" & AeleBaseCod & "'," & MULTI_LUX_W.ToString(Globalization.CultureInfo.InvariantCulture) & ", " & MULTI_LUX_LX.ToString(Globalization.CultureInfo.InvariantCulture) & ")"
                                    UpdateOK = .ExecuteNonQuery
                                    NameTableLogInsertDatabase &= "LUMINARIA"

                                End With

                            End If
                        End If

                        If MultiText_IntensLuminous <> "" Then
                            Dim MULTI_CD_LUM As Double = 0
                            Dim MULTI_COEF_UG As Double = 0

                            If Dt_IntensidadeLuminosa Is Nothing Then
                                Dt_IntensidadeLuminosa = New DataTable
                                da = Nothing
                                da = New OleDb.OleDbDataAdapter("Select * From TIntensidadeLuminosa", ConnApower)
                                da.Fill(Dt_IntensidadeLuminosa)
                            End If

                            If Dt_IntensidadeLuminosa.Select("CodEle = '" & AeleBaseCod & "'").Length <= 0 Then
                                ' The intensity line holds "cd@coef" pairs separated by "|", one
                                ' row per pair. A "0" is prefixed so an empty side parses as 0,
                                ' and parts without "@" are skipped: "120@3|" gives a single row
                                ' of 120 and 3.
                                For Each Dt_ In MultiText_IntensLuminous.Split("|")
                                    With TObjSql
                                        If Dt_.ToString.Split("@").Length >= 2 Then
                                            MULTI_CD_LUM = Double.Parse("0" & Dt_.ToString.Split("@")(0))
                                            MULTI_COEF_UG = Double.Parse("0" & Dt_.ToString.Split("@")(1))

                                            .CommandText = "Insert Into TIntensidadeLuminosa Values ('" & AeleBaseCod & "'," & MULTI_CD_LUM.ToString(Globalization.CultureInfo.InvariantCulture) & ", " & MULTI_COEF_UG.ToString(Globalization.CultureInfo.InvariantCulture) & ")"
                                            UpdateOK = .ExecuteNonQuery
                                            If NameTableLogInsertDatabase.Contains("LUMINARIA") = False Then NameTableLogInsertDatabase &= "LUMINARIA"
                                        End If

                                    End With
                                Next
                            End If

                        End If

                        ' -1 marks a field that is absent or not numeric.
                        Dim ObjLd As Double = -1
                        Dim ObjLp As Double = -1
                        Dim ObjLt As Double = -1
                        Dim ObjLtc As Double = -1
                        Dim ObjLn As Double = -1
                        Dim ObjH As Double = -1
                        Dim ObjPw As Double = -1

                        Dim ObjTHDI As Double = -1
                        Dim ObjFPot As Double = -1
                        Dim ObjRCrr As Double = -1
                        Dim ObjHPrt As Double = -1

                        Dim ObjCdemand As Double = -1
                        Dim ObjDiv As Double = -1

                        Dim SymbolElementUtil As String = ""

                        ' Each "F" line is a name followed by up to thirteen numeric fields in
                        ' fixed order; every value is reset to -1 per line so no value carries
                        ' over from the previous line.
                        For Each Dt_ In MultiText_TextList

                            Dim SubNm = Dt_.ToString.Split("|").Length
                            Dim Obj As Object = Dt_.ToString.Split("|")

                            ObjLd = -1
                            ObjLp = -1
                            ObjLt = -1
                            ObjLtc = -1
                            ObjLn = -1
                            ObjH = -1
                            ObjPw = -1

                            ObjTHDI = -1
                            ObjFPot = -1
                            ObjRCrr = -1
                            ObjHPrt = -1

                            ObjCdemand = -1
                            ObjDiv = -1
                            SymbolElementUtil = ""

                            If SubNm >= 1 Then SymbolElementUtil = Obj(0)
                            If SubNm >= 2 Then If IsNumeric(Obj(1)) Then ObjLd = Obj(1)
                            If SubNm >= 3 Then If IsNumeric(Obj(2)) Then ObjLp = Obj(2)
                            If SubNm >= 4 Then If IsNumeric(Obj(3)) Then ObjLt = Obj(3)
                            If SubNm >= 5 Then If IsNumeric(Obj(4)) Then ObjLtc = Obj(4)
                            If SubNm >= 6 Then If IsNumeric(Obj(5)) Then ObjLn = Obj(5)
                            If SubNm >= 7 Then If IsNumeric(Obj(6)) Then ObjH = Obj(6)
                            If SubNm >= 8 Then If IsNumeric(Obj(7)) Then ObjPw = Obj(7)

                            If SubNm >= 9 Then If IsNumeric(Obj(8)) Then ObjTHDI = Obj(8)
                            If SubNm >= 10 Then If IsNumeric(Obj(9)) Then ObjFPot = Obj(9)
                            If SubNm >= 11 Then If IsNumeric(Obj(10)) Then ObjRCrr = Obj(10)
                            If SubNm >= 12 Then If IsNumeric(Obj(11)) Then ObjHPrt = Obj(11)

                            If SubNm >= 13 Then If IsNumeric(Obj(12)) Then ObjCdemand = Obj(12)
                            If SubNm >= 14 Then If IsNumeric(Obj(13)) Then ObjDiv = Obj(13)

                            If Dt_AeleUtil Is Nothing Then
                                Dt_AeleUtil = New DataTable
                                da = Nothing
                                da = New OleDb.OleDbDataAdapter("Select * From AeleUtil", ConnApower)
                                da.Fill(Dt_AeleUtil)
                            End If

                            ' The cached AeleUtil table is not refreshed after an insert, so each
                            ' "F" line of the same file adds its own row under the new code.
                            If Dt_AeleUtil.Select("CodEle = '" & AeleBaseCod & "'").Length <= 0 Then

                                ' Only the element code and name are parameters; the numeric
                                ' fields are embedded as invariant-culture text or NULL.
                                SqlQr = "Insert Into AeleUtil Values (0, ?, ?, " & SqlNumberOrNull(ObjLd) & ", " & SqlNumberOrNull(ObjLp) & ", " & SqlNumberOrNull(ObjLt) & ", " & SqlNumberOrNull(ObjLtc) & ", " & SqlNumberOrNull(ObjLn) & ", " & SqlNumberOrNull(ObjH) & ", " & SqlNumberOrNull(ObjPw) & ", " & SqlNumberOrNull(ObjTHDI) & ", " & SqlNumberOrNull(ObjFPot) & ", " & SqlNumberOrNull(ObjRCrr) & ", " & SqlNumberOrNull(ObjHPrt) & ", " & SqlNumberOrNull(ObjCdemand) & ", " & SqlNumberOrNull(ObjDiv) & ")"
                                ' Every field that was missing or not numeric still holds the
                                ' sentinel -1. SqlNumberOrNull turns those into NULL in the SQL text,
                                ' so -1 itself can never be stored as a real value.

                                UpdateOK = ExecuteWithParameters(TObjSql, SqlQr, AeleBaseCod, SymbolElementUtil)

                                If NameTableLogInsertDatabase.Contains("LUMINARIA") = False Then NameTableLogInsertDatabase &= "LUMINARIA"

                            End If

                        Next

                End Select
            Catch ex As Exception

                txtUpdate.Text &= "Restrição de importação de dados de luminárias - " & ex.Message & vbCr
                txtUpdate.Text &= My.Settings.SeparatorTextError & vbCr


            End Try
            ' Past this point the import counts as done: the export rebuild is flagged, and the
            ' "DIRETORIO" marker makes a later failure return True without any rollback.
            IsUpdateGalravanDt3 = True
            NameTableLogInsertDatabase &= "DIRETORIO"

            Dim DirAen As String = Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsSuccess & "\"

            ' The package and its companions move to the success folder, with overwrite, so the
            ' next load no longer lists them.
            My.Computer.FileSystem.MoveFile(FileAen, DirAen & FileName & ".aen", True)

            If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".sld") = True Then
                My.Computer.FileSystem.MoveFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".sld", DirAen & FileName & ".sld", True)
            End If

            If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg") = True Then _
                My.Computer.FileSystem.MoveFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg", DirAen & FileName & ".dwg", True)

            ' The record goes to ApwrUpdateSymbol on the second connection; it is what makes
            ' future runs skip this base name. The final drawing name is stored as both the
            ' drawing and the slide description.
            With TObjSql
                .CommandType = CommandType.Text
                .Connection = ConnApower_
                ExecuteWithParameters(TObjSql, "Insert Into ApwrUpdateSymbol (Id_Symbol, Des_Dwg, Des_Sld) Values (?, ?, ?)", FileName, SymbolNameDWG, SymbolNameDWG)
            End With

            Return True

        Catch ex As Exception
            ' Closed here so the package file can be moved afterwards.
            If ObjData IsNot Nothing Then ObjData.Close()
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "UpdateFileAEn", True, "", "suporte@suporte.example", Nothing)
            txtUpdate.Text &= "Falha ao carregar as informações do objeto (Arquivo " & FileAen & ") - Os dados foram carregados para o diretório Failed. Entre em contato com o suporte técnico e informe o código : " & ObjCode & vbCr
            txtUpdate.Text &= vbCr & "Detalhes : " & ex.Message & vbCr
            txtUpdate.Text &= My.Settings.SeparatorText & vbCr

            Try
                ' Once "DIRETORIO" is set, the database rows are kept and the call reports
                ' success.
                If NameTableLogInsertDatabase.Contains("DIRETORIO") Then Return True

                Dim cmdRollback As New OleDbCommand
                With cmdRollback
                    .CommandType = CommandType.Text
                    .Connection = ConnApower

                    ' Child rows are deleted before the element itself. The AelePConSym, AeleBase
                    ' and TObj deletes run whatever markers are present, keyed on the new code.
                    .CommandText = "Delete From AelePConSym Where CodEle = '" & AeleBaseCod & "'"
                    .ExecuteNonQuery()
                    If NameTableLogInsertDatabase.Contains("AELEPVAL") Then
                        ExecuteWithParameters(cmdRollback, "Delete From AelePVal Where CodEle = ?", AeleBaseCod)
                    End If
                    If NameTableLogInsertDatabase.Contains("LUMINARIA") Then
                        ExecuteWithParameters(cmdRollback, "Delete From AeleUtil Where CodEle = ?", AeleBaseCod)
                        ExecuteWithParameters(cmdRollback, "Delete From TFluxoLuminoso Where CodEle = ?", AeleBaseCod)
                        ExecuteWithParameters(cmdRollback, "Delete From TIntensidadeLuminosa Where CodEle = ?", AeleBaseCod)
                    End If
                    For Each ConjPair As String() In AeleConj_Inserted
                        ExecuteWithParameters(cmdRollback, "Delete From AeleConj Where CodComp = ? And CodInsu = ?", ConjPair(0), ConjPair(1))
                    Next
                    .CommandText = "Delete From AeleBase Where CodEle = '" & AeleBaseCod & "'"
                    .ExecuteNonQuery()
                    .CommandText = "Delete From TObj Where CodEle = '" & AeleBaseCod & "'"
                    .ExecuteNonQuery()

                    ' Only inputs and compositions created by this call are deleted; reused ones
                    ' stay.
                    If NameTableLogInsertDatabase.Contains("AELEINSU") Then
                        For Each InsuCod As String In AeleINSU_Inserted
                            .CommandText = "Delete From AELEINSU Where CodInsu = '" & InsuCod & "'"
                            .ExecuteNonQuery()
                        Next
                    End If

                    If NameTableLogInsertDatabase.Contains("AELECOMP") Then
                        For Each CompCod As String In AeleCOMP_Inserted
                            ExecuteWithParameters(cmdRollback, "Delete From AELECOMP Where CodComp = ?", CompCod)
                        Next
                    End If

                    ' Files move to the failed folder only when the drawing copy was made;
                    ' otherwise the package stays in the update folder.
                    If ObjFileImp Then
                        Dim DirFailed As String = Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & My.Settings.Folder_UpdateSymbolsFailed & "\"

                        If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".sld") Then _
                            My.Computer.FileSystem.MoveFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".sld", DirFailed & FileName & ".sld", True)

                        If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg") Then _
                            My.Computer.FileSystem.MoveFile(Folder_DwgExercicio & My.Settings.Folder_UpdateSymbols & "\" & FileName & ".dwg", DirFailed & FileName & ".dwg", True)

                        If My.Computer.FileSystem.FileExists(FileAen) Then My.Computer.FileSystem.MoveFile(FileAen, DirFailed & FileName & ".aen", True)

                        ' The copies made into the DWG folder are removed so a retry does not hit
                        ' a renamed duplicate.
                        If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".sld") Then My.Computer.FileSystem.DeleteFile(Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".sld")
                        If My.Computer.FileSystem.FileExists(Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".dwg") Then My.Computer.FileSystem.DeleteFile(Folder_DwgExercicio & "DWG\" & SymbolNameDWG & ".dwg")
                    End If
                End With

            Catch exRollback As Exception
                ' A failure during rollback is only logged; the call still returns False.
                txtUpdate.Text &= My.Settings.SeparatorTextError & vbCr
                txtUpdate.Text &= vbCr & "**** Movendo para diretório de restrições - " & exRollback.Message & vbCr
                txtUpdate.Text &= My.Settings.SeparatorTextError & vbCr
            End Try

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Both paths are resolved to full form. The separator is appended so a sibling such as
    ''' "DWG2\x" does not pass a plain prefix test against "DWG". The comparison ignores case.
    ''' </summary>
    Private Shared Function IsInsideFolder(BaseFolder As String, FilePath As String) As Boolean
        Dim FullBase As String = Path.GetFullPath(BaseFolder)
        If Not FullBase.EndsWith(Path.DirectorySeparatorChar.ToString) Then FullBase &= Path.DirectorySeparatorChar
        Return Path.GetFullPath(FilePath).StartsWith(FullBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' -1 becomes NULL in the SQL text; any other value is written with the invariant culture, so
    ''' 2.5 becomes "2.5".
    ''' </summary>
    Private Shared Function SqlNumberOrNull(Value As Double) As String
        If Value = -1 Then Return "NULL"
        Return Value.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' OLE DB parameters are positional: the "?" names are ignored, and Values must follow the
    ''' order of the placeholders. Parameters are cleared before and after, so the same command can
    ''' then run plain SQL text without leftover parameters. Returns the affected row count.
    ''' </summary>
    Private Function ExecuteWithParameters(Command As OleDbCommand, Sql As String, ParamArray Values() As Object) As Integer
        With Command
            .CommandText = Sql
            .Parameters.Clear()
            For Each Value As Object In Values
                .Parameters.AddWithValue("?", Value)
            Next
            ExecuteWithParameters = .ExecuteNonQuery()
            .Parameters.Clear()
        End With
    End Function

    ''' <summary>
    ''' Rewrites GalravanDt3.dll as a pipe-separated text file with sections for AELELUX, AELEREG,
    ''' AELEUTIL, TFLUXOLUMINOSO and TINTENSIDADELUMINOSA, in that order. Returns False on any
    ''' error.
    ''' </summary>
    Public Function UpdateGalravanDt3() As Boolean

        ' The export file lives directly in the install folder.
        Dim NameAppDataFolder = Component_Library.GetAppInstall
        Dim MsgLblUp As String = "Atualizando *registros e banco de dados. AGUARDE..."
        Dim da As OleDbDataAdapter
        Dim dr As DataRow
        Dim dt_Lux As DataTable
        Dim dt_Reg As DataTable
        Dim dt_UTIL As DataTable

        Dim dtFluxoLum As DataTable
        Dim dtIntensLum As DataTable

        Dim fsA As StreamWriter
        Dim NewPathA_IDL As String
        Try

            lblAengedt3.Text = MsgLblUp & vbCr & "Consultando dados atualizados..."
            lblAengedt3.Refresh()

            pnlGalravanDt3.Visible = True
            pnlGalravanDt3.Refresh()
            Me.Refresh()

            ' The backup is made only when none exists yet, so it keeps the first version and
            ' later runs overwrite only the live file. If neither file exists, RenameFile throws
            ' and the function returns False.
            If My.Computer.FileSystem.FileExists(NameAppDataFolder & "GalravanDt3_Old.dll") = False Then _
            My.Computer.FileSystem.RenameFile(NameAppDataFolder & "GalravanDt3.dll", "GalravanDt3_Old.dll")

            ' Each of the five tables is read in full before anything is written.
            da = New OleDbDataAdapter("Select * From AELELUX", ConnApower)
            dt_Lux = New DataTable


            da.Fill(dt_Lux)
            da = Nothing

            da = New OleDbDataAdapter("Select * From AELEREG", ConnApower)
            dt_Reg = New DataTable


            da.Fill(dt_Reg)
            da = Nothing

            da = New OleDbDataAdapter("Select * From AELEUTIL", ConnApower)
            dt_UTIL = New DataTable

            da.Fill(dt_UTIL)
            da = Nothing

            da = New OleDbDataAdapter("Select * From TFLUXOLUMINOSO", ConnApower)
            dtFluxoLum = New DataTable

            da.Fill(dtFluxoLum)
            da = Nothing

            da = New OleDbDataAdapter("Select * From TINTENSIDADELUMINOSA", ConnApower)
            dtIntensLum = New DataTable

            da.Fill(dtIntensLum)

            NewPathA_IDL = NameAppDataFolder & "GalravanDt3.dll"

            lblAengedt3.Text = MsgLblUp & vbCr & "Validando dados - Integridade..."
            lblAengedt3.Refresh()

            pnlGalravanDt3.Visible = True
            pnlGalravanDt3.Refresh()
            Me.Refresh()

            ' Overwrites the file using the system's default ANSI code page.
            fsA = New StreamWriter(NewPathA_IDL, False, System.Text.Encoding.Default)

            'tb_LUX
            fsA.WriteLine("[TAB_AELELUX]")
            ' Each section writes columns by position, without headers: three for AELELUX, ten for
            ' AELEREG, sixteen for AELEUTIL, and three each for the flux and intensity tables.
            For Each dr In dt_Lux.Rows
                fsA.WriteLine(dr(0).ToString & "|" & dr(1).ToString & "|" & dr(2).ToString)
            Next
            'tb_REG
            lblAengedt3.Text = MsgLblUp & vbCr & "Validando objetos - Personalizando..."
            lblAengedt3.Refresh()

            pnlGalravanDt3.Refresh()
            Me.Refresh()

            fsA.WriteLine("[TAB_AELEREG]")
            For Each dr In dt_Reg.Rows
                fsA.WriteLine(dr(0).ToString & "|" & dr(1).ToString & "|" & dr(2).ToString & "|" & dr(3).ToString & "|" & dr(4).ToString & "|" & dr(5).ToString & "|" & dr(6).ToString & "|" & dr(7).ToString & "|" & dr(8).ToString & "|" & dr(9).ToString)

            Next

            'tb_UTIL
            fsA.WriteLine("[TAB_AELEUTIL]")
            For Each dr In dt_UTIL.Rows
                fsA.WriteLine(dr(0).ToString & "|" & dr(1).ToString & "|" & dr(2).ToString & "|" & dr(3).ToString & "|" & dr(4).ToString & "|" & dr(5).ToString & "|" & dr(6).ToString & "|" & dr(7).ToString & "|" & dr(8).ToString & "|" & dr(9).ToString & "|" & dr(10).ToString & "|" & dr(11).ToString & "|" & dr(12).ToString & "|" & dr(13).ToString & "|" & dr(14).ToString & "|" & dr(15).ToString)
            Next

            'tb_FLuxoLuminoso
            fsA.WriteLine("[TAB_LUMINOSO]")
            ' The flux table is written under the "[TAB_LUMINOSO]" section name.
            For Each dr In dtFluxoLum.Rows
                fsA.WriteLine(dr(0).ToString & "|" & dr(1).ToString & "|" & dr(2).ToString)
            Next

            lblAengedt3.Text = MsgLblUp & vbCr & "Finalizando objetos - Gravando alterações..."
            lblAengedt3.Refresh()

            pnlGalravanDt3.Refresh()
            Me.Refresh()

            fsA.WriteLine("[TAB_INTENSIDADE]")
            ' The intensity table comes last, under "[TAB_INTENSIDADE]".
            For Each dr In dtIntensLum.Rows
                fsA.WriteLine(dr(0).ToString & "|" & dr(1).ToString & "|" & dr(2).ToString)
            Next

            ' Closing flushes the buffered text to disk before success is reported.
            fsA.Close()
            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "UpdateGalravanDt3", True, "", "suporte@suporte.example", Nothing)
            Return False

        Finally

            ' Runs after success or failure, so the progress panel is always hidden at the end.
            pnlGalravanDt3.Visible = False
            pnlGalravanDt3.Refresh()
            Me.Refresh()

        End Try

    End Function

End Class
