Imports System.Configuration
Imports System.Net.Http
Imports Newtonsoft.Json.Linq

''' <summary>
''' Asks Hacienda's identity service for an access token with the issuer's user and password. The
''' address and the client id are the settings urlToken and clientId.
''' </summary>
Public Class TokenHacienda
    Public Property accessToken As String

    ''' <summary>
    ''' A refused login raises an exception that carries the service's answer.
    ''' </summary>
    Sub GetTokenHacienda(usuario As String, clave As String)
        Dim datos As New Dictionary(Of String, String) From {
            {"grant_type", "password"}, {"client_id", ConfigurationManager.AppSettings("clientId")}, {"username", usuario}, {"password", clave}}
        Using cliente As New HttpClient
            Dim respuesta As HttpResponseMessage = cliente.PostAsync(ConfigurationManager.AppSettings("urlToken"), New FormUrlEncodedContent(datos)).Result
            Dim texto As String = respuesta.Content.ReadAsStringAsync().Result
            If Not respuesta.IsSuccessStatusCode Then Throw New Exception("Hacienda no ha dado el token (" & CInt(respuesta.StatusCode) & "): " & texto)
            accessToken = JObject.Parse(texto)("access_token")
        End Using
    End Sub
End Class
