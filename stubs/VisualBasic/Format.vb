' Stand-in for Microsoft.VisualBasic.Strings.Format with a mask of "@" placeholders, which this
' machine's Visual Basic runtime for Mono returns as the literal mask: the text is right-aligned in as
' many places as the mask has (longer text is kept whole), as the .NET Framework runtime does. Every
' other format goes to the runtime's Format. Built into the part that calls it (004), whose code
' binds to it before the imported runtime module.
Friend Module FormatPlaceholders

    Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
        If Style <> "" AndAlso Style.Trim("@"c) = "" Then Return CStr(Expression).PadLeft(Style.Length)
        Return Microsoft.VisualBasic.Strings.Format(Expression, Style)
    End Function

End Module
