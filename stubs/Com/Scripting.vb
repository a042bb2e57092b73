' Stand-in for the Scripting runtime (scrrun.dll): FileSystemObject and Dictionary, with the members
' the code calls.

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return IO.File.Exists(LocalPath.Resolve(FileSpec))
        End Function
    End Class

    ''' <summary>Keys with their items; Add of a key already there raises an error. Enumerates key/item pairs.</summary>
    <ProgId("Scripting.Dictionary")>
    Public Class Dictionary
        Inherits Collections.Generic.Dictionary(Of Object, Object)
    End Class

End Namespace
