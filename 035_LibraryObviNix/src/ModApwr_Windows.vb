''' <summary>
''' Declares the Shell32 calls and item-ID-list structures used to turn a special folder's ID list
''' into a file-system path, with a 260-character path limit and a shared FolderOle string.
''' </summary>
Module ModApwr_Windows


    Public Structure SHITEMID
        Dim cb As Integer
        Dim abID As Byte
    End Structure

    Public Structure ITEMIDLIST
        Dim mkid As SHITEMID
    End Structure

    Declare Function SHGetSpecialFolderLocation Lib "Shell32.dll" (ByVal hwndOwner As Int32, ByVal nFolder As Int32, ByRef pidl As ITEMIDLIST) As Int32

    Declare Function SHGetPathFromIDList Lib "Shell32.dll" Alias "SHGetPathFromIDListA" (ByVal pidl As Int32, ByVal pszPath As String) As Int32

    Public Const MAX_PATH As Int16 = 260

    Public FolderOle As String
End Module
