' Adds AutoCAD entity context-menu items that send commands to the active document, a command that
' toggles blocking the erasure of lines, and form and process helpers. The menu items share one
' ContextMenuExtension: the Sub that adds each item creates it on first use and registers it for
' the Entity class, and Detach unregisters that same instance. The erase command keeps its
' overrule in a shared field, so each call switches between installing and removing it. The
' helpers format and round numbers, reset form controls, search list boxes and start batch files
' elevated.
Imports System.Text
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Windows
Imports Galravan.Library.Log

Partial Public Class LibraryCad : Implements IExtensionApplication

    Public Class CountMenu
        ''' <summary>
        ''' Shared by both menu-building Subs and Detach, so the items of both land in one extension
        ''' and Detach can remove it only after one of those Subs has run.
        ''' </summary>
        Private Shared cme As ContextMenuExtension
        Public Shared Sub GALRAVAN_SubMenu_EditProp()
            If cme Is Nothing Then ' Só cria ao encontrar
                cme = New ContextMenuExtension
            End If
            Dim mi As Autodesk.AutoCAD.Windows.MenuItem
            mi = New Autodesk.AutoCAD.Windows.MenuItem("Editar propriedades do objeto...")
            AddHandler mi.Click, AddressOf OnCount
            cme.MenuItems.Add(mi)
            Dim _RXClass As Autodesk.AutoCAD.Runtime.RXClass
            ' Registering against Entity makes the item appear on the right-click menu for any
            ' selected drawing entity.
            _RXClass = Autodesk.AutoCAD.Runtime.RXObject.GetClass(GetType(Autodesk.AutoCAD.DatabaseServices.Entity))
            Autodesk.AutoCAD.ApplicationServices.Application.AddObjectContextMenuExtension(_RXClass, cme)
        End Sub
        Public Shared Sub GALRAVAN_SubMenu_Personalizado()
            If cme Is Nothing Then ' Só cria ao encontrar
                cme = New ContextMenuExtension
            End If
            Dim mi As Autodesk.AutoCAD.Windows.MenuItem
            mi = New Autodesk.AutoCAD.Windows.MenuItem("Atalho personalizado...")
            AddHandler mi.Click, AddressOf OnCountPers
            cme.MenuItems.Add(mi)
            Dim _RXClass As Autodesk.AutoCAD.Runtime.RXClass
            _RXClass = Autodesk.AutoCAD.Runtime.RXObject.GetClass(GetType(Autodesk.AutoCAD.DatabaseServices.Entity))
            Autodesk.AutoCAD.ApplicationServices.Application.AddObjectContextMenuExtension(_RXClass, cme)
        End Sub
        Public Shared Sub Detach()
            Dim _RXClass As Autodesk.AutoCAD.Runtime.RXClass
            _RXClass = Autodesk.AutoCAD.Runtime.RXObject.GetClass(GetType(Autodesk.AutoCAD.DatabaseServices.Entity))
            Autodesk.AutoCAD.ApplicationServices.Application.RemoveObjectContextMenuExtension(_RXClass, cme)
        End Sub
        Private Shared Sub OnCount(ByVal o As Object, ByVal e As EventArgs)
            Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
            ' The trailing carriage return submits the command as if typed.
            doc.SendStringToExecute("APWR_CHGPROP" & vbCr, True, False, False)
        End Sub
        Private Shared Sub OnCountPers(ByVal o As Object, ByVal e As EventArgs)
            Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
            Dim CmdBase As String

            ' The command comes from the "Comandos" section of the application ini file, and an
            ' empty value falls back to the same command the edit-properties item sends.
            CmdBase = Galravan_GetCfg("Comandos", "AtalhoPersonalizado", Diretorio & My.Settings.File_IniApp)
            If CmdBase = "" Then CmdBase = "APWR_CHGPROP"
            doc.SendStringToExecute(CmdBase & vbCr, True, False, False)
        End Sub
    End Class
End Class

Namespace LibraryDelete
Public Class Commands

    ''' <summary>
    ''' Nothing while lines may be erased; otherwise it holds the live overrule, which is how
    ''' PreventErase knows which way to toggle.
    ''' </summary>
    Shared _theOverrule As EraseOverrule = Nothing

    ' Define a command to toggle whether lines will get erased

    <CommandMethod("PER")> _
    Public Shared Sub PreventErase()
        Dim ed As Editor =
          Core.Application.DocumentManager.MdiActiveDocument.Editor
        If _theOverrule Is Nothing Then
            _theOverrule = New EraseOverrule()
            ' Applying the overrule only to Line leaves other entity types erasable.
            Overrule.AddOverrule(RXObject.GetClass(GetType(Line)), _theOverrule, False)
            Overrule.Overruling = True
            ed.WriteMessage(vbLf & "Preventing erasure of lines.")
        Else
            Overrule.RemoveOverrule(RXObject.GetClass(GetType(Line)), _theOverrule)
            ' Disposed and cleared after removal, so the next call installs a fresh overrule.
            _theOverrule.Dispose()
            _theOverrule = Nothing
            ed.WriteMessage(vbLf & "No longer preventing erasure of lines.")
        End If
    End Sub

    ' Our overrule class, modifying the "Erase" behavior

    Public Class EraseOverrule
        Inherits ObjectOverrule

        ' Override the Erase function   

        Public Overrides Sub [Erase](ByVal dbObject As DBObject, ByVal erasing As Boolean)
            MyBase.Erase(dbObject, erasing)

            ' Prevent erasure by throwing an exception

            Throw New Autodesk.AutoCAD.Runtime.Exception(ErrorStatus.NotApplicable)
        End Sub
    End Class
End Class
End Namespace

Public Class LibraryFComponent
    Dim LibError As New LibraryError
    <DllImport("shell32.dll", EntryPoint:="SHGetSpecialFolderPath")> _
    Public Shared Function SHGetSpecialFolderPath(hwndOwner As IntPtr,
        <Out> lpszPath As System.Text.StringBuilder,
        nFolder As Integer, fCreate As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Holds this class's name.
    ''' </summary>
    Private Shared mVar_NameClass As String = "LibraryFComponent"

    Public Function FindMyString_ListBox(Lst As ListBox, searchString As String, Optional SetItem As Boolean = True) As Boolean
        If searchString <> String.Empty Then
            ' FindString matches the start of an item's text without regard to case and gives the
            ' first matching index. An empty search string skips this and the function returns the
            ' Boolean default, False.
            Dim idx As Integer = Lst.FindString(searchString)
            If idx <> ListBox.NoMatches Then
                If SetItem Then Lst.SetSelected(idx, True)
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Function GALRAVAN_ArredondaAcima(Valor As Double)
        Dim Result As Integer = 0
        Dim MyArray As Object()
        ' Works on the text form of the value. A comma separator is turned into a dot so the split
        ' below finds the fractional digits on either culture's formatting.
        Dim Decimais As String = Valor.ToString().Replace(",", ".")
        Dim Certo As String = ""

        MyArray = Decimais.Split(".")
        If MyArray.Count() >= 2 Then
            Certo = MyArray(MyArray.Count() - 1).ToString()
            ' For example 2.3 splits into "2" and "3"; 3 is above zero so the result is
            ' Math.Ceiling(2.3) = 3. A whole value such as 5 has no dot and takes the branch
            ' below, giving 5.
            If Double.Parse(Certo) > 0 Then
                Result = Math.Ceiling(Valor)
            Else
                Result = Valor
            End If
        Else
            Result = MyArray(0)
        End If
        Return Result
    End Function

    Public Function GALRAVAN_FormatDecimal(ByVal Value As Object,
        Optional ByVal QtdDecimais As Integer = 2) As Object
        ' Anything IsNumeric rejects, including Nothing, is shown as zero with the requested
        ' number of decimal places.
        If Not (IsNumeric(Value)) Then
            Return FormatNumber(0, QtdDecimais)
        Else
            Return FormatNumber(Value, QtdDecimais)
        End If
    End Function

    Public Sub GALRAVAN_ClearFields(ByVal Formulario As Form, Optional ExcludeComponent As String = "", Optional OnlyComp As String = "")
        Dim ct As Control
        Dim TypeC As String

        ' Visits only the form's direct controls; controls inside panels or group boxes are not
        ' reached.
        For Each ct In Formulario.Controls
            If ct.Name.ToLower <> ExcludeComponent.ToLower Then

                TypeC = ct.GetType.Name.ToLower

                If TypeC = "textbox".ToLower Then
                    ' OnlyComp is compared with the lower-cased type name, so it must be passed in
                    ' lower case (for example "textbox") to restrict clearing to one control type.
                    If OnlyComp = ct.GetType.Name.ToLower Or OnlyComp = "" Then CType(ct, TextBox).Text = ""
                ElseIf TypeC = "checkbox".ToLower Then
                    ' Clearing leaves every checkbox unchecked.
                    If OnlyComp = ct.GetType.Name.ToLower Or OnlyComp = "" Then CType(ct, CheckBox).Checked = False
                ElseIf TypeC = "combobox".ToLower Then
                    If OnlyComp = ct.GetType.Name.ToLower Or OnlyComp = "" Then
                        ' SelectedIndex -1 clears the selection, and it is set only when the combo
                        ' has items.
                        If CType(ct, ComboBox).Items.Count > 0 Then CType(ct, ComboBox).SelectedIndex = -1
                    End If
                End If
            End If
        Next
    End Sub
    Public Function ValidateFM20()
        Dim BasePath As String = Diretorio & My.Settings.FM20
        ' The batch file's path is the application directory joined with the FM20 setting, and
        ' RunBatFile's result is not used here.
        Call RunBatFile(BasePath, "")

        Return Nothing
    End Function

    Public Function RunBatFile(FileNameBat As String, App_Path As String) As Boolean
        Dim _processoExe As New Process
        Dim Sistema As Object
        Try
            ' A missing file returns False before any process is started.
            If My.Computer.FileSystem.FileExists(FileNameBat) = False Then
                Return False
            End If
            Sistema = My.Computer.Info.OSFullName
            ' On an OS whose name contains " xp", the file is run through the runas command under
            ' a named account with the current environment (/env) and its full path quoted.
            If Sistema.ToString.ToLower.Contains(" xp") = True Then
                Dim ps As New ProcessStartInfo()
                ps.FileName = "runas"
                ps.Arguments = "/env /user:Administrador " & _
                    Chr(34) & My.Computer.FileSystem.GetFileInfo(FileNameBat).FullName & Chr(34)
                Process.Start(ps)
            Else
                Dim proc As New Process
                With proc
                    .StartInfo.FileName = FileNameBat
                    ' With UseShellExecute on, the "runas" verb asks Windows to start the batch
                    ' file with elevated rights.
                    .StartInfo.Verb = "runas"
                    .StartInfo.Arguments = ""
                    .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    .StartInfo.UseShellExecute = True
                    .Start()
                End With
            End If
            ' True means a process was started; the call does not wait for it to finish.
            Return (True)
        Catch ex As System.Exception
            ' Any failure, such as a refused elevation, is reported in a message box and turned
            ' into a False result.
            MsgBox("Error ocurring - Register files in machine - Permission Denied - " & ex.Message, MsgBoxStyle.Information, "Error")
            Return (False)
        End Try
    End Function
End Class
