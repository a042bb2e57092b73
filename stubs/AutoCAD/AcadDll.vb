' Stand-ins for the functions the code declares from acad.exe.
Imports System.Runtime.InteropServices

''' <summary>acad.exe</summary>
Public Module AcadExe

    ''' <summary>Shows the colour dialog; True when the user confirms a colour, which comes back in color (its ACI index).</summary>
    Public Function acedSetColorDialog(ByRef color As Long, ByVal bAllowMetaColor As Boolean, ByVal nCurLayerColor As Long) As Boolean
        Dim d As New Autodesk.AutoCAD.Windows.ColorDialog() With {.IncludeByBlockByLayer = bAllowMetaColor}
        If d.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
        color = d.Color.ColorIndex
        Return True
    End Function

    ''' <summary>Asks for a hatch pattern name (the current one offered); True with the new name when confirmed.</summary>
    Public Function acedHatchPalletteDialog(ByRef currentPattern As String, ByVal showcustom As Boolean, ByRef newpattern As IntPtr) As Boolean
        Dim name As String = Microsoft.VisualBasic.Interaction.InputBox("Hatch pattern", "Hatch Pattern Palette", currentPattern)
        If name = "" Then Return False
        newpattern = Marshal.StringToHGlobalAuto(name)
        Return True
    End Function

End Module
