' Stand-in for the licence/registration SOAP web services (WSCodeAutorization: trial, activation,
' subscription, re-validation, release and update check; WSGalravanValidation: authorization-code
' request). It grants nothing: every licence request gets the refusal answer its caller knows (a "@@"
' code and a message, or a fault with the message), and the update check answers that there is no
' update. Operations the program does not call answer with a SOAP fault.

Public Module Program

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const ServiceNs As String = "http://tempuri.org/"

    ' Operation name -> answer (the XML inside the result element); bTyped marks a result the proxy
    ' declares As Object, which must carry its type (xsi:type string); bFault marks a refusal sent as
    ' a SOAP fault, for a caller that reads no answer but an error.
    Private Function Answer(ByVal sOperation As String, ByRef bTyped As Boolean, ByRef bFault As Boolean) As String
        bTyped = sOperation.StartsWith("GetInfo_") OrElse sOperation = "WSTrial_Generator"
        Select Case sOperation
            Case "GetInfo_LastUpdateOnLineApwr2018", "GetInfo_LastUpdateOnLineAhid2018"
                ' No update: an empty file name.
                Return Text("")
            Case "WSTrial_Generator"
                ' No "serial|key" pair: a five-character code and the reason.
                Return Text("@@F01Solicitação de código TRIAL recusada pelo serviço de licenças.")
            Case "WSCodeAutorization_Validation"
                Return Text("@@Código de autorização não liberado pelo serviço de licenças.")
            Case "WSCodeAutorization_REvalCode"
                Return Text("@@F01Revalidação recusada pelo serviço de licenças.")
            Case "WSCodeAutorization_FreeRegister"
                Return Text("@@F01Liberação do registro recusada pelo serviço de licenças.")
            Case "WSCodeAutorization_ValAssign"
                ' Not "@@V<days>": the subscription is not validated.
                Return "<string>" & Escape("@@F01|Assinatura não validada pelo serviço de licenças.") & "</string>"
            Case "CreateFileCode_Galravan"
                ' The code validator (004) shows its "request sent" box for any answer: the refusal is a fault.
                bFault = True
                Return Escape("Solicitação de código de autorização recusada pelo serviço de licenças.")
        End Select
        Return Nothing
    End Function

    Private Function Text(ByVal sValue As String) As String
        Return Escape(sValue)
    End Function

    Private Function Escape(ByVal sValue As String) As String
        Return Global.System.Security.SecurityElement.Escape(sValue)
    End Function

    Public Sub Main()
        Dim sAddress As String = If(ConfigurationManager.AppSettings("Address"), "127.0.0.1")
        Dim sPort As String = If(ConfigurationManager.AppSettings("Port"), "18017")
        Dim oListener As New HttpListener
        oListener.Prefixes.Add("http://" & sAddress & ":" & sPort & "/")
        oListener.Start()
        Console.WriteLine("Serviço de licenças (recusa tudo) em http://" & sAddress & ":" & sPort & "/")
        Do
            Dim oContext As HttpListenerContext = oListener.GetContext()
            Try
                Reply(oContext)
            Catch ex As Exception
                Console.WriteLine("Erro: " & ex.Message)
            Finally
                oContext.Response.Close()
            End Try
        Loop
    End Sub

    Private Sub Reply(ByVal oContext As HttpListenerContext)
        Dim oRequest As New XmlDocument
        Using oReader As New StreamReader(oContext.Request.InputStream, Encoding.UTF8)
            oRequest.LoadXml(oReader.ReadToEnd())
        End Using
        Dim oNs As New XmlNamespaceManager(oRequest.NameTable)
        oNs.AddNamespace("soap", SoapNs)
        Dim oCall As XmlNode = oRequest.SelectSingleNode("/soap:Envelope/soap:Body/*", oNs)
        Dim sOperation As String = If(oCall Is Nothing, "", oCall.LocalName)
        Console.WriteLine(DateTime.Now.ToString("s") & " " & sOperation)

        Dim bTyped As Boolean, bFault As Boolean
        Dim sAnswer As String = Answer(sOperation, bTyped, bFault)
        Dim sBody As String
        If sAnswer Is Nothing OrElse bFault Then
            oContext.Response.StatusCode = 500
            sBody = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>" & If(bFault, sAnswer, Escape("Operação não disponível: " & sOperation)) & "</faultstring></soap:Fault>"
        Else
            sBody = "<" & sOperation & "Response xmlns=""" & ServiceNs & """><" & sOperation & "Result" &
                If(bTyped, " xsi:type=""xsd:string""", "") & ">" & sAnswer & "</" & sOperation & "Result></" & sOperation & "Response>"
        End If

        Dim sEnvelope As String = "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""" & SoapNs & """ xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" &
            "<soap:Body>" & sBody & "</soap:Body></soap:Envelope>"
        Dim aBytes As Byte() = New UTF8Encoding(False).GetBytes(sEnvelope)
        oContext.Response.ContentType = "text/xml; charset=utf-8"
        oContext.Response.ContentLength64 = aBytes.Length
        oContext.Response.OutputStream.Write(aBytes, 0, aBytes.Length)
    End Sub

End Module
