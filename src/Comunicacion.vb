Imports System.Configuration
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json.Linq

''' <summary>
''' Talks to Hacienda's reception service (the setting urlRecepcion): sends a document and asks
''' for its status. After each call the sent JSON, the answer, the reply XML (Nothing when the
''' answer holds none) and a short text of the outcome are kept.
''' </summary>
Public Class Comunicacion
    Public jsonEnvio As String = ""
    Public jsonRespuesta As String = ""
    Public xmlRespuesta As XmlDocument
    Public mensajeRespuesta As String = ""

    Sub EnvioDatos(token As String, recepcion As Recepcion)
        Dim json As New JObject From {
            {"clave", recepcion.clave}, {"fecha", recepcion.fecha},
            {"emisor", New JObject From {{"tipoIdentificacion", recepcion.emisor.TipoIdentificacion}, {"numeroIdentificacion", recepcion.emisor.numeroIdentificacion}}}}
        If Not recepcion.receptor.sinReceptor Then
            json("receptor") = New JObject From {{"tipoIdentificacion", recepcion.receptor.TipoIdentificacion}, {"numeroIdentificacion", recepcion.receptor.numeroIdentificacion}}
        End If
        json("comprobanteXml") = recepcion.comprobanteXml
        jsonEnvio = json.ToString
        Llamar(token, New HttpRequestMessage(HttpMethod.Post, ConfigurationManager.AppSettings("urlRecepcion") & "recepcion") With {
            .Content = New StringContent(jsonEnvio, Encoding.UTF8, "application/json")})
    End Sub

    ''' <summary>
    ''' mensajeRespuesta gets the document's state (ind-estado) when Hacienda knows the key.
    ''' </summary>
    Sub ConsultaEstatus(token As String, clave As String)
        Llamar(token, New HttpRequestMessage(HttpMethod.Get, ConfigurationManager.AppSettings("urlRecepcion") & "recepcion/" & clave))
    End Sub

    Private Sub Llamar(token As String, peticion As HttpRequestMessage)
        peticion.Headers.Authorization = New AuthenticationHeaderValue("bearer", token)
        Using cliente As New HttpClient
            Dim respuesta As HttpResponseMessage = cliente.SendAsync(peticion).Result
            jsonRespuesta = respuesta.Content.ReadAsStringAsync().Result
            xmlRespuesta = Nothing
            mensajeRespuesta = CInt(respuesta.StatusCode) & " " & respuesta.ReasonPhrase
            If respuesta.Headers.Contains("X-Error-Cause") Then mensajeRespuesta &= ": " & String.Join(" ", respuesta.Headers.GetValues("X-Error-Cause"))
            If respuesta.IsSuccessStatusCode AndAlso jsonRespuesta.Length > 0 Then
                Dim json As JObject = JObject.Parse(jsonRespuesta)
                If json("ind-estado") IsNot Nothing Then mensajeRespuesta = json("ind-estado")
                If json("respuesta-xml") IsNot Nothing Then
                    xmlRespuesta = New XmlDocument
                    xmlRespuesta.LoadXml(Encoding.UTF8.GetString(Convert.FromBase64String(json("respuesta-xml"))))
                End If
            End If
        End Using
    End Sub
End Class
