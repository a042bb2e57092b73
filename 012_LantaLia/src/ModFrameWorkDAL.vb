' Holds the process-wide OLE DB connections that the DAL classes read directly and opens them on
' demand. ValidateConn manages ConnGalravan, and ValidateConnApower manages ConnApower or
' ConnApower_. Each reuses a connection that is Open and asks LibraryConnection for a new one when
' the field is Nothing or in any other state. On a failure they show a message box and return
' Nothing rather than throwing. CompleteString is a separate text-padding helper.
Imports System.Data.OleDb
Imports Galravan.Library.Db

Module ModFrameWorkDAL

    '##################################################################################################
    '*> CONEXÕES DB
    Public ConnGalravan As OleDbConnection
    ''' <summary>
    ''' The DAL classes use this field directly after calling ValidateConnApower and ignore its
    ''' return value, so a reopened connection only reaches them through this field.
    ''' </summary>
    Public ConnApower As OleDbConnection
    Public ConnApower_ As OleDbConnection

    Public Function ValidateConn()

        Dim LibraryConnection As New LibraryConnection
        Dim blnValidate As Boolean = False

        ' Nothing is checked first so that State is never read on a missing object. Any state
        ' other than Open, such as Closed or Broken, leads to a new connection.
        Try : If ConnGalravan Is Nothing Then blnValidate = True Else If Not ConnGalravan.State = ConnectionState.Open Then blnValidate = True

            If blnValidate Then

                With LibraryConnection

                    .TypeDb = "GALRAVAN_"

                    ConnGalravan = .Galravan_OpenConnectionDB
                End With

            End If

            Return ConnGalravan

        Catch ex As Exception

            MsgBox("Restrição de conexão com as informações dos projetos - DB - " & ex.Message, MsgBoxStyle.Information, "Restrição de conexão")
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' TipoConn is compared case-insensitively: "apower" checks ConnApower, and any other text
    ''' checks ConnApower_.
    ''' </summary>
    Public Function ValidateConnApower(Optional ByVal TipoConn As String = "APOWER")

        Dim LibraryConnection As New LibraryConnection
        Dim blnValidate As Boolean = False

        Try

            If TipoConn.ToLower = "APOWER".ToLower Then

                If ConnApower Is Nothing Then
                    blnValidate = True
                Else
                    If Not ConnApower.State = ConnectionState.Open Then blnValidate = True
                End If

            Else
                If ConnApower_ Is Nothing Then
                    blnValidate = True
                Else
                    If Not ConnApower_.State = ConnectionState.Open Then blnValidate = True
                End If
            End If


            If blnValidate Then

                With LibraryConnection
                    ' Only "apower" and "apower_" open anything. Other text such as "x" can find
                    ' ConnApower_ not Open, match no Case, and fall through without opening a
                    ' connection.
                    Select Case TipoConn.ToLower

                        Case "APOWER".ToLower

                            .TypeDb = "APOWER"

                            ConnApower = .Galravan_OpenConnectionDB
                            Return ConnApower

                        Case "APOWER_".ToLower

                            .TypeDb = "APOWER_"

                            ConnApower_ = .Galravan_OpenConnectionDB
                            Return ConnApower_

                    End Select
                End With

            End If

            ' Reached when the checked connection is already open. It returns the connection that
            ' matches the requested type, or ConnApower for a type matching neither name.
            If TipoConn.ToLower = "APOWER_".ToLower Then Return ConnApower_
            Return ConnApower

        Catch ex As Exception

            MsgBox("Restrição de conexão com as informações dos projetos - DB - " & ex.Message, MsgBoxStyle.Information, "Restrição de conexão")
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Pads Str with CharStr, on the left when IsLeft is True and on the right otherwise, adding it
    ''' Qtd minus the length of Str times. For example, "42" with Qtd 5, CharStr "0" and IsLeft True
    ''' gives "00042".
    ''' </summary>
    Public Function CompleteString(ByVal [Str] As String, ByVal Qtd As Integer, ByVal CharStr As String, Optional ByVal IsLeft As Boolean = False) As String

        'FUNCAO PARA PREENCHER O TEXTO COM O CARACTER INFORMADO (À ESQUERDA OU À DIREITA) ATÉ COMPLETAR
        Dim sAux As String = [Str]

        Try

            Dim tamD As Integer
            ' When Str already has Qtd or more characters the loop runs zero times, so Str comes
            ' back unchanged and is never cut. CharStr is added whole on each pass, so "ab" with
            ' Qtd 4 and CharStr "xy" gives "abxyxy".
            For tamD = 1 To (Qtd - Str.Length)
                If IsLeft Then
                    sAux = CharStr & sAux
                Else
                    sAux &= CharStr
                End If
            Next

            Return sAux

        Catch ex As Exception

            ' Reached when Str is Nothing, because reading its Length throws.
            Return ""

        End Try
    End Function
    '##################################################################################################

End Module
