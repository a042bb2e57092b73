
Namespace Global.Galravan.Library.Log

    ''' <summary>
    ''' Registro de erros das aplicações: grava cada ocorrência no arquivo de log da pasta do programa
    ''' e, quando pedido, mostra a mensagem ao usuário. Os métodos são Shared: há chamadores que os usam
    ''' por um campo que nunca recebe instância (LibraryCad).
    ''' </summary>
    Public Class LibraryError

        Public Shared ReadOnly Property LogFile As String
            Get
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log", "GalravanError.log")
            End Get
        End Property

        ''' <summary>Grava o erro (objeto Err, Exception ou Nothing) no log e mostra a mensagem se ShowMessage.</summary>
        Public Shared Sub CreateErrorGalravan(ByVal ErrorObject As Object, ByVal Message As String, ByVal ShowMessage As Boolean,
                                       ByVal NameApplication As String, ByVal NameOwner As String, ByVal NameClass As String,
                                       ByVal CodeError As String, Optional ByVal SendMail As Boolean = False,
                                       Optional ByVal FileAttach As String = "", Optional ByVal EmailSupport As String = "",
                                       Optional ByVal Connection As Object = Nothing)
            Dim detail As String = ""
            If TypeOf ErrorObject Is Exception Then
                detail = CType(ErrorObject, Exception).Message
            ElseIf TypeOf ErrorObject Is ErrObject Then
                detail = CType(ErrorObject, ErrObject).Number & " - " & CType(ErrorObject, ErrObject).Description
            End If
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(LogFile))
                File.AppendAllText(LogFile, String.Join(vbTab, Now.ToString("yyyy-MM-dd HH:mm:ss"), NameApplication, NameOwner,
                                   NameClass, CodeError, Message, detail) & Environment.NewLine)
            Catch
            End Try
            If ShowMessage Then
                MessageBox.Show(Message & If(detail = "", "", vbCrLf & vbCrLf & detail) & vbCrLf & vbCrLf & "(" & CodeError & ")",
                                NameApplication, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Sub

        ''' <summary>Forma usada pelo dimensionamento: sem o indicador de mensagem e com o codigo da biblioteca.</summary>
        Public Shared Sub CreateErrorGalravan(ByVal ErrorObject As Object, ByVal Message As String, ByVal NameApplication As String,
                                       ByVal NameOwner As String, ByVal NameClass As String, ByVal CodeError As String,
                                       ByVal CodeLibrary As String, Optional ByVal SendMail As Boolean = False,
                                       Optional ByVal FileAttach As String = "", Optional ByVal EmailSupport As String = "",
                                       Optional ByVal Connection As Object = Nothing)
            CreateErrorGalravan(ErrorObject, Message, False, NameApplication, NameOwner, NameClass, CodeError & " " & CodeLibrary,
                                SendMail, FileAttach, EmailSupport, Connection)
        End Sub

    End Class

End Namespace
