' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library, not to be had
' here): the fixed-length string, Format and the keyboard shift constants that the code uses.

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>A VB6 "String * n": always MaxChars long, null-filled when new, space-padded or cut on assignment.</summary>
    Public Class FixedLengthString
        Private ReadOnly m_iMaxChars As Integer
        Private m_sValue As String

        Public Sub New(ByVal MaxChars As Integer)
            m_iMaxChars = MaxChars
            m_sValue = New String(ChrW(0), MaxChars)
        End Sub

        Public Sub New(ByVal MaxChars As Integer, ByVal InitialValue As String)
            Me.New(MaxChars)
            Value = InitialValue
        End Sub

        Public Property Value As String
            Get
                Return m_sValue
            End Get
            Set(ByVal sValue As String)
                Dim sText As String = If(sValue, "")
                If sText.Length >= m_iMaxChars Then
                    m_sValue = sText.Substring(0, m_iMaxChars)
                Else
                    m_sValue = sText.PadRight(m_iMaxChars)
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return m_sValue
        End Function
    End Class

    Public Enum ShiftConstants As Short
        ShiftMask = 1
        CtrlMask = 2
        AltMask = 4
    End Enum

    Public Module Support
        ''' <summary>VB6 Format: the Visual Basic runtime's Format of the expression with the style.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function
    End Module

End Namespace
