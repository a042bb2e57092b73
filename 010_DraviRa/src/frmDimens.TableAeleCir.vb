' Declares, inside the frmDimens form, a plain record type made only of Integer, String and Double
' auto-properties, with no methods or validation. With Option Strict Off, values assigned to these
' properties may be converted implicitly at run time, and a failed conversion surfaces only then.
Option Strict Off

Imports Galravan.Library.Component
Imports Galravan.Library.DB
Imports Galravan.Library.Relato

Partial Public Class frmDimens
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Private and nested in frmDimens, this type can be created and used only by that form's
    ''' code. Each instance holds one record and has no logic of its own, so any checking of values
    ''' must happen wherever its properties are filled or read.
    ''' </summary>
    Private Class Table_AeleCir
        ''' <summary>
        ''' ID is the only Integer member; like every auto-property here, it keeps its type's
        ''' default (0) until it is assigned.
        ''' </summary>
        Public Property ID As Integer
        ''' <summary>
        ''' String properties start as Nothing, not as an empty string, so code that reads them
        ''' before they are assigned must handle Nothing.
        ''' </summary>
        Public Property CIRQDC As String
        Public Property CIRCOD As String
        Public Property CIRDESC As String
        ''' <summary>
        ''' Double properties start at 0, so the property alone cannot show whether a value was
        ''' never assigned or is a real zero.
        ''' </summary>
        Public Property CIRPOTW As Double
        Public Property CIRPOTVA As Double
        Public Property CIRFP As Double
        Public Property CIRFD As Double
        Public Property CIRDEM As Double
        Public Property CIRTEN As Double
        Public Property CIRNFA As Double
        Public Property CIRFAS As Double
        Public Property CIRNNE As Double
        Public Property CIRNEU As Double
        Public Property CIRNTE As Double
        Public Property CIRTER As Double
        Public Property CIRPROT As Double
        Public Property CIRFA As Double
        Public Property CIRFB As Double
        Public Property CIRFC As Double
        Public Property CIRCOND As String
        Public Property CIRESQ As String
        Public Property CIRNCIR As Double
        Public Property CIRMAN As String
        Public Property CIRIP As Double
        Public Property CIRF1 As Double
        Public Property CIRF2 As Double
        Public Property CIRF3 As Double
        Public Property CIRORDBF As String
        Public Property CIRESQTIPO As String
        Public Property CIRINTER As String
        Public Property CIRLEN As Double
        Public Property CIRQTMAX As Double
        Public Property CIRSCRIT As String
        Public Property CIRCTESP As String
        Public Property CIRESPAC As String
        Public Property CIRDIST As String
        Public Property CIRDISPO As String
        Public Property CIRCAMAD As String
        Public Property CIRNROCA As Double
        Public Property CIRTEMP As Double
        Public Property CIRMAG As String
        Public Property CIRSMIN As Double
        Public Property CIRSMCOD As String
        Public Property CIRNCIRPAR As Double
        Public Property CIRTIPO As String
        Public Property CIRNXFAS As String
        Public Property CIRNXNEU As String
        Public Property CIRNXTER As String
        Public Property CIRFCORIN As Double
        Public Property CIRCRITQT As Double
        Public Property CIRCRITPS As Double
        Public Property CIRCRITCC As Double
        Public Property CIRCRITCI As Double
        Public Property CIRSOCC As Double
        Public Property CIRLOCC As Double
        Public Property CIRIKOCC As Double
        Public Property CIRVALCC As Double
        Public Property CIRMANCOD As String
        Public Property CIRCALCONS As Double
        Public Property CIRCONSDEC As String
        Public Property CIRNCARGAS As Double
        Public Property CIRMANCD As String
        Public Property CIRMANREF As String
        Public Property CIRNCIRPCAM As Double
        Public Property CIRNCAMHORIZ As Double
        Public Property CIRRESISTTERM As String
        Public Property CIRQTESPAC As String
        Public Property CIRESQATER As String
        Public Property CIRHAR As Double
        Public Property CIRDPKEY As String
        Public Property CIRDR As Double
        Public Property CIRDPS As String
    End Class
End Class
