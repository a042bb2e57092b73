' Stand-in for Autodesk.AutoCAD.ApplicationServices (accoremgd/acmgd): the application with its
' system variables, the document collection and the document (one in-memory drawing at start).
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Namespace Autodesk.AutoCAD.ApplicationServices.Core

    Public Class Application
        Protected Sub New()
        End Sub

        Private Shared _docs As DocumentCollection
        ''' <summary>
        ''' Fixed starting values. A real system variable that is neither in this table nor handled
        ''' by the Select below throws eInvalidInput in this stub, whereas AutoCAD returns its
        ''' value.
        ''' </summary>
        Private Shared ReadOnly SysVars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
            {"USERR1", 0.0}, {"USERR2", 0.0}, {"USERR3", 0.0}, {"USERR4", 0.0}, {"USERR5", 0.0},
            {"USERI1", CShort(0)}, {"USERI2", CShort(0)}, {"USERI3", CShort(0)}, {"USERI4", CShort(0)}, {"USERI5", CShort(0)},
            {"USERS1", ""}, {"USERS2", ""}, {"USERS3", ""}, {"USERS4", ""}, {"USERS5", ""},
            {"CMDECHO", CShort(1)}, {"OSMODE", CShort(4133)}, {"SDI", CShort(0)}, {"MENUBAR", CShort(0)},
            {"SECURELOAD", CShort(1)}, {"FILEDIA", CShort(1)}, {"CMDDIA", CShort(1)}, {"ATTREQ", CShort(1)},
            {"DWGCHECK", CShort(1)},
            {"ATTDIA", CShort(0)}, {"PICKFIRST", CShort(1)}, {"PICKADD", CShort(2)}, {"ORTHOMODE", CShort(0)},
            {"SNAPMODE", CShort(0)}, {"GRIDMODE", CShort(0)}, {"EXPERT", CShort(0)}, {"HIGHLIGHT", CShort(1)},
            {"PEDITACCEPT", CShort(0)}, {"QAFLAGS", CShort(0)}, {"NOMUTT", CShort(0)}, {"TILEMODE", CShort(1)},
            {"CVPORT", CShort(2)}, {"PROXYNOTICE", CShort(1)}, {"LISPSYS", CShort(0)}, {"DIMSCALE", 1.0},
            {"LTSCALE", 1.0}, {"TEXTSIZE", 2.5}, {"INSUNITS", CShort(4)}, {"MEASUREMENT", CShort(1)},
            {"LUNITS", CShort(2)}, {"LUPREC", CShort(4)}, {"AUNITS", CShort(0)}, {"ANGBASE", 0.0},
            {"CPROFILE", "<<Unnamed Profile>>"}, {"ACADVER", "18.0s (LMS Tech)"}, {"PRODUCT", "AutoCAD"},
            {"PLATFORM", "Microsoft Windows NT Version 6.1 (x64)"}, {"LOCALE", "PTB"}, {"DWGTITLED", CShort(0)},
            {"VIEWCTR", New Geometry.Point3d(210, 148.5, 0)}, {"VIEWSIZE", 297.0}, {"SCREENSIZE", New Geometry.Point2d(1280, 800)},
            {"EXTMIN", New Geometry.Point3d(0, 0, 0)}, {"EXTMAX", New Geometry.Point3d(0, 0, 0)}, {"CTAB", "Model"},
            {"REGENMODE", CShort(1)}, {"UNDOCTL", CShort(5)}, {"DELOBJ", CShort(1)}, {"HPASSOC", CShort(1)},
            {"MIRRTEXT", CShort(0)}, {"DEMANDLOAD", CShort(3)}, {"NEXTFIBERWORLD", CShort(0)}, {"STARTUP", CShort(0)},
            {"WSCURRENT", "Drafting & Annotation"}, {"TEXTEVAL", CShort(0)}, {"DYNMODE", CShort(3)}, {"BLIPMODE", CShort(0)},
            {"ACADPREFIX", ""}, {"ROAMABLEROOTPREFIX", ""}, {"LOCALROOTPREFIX", ""}, {"MYDOCUMENTSPREFIX", ""}}

        Public Shared ReadOnly Property DocumentManager As DocumentCollection
            Get
                If _docs Is Nothing Then _docs = New DocumentCollection()
                Return _docs
            End Get
        End Property

        ''' <summary>The drawing-bound variables (CLAYER, DWGNAME, DWGPREFIX, EXTMIN/EXTMAX …) come from the
        ''' active document; the rest are kept here.</summary>
        Public Shared Function GetSystemVariable(name As String) As Object
            Dim doc = DocumentManager.MdiActiveDocument
            Select Case name.ToUpperInvariant()
                Case "CLAYER"
                    If doc IsNot Nothing Then Return CType(doc.Database.Clayer.Obj, LayerTableRecord).Name
                Case "TEXTSTYLE"
                    If doc IsNot Nothing Then Return CType(doc.Database.Textstyle.Obj, TextStyleTableRecord).Name
                Case "CTABLESTYLE"
                    If doc IsNot Nothing Then Return CType(doc.Database.Tablestyle.Obj, TableStyle).Name
                Case "DWGNAME"
                    If doc IsNot Nothing Then Return IO.Path.GetFileName(doc.Name)
                Case "DWGPREFIX"
                    If doc IsNot Nothing Then Return IO.Path.GetDirectoryName(doc.Name) & IO.Path.DirectorySeparatorChar
                Case "DBMOD"
                    ' DBMOD is always 0 here, unlike AutoCAD, where it reflects unsaved changes to
                    ' the drawing.
                    Return CShort(0)
                Case "EXTMIN"
                    If doc IsNot Nothing Then doc.Database.UpdateExt(True) : Return doc.Database.Extmin
                Case "EXTMAX"
                    If doc IsNot Nothing Then doc.Database.UpdateExt(True) : Return doc.Database.Extmax
                Case "CMDNAMES"
                    Return AutoCADHost.Host.CurrentCommand
            End Select
            Dim v As Object = Nothing
            If SysVars.TryGetValue(name, v) Then Return v
            Throw New Runtime.Exception(ErrorStatus.InvalidInput, "eInvalidInput")
        End Function

        Public Shared Sub SetSystemVariable(name As String, value As Object)
            Dim doc = DocumentManager.MdiActiveDocument
            Select Case name.ToUpperInvariant()
                Case "CLAYER"
                    If doc IsNot Nothing Then
                        Dim lt = CType(doc.Database.LayerTableId.Obj, LayerTable)
                        If Not lt.Has(CStr(value)) Then Throw New Runtime.Exception(ErrorStatus.InvalidInput, "eInvalidInput")
                        doc.Database.Clayer = lt(CStr(value))
                        Return
                    End If
                Case "TEXTSTYLE"
                    If doc IsNot Nothing Then
                        doc.Database.Textstyle = CType(doc.Database.TextStyleTableId.Obj, TextStyleTable)(CStr(value))
                        Return
                    End If
            End Select
            Dim old As Object = Nothing
            If SysVars.TryGetValue(name, old) AndAlso old IsNot Nothing AndAlso value IsNot Nothing AndAlso old.GetType() IsNot value.GetType() Then
                Try
                    value = Convert.ChangeType(value, old.GetType(), Globalization.CultureInfo.InvariantCulture)
                Catch ex As System.Exception
                    Throw New Runtime.Exception(ErrorStatus.InvalidInput, "eInvalidInput")
                End Try
            End If
            ' Any name is stored here, including unknown and read-only system variables, which
            ' AutoCAD rejects with an exception instead of storing.
            SysVars(name) = value
            RaiseEvent SystemVariableChanged(Nothing, New SystemVariableChangedEventArgs(name))
        End Sub

        Public Shared Event SystemVariableChanged As SystemVariableChangedEventHandler
        Public Shared Event Idle As EventHandler
        Public Shared Event BeginQuit As EventHandler
        Public Shared Event QuitWillStart As EventHandler
        Public Shared Event QuitAborted As EventHandler
        Public Shared Event EnterModal As EventHandler
        Public Shared Event LeaveModal As EventHandler

        Friend Shared Sub OnQuit()
            RaiseEvent BeginQuit(Nothing, EventArgs.Empty)
            RaiseEvent QuitWillStart(Nothing, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Prints the message to the host with a "** " prefix instead of showing the modal alert
        ''' box that AutoCAD shows.
        ''' </summary>
        Public Shared Sub ShowAlertDialog(message As String)
            AutoCADHost.Host.Print("** " & message)
        End Sub
        Public Shared Function ShowModalDialog(formToShow As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
            Return formToShow.ShowDialog()
        End Function
        Public Shared Function ShowModalDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult
            Return formToShow.ShowDialog(owner)
        End Function
        ''' <summary>
        ''' persistSizeAndPosition is ignored here; in AutoCAD it saves and restores the form's size
        ''' and position between showings.
        ''' </summary>
        Public Shared Function ShowModalDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form, persistSizeAndPosition As Boolean) As System.Windows.Forms.DialogResult
            Return formToShow.ShowDialog(owner)
        End Function
        Public Shared Sub ShowModelessDialog(formToShow As System.Windows.Forms.Form)
            formToShow.Show()
        End Sub
        Public Shared Sub ShowModelessDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form)
            formToShow.Show(owner)
        End Sub
        ''' <summary>
        ''' persistSizeAndPosition is ignored here as well, unlike AutoCAD, which keeps the modeless
        ''' form's size and position.
        ''' </summary>
        Public Shared Sub ShowModelessDialog(owner As System.Windows.Forms.IWin32Window, formToShow As System.Windows.Forms.Form, persistSizeAndPosition As Boolean)
            formToShow.Show(owner)
        End Sub
        ''' <summary>
        ''' Fixed in this stub whatever the host, while AutoCAD reports the release actually
        ''' running.
        ''' </summary>
        Public Shared ReadOnly Property Version As Version = New Version(18, 0)
        Public Shared ReadOnly Property IsQuiescent As Boolean
            Get
                Return AutoCADHost.Host.CurrentCommand = ""
            End Get
        End Property
        Private Shared _acadApplication As Object
        ''' <summary>The COM application object, made as CreateObject("AutoCAD.Application") makes it.</summary>
        Public Shared ReadOnly Property AcadApplication As Object
            Get
                If _acadApplication Is Nothing Then _acadApplication = CreateObject("AutoCAD.Application")
                Return _acadApplication
            End Get
        End Property
        Public Shared ReadOnly Property Preferences As Object
            Get
                Return AcadApplication.Preferences
            End Get
        End Property
        ''' <summary>
        ''' Empty here; AutoCAD redraws the screen.
        ''' </summary>
        Public Shared Sub UpdateScreen()
        End Sub
        ''' <summary>
        ''' Only raises BeginQuit and QuitWillStart; no document closes and the process keeps
        ''' running, whereas AutoCAD exits.
        ''' </summary>
        Public Shared Sub Quit()
            OnQuit()
        End Sub
    End Class

End Namespace

Namespace Autodesk.AutoCAD.ApplicationServices

    Public Class SystemVariableChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Name As String
        Public ReadOnly Property Changed As Boolean = True
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class
    Public Delegate Sub SystemVariableChangedEventHandler(sender As Object, e As SystemVariableChangedEventArgs)

    ''' <summary>The acmgd application class: everything of Core.Application plus the UI hooks.</summary>
    Public Class Application
        Inherits Core.Application
        Private Sub New()
        End Sub
        Friend Shared ReadOnly ObjectMenus As New List(Of KeyValuePair(Of RXClass, Windows.ContextMenuExtension))
        Friend Shared ReadOnly DefaultMenus As New List(Of Windows.ContextMenuExtension)
        Public Shared Sub AddObjectContextMenuExtension(rxClass As RXClass, menuExtension As Windows.ContextMenuExtension)
            ObjectMenus.Add(New KeyValuePair(Of RXClass, Windows.ContextMenuExtension)(rxClass, menuExtension))
        End Sub
        Public Shared Sub RemoveObjectContextMenuExtension(rxClass As RXClass, menuExtension As Windows.ContextMenuExtension)
            ObjectMenus.RemoveAll(Function(kv) kv.Key Is rxClass AndAlso kv.Value Is menuExtension)
        End Sub
        ''' <summary>
        ''' Both are Nothing here, while AutoCAD gives the application's status bar and menu bar
        ''' objects.
        ''' </summary>
        Public Shared ReadOnly Property StatusBar As Object = Nothing
        Public Shared ReadOnly Property MenuBar As Object = Nothing
        Public Shared ReadOnly Property UserConfigurationManager As UserConfigurationManager = New UserConfigurationManager()
    End Class

    Public Class UserConfigurationManager
    End Class

    Public Enum DocumentLockMode
        NotLocked = 0
        AutoWrite = 1
        NotLockedAutoWrite = 2
        ProtectedAutoWrite = 4
        Read = 8
        [Write] = 16
        ExclusiveWrite = 32
    End Enum

    ''' <summary>
    ''' Holds no lock, so disposing it releases nothing, unlike AutoCAD's document lock.
    ''' </summary>
    Public Class DocumentLock
        Inherits DisposableWrapper
    End Class

    Public Class CommandEventArgs
        Inherits EventArgs
        Public ReadOnly Property GlobalCommandName As String
        Public Sub New(name As String)
            GlobalCommandName = name
        End Sub
    End Class
    Public Delegate Sub CommandEventHandler(sender As Object, e As CommandEventArgs)

    Public Class UnknownCommandEventArgs
        Inherits EventArgs
        Public ReadOnly Property GlobalCommandName As String
        Public Sub New(name As String)
            GlobalCommandName = name
        End Sub
    End Class
    Public Delegate Sub UnknownCommandEventHandler(sender As Object, e As UnknownCommandEventArgs)

    Public Class DocumentBeginCloseEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub DocumentBeginCloseEventHandler(sender As Object, e As DocumentBeginCloseEventArgs)

    Public Class DocumentCollectionEventArgs
        Inherits EventArgs
        Public ReadOnly Property Document As Document
        Public Sub New(doc As Document)
            Document = doc
        End Sub
    End Class
    Public Delegate Sub DocumentCollectionEventHandler(sender As Object, e As DocumentCollectionEventArgs)

    Public Class DocumentDestroyedEventArgs
        Inherits EventArgs
        Public ReadOnly Property FileName As String
        Public Sub New(fileName As String)
            Me.FileName = fileName
        End Sub
    End Class
    Public Delegate Sub DocumentDestroyedEventHandler(sender As Object, e As DocumentDestroyedEventArgs)

    Public Class DocumentLockModeChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Document As Document
        Public ReadOnly Property GlobalCommandName As String = ""
    End Class
    Public Delegate Sub DocumentLockModeChangedEventHandler(sender As Object, e As DocumentLockModeChangedEventArgs)

    Public Class DocumentCollection
        Implements IEnumerable
        Private ReadOnly _docs As New List(Of Document)
        Private _active As Document
        Public Event DocumentCreated As DocumentCollectionEventHandler
        Public Event DocumentActivated As DocumentCollectionEventHandler
        Public Event DocumentBecameCurrent As DocumentCollectionEventHandler
        Public Event DocumentToBeActivated As DocumentCollectionEventHandler
        Public Event DocumentToBeDeactivated As DocumentCollectionEventHandler
        Public Event DocumentToBeDestroyed As DocumentCollectionEventHandler
        Public Event DocumentDestroyed As DocumentDestroyedEventHandler
        Public Event DocumentLockModeChanged As DocumentLockModeChangedEventHandler

        Friend Sub New()
            Dim d As New Document(New Database(True, False), IO.Path.Combine(Environment.CurrentDirectory, "Drawing1.dwg"))
            _docs.Add(d)
            _active = d
        End Sub
        Public Property MdiActiveDocument As Document
            Get
                Return _active
            End Get
            Set(value As Document)
                If value Is _active Then Return
                RaiseEvent DocumentToBeActivated(Me, New DocumentCollectionEventArgs(value))
                _active = value
                RaiseEvent DocumentActivated(Me, New DocumentCollectionEventArgs(value))
                RaiseEvent DocumentBecameCurrent(Me, New DocumentCollectionEventArgs(value))
            End Set
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _docs.Count
            End Get
        End Property
        ''' <summary>Opens a drawing file (a missing file fails as in the real API) and makes it current.</summary>
        Public Function Open(fileName As String, forReadOnly As Boolean, password As String) As Document
            Dim db As New Database(False, True)
            db.ReadDwgFile(fileName, FileOpenMode.OpenForReadAndAllShare, True, password)
            Return AddDocument(New Document(db, IO.Path.GetFullPath(fileName)) With {.IsReadOnly = forReadOnly})
        End Function
        Public Function Open(fileName As String, forReadOnly As Boolean) As Document
            Return Open(fileName, forReadOnly, "")
        End Function
        Public Function Open(fileName As String) As Document
            Return Open(fileName, False, "")
        End Function
        ''' <summary>
        ''' templateFileName is ignored here, while AutoCAD builds the new drawing from that
        ''' template.
        ''' </summary>
        Public Function Add(templateFileName As String) As Document
            Return AddDocument(New Document(New Database(True, False), IO.Path.Combine(Environment.CurrentDirectory, "Drawing" & (_docs.Count + 1) & ".dwg")))
        End Function
        Private Function AddDocument(d As Document) As Document
            _docs.Add(d)
            RaiseEvent DocumentCreated(Me, New DocumentCollectionEventArgs(d))
            MdiActiveDocument = d
            Return d
        End Function
        Friend Sub Close(d As Document)
            RaiseEvent DocumentToBeDestroyed(Me, New DocumentCollectionEventArgs(d))
            _docs.Remove(d)
            If _active Is d Then _active = _docs.FirstOrDefault()
            RaiseEvent DocumentDestroyed(Me, New DocumentDestroyedEventArgs(d.Name))
            If _active IsNot Nothing Then RaiseEvent DocumentActivated(Me, New DocumentCollectionEventArgs(_active))
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _docs.ToList().GetEnumerator()
        End Function
    End Class

    Public Class TransactionManager
        Inherits DatabaseServices.TransactionManager
        Friend Sub New(db As Database)
            MyBase.New(db)
        End Sub
    End Class

    Public Class Document
        Inherits DisposableWrapper
        Public ReadOnly Property Database As Database
        Public ReadOnly Property Editor As Editor
        Public ReadOnly Property TransactionManager As TransactionManager
        Public Property Name As String
        Public Property IsReadOnly As Boolean
        Public ReadOnly Property UserData As New Hashtable()
        Public ReadOnly Property Window As New Windows.Window()
        Public ReadOnly Property StatusBar As Object = Nothing
        Public Event CommandWillStart As CommandEventHandler
        Public Event CommandEnded As CommandEventHandler
        Public Event CommandCancelled As CommandEventHandler
        Public Event CommandFailed As CommandEventHandler
        Public Event LispWillStart As EventHandler
        Public Event LispEnded As EventHandler
        Public Event LispCancelled As EventHandler
        Public Event BeginDocumentClose As DocumentBeginCloseEventHandler
        Public Event CloseWillStart As EventHandler
        Public Event ImpliedSelectionChanged As EventHandler
        Public Event UnknownCommand As UnknownCommandEventHandler

        Friend Sub New(db As Database, name As String)
            Database = db
            Me.Name = name
            db.Filename = name
            Editor = New Editor(Me)
            TransactionManager = New TransactionManager(db)
        End Sub
        Public ReadOnly Property CommandInProgress As String
            Get
                Return AutoCADHost.Host.CurrentCommand
            End Get
        End Property
        Public ReadOnly Property LockMode As DocumentLockMode
            Get
                ' Always NotLocked here, even while a DocumentLock from LockDocument is held,
                ' unlike AutoCAD, which reports the current lock.
                Return DocumentLockMode.NotLocked
            End Get
        End Property
        Public Function LockDocument() As DocumentLock
            Return New DocumentLock()
        End Function
        Public Function LockDocument(lockMode As DocumentLockMode, globalCommandName As String, localCommandName As String, promptIfFails As Boolean) As DocumentLock
            Return New DocumentLock()
        End Function
        ''' <summary>Queues the text as typed input, run by the host once the current command ends.</summary>
        Public Sub SendStringToExecute(command As String, activate As Boolean, wrapUpInactiveDoc As Boolean, echoCommand As Boolean)
            AutoCADHost.Host.Queue(command)
        End Sub
        Public Function GetAcadDocument() As Object
            Return Core.Application.AcadApplication.DocumentFor(Me)
        End Function
        Public ReadOnly Property AcadDocument As Object
            Get
                Return GetAcadDocument()
            End Get
        End Property
        Public Sub CloseAndDiscard()
            Dim e As New DocumentBeginCloseEventArgs()
            RaiseEvent BeginDocumentClose(Me, e)
            RaiseEvent CloseWillStart(Me, EventArgs.Empty)
            Core.Application.DocumentManager.Close(Me)
        End Sub
        Public Sub CloseAndSave(fileName As String)
            Database.SaveAs(fileName, DwgVersion.Current)
            CloseAndDiscard()
        End Sub
        Friend Sub OnCommandWillStart(name As String)
            RaiseEvent CommandWillStart(Me, New CommandEventArgs(name))
        End Sub
        Friend Sub OnCommandEnded(name As String)
            RaiseEvent CommandEnded(Me, New CommandEventArgs(name))
        End Sub
        Friend Sub OnCommandFailed(name As String)
            RaiseEvent CommandFailed(Me, New CommandEventArgs(name))
        End Sub
        Friend Sub OnLispWillStart()
            RaiseEvent LispWillStart(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnLispEnded()
            RaiseEvent LispEnded(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnUnknownCommand(name As String)
            RaiseEvent UnknownCommand(Me, New UnknownCommandEventArgs(name))
        End Sub
        Friend Sub OnImpliedSelectionChanged()
            RaiseEvent ImpliedSelectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Module DocumentExtension
        ''' <summary>A blank preview of the given size (there is no renderer here).</summary>
        <System.Runtime.CompilerServices.Extension>
        Public Function CapturePreviewImage(doc As Document, width As UInteger, height As UInteger) As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(CInt(Math.Max(1UI, width)), CInt(Math.Max(1UI, height)))
        End Function
    End Module

End Namespace
