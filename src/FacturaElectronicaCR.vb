Imports System.Globalization
Imports System.Xml

''' <summary>
''' The v4.2 FacturaElectronica of a sale: the issuer, the customer, the lines of the detail table
''' that EnviarFacturaCR.CrearDetallesVenta fills and the summary totals. TiqueteElectronicoCR is
''' the same document without the customer.
''' </summary>
Public Class FacturaElectronicaCR
    ''' <summary>
    ''' Protected so that TiqueteElectronicoCR can replace the root name and namespace. Both are
    ''' read only when the XML is built, and Agregar creates every element, down to the deepest, in
    ''' espacio.
    ''' </summary>
    Protected raiz As String = "FacturaElectronica"
    Protected espacio As String = "https://tribunet.hacienda.go.cr/docs/esquemas/2017/v4.2/facturaElectronica"
    Dim consecutivo, clave, condicionVenta, plazoCredito, medioPago, moneda, tipoCambio, resolucion, fechaResolucion As String
    Dim emisor As EmisorCR
    Dim receptor As ReceptorCR
    Dim detalles As DataSet
    Dim totales() As Decimal
    ''' <summary>
    ''' Paired by position with totales: totales(i) is written under nombresTotales(i), so both must
    ''' keep the same eleven entries in the same order.
    ''' </summary>
    ReadOnly nombresTotales() As String = {"TotalServGravados", "TotalServExentos", "TotalMercanciasGravadas", "TotalMercanciasExentas", "TotalGravado", "TotalExento", "TotalVenta", "TotalDescuentos", "TotalVentaNeta", "TotalImpuesto", "TotalComprobante"}

    Sub New(_consecutivo As String, _clave As String, _emisor As EmisorCR, _receptor As ReceptorCR, _condicionVenta As String, _plazoCredito As String, _medioPago As String, _detalles As DataSet,
            _moneda As String, _tipoCambio As String, totalServGravados As Decimal, totalServExentos As Decimal, totalMercanciasGravadas As Decimal, totalMercanciasExentas As Decimal,
            totalGravado As Decimal, totalExento As Decimal, totalVenta As Decimal, totalDescuentos As Decimal, totalVentaNeta As Decimal, totalImpuesto As Decimal,
            totalComprobante As Decimal, _resolucion As String, _fechaResolucion As String)
        consecutivo = _consecutivo
        clave = _clave
        emisor = _emisor
        receptor = _receptor
        condicionVenta = _condicionVenta
        plazoCredito = _plazoCredito
        medioPago = _medioPago
        detalles = _detalles
        moneda = _moneda
        tipoCambio = _tipoCambio
        ' Built in the order of nombresTotales. For example, totalVentaNeta lands at index 8,
        ' which matches the name TotalVentaNeta at index 8.
        totales = {totalServGravados, totalServExentos, totalMercanciasGravadas, totalMercanciasExentas, totalGravado, totalExento, totalVenta, totalDescuentos, totalVentaNeta, totalImpuesto, totalComprobante}
        resolucion = _resolucion
        fechaResolucion = _fechaResolucion
    End Sub

    ''' <summary>
    ''' The elements follow the order of the v4.2 schema. A line without discount has no
    ''' MontoDescuento and an exempt line (tariff 0) has no Impuesto.
    ''' </summary>
    Function CreaXMLFacturaElectronica() As XmlDocument
        Dim xml As New XmlDocument
        xml.AppendChild(xml.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        ' The XmlNode that AppendChild returns is converted to XmlElement. The conversion holds
        ' because an element was just created.
        Dim documento As XmlElement = xml.AppendChild(xml.CreateElement(raiz, espacio))
        Agregar(documento, "Clave", clave)
        Agregar(documento, "NumeroConsecutivo", consecutivo)
        ' The emission time is taken when the XML is built, not when the object was made. The zzz
        ' part adds the machine's UTC offset, such as -06:00.
        Agregar(documento, "FechaEmision", Now.ToString("yyyy-MM-ddTHH:mm:sszzz"))

        Dim nodo As XmlElement = Agregar(documento, "Emisor")
        Agregar(nodo, "Nombre", emisor.Nombre)
        Identificacion(nodo, emisor.TipoId, emisor.NumeroId)
        Dim ubicacion As XmlElement = Agregar(nodo, "Ubicacion")
        Agregar(ubicacion, "Provincia", emisor.Provincia)
        Agregar(ubicacion, "Canton", emisor.Canton)
        Agregar(ubicacion, "Distrito", emisor.Distrito)
        Agregar(ubicacion, "Barrio", emisor.Barrio)
        Agregar(ubicacion, "OtrasSenas", emisor.OtrasSenas)
        Telefono(nodo, emisor.CodPais, emisor.Telefono)
        Agregar(nodo, "CorreoElectronico", emisor.Email)

        If receptor IsNot Nothing Then
            nodo = Agregar(documento, "Receptor")
            Agregar(nodo, "Nombre", receptor.Nombre)
            Identificacion(nodo, receptor.TipoId, receptor.NumeroId)
            Telefono(nodo, receptor.CodPais, receptor.Telefono)
            Agregar(nodo, "CorreoElectronico", receptor.Email)
        End If

        Agregar(documento, "CondicionVenta", condicionVenta)
        ' An empty plazoCredito leaves PlazoCredito out. A Nothing value would throw on .Length,
        ' so callers pass "" for cash sales.
        If plazoCredito.Length > 0 Then Agregar(documento, "PlazoCredito", plazoCredito)
        Agregar(documento, "MedioPago", medioPago)

        nodo = Agregar(documento, "DetalleServicio")
        ' Only the first table of the DataSet is read, and each row becomes one LineaDetalle in
        ' row order. Columns are looked up by name, so a missing column throws.
        For Each fila As DataRow In detalles.Tables(0).Rows
            Dim linea As XmlElement = Agregar(nodo, "LineaDetalle")
            ' Columns that don't go through Importe are written as the detail table holds them,
            ' with no formatting.
            Agregar(linea, "NumeroLinea", fila("numero_linea"))
            Dim codigo As XmlElement = Agregar(linea, "Codigo")
            Agregar(codigo, "Tipo", fila("articulo_tipo"))
            Agregar(codigo, "Codigo", fila("articulo_codigo"))
            ' A quantity gets 3 decimals and money gets 5, so a quantity of 2 becomes 2.000 and a
            ' price of 1500 becomes 1500.00000.
            Agregar(linea, "Cantidad", Importe(fila("cantidad"), 3))
            Agregar(linea, "UnidadMedida", fila("unidad_medida"))
            Agregar(linea, "Detalle", fila("detalle_articulo"))
            Agregar(linea, "PrecioUnitario", Importe(fila("precio_unitario")))
            Agregar(linea, "MontoTotal", Importe(fila("monto_total")))
            ' The test is strictly greater than zero, so a zero or negative discount writes
            ' neither MontoDescuento nor NaturalezaDescuento.
            If CDec(fila("monto_descuento")) > 0 Then
                Agregar(linea, "MontoDescuento", Importe(fila("monto_descuento")))
                Agregar(linea, "NaturalezaDescuento", fila("naturaleza_descuento"))
            End If
            Agregar(linea, "SubTotal", Importe(fila("sub_total")))
            ' With a tariff of 13 the line writes Codigo, Tarifa as 13.00 and Monto with 5
            ' decimals. With a tariff of 0 the whole Impuesto element is left out.
            If CDec(fila("impuesto_tarifa")) > 0 Then
                Dim impuesto As XmlElement = Agregar(linea, "Impuesto")
                Agregar(impuesto, "Codigo", fila("impuesto_codigo"))
                Agregar(impuesto, "Tarifa", Importe(fila("impuesto_tarifa"), 2))
                Agregar(impuesto, "Monto", Importe(fila("impuesto_monto")))
            End If
            Agregar(linea, "MontoTotalLinea", Importe(fila("monto_linea")))
        Next

        nodo = Agregar(documento, "ResumenFactura")
        Agregar(nodo, "CodigoMoneda", moneda)
        ' Written without Importe, so the exchange rate keeps whatever text format the caller gave
        ' it.
        Agregar(nodo, "TipoCambio", tipoCambio)
        ' Writes eleven elements after CodigoMoneda and TipoCambio, in nombresTotales order, each
        ' with 5 decimals.
        For i As Integer = 0 To totales.Length - 1
            Agregar(nodo, nombresTotales(i), Importe(totales(i)))
        Next

        nodo = Agregar(documento, "Normativa")
        Agregar(nodo, "NumeroResolucion", resolucion)
        Agregar(nodo, "FechaResolucion", fechaResolucion)
        Return xml
    End Function

    Private Function Agregar(padre As XmlElement, nombre As String, Optional texto As String = Nothing) As XmlElement
        ' Each element is appended as the last child, so the order of calls in
        ' CreaXMLFacturaElectronica is the order of the XML. Container elements such as Emisor
        ' rely on a Nothing text leaving them empty.
        Dim elemento As XmlElement = padre.AppendChild(padre.OwnerDocument.CreateElement(nombre, espacio))
        If texto IsNot Nothing Then elemento.InnerText = texto
        Return elemento
    End Function

    Private Sub Identificacion(padre As XmlElement, tipo As String, numero As String)
        Dim nodo As XmlElement = Agregar(padre, "Identificacion")
        Agregar(nodo, "Tipo", tipo)
        Agregar(nodo, "Numero", numero)
    End Sub

    Private Sub Telefono(padre As XmlElement, codigoPais As String, numero As String)
        Dim nodo As XmlElement = Agregar(padre, "Telefono")
        Agregar(nodo, "CodigoPais", codigoPais)
        Agregar(nodo, "NumTelefono", numero)
    End Sub

    ''' <summary>
    ''' The detail table holds its amounts as text in the current culture; the XML takes them
    ''' with a point and a fixed number of decimals.
    ''' </summary>
    Private Function Importe(valor As Object, Optional decimales As Integer = 5) As String
        ' For example, "1234,5" read under a comma culture with the default 5 decimals gives
        ' 1234.50000. Rounding to the requested digits happens here.
        Return CDec(valor).ToString("F" & decimales, CultureInfo.InvariantCulture)
    End Function
End Class
