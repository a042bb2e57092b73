' Stand-in for the AutoCAD COM application (ProgId AutoCAD.Application and its versioned ProgIds,
' type library "AutoCAD"): the in-process application that the launcher creates with CreateObject
' and that the plug-in reaches through Application.AcadApplication. Commands sent to it go to the
' same dispatcher as the console host.
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.DatabaseServices

Namespace AutoCAD

    Public Enum AcWindowState
        acNorm = 1
        acMin = 2
        acMax = 3
    End Enum

    Public Class AcadState
        Public ReadOnly Property IsQuiescent As Boolean
            Get
                Return AutoCADHost.Host.CurrentCommand = ""
            End Get
        End Property
    End Class

    <ComVisible(True), ProgId("AutoCAD.Application")>
    Public Class AcadApplication
        Private Shared ReadOnly Docs As New Dictionary(Of Autodesk.AutoCAD.ApplicationServices.Document, AcadDocument)
        Private Shared _prefs As AcadPreferences
        Private Shared _visible As Boolean
        Private Shared _state As Integer = AcWindowState.acNorm

        Public Shared ReadOnly Property Instance As AcadApplication = New AcadApplication()

        ''' <summary>
        ''' Visible and WindowState only store the value they are given, so nothing is shown,
        ''' hidden, minimized or maximized here; in AutoCAD these properties act on the application
        ''' window itself.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
            End Set
        End Property
        Public Property WindowState As Integer
            Get
                Return _state
            End Get
            Set(value As Integer)
                _state = value
            End Set
        End Property
        Public ReadOnly Property Name As String
            Get
                Return "AutoCAD"
            End Get
        End Property
        Public ReadOnly Property Version As String
            Get
                Return CStr(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("ACADVER"))
            End Get
        End Property
        Public ReadOnly Property FullName As String
            Get
                Return Reflection.Assembly.GetEntryAssembly()?.Location
            End Get
        End Property
        Public ReadOnly Property Path As String
            Get
                Return AppDomain.CurrentDomain.BaseDirectory
            End Get
        End Property
        Public Property Caption As String = "AutoCAD"
        Public ReadOnly Property Preferences As AcadPreferences
            Get
                If _prefs Is Nothing Then _prefs = New AcadPreferences()
                Return _prefs
            End Get
        End Property
        Public ReadOnly Property ActiveDocument As AcadDocument
            Get
                Return DocumentFor(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
            End Get
        End Property
        Public ReadOnly Property Documents As IEnumerable
            Get
                Dim l As New List(Of AcadDocument)
                For Each d As Autodesk.AutoCAD.ApplicationServices.Document In Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager
                    l.Add(DocumentFor(d))
                Next
                Return l
            End Get
        End Property
        Public ReadOnly Property ModelSpace As AcadModelSpace
            Get
                Return ActiveDocument.ModelSpace
            End Get
        End Property
        <ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Never)>
        Public Function DocumentFor(d As Autodesk.AutoCAD.ApplicationServices.Document) As AcadDocument
            If d Is Nothing Then Return Nothing
            SyncLock Docs
                Dim a As AcadDocument = Nothing
                If Not Docs.TryGetValue(d, a) Then
                    a = New AcadDocument(d)
                    Docs(d) = a
                End If
                Return a
            End SyncLock
        End Function
        Public Function GetAcadState() As AcadState
            Return New AcadState()
        End Function
        ''' <summary>
        ''' Update has an empty body in this stub, whereas in AutoCAD it refreshes the object on the
        ''' screen.
        ''' </summary>
        Public Sub Update()
        End Sub
        Public Sub Quit()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.Quit()
        End Sub
    End Class

    ' The versioned ProgIds (AutoCAD 2004 to 2025) name the same application.
    <ComVisible(True), ProgId("AutoCAD.Application.16")> Public Class AcadApplication16 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.17")> Public Class AcadApplication17 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.18")> Public Class AcadApplication18 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.19")> Public Class AcadApplication19 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.20")> Public Class AcadApplication20 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.21")> Public Class AcadApplication21 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.22")> Public Class AcadApplication22 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.23")> Public Class AcadApplication23 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.24")> Public Class AcadApplication24 : Inherits AcadApplication : End Class
    <ComVisible(True), ProgId("AutoCAD.Application.25")> Public Class AcadApplication25 : Inherits AcadApplication : End Class

    Public Class AcadDocument
        Private ReadOnly _doc As Autodesk.AutoCAD.ApplicationServices.Document
        Friend Sub New(doc As Autodesk.AutoCAD.ApplicationServices.Document)
            _doc = doc
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return IO.Path.GetFileName(_doc.Name)
            End Get
        End Property
        Public ReadOnly Property FullName As String
            Get
                Return _doc.Name
            End Get
        End Property
        Public ReadOnly Property Path As String
            Get
                Return IO.Path.GetDirectoryName(_doc.Name)
            End Get
        End Property
        Public ReadOnly Property Application As AcadApplication
            Get
                Return AcadApplication.Instance
            End Get
        End Property
        Public ReadOnly Property ModelSpace As New AcadModelSpace(Me)
        Friend ReadOnly Property Document As Autodesk.AutoCAD.ApplicationServices.Document
            Get
                Return _doc
            End Get
        End Property
        ''' <summary>Runs the text now, as typed at the command line (commands, Lisp calls, answers).</summary>
        Public Sub SendCommand(command As String)
            AutoCADHost.Host.SendCommand(command)
        End Sub
        Public Function GetVariable(name As String) As Object
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable(name)
        End Function
        Public Sub SetVariable(name As String, value As Object)
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable(name, value)
        End Sub
        ''' <summary>
        ''' Regen ignores its argument and does nothing here, whereas AutoCAD regenerates the
        ''' drawing in the active viewport or in all viewports, as the argument chooses.
        ''' </summary>
        Public Sub Regen(which As Integer)
        End Sub
        Public Sub Save()
            _doc.Database.Save()
        End Sub
        Public Sub SaveAs(fullFileName As String)
            _doc.Database.SaveAs(fullFileName, DwgVersion.Current)
        End Sub
        ''' <summary>
        ''' With saveChanges True but no file name, this stub discards the changes, whereas AutoCAD
        ''' saves the drawing under its current name.
        ''' </summary>
        Public Sub Close(Optional saveChanges As Boolean = False, Optional fileName As String = "")
            If saveChanges AndAlso fileName <> "" Then _doc.CloseAndSave(fileName) Else _doc.CloseAndDiscard()
        End Sub
        Public Sub Activate()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument = _doc
        End Sub
        Public Function HandleToObject(handle As String) As Object
            Dim id As ObjectId
            If _doc.Database.TryGetObjectId(New Handle(Convert.ToInt64(handle, 16)), id) Then Return id.GetObject(OpenMode.ForRead)
            Return Nothing
        End Function
    End Class

    Public Class AcadModelSpace
        Private ReadOnly _doc As AcadDocument
        Friend Sub New(doc As AcadDocument)
            _doc = doc
        End Sub
        ''' <summary>Adds an MText at the point (x, y[, z] as an array of doubles) with the given width.</summary>
        Public Function AddMText(insertionPoint As Object, width As Double, text As String) As Object
            Dim p = CType(insertionPoint, Double())
            Dim db = _doc.Document.Database
            Dim m As New MText() With {.Location = New Autodesk.AutoCAD.Geometry.Point3d(p), .Width = width, .Contents = text}
            Using tr = db.TransactionManager.StartTransaction()
                Dim ms = CType(tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(db), OpenMode.ForWrite), BlockTableRecord)
                ms.AppendEntity(m)
                tr.AddNewlyCreatedDBObject(m, True)
                tr.Commit()
            End Using
            ' The managed MText is returned as it is, not the AcadMText COM object that AutoCAD's
            ' AddMText gives back, so callers see the managed type's members.
            Return m
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Dim ms = CType(SymbolUtilityServices.GetBlockModelSpaceId(_doc.Document.Database).GetObject(OpenMode.ForRead), BlockTableRecord)
                Return ms.Cast(Of ObjectId)().Count()
            End Get
        End Property
    End Class

    Public Class AcadPreferences
        Public ReadOnly Property Profiles As New AcadPreferencesProfiles()
        Public ReadOnly Property Files As New AcadPreferencesFiles()
    End Class

    ''' <summary>
    ''' AcadPreferencesFiles is empty in this stub, whereas AutoCAD's object exposes the search and
    ''' file paths, such as SupportPath.
    ''' </summary>
    Public Class AcadPreferencesFiles
    End Class

    ''' <summary>Profiles by name; the active one is the CPROFILE system variable.</summary>
    Public Class AcadPreferencesProfiles
        Private Shared ReadOnly Names As New List(Of String) From {"<<Unnamed Profile>>"}
        Public Property ActiveProfile As String
            Get
                Return CStr(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("CPROFILE"))
            End Get
            Set(value As String)
                If Not Names.Contains(value, StringComparer.OrdinalIgnoreCase) Then Throw New COMException("Profile not found: " & value)
                Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CPROFILE", value)
            End Set
        End Property
        Public Sub GetAllProfileNames(ByRef pNames As Object)
            pNames = Names.ToArray()
        End Sub
        Public Sub CopyProfile(oldProfileName As String, newProfileName As String)
            If Not Names.Contains(oldProfileName, StringComparer.OrdinalIgnoreCase) Then Throw New COMException("Profile not found: " & oldProfileName)
            If Not Names.Contains(newProfileName, StringComparer.OrdinalIgnoreCase) Then Names.Add(newProfileName)
        End Sub
    End Class

End Namespace
