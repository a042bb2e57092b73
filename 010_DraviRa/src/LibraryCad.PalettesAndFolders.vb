' Shows the program's palette tabs inside one shared AutoCAD PaletteSet and gives AutoLISP the
' paths of the program's folders and config files. The commands create
' ModFramework.MyPaletteObjectType the first time one of them runs. Each one fills a shared user
' control (_UsrC_General, _UsrC_Project or _UsrC_Info) and adds that control as a tab only when it
' has just been created, then shows the set and brings its own tab forward. The LISP functions
' take the base folder from the shared Library_Reference, which they create on first use. They
' join further segments from My.Settings by plain string concatenation and return the path as a
' single text value.
Imports System.IO.IsolatedStorage
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Windows.Media
Imports System.Runtime.InteropServices

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Windows.Data

Imports SD = System.Drawing
Imports WF = System.Windows.Forms
Imports FC = Library_ObviNix.LibraryFunction

Imports Galravan.Library.FW
Imports FW = DraviRa.Component_Library
Imports AWDAT = Library_ObviNix.LibraryData
Imports AWFUN = Library_ObviNix.LibraryFunction
Imports FWDAT = Galravan.Library.FW.LibraryData
Imports FWFUN = JalriRa.LibraryFunctionBLL
Partial Public Class LibraryCad
    Implements IExtensionApplication


#Region "Grupo -> CmdFramework"

    ''' <summary>
    ''' Activates the first palette tab whose name contains the text, otherwise the second when
    ''' there are at least two.
    ''' </summary>
    Private Shared Sub ActivatePaletteTab(ByVal Text As String)
        ' ModFramework.MyPaletteObjectType must already exist, because every caller creates the
        ' set before calling here.
        With ModFramework.MyPaletteObjectType
            For i As Integer = 0 To .Count - 1
                ' Contains is an ordinal, case-sensitive substring test, so the setting text only
                ' has to match part of the tab name, with the same casing; the first matching tab
                ' in order wins.
                If ModFramework.MyPaletteObjectType(i).Name.Contains(Text) Then
                    .Activate(i)
                    Exit Sub
                End If
            Next
            ' With no match and fewer than two tabs, nothing is activated and the current tab
            ' stays in front.
            If .Count >= 2 Then .Activate(1)
        End With
    End Sub

    ''' <summary>
    ''' Shows the scheduling tree built from ModFramework.DtAgendamento in the shared palette set;
    ''' both branches run the same fill and show steps, and they differ only in whether the set has
    ''' to be created first.
    ''' </summary>
    Public Sub AddPaletteTarefa()

        Dim Newq As Boolean = False

        ' Nothing is created or shown when the schedule table has no rows; the user only sees a
        ' warning that the current project has no related tasks.
        If ModFramework.DtAgendamento.Rows.Count <= 0 Then
            MsgBox("Não existe tarefas relacionadas ao projeto atual !", vbOKOnly, "Atenção")
            Exit Sub
        End If

        ' The palette set is created once and shared by every palette command in this class, so
        ' later calls take the Else branch and reuse it.
        If ModFramework.MyPaletteObjectType Is Nothing Then
            ModFramework.MyPaletteObjectType = New Autodesk.AutoCAD.Windows.PaletteSet(NamePaletteAutopower, "", NewGuidePalette)

            ' Newq records whether the control was created in this call, so it is added to the set
            ' only once and a second run does not add a duplicate tab.
            If _UsrC_General Is Nothing Then
                Newq = True
                _UsrC_General = New UsrCGeneral
            End If

            ' DoEvents lets pending Windows messages run before and after the tree is filled, so
            ' the new control and the palette can finish their layout.
            WF.Application.DoEvents()

            With _UsrC_General
                .Id_Form = "apwrsch"
                ' The tree is rebuilt on every call from the current DtAgendamento, with dates
                ' shown in dd/MM/yyyy format, so a control that already exists also shows fresh
                ' data.
                .FillTreeView_Agendamento(.trvInfo, "", True, DtAgendamento, "", Nothing, "dd/MM/yyyy", Nothing)
                .Focus()
            End With

            WF.Application.DoEvents()

            With ModFramework.MyPaletteObjectType

                If Newq = True Then
                    .Add(NamePaletteAgenda, _UsrC_General)
                End If

                ' Auto roll-up is turned off only while the set floats; a docked set keeps its
                ' current AutoRollUp setting.
                If (.Dock = Autodesk.AutoCAD.Windows.DockSides.None) Then .AutoRollUp = False
                .RolledUp = True

                .Visible = True
                .KeepFocus = True
                .WindowState = Autodesk.AutoCAD.Windows.Window.State.Normal

                ' The tab is chosen by a substring of its name taken from settings, not by the
                ' constant used to add it, so the two values must keep overlapping.
                ActivatePaletteTab(My.Settings.Text_PaletteAgenda)

            End With
        Else
            ' Here the set already exists; the control may still be missing if another command
            ' created the set first.
            If _UsrC_General Is Nothing Then
                Newq = True
                _UsrC_General = New UsrCGeneral
            End If

            WF.Application.DoEvents()

            With _UsrC_General
                .Id_Form = "apwrsch"
                .FillTreeView_Agendamento(.trvInfo, "", True, DtAgendamento, "", Nothing, "dd/MM/yyyy", Nothing)
                .Focus()
            End With

            WF.Application.DoEvents()

            With ModFramework.MyPaletteObjectType

                If Newq = True Then
                    .Add(ModFramework.NamePaletteAgenda, _UsrC_General)
                End If

                If (.Dock = Autodesk.AutoCAD.Windows.DockSides.None) Then .AutoRollUp = False
                .RolledUp = True

                .Visible = True
                .KeepFocus = True
                .WindowState = Autodesk.AutoCAD.Windows.Window.State.Normal

                ActivatePaletteTab(My.Settings.Text_PaletteAgenda)

            End With

        End If


    End Sub


    ''' <summary>
    ''' Transparent, so it can run while another command is active; nothing happens unless the user
    ''' confirms.
    ''' </summary>
    <CommandMethod("Novo_Projeto", CommandFlags.Transparent)>
    Public Sub NewProject()

        ' ModUsuario.NewProject does the actual work; this command only asks a Yes/No question
        ' first.
        If MsgBox("Deseja criar um projeto ?", MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
            ModUsuario.NewProject()
        End If

    End Sub
    ''' <summary>
    ''' Shows the project drawing tree in the shared palette set. CommandFlags.Session runs it in
    ''' the application context rather than a single document's.
    ''' </summary>
    <CommandMethod("Projetos", CommandFlags.Session)>
    Public Sub AddPaletteProject()

        Dim Newq As Boolean = False

        ' Only Autodesk runtime exceptions are caught, and they are dropped with no message; other
        ' exception types still reach AutoCAD.
        Try

            If ModFramework.MyPaletteObjectType Is Nothing Then

                ModFramework.MyPaletteObjectType = New Autodesk.AutoCAD.Windows.PaletteSet(NamePaletteAutopower, "", NewGuidePalette)

                If _UsrC_Project Is Nothing Then
                    Newq = True
                    _UsrC_Project = New UsrC_Project(True)
                End If

                WF.Application.DoEvents()

                With _UsrC_Project
                    .FillTreeView_DrawProject(.trvDraw, "", True, "", Nothing)
                    .Focus()
                End With

                WF.Application.DoEvents()

                With ModFramework.MyPaletteObjectType

                    If Newq = True Then
                        .Add(ModFramework.NamePaletteProject, _UsrC_Project)
                    End If

                    ' Unlike the schedule palette, this command always makes the set float by
                    ' clearing any docking.
                    If (.Dock <> Autodesk.AutoCAD.Windows.DockSides.None) Then .Dock = Autodesk.AutoCAD.Windows.DockSides.None
                    .KeepFocus = True
                    .RolledUp = True

                    .Visible = True
                    .WindowState = Autodesk.AutoCAD.Windows.Window.State.Normal

                    ActivatePaletteTab(My.Settings.Text_PaletteProject)

                End With
            Else

                If _UsrC_Project Is Nothing Then
                    Newq = True
                    _UsrC_Project = New UsrC_Project(True)
                End If

                WF.Application.DoEvents()

                ' When the set already exists, the control is also brought to the front and made
                ' visible, because it may have been hidden behind another tab.
                With _UsrC_Project
                    .FillTreeView_DrawProject(.trvDraw, "", True, "", Nothing)
                    .Focus()
                    .BringToFront()
                    .Visible = True
                End With

                WF.Application.DoEvents()

                With ModFramework.MyPaletteObjectType

                    If Newq = True Then
                        .Add(ModFramework.NamePaletteProject, _UsrC_Project)
                    End If

                    If (.Dock <> Autodesk.AutoCAD.Windows.DockSides.None) Then .Dock = Autodesk.AutoCAD.Windows.DockSides.None
                    .KeepFocus = True
                    .RolledUp = True
                    .Visible = True
                    .WindowState = Autodesk.AutoCAD.Windows.Window.State.Normal

                    ActivatePaletteTab(My.Settings.Text_PaletteProject)

                End With

            End If

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Collects the panel data from the current drawing and sends it to the panel palette.
    ''' </summary>
    <CommandMethod("Quadros")>
    Public Sub Quadros()
        ' SumQDC_Drawing is called on a new LibrarySymbol each time, so the table always reflects
        ' the drawing as it is when the command runs.
        AddPaletteQdc(New LibrarySymbol().SumQDC_Drawing())
    End Sub

    ''' <summary>
    ''' Shows the panel information control for the given table; unlike the other palette commands,
    ''' it does not change the docking, roll-up or window state.
    ''' </summary>
    Public Sub AddPaletteQdc(ByVal Dt As DataTable)

        Dim Newq As Boolean = False
        Dim Index As Integer
        Dim Pl As Autodesk.AutoCAD.Windows.Palette

        If ModFramework.MyPaletteObjectType Is Nothing Then

            ModFramework.MyPaletteObjectType = New Autodesk.AutoCAD.Windows.PaletteSet(NamePaletteAutopower, "", NewGuidePalette)

            If _UsrC_Info Is Nothing Then
                Newq = True
                _UsrC_Info = New UsrC_Info("quadro")
            End If
            ' DtRegister is replaced on every call, even for an existing control, and it must be
            ' set before FunctionQdc, which works on that table.
            _UsrC_Info.DtRegister = Dt

            _UsrC_Info.FunctionQdc()

            With ModFramework.MyPaletteObjectType

                ' The tab is added under NamePalettePot, which is the exact name the loop below
                ' looks for.
                If Newq = True Then
                    .Add(NamePalettePot, _UsrC_Info)
                End If

                .Visible = True
                .KeepFocus = True

            End With

        Else

            If _UsrC_Info Is Nothing Then
                Newq = True
                _UsrC_Info = New UsrC_Info("quadro")
            End If
            _UsrC_Info.DtRegister = Dt

            _UsrC_Info.FunctionQdc()

            With ModFramework.MyPaletteObjectType

                If Newq = True Then
                    .Add(NamePalettePot, _UsrC_Info)
                End If

                .Visible = True
                .KeepFocus = True
            End With

        End If

        ' ############ Alterando posição do Palette para primeiro plano
        Index = 0

        ' Index follows each palette's position in the set. For tabs in the order project, agenda,
        ' panel, the panel tab has Index 2 when it matches. The match here is an exact name
        ' comparison, not the substring test in ActivatePaletteTab. The loop does not stop at a
        ' match, so if several tabs share the name, the last one ends up active.
        For Each Pl In ModFramework.MyPaletteObjectType
            If Pl.Name = NamePalettePot Then
                ModFramework.MyPaletteObjectType.Activate(Index)
            End If
            Index += 1
        Next

    End Sub

#End Region

#Region "LISP FUNCTION"
    ''' <summary>
    ''' Callable from AutoLISP as (Return_Old_FolderDratevio). The Rbf argument is ignored by this
    ''' and every other LISP function here.
    ''' </summary>
    <LispFunction("Return_Old_FolderDratevio")>
    Public Function Return_Old_FolderDratevio(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        ' Every path below is built by plain concatenation, so the folder returned by
        ' Return_Old_FolderDratevio must already end with a separator or the next segment joins
        ' the last folder name.
        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        ' This lookup is outside the Try, so an error here goes back to the LISP caller instead of
        ' producing the empty-string result.
        Dim OldFolderGalravan As String = Library_Reference.Return_Old_FolderDratevio()

        Dim ObjRetun As ResultBuffer

        ' Only Autodesk runtime exceptions from building the buffer are turned into an empty text
        ' result; other exception types still propagate.
        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            ' The result is a one-element buffer holding a single Text value, which LISP receives
            ' as a plain string.
            values.SetValue(New TypedValue(LispDataType.Text, OldFolderGalravan), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns the project's application subfolder, built from the base folder, the current project
    ''' name and FolderApwr.
    ''' </summary>
    <LispFunction("Return_Old_FolderProject")>
    Public Function Return_Old_FolderProject(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        ' Both values are read before the Try, so failures in these lookups are not turned into an
        ' empty string.
        Dim OldFolderProject As String = Library_Reference.Return_Old_FolderDratevio()

        Dim OldProject As String = Library_Reference.Return_Old_TactualProject()

        ' No separator is inserted between the project name and FolderApwr here. For base B\ and
        ' project P, the result is B\P followed directly by FolderApwr.
        OldFolderProject = OldFolderProject & OldProject & My.Settings.FolderApwr

        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, OldFolderProject), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns a folder under the application's install location instead of the base folder that
    ''' the other functions use.
    ''' </summary>
    <LispFunction("Return_Old_FolderDWG")>
    Public Function Return_Old_FolderDwg(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        ' FW.GetAppInstall supplies the root; Folder_Dwg is appended as it stands, so any
        ' separator has to come from one of those two strings.
        Dim DwgFolder As String = FW.GetAppInstall()

        DwgFolder = DwgFolder & My.Settings.Folder_Dwg

        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, DwgFolder), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns the FolderCom subfolder of the base folder, with no project segment.
    ''' </summary>
    <LispFunction("Return_Old_FolderCom")>
    Public Function Return_Old_FolderCom(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        Dim FolderCom As String = Library_Reference.Return_Old_FolderDratevio()

        ' For base B\, the result is B\ followed directly by the FolderCom setting.
        FolderCom = FolderCom & My.Settings.FolderCom


        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, FolderCom), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns the same folder as Return_Old_FolderProject but with a backslash between the project
    ''' name and FolderApwr. For base B\ and project P, the result is B\P\ followed by FolderApwr.
    ''' </summary>
    <LispFunction("Return_Old_FolderCfgDrawing")>
    Public Function Return_Old_FolderCfgDrawing(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        Dim OldFolderCfgDrawing As String = Library_Reference.Return_Old_FolderDratevio()

        Dim OldProject As String = Library_Reference.Return_Old_TactualProject()

        ' FolderApwr must end with a separator if callers append a file name to this result.
        OldFolderCfgDrawing = OldFolderCfgDrawing & OldProject & "\" & My.Settings.FolderApwr

        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, OldFolderCfgDrawing), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns the per-drawing config file: the project's FolderApwr subfolder plus the current
    ''' drawing name and a .cfg extension.
    ''' </summary>
    <LispFunction("Return_Old_FileCfgDrawing")>
    Public Function Return_Old_FileCfgDrawing(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        Dim OldFileCfgDrawing As String = Library_Reference.Return_Old_FolderDratevio()

        Dim OldProject As String = Library_Reference.Return_Old_TactualProject()

        Dim OldDrawing As String = Library_Reference.Return_Old_TactualDrawing()

        ' For base B\, project P and drawing D, the result is B\P\ + FolderApwr + D.cfg;
        ' FolderApwr must end with a separator or the drawing name joins the folder name.
        OldFileCfgDrawing = OldFileCfgDrawing & OldProject & "\" & My.Settings.FolderApwr & OldDrawing & ".cfg"

        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, OldFileCfgDrawing), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns the project-level config file, File_ProjectCfg, inside the current project's
    ''' FolderApwr subfolder.
    ''' </summary>
    <LispFunction("Return_Old_FileCfgProject")>
    Public Function Return_Old_FileCfgProject(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        Dim OldFileCfgProject As String = Library_Reference.Return_Old_FolderDratevio()

        Dim OldProject As String = Library_Reference.Return_Old_TactualProject()

        Dim OldDrawing As String = Library_Reference.Return_Old_TactualDrawing()

        ' The path is built like the one in Return_Old_FileCfgDrawing, but the fixed
        ' File_ProjectCfg name takes the place of the drawing name and extension.
        OldFileCfgProject = OldFileCfgProject & OldProject & "\" & My.Settings.FolderApwr & My.Settings.File_ProjectCfg

        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, OldFileCfgProject), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns the path of the program-wide config file, which Return_Old_TactualCApp reads from as
    ''' well.
    ''' </summary>
    <LispFunction("Return_Old_FileCfgDratevio")>
    Public Function Return_Old_FileCfgDratevio(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        Dim OldFileCfgDratevio As String = Library_Reference.Return_Old_FolderDratevio()

        ' File_Dratevio is appended directly to the base folder, with no project segment.
        OldFileCfgDratevio = OldFileCfgDratevio & My.Settings.File_Dratevio

        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, OldFileCfgDratevio), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun

        End Try

    End Function
    ''' <summary>
    ''' Returns the default project config: the same FolderApwr plus File_ProjectCfg pair as
    ''' Return_Old_FileCfgProject, but placed under the base folder with no project segment.
    ''' </summary>
    <LispFunction("Return_Old_FileCfgProjectDefault")>
    Public Function Return_Old_FileCfgProjectDefault(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        Dim OldFileCfgProjectDefalut As String = Library_Reference.Return_Old_FolderDratevio()

        ' For base B\, the result is B\ + FolderApwr + File_ProjectCfg.
        OldFileCfgProjectDefalut = OldFileCfgProjectDefalut & My.Settings.FolderApwr & My.Settings.File_ProjectCfg

        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, OldFileCfgProjectDefalut), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function
    ''' <summary>
    ''' Returns a value read from the program-wide config file instead of a path.
    ''' </summary>
    <LispFunction("Return_Old_TactualCApp")>
    Public Function Return_Old_TactualCApp(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer

        If (Library_Reference Is Nothing) Then Library_Reference = New LibraryReference

        Dim ObjRetun As ResultBuffer

        ' CStr turns a Nothing result from the lookup into an empty string, so LISP always
        ' receives text.
        Dim TActualCApp As String = ""

        ' Reads key "AENGECAPP" from section "AppData" of the file that Return_Old_FileCfgDratevio
        ' returns. This call is also outside the Try, so its failures reach the caller.
        TActualCApp = CStr(ModFramework.Galravan_GetCfg("AppData", "AENGECAPP", Library_Reference.Return_Old_FolderDratevio() & My.Settings.File_Dratevio))

        ' Only the buffer construction is protected here; the config read above it runs before
        ' this Try.
        Try
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, TActualCApp), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Coloca os objetos em um vetor de valores 
            Dim values() As TypedValue = New TypedValue(0) {}

            values.SetValue(New TypedValue(LispDataType.Text, ""), 0)

            ObjRetun = New ResultBuffer(values)

            Return ObjRetun
        End Try

    End Function

#End Region

End Class
