Imports Newtonsoft.Json.Linq

''' <summary>
''' Pending sales sent with EnviarFacturaCR, and the rules that build their documents.
''' </summary>
<Collection("Programa")>
Public Class EnvioTests

    ''' <summary>
    ''' This writes a sale header. tabla selects cabecera_factura or cabecera_factura_1, the table
    ''' the ticket tests use. pago is inserted unquoted, so "null" stores a null, and total and tax
    ''' are left at 0.
    ''' </summary>
    Friend Shared Sub Venta(numero As Integer, cliente As Integer, pago As String, Optional impuestoIncluido As Integer = 0, Optional tabla As String = "", Optional fecha As String = "2026-12-15 10:30:00")
        Entorno.Ejecutar($"insert into cabecera_factura{tabla} (numero, fecha, cliente, total, impuesto, ImpuestoIncluido, Pago) values ({numero}, '{fecha}', {cliente}, 0, 0, {impuestoIncluido}, {pago})")
    End Sub

    ''' <summary>
    ''' This writes a detail line by position, with units × precio as the last value (for example 2
    ''' × 500 = 1000). tipo M or S decides whether the line counts as goods or services in the
    ''' totals.
    ''' </summary>
    Friend Shared Sub Linea(numero As Integer, codigo As Integer, unidades As Integer, precio As Integer, descuento As Integer, tarifa As Integer, impuesto As Integer, tipo As String, Optional tabla As String = "")
        Entorno.Ejecutar($"insert into detalle_factura{tabla} values ({numero}, {codigo}, 'Producto {codigo}', {unidades}, {precio}, {descuento}, {tarifa}, {impuesto}, '{tipo}', {unidades * precio})")
    End Sub

    ''' <summary>
    ''' This builds fresh databases with the given rows, the issuer and two clients. Client 1 has a
    ''' nif, and client 2 has an empty one.
    ''' </summary>
    Friend Shared Sub Base(ParamArray filas As String())
        Entorno.NuevaBase(filas)
        Entorno.Emisor()
        Entorno.Ejecutar("insert into clientes (codigo, nombre, apellidos, nif, telefono1, Email) values (1, 'Ana', 'Mora', '112340567', '88881111', 'ana@prueba.cr'), (2, 'Luis', 'Solis', '', '88882222', 'luis@prueba.cr')")
    End Sub

    <Fact>
    Sub UnaFacturaEnviada()
        Base("insert into facturae (NumeroFactura, numerico1, estado) values (1, 1, 0)")
        ' Today's date and time, so that the stand-in has not received this key from another test.
        Dim fecha As Date = Now
        Venta(1, 1, "1", fecha:=fecha.ToString("yyyy-MM-dd HH:mm:ss"))
        Linea(1, 10, 2, 500, 0, 13, 130, "M")
        Entorno.Enviar("1", False)

        ' Each stage of the sending leaves one file, named by the consecutive number plus a
        ' suffix, in the month folder.
        For Each sufijo As String In {"_01_SF.xml", "_02_Firmado.xml", "_03_jsonEnvio.txt", "_04_jsonRespuesta.txt", "_05_RESP_SinRespuesta.txt"}
            Assert.True(File.Exists(Entorno.Archivo("1", False, sufijo)), sufijo)
        Next
        ' estado 1 marks the sale as sent. texto1 holds its consecutive, and texto2 holds the
        ' month folder ending in a backslash.
        Assert.Equal(1L, Entorno.Valor("select estado from facturae where NumeroFactura=1"))
        Assert.Equal("00100001010000000001", Entorno.Valor("select texto1 from facturae where NumeroFactura=1"))
        Assert.EndsWith("FacturaE\" & Now.Year & "-" & Now.Month & "\", Entorno.Valor("select texto2 from facturae where NumeroFactura=1"))
        Assert.StartsWith("202", Entorno.Valor("select mensaje from facturae where NumeroFactura=1"))
        Dim clave As String = Entorno.Valor("select clavedeacceso from facturae where NumeroFactura=1")
        ' The key traces as 506, the sale date as ddMMyy, the issuer id padded to 12, consecutive
        ' 00100001010000000001, the digit 1, then eight code digits.
        Assert.Matches("^506" & fecha.ToString("ddMMyy") & "003101123456001000010100000000011[0-9]{8}$", clave)

        ' A separate query confirms that the server accepted the very key the sending stored.
        Dim token As New TokenHacienda
        token.GetTokenHacienda(Entorno.Usuario, Entorno.Clave)
        Dim consulta As New Comunicacion
        consulta.ConsultaEstatus(token.accessToken, clave)
        Assert.Equal("aceptado", consulta.mensajeRespuesta)
    End Sub

    <Fact>
    Sub UnTiqueteEnviadoSinReceptor()
        ' Sale 2 is in the _1 tables with client 0. esBoleta True makes Enviar build a ticket,
        ' with type 04 in its consecutive and file names.
        Base("insert into facturae (NumeroFactura, numerico1, estado) values (2, 2, 0)")
        Venta(2, 0, "2", tabla:="_1")
        Linea(2, 10, 1, 1000, 0, 13, 130, "M", "_1")
        Dim tiquete As XmlDocument = Entorno.Enviar("2", True)

        Assert.Equal("TiqueteElectronico", tiquete.DocumentElement.Name)
        Assert.Equal("1000.00000", Entorno.Texto(tiquete, "TotalVenta"))
        ' A ticket's envelope carries no receptor, just as the ticket carries none.
        Assert.Null(JObject.Parse(File.ReadAllText(Entorno.Archivo("2", True, "_03_jsonEnvio.txt")))("receptor"))
        Assert.Equal(1L, Entorno.Valor("select estado from facturae where NumeroFactura=2"))
        Assert.Equal("00100001040000000002", Entorno.Valor("select texto1 from facturae where NumeroFactura=2"))
    End Sub

    <Fact>
    Sub LaVentanaListaLasPendientesYMarcaTodas()
        ' Sale 3 has estado 1, so it counts as already sent, and sale 2 is only in the ticket
        ' tables. That leaves sale 1 as the only pending invoice.
        Base("insert into configuracionregional (nombre) values ('Costa Rica')",
             "insert into facturae (NumeroFactura, numerico1, estado) values (1, 1, 0), (3, 1, 1), (2, 2, 0)")
        Venta(1, 1, "1")
        Venta(3, 1, "1")
        Venta(2, 0, "2", tabla:="_1")
        Using opciones As New frmOpciones
            Using ventana As New frmEnvioFactura
                ventana.Show()
                Dim grid As DataGridView = Entorno.Control(Of DataGridView)(ventana, "grid_Facturas")
                Assert.Equal({"1"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(fila) fila.Cells("Numero").Value.ToString))
                ' Marking all sets Enviar to SI on each row, puts the count of marked rows in
                ' txtEmailsSeleccionados, and shows the send button.
                Entorno.Control(Of CheckBox)(ventana, "chkMarcarTodos").Checked = True
                Assert.Equal("SI", grid.Rows(0).Cells("Enviar").Value)
                Assert.Equal("1", Entorno.Control(Of TextBox)(ventana, "txtEmailsSeleccionados").Text)
                Assert.True(Entorno.Control(Of Button)(ventana, "cmdEnviarEmail").Visible)

                ' btnTicket switches the grid to the _1 tables, where sale 2 is listed with type
                ' Ticket.
                Entorno.Control(Of Button)(ventana, "btnTicket").PerformClick()
                Assert.Equal({"2"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(fila) fila.Cells("Numero").Value.ToString))
                Assert.Equal("Ticket", grid.Rows(0).Cells("Tipo").Value)
            End Using
        End Using
    End Sub

    <Fact>
    Sub LaVentanaEnviaCadaVentaMarcadaUnaSolaVez()
        Base("insert into configuracionregional (nombre) values ('Costa Rica')",
             "insert into facturae (NumeroFactura, numerico1, estado) values (5, 1, 0), (6, 1, 0)")
        ' Today's date and time, so that the stand-in has not received these keys from another test.
        Venta(5, 1, "1", fecha:=Now.ToString("yyyy-MM-dd HH:mm:ss"))
        Venta(6, 1, "1", fecha:=Now.ToString("yyyy-MM-dd HH:mm:ss"))
        Using opciones As New frmOpciones
            Using ventana As New frmEnvioFactura
                ventana.Show()
                Dim grid As DataGridView = Entorno.Control(Of DataGridView)(ventana, "grid_Facturas")
                Dim enviar As Button = Entorno.Control(Of Button)(ventana, "cmdEnviarEmail")
                ' The click on the first row marks sale 5 alone for sending.
                Entorno.Clic(grid, 0)
                ' Enviar and Tickets, pressed while the send runs, are not taken.
                Using reloj As New Timer With {.Interval = 100}
                    AddHandler reloj.Tick, Sub()
                                               enviar.PerformClick()
                                               Entorno.Control(Of Button)(ventana, "btnTicket").PerformClick()
                                           End Sub
                    reloj.Start()
                    ' PerformClick runs the send handler before returning, so the timer is
                    ' disposed before the checks below.
                    enviar.PerformClick()
                End Using
                ' Only sale 5 was sent: sale 6 stays listed and no row is marked any more.
                Assert.Equal({"6"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(fila) fila.Cells("Numero").Value.ToString))
                Assert.Equal("0", Entorno.Control(Of TextBox)(ventana, "txtEmailsSeleccionados").Text)

                ' Sale 6 is sent now, and the grid is expected to be reloaded empty afterwards.
                Entorno.Clic(grid, 0)
                enviar.PerformClick()
                Assert.Equal(0, grid.Rows.Count)
            End Using
        End Using
        ' Each key reached the server once. A second sending of the same key would get 400, as
        ' ComunicacionTests shows, so a 202 here means it was not sent twice.
        Assert.StartsWith("202", Entorno.Valor("select mensaje from facturae where NumeroFactura=5"))
        Assert.StartsWith("202", Entorno.Valor("select mensaje from facturae where NumeroFactura=6"))
    End Sub

    <Fact>
    Sub MedioDePagoSegunPago()
        Base()
        ' Sale numbers follow the position, 1 to 4, and "null" goes into Pago unquoted.
        For Each pago In {"1", "2", "5", "null"}
            Venta(Array.IndexOf({"1", "2", "5", "null"}, pago) + 1, 1, pago)
        Next
        ' Pago 1 maps to 01, 2 maps to 02, 5 maps to 99, and a null pago maps to 01.
        Assert.Equal({"01", "02", "99", "01"}, {"1", "2", "3", "4"}.Select(Function(numero) Entorno.Texto(Entorno.Enviar(numero, False), "MedioPago")))
    End Sub

    <Fact>
    Sub ReceptorDelClienteConSuNifOElGenerico()
        Base()
        Venta(1, 1, "1")
        Venta(2, 2, "1")
        Venta(3, 99, "1")
        ' Each call sends the sale and returns the first Receptor element of the unsigned
        ' document.
        Dim receptor = Function(numero As String) CType(Entorno.Enviar(numero, False).GetElementsByTagName("Receptor")(0), XmlElement)

        Dim conNif As XmlElement = receptor("1")
        Assert.Equal("Ana Mora", conNif("Nombre").InnerText)
        Assert.Equal("01", conNif("Identificacion")("Tipo").InnerText)
        Assert.Equal("112340567", conNif("Identificacion")("Numero").InnerText)
        Assert.Equal("88881111", conNif("Telefono")("NumTelefono").InnerText)
        ' Client 2's empty nif is replaced by the generic identification number.
        Assert.Equal("3555566667", receptor("2")("Identificacion")("Numero").InnerText)
        ' Client 99 does not exist, so the generic receptor is used with type 02, and the JSON
        ' envelope carries that type too.
        Dim generico As XmlElement = receptor("3")
        Assert.Equal("CLiente Generico", generico("Nombre").InnerText)
        Assert.Equal("02", generico("Identificacion")("Tipo").InnerText)
        Assert.Equal("3555566667", generico("Identificacion")("Numero").InnerText)
        Assert.Equal("02", JObject.Parse(File.ReadAllText(Entorno.Archivo("3", False, "_03_jsonEnvio.txt")))("receptor")("tipoIdentificacion").ToString)
    End Sub

    <Fact>
    Sub TotalesDeLineaYDelResumen()
        Base()
        Venta(1, 1, "1")
        ' The four lines trace as follows. Services: 2 × 500 = 1000 taxed and 300 exempt. Goods:
        ' 2000 taxed with a 100 discount, and 3 × 100 = 300 exempt. Gravado is 1000 + 2000 = 3000,
        ' exento is 600, venta is 3600, and neta is 3500. Tax is 130 + 247 = 377, so the total is
        ' 3877.
        Linea(1, 10, 2, 500, 0, 13, 130, "S")
        Linea(1, 20, 1, 300, 0, 0, 0, "S")
        Linea(1, 30, 1, 2000, 100, 13, 247, "M")
        Linea(1, 40, 3, 100, 0, 0, 0, "M")
        Venta(2, 1, "1", impuestoIncluido:=1)
        Linea(2, 10, 2, 565, 30, 13, 130, "M")

        Dim factura As XmlDocument = Entorno.Enviar("1", False)
        Dim lineas As XmlNodeList = factura.GetElementsByTagName("LineaDetalle")
        Assert.Equal("1130.00000", lineas(0)("MontoTotalLinea").InnerText)
        Assert.Equal("1900.00000", lineas(2)("SubTotal").InnerText)
        ' The third line's subtotal is 2000 − 100 = 1900, and adding its tax of 247 gives 2147.
        Assert.Equal("2147.00000", lineas(2)("MontoTotalLinea").InnerText)
        Dim esperado As New Dictionary(Of String, String) From {
            {"TotalServGravados", "1000"}, {"TotalServExentos", "300"}, {"TotalMercanciasGravadas", "2000"}, {"TotalMercanciasExentas", "300"},
            {"TotalGravado", "3000"}, {"TotalExento", "600"}, {"TotalVenta", "3600"}, {"TotalDescuentos", "100"}, {"TotalVentaNeta", "3500"},
            {"TotalImpuesto", "377"}, {"TotalComprobante", "3877"}}
        For Each total In esperado
            Assert.Equal(total.Value & ".00000", Entorno.Texto(factura, total.Key))
        Next

        ' Sale 2 has ImpuestoIncluido 1, and its line total of 1100 equals 2 × 565 less the 30
        ' discount.
        Assert.Equal("1100.00000", Entorno.Texto(Entorno.Enviar("2", False), "MontoTotalLinea"))
    End Sub

    <Fact>
    Sub TipoDeProductoYCodigoDeImpuesto()
        ' productos_facturae overrides values by product code: the first two characters of texto1
        ' give the type, and those of texto2 give the tax code. Product 40 with nulls and product
        ' 10 with no row get 04 and 01.
        Base("insert into productos_facturae (codigoProducto, texto1, texto2) values (30, '02x', '07abc'), (40, null, null)")
        Venta(1, 1, "1")
        Linea(1, 10, 1, 100, 0, 13, 13, "M")
        Linea(1, 30, 1, 100, 0, 13, 13, "M")
        Linea(1, 40, 1, 100, 0, 13, 13, "M")
        Dim lineas As XmlNodeList = Entorno.Enviar("1", False).GetElementsByTagName("LineaDetalle")
        Assert.Equal({"04", "02", "04"}, lineas.Cast(Of XmlElement).Select(Function(linea) linea("Codigo")("Tipo").InnerText))
        Assert.Equal({"01", "07", "01"}, lineas.Cast(Of XmlElement).Select(Function(linea) linea("Impuesto")("Codigo").InnerText))
    End Sub
End Class
