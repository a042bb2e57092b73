' Stand-in for Autodesk.AutoCAD.Windows (acmgd): palette sets shown as plain forms, context-menu
' extensions kept for the host, the colour dialog over the Windows Forms one.
Imports Autodesk.AutoCAD.Colors

Namespace Autodesk.AutoCAD.Windows

    Public Class Window
        Public Enum State
            Normal = 0
            Minimized = 1
            Maximized = 2
            Hidden = 3
        End Enum
        Public Property Text As String = "AutoCAD"
        Public Property Visible As Boolean = True
        Public Property WindowState As Integer
        ''' <summary>
        ''' The handle is always zero in this stub, while AutoCAD gives the real window handle.
        ''' </summary>
        Public ReadOnly Property Handle As IntPtr = IntPtr.Zero
        Public Property Size As System.Drawing.Size = New System.Drawing.Size(1280, 800)
        Public Property Location As System.Drawing.Point
        Public Sub Focus()
        End Sub
    End Class

    <Flags>
    Public Enum DockSides
        None = 0
        Left = 4096
        Right = 8192
        Top = 16384
        Bottom = 32768
    End Enum

    <Flags>
    Public Enum PaletteSetStyles
        NameEditable = 1
        ShowPropertiesMenu = 2
        ShowAutoHideButton = 4
        ShowCloseButton = 8
        Snappable = 32
        ShowTabForSingle = 64
        UsePaletteNameAsTitleForSingle = 128
        NoTitleBar = 32768
    End Enum

    Public Class Palette
        Public Property Name As String
        Public ReadOnly Property PaletteSet As PaletteSet
        Friend ReadOnly Control As System.Windows.Forms.Control
        Friend Sub New(owner As PaletteSet, name As String, control As System.Windows.Forms.Control)
            PaletteSet = owner : Me.Name = name : Me.Control = control
        End Sub
    End Class

    ''' <summary>A palette set: its palettes' controls in tabs of a tool window.</summary>
    Public Class PaletteSet
        Inherits Runtime.DisposableWrapper
        Implements IEnumerable
        Private ReadOnly _palettes As New List(Of Palette)
        Public Property WindowState As Window.State = Window.State.Normal
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _palettes.ToList().GetEnumerator()
        End Function
        Public Shared Operator =(a As PaletteSet, b As PaletteSet) As Boolean
            Return a Is b
        End Operator
        Public Shared Operator <>(a As PaletteSet, b As PaletteSet) As Boolean
            Return a IsNot b
        End Operator
        Private _form As System.Windows.Forms.Form
        Public Property Name As String
        Public Property Style As PaletteSetStyles
        Public Property Dock As DockSides
        Public Property Size As System.Drawing.Size = New System.Drawing.Size(300, 400)
        Public Property Location As System.Drawing.Point
        Public Property KeepFocus As Boolean
        Public Property Opacity As Integer = 100
        Public Property Icon As System.Drawing.Icon
        Public Property AutoRollUp As Boolean
        Public Property RolledUp As Boolean
        Public Property Anchored As Boolean
        Public Event StateChanged As EventHandler
        Public Event Load As EventHandler
        Public Event Save As EventHandler
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, toolId As Guid)
            Me.Name = name
        End Sub
        Public Sub New(name As String, cmd As String, toolId As Guid)
            Me.Name = name
        End Sub
        Public Function Add(name As String, control As System.Windows.Forms.Control) As Palette
            Dim p As New Palette(Me, name, control)
            _palettes.Add(p)
            Return p
        End Function
        Public Sub Remove(index As Integer)
            _palettes.RemoveAt(index)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _palettes.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Palette
            Get
                Return _palettes(index)
            End Get
        End Property
        ''' <summary>
        ''' Activate does nothing in this stub. In AutoCAD it brings the palette at that index to
        ''' the front of the set.
        ''' </summary>
        Public Sub Activate(index As Integer)
        End Sub
        Public Sub CopyTo(array() As Palette, index As Integer)
            _palettes.CopyTo(array, index)
        End Sub
        Public Property Visible As Boolean
            Get
                Return _form IsNot Nothing AndAlso _form.Visible
            End Get
            Set(value As Boolean)
                If value Then
                    ' Tabs are built only when the form is first created, so palettes added or
                    ' removed after that don't show in this stub. AutoCAD updates the live set.
                    If _form Is Nothing OrElse _form.IsDisposed Then
                        _form = New System.Windows.Forms.Form() With {.Text = Name, .Size = Size, .FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow}
                        Dim tabs As New System.Windows.Forms.TabControl() With {.Dock = System.Windows.Forms.DockStyle.Fill}
                        For Each p In _palettes
                            Dim page As New System.Windows.Forms.TabPage(p.Name)
                            If p.Control IsNot Nothing Then
                                p.Control.Dock = System.Windows.Forms.DockStyle.Fill
                                page.Controls.Add(p.Control)
                            End If
                            tabs.TabPages.Add(page)
                        Next
                        _form.Controls.Add(tabs)
                    End If
                    _form.Show()
                ElseIf _form IsNot Nothing Then
                    _form.Hide()
                End If
                RaiseEvent StateChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class MenuItem
        Public Property Text As String
        Public Property Icon As System.Drawing.Icon
        Public Property Enabled As Boolean = True
        Public Property Checked As Boolean
        Public Property Visible As Boolean = True
        Public ReadOnly Property MenuItems As New MenuItemCollection()
        Public Event Click As EventHandler
        Public Sub New(value As String)
            Text = value
        End Sub
        Public Sub New(value As String, icon As System.Drawing.Icon)
            Text = value : Me.Icon = icon
        End Sub
        ''' <summary>What the host does when this menu item is chosen.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class MenuItemCollection
        Inherits List(Of MenuItem)
    End Class

    Public Class ContextMenuExtension
        Public Property Title As String = ""
        Public ReadOnly Property MenuItems As New MenuItemCollection()
        Public Event Popup As EventHandler
    End Class

    ''' <summary>The AutoCAD colour dialog, over the Windows Forms colour dialog.</summary>
    Public Class ColorDialog
        Public Property Color As Color = Color.FromColorIndex(ColorMethod.ByAci, 7)
        Public Property IncludeByBlockByLayer As Boolean
        Public Function ShowDialog() As System.Windows.Forms.DialogResult
            Using d As New System.Windows.Forms.ColorDialog()
                d.Color = Color.ColorValue
                Dim r = d.ShowDialog()
                ' Unlike AutoCAD's dialog, with its index, true-colour and colour-book tabs, this
                ' stub offers only the Windows Forms RGB picker. The result is always a ByColor
                ' true colour, never an index colour, and IncludeByBlockByLayer has no effect.
                If r = System.Windows.Forms.DialogResult.OK Then Color = Color.FromColor(d.Color)
                Return r
            End Using
        End Function
        <Flags>
        Public Enum ColorTabs
            ACITab = 1
            TrueColorTab = 2
            ColorBookTab = 4
        End Enum
    End Class

    ''' <summary>A slide (.sld) file shown as an image: no slide reader here, so a blank image.</summary>
    Public Class SlideObject
        Inherits Runtime.DisposableWrapper
        Public ReadOnly Property FileName As String
        Public Sub New(fileName As String)
            Me.FileName = fileName
        End Sub
        ''' <summary>The slide as an image at the given size (blank: no slide reader here).</summary>
        Public Function Export(width As Integer, height As Integer) As Object
            Return GetImage(width, height)
        End Function
        Public Function GetImage(width As Integer, height As Integer) As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(Math.Max(1, width), Math.Max(1, height))
        End Function
    End Class

    Public Class OpenFileDialog
        Private ReadOnly _d As New System.Windows.Forms.OpenFileDialog()
        Public Sub New(title As String, defaultName As String, extension As String, dialogName As String, flags As OpenFileDialogFlags)
            ' The extension, dialog name and flags are ignored here, so no file filter or multiple
            ' selection applies. AutoCAD filters by the extension and honours the flags.
            _d.Title = title : _d.FileName = defaultName
        End Sub
        Public Function ShowDialog() As System.Windows.Forms.DialogResult
            Return _d.ShowDialog()
        End Function
        Public ReadOnly Property Filename As String
            Get
                Return _d.FileName
            End Get
        End Property
        <Flags>
        Public Enum OpenFileDialogFlags
            DefaultIsFolder = 1
            ForceDefaultFolder = 2
            AllowMultiple = 32
            NoUrls = 64
            DoNotTransferRemoteFiles = 128
            SearchPath = 256
            AllowAnyExtension = 512
        End Enum
    End Class

End Namespace
