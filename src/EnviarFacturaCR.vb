' Turns one stored sale into a signed electronic invoice or ticket and submits it. The constructor
' reads the sale header, Enviar picks the document kind, and the Crear methods load issuer,
' customer and detail lines, adding the document totals into the class fields. From those fields
' the consecutive number, security code and key are derived. The XML is built and Procesa saves,
' signs, encodes and sends it, then logs the exchange to files and updates the facturae row.
' CrearEmisor must run before the key and Procesa, because it sets the issuer id, credentials and
' certificate fields both read.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Xml
Imports System.Xml.XPath
Imports FirmaXadesNet
Imports Utilidades
Imports FirmaXadesNet.Signature
Imports FirmaXadesNet.Signature.Parameters

''' <summary>
''' Each instance is bound to the one sale number given to the constructor. The totals fields are
''' only added to and never reset, so a second Enviar on the same instance sums the lines again.
''' </summary>
Public Class EnviarFacturaCR

    Private NumeroFactura As String
    ''' <summary>
    ''' Replaced by CreaNumeroSecuencia in CrearFactura or CrearTicket before Procesa uses it as the
    ''' base file name.
    ''' </summary>
    Dim numeroConsecutivo As String = "00199999010000000943"
    Dim codigoSeguridad As String
    ''' <summary>
    ''' Replaced by CreaClave before it is sent and stored as clavedeacceso.
    ''' </summary>
    Dim numeroClave As String = "50602071800310115388888800099010000000943101004382"
    ''' <summary>
    ''' Both credentials are overwritten by CrearEmisor when FacturaCostaRica has a row, and
    ''' getToken reads them.
    ''' </summary>
    Dim usuarioHacienda As String = "USUARIO_HACIENDA_PLACEHOLDER"
    Dim pwdHacienda As String = "PWD_HACIENDA_PLACEHOLDER"
    ''' <summary>
    ''' Certificate file name, relative to the application folder, and its password; both are filled
    ''' by CrearEmisor and used for signing in Procesa.
    ''' </summary>
    Dim NombreCertificado As String
    Dim ClaveCertificado As String
    ''' <summary>
    ''' Per-document totals filled by CrearDetallesVenta and passed in this order to the XML
    ''' builders.
    ''' </summary>
    Private TotalServGravados As Decimal
    Private TotalServExentos As Decimal
    Private TotalMercanciasGravadas As Decimal
    Private TotalMercanciasExentas As Decimal
    Private TotalGravado As Decimal
    Private TotalExento As Decimal
    Private TotalVenta As Decimal
    Private TotalDescuentos As Decimal
    Private TotalVentaNeta As Decimal
    Private TotalImpuesto As Decimal
    Private TotalComprobante As Decimal
    ''' <summary>
    ''' Set by DatosFactura; decides whether monto_linea in the detail table already contains the
    ''' tax.
    ''' </summary>
    Public ImpuestoIncluido As Boolean
    Private FechaVenta As Date
    ''' <summary>
    ''' Kept when the header has no Pago value or no header row is found.
    ''' </summary>
    Private medioPago As String = "01"
    Private condicionVenta As String = "01"
    Private PlazoCredito As String = ""
    Private CodigoCompania As String = "1"
    ''' <summary>
    ''' Overwritten with the issuer's provincia in CrearEmisor before CreaCodigoSeguridad receives
    ''' it.
    ''' </summary>
    Dim localidad As String = "1"
    Dim numeroIdEmisor As String = "3888888000"
    Dim tipoEmisor As String
    ''' <summary>
    ''' Zero when the header has no client; Procesa then sends the request flagged as having no
    ''' receiver.
    ''' </summary>
    Dim codigoCliente As Integer
    Dim numeroReceptor As String = "3555566667"
    Dim tipoReceptor As String
    ''' <summary>
    ''' Field initializers run before the constructor body, so the folder follows the clock at
    ''' construction, not FechaVenta. The month is not zero-padded, so March gives a folder ending
    ''' in -3.
    ''' </summary>
    Dim ruta As String = Application.StartupPath + "\FacturaE\" + Now.Year.ToString + "-" + Now.Month.ToString
    Dim esBoleta As Boolean = False

    ''' <summary>
    ''' _esboleta selects the *_1 header and detail tables and the ticket path in Enviar; the header
    ''' must be loaded here before any Crear step reads FechaVenta or codigoCliente.
    ''' </summary>
    Sub New(ByVal numero As String, _esboleta As Boolean)
        bd = ConexionBD.AbrirConexionXTipoPrograma(tipo_programa)
        con = bd._conexion
        NumeroFactura = numero
        esBoleta = _esboleta

        ' File.Exists returns False for a directory, so CreateDirectory runs on every
        ' construction; it leaves an existing folder as it is.
        If IO.File.Exists(Application.StartupPath + "\FacturaE") = False Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\FacturaE")
        End If
        If IO.File.Exists(ruta) = False Then
            My.Computer.FileSystem.CreateDirectory(ruta)
        End If
        DatosFactura()
    End Sub

    ''' <summary>
    ''' Reads the first header row for the sale. If there is none, the date, client and payment
    ''' fields keep their defaults: the default Date value, client 0 and medioPago 01.
    ''' </summary>
    Sub DatosFactura()
        Dim tablaCabecera As String = "cabecera_factura"
        If esBoleta Then tablaCabecera = "cabecera_factura_1"
        Dim TotalFactura As Double = 0
        Dim sql As String = "select * from " & tablaCabecera & " where numero=" & NumeroFactura
        Dim dr As OleDb.OleDbDataReader = bd.ConsultaBD(sql)
        If dr.Read Then
            ' IIf evaluates both branches but only the chosen one is converted, so a null fecha
            ' falls back to the current time.
            FechaVenta = IIf(IsDBNull(dr("fecha")), Date.Now, dr("fecha"))
            codigoCliente = IIf(IsDBNull(dr("cliente")), 0, dr("cliente"))
            ' Any nonzero ImpuestoIncluido value counts as tax included.
            ImpuestoIncluido = IIf(dr("ImpuestoIncluido") = 0, False, True)
            TotalFactura = IIf(IsDBNull(dr("total")), 0, dr("total"))
            If Not IsDBNull(dr("Pago")) Then
                ' Pago 1 maps to 01, 2 to 02 and every other non-null value to 99; for example
                ' Pago 3 sends 99.
                Select Case dr("Pago")
                    Case 1
                        medioPago = "01"
                    Case 2
                        medioPago = "02"
                    Case Else
                        medioPago = "99"
                End Select
            End If
        End If
        dr.Close()
    End Sub
    Sub Enviar()
        If esBoleta = False Then
            CrearFactura()
        Else
            CrearTicket()
        End If
    End Sub
    ''' <summary>
    ''' The emitter is created first because it sets numeroIdEmisor and localidad, which the key
    ''' steps below read. The receptor step sets numeroReceptor and tipoReceptor for Procesa.
    ''' Exceptions reach the caller here, unlike in CrearTicket.
    ''' </summary>
    Sub CrearFactura()
        Dim emisor As EmisorCR = CrearEmisor()
        Dim receptor As ReceptorCR = CrearReceptor()
        Dim detallesVentaDS As DataSet = CrearDetallesVenta()

        ' The third argument is 01 here and 04 for tickets; the sale number feeds the sequence.
        numeroConsecutivo = CreaNumeroSecuencia("1", "1", "01", NumeroFactura)
        codigoSeguridad = CreaCodigoSeguridad(CodigoCompania, localidad, "1", FechaVenta, NumeroFactura)
        ' Day, month and two-digit year come zero-padded from FechaVenta, so a sale on the seventh
        ' of the month passes 07.
        numeroClave = CreaClave("506", FechaVenta.ToString("dd"), FechaVenta.ToString("MM"), FechaVenta.ToString("yy"), numeroIdEmisor, numeroConsecutivo, "1", codigoSeguridad)

        Dim fe As New FacturaElectronicaCR(numeroConsecutivo, numeroClave, emisor, _
                            receptor, condicionVenta, PlazoCredito, medioPago, detallesVentaDS, _
                            "CRC", "1.00000", TotalServGravados, TotalServExentos, _
                            TotalMercanciasGravadas, TotalMercanciasExentas, TotalGravado, _
                            TotalExento, TotalVenta, TotalDescuentos, TotalVentaNeta, TotalImpuesto, _
                            TotalComprobante, "DGT-R-48-2016", "07-10-2016 01:00:00")

        Dim xml As XmlDocument = fe.CreaXMLFacturaElectronica()
        ' Writes an extra unsigned copy to the application folder itself; Procesa writes another
        ' one into ruta.
        xml.Save(Application.StartupPath + "\" + numeroConsecutivo + "_01_SF.xml")
        Procesa(xml)

    End Sub

    ''' <summary>
    ''' Same steps as CrearFactura, but no receiver object is built. CrearReceptor is not called, so
    ''' numeroReceptor and tipoReceptor keep their current values when Procesa reads them. Any
    ''' exception, including one rethrown by getToken, ends in a message box and does not reach the
    ''' caller.
    ''' </summary>
    Sub CrearTicket()
        Try
            Dim emisor As EmisorCR = CrearEmisor()
            Dim detallesVentaDS As DataSet = CrearDetallesVenta()

            numeroConsecutivo = CreaNumeroSecuencia("1", "1", "04", NumeroFactura)
            codigoSeguridad = CreaCodigoSeguridad(CodigoCompania, localidad, "1", FechaVenta, NumeroFactura)
            numeroClave = CreaClave("506", FechaVenta.ToString("dd"), FechaVenta.ToString("MM"), FechaVenta.ToString("yy"), numeroIdEmisor, numeroConsecutivo, "1", codigoSeguridad)

            Dim ticket As New TiqueteElectronicoCR(numeroConsecutivo, numeroClave, emisor, _
                                           condicionVenta, PlazoCredito, medioPago, detallesVentaDS, _
                                           "CRC", "1.00000", TotalServGravados, TotalServExentos, _
                                           TotalMercanciasGravadas, TotalMercanciasExentas, TotalGravado, _
                                           TotalExento, TotalVenta, TotalDescuentos, TotalVentaNeta, TotalImpuesto, _
                                           TotalComprobante, "DGT-R-48-2016", "07-10-2016 01:00:00")
            Dim xml As XmlDocument = ticket.CreaXMLFacturaElectronica()
            Procesa(xml)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works on files in ruta named from numeroConsecutivo: _01_SF unsigned, _02_Firmado signed,
    ''' _03 and _04 JSON, _05 response. Each step reads what an earlier one left, so their order
    ''' can't change.
    ''' </summary>
    Sub Procesa(xmlFactura As XmlDocument)

        'Grabamos xml de factura electronica sin firmar 
        Dim RutaArchivo = ruta & "\"
        Dim NombreArchivo = numeroConsecutivo
        xmlFactura.Save(RutaArchivo & NombreArchivo & "_01_SF.xml")
        ' Rewrites the same file through an XmlTextWriter with UTF-8 and no byte order mark,
        ' replacing what Save just wrote.
        Dim xmlsf As New XmlTextWriter(RutaArchivo & NombreArchivo & "_01_SF.xml", New System.Text.UTF8Encoding(False))
        xmlFactura.WriteTo(xmlsf)
        xmlsf.Close()

        'Firmamos XML
        Dim rutaCertificado As String = Application.StartupPath + "\" & NombreCertificado
        Dim xadesX As New Firma
        ' Receives the base path without a suffix; the load below expects the signed result at
        ' that base plus _02_Firmado.xml.
        xadesX.FirmaXML_Xades(RutaArchivo & NombreArchivo, rutaCertificado, False, ClaveCertificado)

        'Consumir servicio web
        Dim xmlFirmadoDoc As XmlDocument = New XmlDocument()
        xmlFirmadoDoc.Load(RutaArchivo & NombreArchivo & "_02_Firmado.xml")

        'armamos la comunicacion
        Dim emisor As New Emisor With {.numeroIdentificacion = numeroIdEmisor, .TipoIdentificacion = tipoEmisor}
        Dim receptor As New Receptor
        ' A client code above zero sends the receiver identification; otherwise the receiver is
        ' flagged as absent.
        If codigoCliente > 0 Then
            receptor = New Receptor With {.numeroIdentificacion = numeroReceptor, .TipoIdentificacion = tipoReceptor}
        Else
            receptor.sinReceptor = True
        End If

        ' The date has a literal T and a +hh:mm offset from zzz. The signed XML text goes through
        ' EncodeStrToBase64 before it is placed in comprobanteXml.
        Dim recepcion As New Recepcion With {.emisor = emisor, .receptor = receptor, .clave = numeroClave, .fecha = FechaVenta.ToString("yyyy-MM-ddTHH:mm:sszzz"), .comprobanteXml = EncodeStrToBase64(xmlFirmadoDoc.OuterXml)}
        xmlFirmadoDoc = Nothing

        ' getToken rethrows on failure, so nothing is sent or logged and the facturae row is not
        ' updated.
        Dim token As String = getToken()

        Dim comunicacion As New Comunicacion

        comunicacion.EnvioDatos(token, recepcion)

        Dim streamWriter As New StreamWriter(RutaArchivo & NombreArchivo & "_03_jsonEnvio.txt")
        streamWriter.Write(comunicacion.jsonEnvio)
        streamWriter.Close()

        streamWriter = New StreamWriter(RutaArchivo & NombreArchivo & "_04_jsonRespuesta.txt")
        streamWriter.Write(comunicacion.jsonRespuesta)
        streamWriter.Close()

        ' When no response XML came back, an empty marker file records that.
        If Not IsNothing(comunicacion.xmlRespuesta) Then
            comunicacion.xmlRespuesta.Save(RutaArchivo & NombreArchivo & "_05_RESP.xml")
        Else
            streamWriter = New StreamWriter(RutaArchivo & NombreArchivo & "_05_RESP_SinRespuesta.txt")
            streamWriter.Write("")
            streamWriter.Close()
        End If
        ' Sets estado 1 and stores the folder, consecutive number, key and response message.
        ' Single quotes are doubled in the folder and the message so the SQL literals stay intact.
        bd.GrabacionBD("update facturae set estado=1, texto2='" & Replace(RutaArchivo, "'", "''") & "', texto1='" & numeroConsecutivo & "', clavedeacceso ='" & numeroClave & "', mensaje='" & Replace(comunicacion.mensajeRespuesta, "'", "''") & "'  where numerofactura=" & NumeroFactura)

    End Sub

    ''' <summary>
    ''' Shows the failure to the user and rethrows, so callers still see the exception.
    ''' </summary>
    Function getToken() As String

        Try
            Dim TokenHc As New TokenHacienda

            TokenHc.GetTokenHacienda(usuarioHacienda, pwdHacienda)

            Return TokenHc.accessToken

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Reads the first row of FacturaCostaRica, replacing nulls with empty strings, and copies
    ''' identity, location, credentials and certificate data into fields that later steps read.
    ''' Returns Nothing and leaves those fields unchanged when the table is empty.
    ''' </summary>
    Private Function CrearEmisor() As EmisorCR
        Dim emisor As EmisorCR = Nothing

        Dim sql As String = "select * from FacturaCostaRica"
        Dim dr As OleDb.OleDbDataReader = bd.ConsultaBD(sql)
        If dr.Read Then
            emisor = New EmisorCR(IIf(IsDBNull(dr("nombre")), "", dr("nombre")),
                                    IIf(IsDBNull(dr("TipoId")), "", dr("TipoId")),
                                    IIf(IsDBNull(dr("NumeroId")), "", dr("NumeroId")),
                                    IIf(IsDBNull(dr("provincia")), "", dr("provincia")),
                                    IIf(IsDBNull(dr("canton")), "", dr("canton")),
                                    IIf(IsDBNull(dr("distrito")), "", dr("distrito")),
                                    IIf(IsDBNull(dr("barrio")), "", dr("barrio")),
                                    IIf(IsDBNull(dr("OtrasSenas")), "", dr("OtrasSenas")),
                                    IIf(IsDBNull(dr("CodPais")), "", dr("CodPais")),
                                    IIf(IsDBNull(dr("telefono")), "", dr("telefono")),
                                    IIf(IsDBNull(dr("email")), "", dr("email")))
            localidad = IIf(IsDBNull(dr("provincia")), "", dr("provincia"))
            numeroIdEmisor = IIf(IsDBNull(dr("NumeroId")), "", dr("NumeroId"))
            tipoEmisor = IIf(IsDBNull(dr("TipoId")), "", dr("TipoId"))
            usuarioHacienda = IIf(IsDBNull(dr("UsuarioHacienda")), "", dr("UsuarioHacienda"))
            pwdHacienda = IIf(IsDBNull(dr("PwdHacienda")), "", dr("PwdHacienda"))
            NombreCertificado = IIf(IsDBNull(dr("NombreCertificado")), "", dr("NombreCertificado"))
            ClaveCertificado = IIf(IsDBNull(dr("ClaveCertificado")), "", dr("ClaveCertificado"))
        End If
        dr.Close()

        Return emisor

    End Function

    ''' <summary>
    ''' Looks up the client by codigoCliente. A missing row yields the generic receiver with type
    ''' 02. A found row gives type 01 with nif, phone and email, and fixed values replace any nulls.
    ''' </summary>
    Private Function CrearReceptor() As ReceptorCR
        Dim receptor As ReceptorCR = Nothing
        Dim sql As String = "select * from clientes where codigo = " & codigoCliente
        Dim dr As OleDb.OleDbDataReader = bd.ConsultaBD(sql)
        If dr.Read Then
            numeroReceptor = IIf(IsDBNull(dr("nif")), "3555566667", dr("nif"))
            tipoReceptor = "01"
            ' An empty nif falls back to the same fixed number as a null one.
            If numeroReceptor.Length < 1 Then numeroReceptor = "3555566667"
            ' Trim drops the joining space when either name part is empty, for example when
            ' apellidos is null.
            Dim nombreCliente As String = IIf(IsDBNull(dr("nombre")), "", dr("nombre")) & " " & IIf(IsDBNull(dr("apellidos")), "", dr("apellidos"))

            receptor = New ReceptorCR(nombreCliente.Trim,
                                    tipoReceptor,
                                    numeroReceptor,
                                    "506",
                                    IIf(IsDBNull(dr("telefono1")), "88888888", dr("telefono1")),
                                    IIf(IsDBNull(dr("Email")), "yy@yy.com", dr("Email")))
        Else
            tipoReceptor = "02"
            receptor = New ReceptorCR("CLiente Generico", "02", "3555566667", "506", "88888888", "yy@yy.com")
        End If
        dr.Close()
        Return receptor

    End Function

    ''' <summary>
    ''' Builds an untyped detail table with one row per stored line, numbered from 1, and adds into
    ''' the totals fields. Those totals assume they start at zero.
    ''' </summary>
    Private Function CrearDetallesVenta() As DataSet
        Dim tablaDetalle As String = "detalle_factura"
        If esBoleta = True Then tablaDetalle = "detalle_factura_1"
        Dim detallesventa As New DataSet
        Dim tabla As DataTable = detallesventa.Tables.Add("detalle")
        tabla.Columns.Add("numero_linea")
        tabla.Columns.Add("articulo_tipo")
        tabla.Columns.Add("articulo_codigo")
        tabla.Columns.Add("cantidad")
        tabla.Columns.Add("unidad_medida")
        tabla.Columns.Add("detalle_articulo")
        tabla.Columns.Add("precio_unitario")
        tabla.Columns.Add("monto_total")
        tabla.Columns.Add("monto_descuento")
        tabla.Columns.Add("naturaleza_descuento")
        tabla.Columns.Add("sub_total")
        tabla.Columns.Add("impuesto_codigo")
        tabla.Columns.Add("impuesto_tarifa")
        tabla.Columns.Add("impuesto_monto")
        tabla.Columns.Add("monto_linea")

        Dim linea As Integer = 1
        Dim sql As String = "select * from " & tablaDetalle & " where num_factura=" & NumeroFactura
        Dim dr As OleDb.OleDbDataReader = bd.ConsultaBD(sql)
        While dr.Read
            Dim linDet As DataRow = tabla.NewRow
            linDet("numero_linea") = linea
            ' Each line makes two extra productos_facturae lookups, one for the product type and
            ' one for the tax code.
            linDet("articulo_tipo") = ObtenerTipoProducto(dr("codigo"))
            linDet("articulo_codigo") = dr("codigo")
            linDet("cantidad") = dr("unidades")
            linDet("unidad_medida") = "Unid"
            linDet("detalle_articulo") = dr("Producto")
            linDet("precio_unitario") = dr("precio_unit")
            ' Example: precio_unit 1000 and unidades 5 give monto_total 5000; with descuento 500,
            ' sub_total is 4500.
            linDet("monto_total") = dr("precio_unit") * dr("unidades")
            linDet("monto_descuento") = dr("descuento")
            linDet("naturaleza_descuento") = "Descuento al cliente"
            linDet("sub_total") = (dr("precio_unit") * dr("unidades")) - dr("Descuento")
            linDet("impuesto_codigo") = ObtenerCodigoImpuesto(dr("codigo"))
            linDet("impuesto_tarifa") = dr("TipoImpuesto")
            linDet("impuesto_monto") = dr("impuesto")
            ' With tax included, the line amount is the sub_total. Otherwise impuesto is added:
            ' 4500 + 650 = 5150.
            linDet("monto_linea") = IIf(ImpuestoIncluido, (dr("precio_unit") * dr("unidades")) - dr("Descuento"), (dr("precio_unit") * dr("unidades")) - dr("Descuento") + dr("impuesto"))

            ' The totals add the stored precio column, not precio_unit times unidades. Tipo_venta
            ' S counts as a service and anything else as goods; a tipoImpuesto above zero counts
            ' as taxed.
            If dr("Tipo_venta") = "S" Then
                If dr("tipoImpuesto") > 0 Then
                    TotalServGravados += dr("precio")
                Else
                    TotalServExentos += dr("precio")
                End If
            Else
                If dr("tipoImpuesto") > 0 Then
                    TotalMercanciasGravadas += dr("precio")
                Else
                    TotalMercanciasExentas += dr("precio")
                End If
            End If

            TotalDescuentos += dr("descuento")
            TotalImpuesto += dr("impuesto")
            tabla.Rows.Add(linDet)
            linea = linea + 1
        End While
        dr.Close()
        ' Example: taxed 3000 and exempt 2000 give TotalVenta 5000. Discounts of 500 give a net of
        ' 4500, and tax of 390 gives TotalComprobante 4890.
        TotalGravado = TotalServGravados + TotalMercanciasGravadas
        TotalExento = TotalMercanciasExentas + TotalServExentos
        TotalVenta = TotalGravado + TotalExento
        TotalVentaNeta = TotalVenta - TotalDescuentos
        TotalComprobante = TotalVentaNeta + TotalImpuesto

        Return detallesventa
    End Function


    ''' <summary>
    ''' Returns the first two characters of texto1 for the product, or 04 when there is no row or
    ''' the value is null; a texto1 of 0123 yields 01.
    ''' </summary>
    Function ObtenerTipoProducto(cod As Long) As String
        Dim tipo As String = "04"
        Dim sql As String = "select * from productos_facturae where codigoProducto = " & cod
        Dim dr As OleDb.OleDbDataReader = bd.ConsultaBD(sql)
        If dr.Read Then
            tipo = IIf(IsDBNull(dr("texto1")), "04", dr("texto1"))
        End If
        dr.Close()
        If tipo.Length > 2 Then tipo = tipo.Substring(0, 2)
        Return tipo
    End Function

    ''' <summary>
    ''' Same lookup as ObtenerTipoProducto but on texto2, defaulting to 01 and cut to two
    ''' characters.
    ''' </summary>
    Function ObtenerCodigoImpuesto(cod As Long) As String
        Dim tipo As String = "01"
        Dim sql As String = "select * from productos_facturae where codigoProducto = " & cod
        Dim dr As OleDb.OleDbDataReader = bd.ConsultaBD(sql)
        If dr.Read Then
            tipo = IIf(IsDBNull(dr("texto2")), "01", dr("texto2"))
        End If
        dr.Close()
        If tipo.Length > 2 Then tipo = tipo.Substring(0, 2)
        Return tipo
    End Function

End Class
