''' <summary>
''' The status of a sent document, asked with ConsultaFacturaCR as the query window does.
''' </summary>
<Collection("Programa")>
Public Class ConsultaTests

    <Fact>
    Sub UnDocumentoEnviadoSeConsulta()
        ' Sending a sale first fills clavedeacceso and texto1 in its facturae row, and the query
        ' then takes both from there.
        EnvioTests.Base("insert into facturae (NumeroFactura, numerico1, estado) values (1, 1, 0)")
        EnvioTests.Venta(1, 1, "1", fecha:=Now.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss"))
        EnvioTests.Linea(1, 10, 2, 500, 0, 13, 130, "M")
        Entorno.Enviar("1", False)
        Dim clave As String = Entorno.Valor("select clavedeacceso from facturae where NumeroFactura=1")
        Dim referencia As String = Entorno.Valor("select texto1 from facturae where NumeroFactura=1")

        ' Consultar writes the JSON reply and the reply XML into the month folder, named by the
        ' consecutive number, and stores the status in mensaje.
        Call New ConsultaFacturaCR(clave, referencia).Consultar()
        Assert.Contains("""ind-estado"": ""aceptado""", File.ReadAllText(Entorno.Archivo("1", False, "_06_jsonRespuestaClave.txt")))
        Assert.Equal("aceptado", Entorno.Valor("select mensaje from facturae where NumeroFactura=1"))
        Dim respuesta As New XmlDocument
        respuesta.Load(Entorno.Archivo("1", False, "_07_RespuestaClave.xml"))
        Assert.Equal("Este comprobante fue aceptado en el ambiente de pruebas.", respuesta.GetElementsByTagName("DetalleMensaje").Item(0).InnerText)
    End Sub

    <Fact>
    Sub LaVentanaListaLasEnviadasYUnaSinClaveNoSeConsulta()
        ' Of the two facturae rows only the first has estado 1. The second has estado 0 and no
        ' reference, so it is expected to stay off the grid.
        EnvioTests.Base("insert into configuracionregional (nombre) values ('Costa Rica')",
                        "insert into facturae (NumeroFactura, numerico1, estado, texto1, mensaje) values (1, 1, 1, '00100001010000000001', '202 Accepted'), (2, 1, 0, null, null)")
        EnvioTests.Venta(1, 1, "1")
        EnvioTests.Venta(2, 1, "1")
        Using opciones As New frmOpciones
            Using ventana As New frmConsultaFacturas
                ventana.Show()
                Dim grid As DataGridView = Entorno.Control(Of DataGridView)(ventana, "grid_Facturas")
                Assert.Equal(1, grid.Rows.Count)
                Assert.Equal("00100001010000000001", grid.Rows(0).Cells("RefFactura").Value)
                Assert.Equal("202 Accepted", grid.Rows(0).Cells("Mensaje").Value)
                ' The listed row has a reference but no clavedeacceso, so clicking it must end
                ' with a single message box titled No se puede consultar.
                Assert.Equal({"No se puede consultar"}, Entorno.CerrandoMensajes(Sub() Entorno.Clic(grid, 0)))
            End Using
        End Using
    End Sub

    <Fact>
    Sub LaVentanaSigueCuandoHaciendaNoDaRespuestaXml()
        ' A key of fifty sevens was never sent to the server. texto2 points the row at this
        ' month's folder for any reply files.
        EnvioTests.Base("insert into configuracionregional (nombre) values ('Costa Rica')",
                        "insert into facturae (NumeroFactura, numerico1, estado, texto1, texto2, clavedeacceso, mensaje) values (1, 1, 1, '00100001010000000001', '" & Entorno.CarpetaMes & "', '" & New String("7"c, 50) & "', '202 Accepted')")
        EnvioTests.Venta(1, 1, "1")
        Using opciones As New frmOpciones
            Using ventana As New frmConsultaFacturas
                ventana.Show()
                Dim grid As DataGridView = Entorno.Control(Of DataGridView)(ventana, "grid_Facturas")
                ' The stand-in does not know this key, so it answers 404 with no XML reply.
                Assert.Equal({"Consulta ventas", "Respuesta Hacienda"}, Entorno.CerrandoMensajes(Sub() Entorno.Clic(grid, 0)))
            End Using
        End Using
        ' The 404 status still replaces the 202 Accepted that was stored before.
        Assert.Equal("404 Not Found", Entorno.Valor("select mensaje from facturae where NumeroFactura=1"))
    End Sub

    <Fact>
    Sub ConOtraClaveDeHaciendaNoSeEscribeNiGuardaNada()
        ' NuevaBase is used instead of EnvioTests.Base because Emisor creates the FacturaCostaRica
        ' table, so it can run only once per database. Here it runs with a different Hacienda
        ' password, which makes the token request fail.
        Entorno.NuevaBase("insert into facturae (NumeroFactura, numerico1, estado, texto1, clavedeacceso, mensaje) values (1, 1, 1, '00100001010000000001', '" & New String("5"c, 50) & "', '202 Accepted')")
        Entorno.Emisor("otra")
        ' Without a token the query stops before writing anything: the checks below find no reply
        ' files and the stored message unchanged.
        Dim mensajes As List(Of String) = Entorno.CerrandoMensajes(Sub() Call New ConsultaFacturaCR(New String("5"c, 50), "00100001010000000001").Consultar())
        Assert.Equal(2, mensajes.Count)
        Assert.False(File.Exists(Entorno.Archivo("1", False, "_06_jsonRespuestaClave.txt")))
        Assert.False(File.Exists(Entorno.Archivo("1", False, "_07_RespuestaClave.xml")))
        Assert.Equal("202 Accepted", Entorno.Valor("select mensaje from facturae where NumeroFactura=1"))
    End Sub
End Class
