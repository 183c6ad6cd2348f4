Imports Newtonsoft.Json.Linq

''' <summary>
''' The token, the sending and the status query against the Hacienda stand-in.
''' </summary>
<Collection("Programa")>
Public Class ComunicacionTests

    ''' <summary>
    ''' Gets a token from the Hacienda server that Entorno starts, using the shared user and
    ''' password. Each step of the tests below asks for a fresh one through this.
    ''' </summary>
    Private Shared Function Token() As String
        Dim tokenH As New TokenHacienda
        tokenH.GetTokenHacienda(Entorno.Usuario, Entorno.Clave)
        Return tokenH.accessToken
    End Function

    ''' <summary>
    ''' A signed ticket whose Clave is the given key, as Recepcion carries it.
    ''' </summary>
    Private Shared Function Recepcion(claveXml As String, clave As String, sinReceptor As Boolean) As Recepcion
        ' The ticket is built with an empty detail table because only the signed file and its
        ' Clave matter here. claveXml goes inside the signed document and clave goes in the
        ' envelope, so passing two different keys makes them disagree.
        Dim detalles As New DataSet
        detalles.Tables.Add("detalle")
        Dim emisor As New EmisorCR("Comercio de Prueba", "02", "3101123456", "4", "01", "02", "11403", "Frente al parque", "506", "22223333", "ventas@prueba.cr")
        ' Firma reads base_01_SF.xml and writes base_02_Firmado.xml, so this one base path ties
        ' together the save, the signature and the read that follows.
        Dim base As String = Path.Combine(Path.GetTempPath(), "envio_prueba")
        Call New TiqueteElectronicoCR("00100001040000000001", claveXml, emisor, "01", "", "01", detalles, "CRC", "1.00000",
                                 0, 0, 1000, 0, 1000, 0, 1000, 0, 1000, 130, 1130, "DGT-R-48-2016", "07-10-2016 01:00:00").CreaXMLFacturaElectronica().Save(base & "_01_SF.xml")
        Call New Firma().FirmaXML_Xades(base, Path.Combine(Entorno.Carpeta, Entorno.NombreCertificado), False, "1234")
        ' SinReceptorYClaveRepetida expects the receptor to be left out of jsonEnvio when
        ' sinReceptor is True.
        Dim receptor As New Receptor With {.TipoIdentificacion = "01", .numeroIdentificacion = "112340567", .sinReceptor = sinReceptor}
        Return New Recepcion With {.clave = clave, .fecha = "2026-12-15T10:30:00-06:00", .emisor = New Emisor With {.TipoIdentificacion = "02", .numeroIdentificacion = "3101123456"},
                                   .receptor = receptor, .comprobanteXml = EncodeStrToBase64(File.ReadAllText(base & "_02_Firmado.xml"))}
    End Function

    <Fact>
    Sub TokenConLasCredencialesYErrorSinEllas()
        Assert.NotEmpty(Token())
        ' A wrong password must fail, with invalid_grant in the error, which is the OAuth error
        ' for rejected credentials.
        Dim error401 As Exception = Assert.ThrowsAny(Of Exception)(Sub() Call New TokenHacienda().GetTokenHacienda(Entorno.Usuario, "otra"))
        Assert.Contains("invalid_grant", error401.Message)
    End Sub

    <Fact>
    Sub EnviadoYConsultadoAceptadoORechazadoSiLaClaveNoEsLaDelDocumento()
        ' The key is 21 fixed characters plus the tick count left-padded with zeros to 29, which
        ' makes 50 characters. The ticks make the key new on each run, so the server has not
        ' received it before.
        Dim clave As String = "506151226003101123456" & Now.Ticks.ToString.PadLeft(29, "0"c)
        Dim comunicacion As New Comunicacion
        comunicacion.EnvioDatos(Token(), Recepcion(clave, clave, False))
        Assert.StartsWith("202", comunicacion.mensajeRespuesta)
        Assert.Equal("112340567", JObject.Parse(comunicacion.jsonEnvio)("receptor")("numeroIdentificacion").ToString)
        ' Sending only gets an acknowledgement, so no reply XML exists until the status is
        ' queried.
        Assert.Null(comunicacion.xmlRespuesta)

        ' The status query yields the decision and the reply XML, where Mensaje 1 goes with
        ' aceptado.
        comunicacion.ConsultaEstatus(Token(), clave)
        Assert.Equal("aceptado", comunicacion.mensajeRespuesta)
        Assert.Equal(clave, JObject.Parse(comunicacion.jsonRespuesta)("clave").ToString)
        Assert.Equal("1", comunicacion.xmlRespuesta.GetElementsByTagName("Mensaje")(0).InnerText)
        Assert.Contains("aceptado", comunicacion.xmlRespuesta.GetElementsByTagName("DetalleMensaje")(0).InnerText)

        ' Replacing the last of the 50 characters gives an envelope key that differs from the
        ' Clave inside the signed ticket. That mismatch is expected to turn into rechazado, with
        ' Mensaje 3 and the envelope key named in the detail.
        Dim otra As String = clave.Substring(0, 49) & "9"
        comunicacion.EnvioDatos(Token(), Recepcion(clave, otra, False))
        comunicacion.ConsultaEstatus(Token(), otra)
        Assert.Equal("rechazado", comunicacion.mensajeRespuesta)
        Assert.Equal("3", comunicacion.xmlRespuesta.GetElementsByTagName("Mensaje")(0).InnerText)
        Assert.Contains(otra, comunicacion.xmlRespuesta.GetElementsByTagName("DetalleMensaje")(0).InnerText)
    End Sub

    <Fact>
    Sub SinReceptorYClaveRepetida()
        ' Padding with ones instead of zeros keeps this key apart from the other test's key, even
        ' at the same tick.
        Dim clave As String = "506151226003101123456" & Now.Ticks.ToString.PadLeft(29, "1"c)
        Dim comunicacion As New Comunicacion
        Dim envio As Recepcion = Recepcion(clave, clave, True)
        comunicacion.EnvioDatos(Token(), envio)
        Assert.Null(JObject.Parse(comunicacion.jsonEnvio)("receptor"))
        Assert.StartsWith("202", comunicacion.mensajeRespuesta)

        ' Resending the same envelope must be refused with 400, together with a text saying it was
        ' already received.
        comunicacion.EnvioDatos(Token(), envio)
        Assert.StartsWith("400", comunicacion.mensajeRespuesta)
        Assert.Contains("ya fue recibido", comunicacion.mensajeRespuesta)
    End Sub
End Class
