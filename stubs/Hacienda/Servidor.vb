' Stand-in for Hacienda's identity and reception services, which can't be reached here: a small
' HTTP server on 127.0.0.1 with the paths of Hacienda's test service. It gives tokens for the user
' and password it is given, checks them on each call, keeps the documents it receives and answers
' the status of each one from the document itself. Arguments: port, user, password.
Imports System.Globalization
Imports System.Net
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json.Linq

Public Module Servidor
    Const rutaToken As String = "/auth/realms/rut-stag/protocol/openid-connect/token"
    Const rutaRecepcion As String = "/recepcion-sandbox/v1/recepcion"
    Const nsMensaje As String = "https://tribunet.hacienda.go.cr/docs/esquemas/2017/v4.2/mensajeHacienda"
    Dim usuario, clave As String
    ReadOnly tokens As New HashSet(Of String)
    ReadOnly recibidos As New Dictionary(Of String, String)

    Sub Main(argumentos As String())
        Iniciar(argumentos(0), argumentos(1), argumentos(2))
        Console.WriteLine("Hacienda (stand-in) on http://127.0.0.1:" & argumentos(0) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts listening on a background thread and returns at once.
    ''' </summary>
    Public Sub Iniciar(puerto As Integer, _usuario As String, _clave As String)
        usuario = _usuario
        clave = _clave
        Dim escucha As New HttpListener
        escucha.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        escucha.Start()
        Dim hilo As New Threading.Thread(Sub()
                                             While True
                                                 Atender(escucha.GetContext())
                                             End While
                                         End Sub) With {.IsBackground = True}
        hilo.Start()
    End Sub

    Private Sub Atender(contexto As HttpListenerContext)
        Dim peticion As HttpListenerRequest = contexto.Request
        Dim cuerpo As String = New IO.StreamReader(peticion.InputStream).ReadToEnd()
        Dim ruta As String = peticion.Url.AbsolutePath
        Dim autorizacion As String = If(peticion.Headers("Authorization"), "")
        Dim estado As Integer = 200
        Dim texto As String = ""
        If peticion.HttpMethod = "POST" AndAlso ruta = rutaToken Then
            Dim datos As New Dictionary(Of String, String)
            For Each par As String In cuerpo.Split("&"c)
                Dim partes() As String = par.Split("="c)
                datos(partes(0)) = Uri.UnescapeDataString(partes(1).Replace("+", " "))
            Next
            If datos("grant_type") = "password" AndAlso datos("username") = usuario AndAlso datos("password") = clave Then
                Dim token As String = Guid.NewGuid.ToString("N")
                tokens.Add(token)
                ' Tokens in this stub never expire and are never dropped, despite expires_in 300,
                ' whereas Hacienda's tokens stop working once that time has passed.
                texto = New JObject From {{"access_token", token}, {"expires_in", 300}, {"refresh_token", Guid.NewGuid.ToString("N")}, {"token_type", "bearer"}}.ToString
            Else
                estado = 401
                texto = New JObject From {{"error", "invalid_grant"}, {"error_description", "Invalid user credentials"}}.ToString
            End If
        ElseIf Not autorizacion.ToLower.StartsWith("bearer ") OrElse Not tokens.Contains(autorizacion.Substring(7)) Then
            estado = 401
        ElseIf peticion.HttpMethod = "POST" AndAlso ruta = rutaRecepcion Then
            Dim json As JObject = JObject.Parse(cuerpo)
            Dim claveDocumento As String = json("clave")
            If recibidos.ContainsKey(claveDocumento) Then
                estado = 400
                contexto.Response.Headers.Add("X-Error-Cause", "El comprobante [" & claveDocumento & "] ya fue recibido anteriormente.")
            Else
                recibidos(claveDocumento) = Encoding.UTF8.GetString(Convert.FromBase64String(json("comprobanteXml")))
                estado = 202
            End If
        ElseIf peticion.HttpMethod = "GET" AndAlso ruta.StartsWith(rutaRecepcion & "/") AndAlso recibidos.ContainsKey(ruta.Substring(rutaRecepcion.Length + 1)) Then
            Dim claveDocumento As String = ruta.Substring(rutaRecepcion.Length + 1)
            ' The status is worked out at once from the stored document, so this stub never
            ' answers procesando as Hacienda can while it is still checking a document.
            texto = EstadoComprobante(claveDocumento, recibidos(claveDocumento))
        Else
            estado = 404
        End If
        contexto.Response.StatusCode = estado
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(texto)
        contexto.Response.ContentType = "application/json"
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

    ''' <summary>
    ''' Rejected, with the reason, when the key is not the document's Clave, the signature does not
    ''' verify or TotalComprobante is not TotalVentaNeta + TotalImpuesto; accepted otherwise.
    ''' </summary>
    Private Function EstadoComprobante(claveDocumento As String, comprobante As String) As String
        Dim documento As New XmlDocument With {.PreserveWhitespace = True}
        documento.LoadXml(comprobante)
        Dim raiz As XmlElement = documento.DocumentElement
        Dim ns As String = raiz.NamespaceURI
        Dim resumen As XmlElement = raiz("ResumenFactura", ns)
        Dim total As Func(Of String, Decimal) = Function(nombre) Decimal.Parse(resumen(nombre, ns).InnerText, CultureInfo.InvariantCulture)
        Dim motivo As String = ""
        Dim firmas As XmlNodeList = documento.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)
        Dim firma As New SignedXml(documento)
        If firmas.Count > 0 Then firma.LoadXml(firmas(0))
        ' Only the key, the signature and the totals sum are checked. The document is not
        ' validated against its schema as Hacienda does.
        If raiz("Clave", ns).InnerText <> claveDocumento Then
            motivo = "La clave " & claveDocumento & " no es la del comprobante."
        ElseIf firmas.Count = 0 OrElse Not firma.CheckSignature() Then
            motivo = "La firma del comprobante no es valida."
        ElseIf total("TotalComprobante") <> total("TotalVentaNeta") + total("TotalImpuesto") Then
            motivo = "TotalComprobante no es la suma de TotalVentaNeta y TotalImpuesto."
        End If

        Dim emisor As XmlElement = raiz("Emisor", ns)
        Dim mensaje As New XmlDocument
        Dim nodo As XmlElement = mensaje.AppendChild(mensaje.CreateElement("MensajeHacienda", nsMensaje))
        Dim valores(,) As String = {
            {"Clave", claveDocumento}, {"NombreEmisor", emisor("Nombre", ns).InnerText},
            {"TipoIdentificacionEmisor", emisor("Identificacion", ns)("Tipo", ns).InnerText},
            {"NumeroCedulaEmisor", emisor("Identificacion", ns)("Numero", ns).InnerText},
            {"Mensaje", If(motivo = "", "1", "3")},
            {"DetalleMensaje", If(motivo = "", "Este comprobante fue aceptado en el ambiente de pruebas.", motivo)},
            {"MontoTotalImpuesto", resumen("TotalImpuesto", ns).InnerText}, {"TotalFactura", resumen("TotalComprobante", ns).InnerText}}
        For i As Integer = 0 To valores.GetLength(0) - 1
            nodo.AppendChild(mensaje.CreateElement(valores(i, 0), nsMensaje)).InnerText = valores(i, 1)
        Next
        Return New JObject From {
            {"clave", claveDocumento}, {"fecha", Now.ToString("yyyy-MM-ddTHH:mm:sszzz")},
            {"ind-estado", If(motivo = "", "aceptado", "rechazado")},
            {"respuesta-xml", Convert.ToBase64String(Encoding.UTF8.GetBytes(mensaje.OuterXml))}}.ToString
    End Function
End Module
