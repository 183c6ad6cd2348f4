Imports System.Security.Cryptography.Xml

''' <summary>
''' The electronic documents, their numbers and their signature.
''' </summary>
<Collection("Programa")>
Public Class DocumentosTests

    ''' <summary>
    ''' These are the same issuer values that Entorno.Emisor puts in FacturaCostaRica, so the first
    ''' Numero in the document is 3101123456.
    ''' </summary>
    Private Shared Function Emisor() As EmisorCR
        Return New EmisorCR("Comercio de Prueba", "02", "3101123456", "4", "01", "02", "11403", "Frente al parque", "506", "22223333", "ventas@prueba.cr")
    End Function

    ''' <summary>
    ''' Two lines as EnviarFacturaCR.CrearDetallesVenta fills them: one taxed, one exempt with a
    ''' discount.
    ''' </summary>
    Private Shared Function Detalles() As DataSet
        ' Columns added by name alone are of type String, so every value below is stored as text,
        ' and the document builder does all the number formatting.
        Dim datos As New DataSet
        Dim tabla As DataTable = datos.Tables.Add("detalle")
        For Each columna As String In {"numero_linea", "articulo_tipo", "articulo_codigo", "cantidad", "unidad_medida", "detalle_articulo", "precio_unitario", "monto_total",
                                       "monto_descuento", "naturaleza_descuento", "sub_total", "impuesto_codigo", "impuesto_tarifa", "impuesto_monto", "monto_linea"}
            tabla.Columns.Add(columna)
        Next
        ' The first line is 2 × 500 = 1000 with 13% tax of 130, giving a line total of 1130. The
        ' second line is 1 × 2000 = 2000, less a discount of 100 for a subtotal of 1900, at rate
        ' 0.
        tabla.Rows.Add(1, "04", 10, 2, "Unid", "Arroz", 500, 1000, 0, "Descuento al cliente", 1000, "01", 13, 130, 1130)
        tabla.Rows.Add(2, "04", 20, 1, "Unid", "Frijoles", 2000, 2000, 100, "Descuento al cliente", 1900, "01", 0, 0, 2000)
        Return datos
    End Function

    Private Shared Function Factura(clave As String) As XmlDocument
        Dim receptor As New ReceptorCR("Ana Mora", "01", "112340567", "506", "88881111", "ana@prueba.cr")
        ' The totals passed match the two lines: taxed 1000, exempt 2000, sale 3000, discount 100,
        ' net 2900, tax 130, total 3030. The empty argument before "02" is the credit term.
        Return New FacturaElectronicaCR("00100001010000000001", clave, Emisor(), receptor, "01", "", "02", Detalles(), "CRC", "1.00000",
                                        0, 0, 1000, 2000, 1000, 2000, 3000, 100, 2900, 130, 3030, "DGT-R-48-2016", "07-10-2016 01:00:00").CreaXMLFacturaElectronica()
    End Function

    <Fact>
    Sub NumeroConsecutivoYClave()
        ' The 20 digits trace as 001 and 00001 from the two "1" arguments, then the type 01, then
        ' the sequence 943 padded to 10 digits: 0000000943.
        Dim consecutivo As String = CreaNumeroSecuencia("1", "1", "01", "943")
        Assert.Equal("00100001010000000943", consecutivo)
        ' The security code must be 8 digits and depend only on its inputs. The same inputs give
        ' the same code, and a sequence of 944 instead of 943 gives a different one.
        Dim codigo As String = CreaCodigoSeguridad("1", "4", "1", New Date(2018, 2, 7, 10, 30, 0), "943")
        Assert.Matches("^[0-9]{8}$", codigo)
        Assert.Equal(codigo, CreaCodigoSeguridad("1", "4", "1", New Date(2018, 2, 7, 10, 30, 0), "943"))
        Assert.NotEqual(codigo, CreaCodigoSeguridad("1", "4", "1", New Date(2018, 2, 7, 10, 30, 0), "944"))

        ' The 50-character key traces as 506 (3) + day, month and year 070218 (6) + the
        ' identification padded to 12, 003101123456 (12), which makes 21. Then come the 20-digit
        ' consecutive, the single 1 passed before the code, and the 8-digit code.
        Dim clave As String = CreaClave("506", "07", "02", "18", "3101123456", consecutivo, "1", codigo)
        Assert.Equal(50, clave.Length)
        Assert.Equal("506" & "070218" & "003101123456", clave.Substring(0, 21))
        Assert.Equal(consecutivo, clave.Substring(21, 20))
        Assert.Equal("1" & codigo, clave.Substring(41))
    End Sub

    <Fact>
    Sub FacturaConUnaLineaGravadaYOtraExenta()
        ' The key of fifty fives is only checked for being copied into Clave unchanged.
        Dim xml As XmlDocument = Factura(New String("5"c, 50))
        Assert.Equal("FacturaElectronica", xml.DocumentElement.Name)
        Assert.Equal("https://tribunet.hacienda.go.cr/docs/esquemas/2017/v4.2/facturaElectronica", xml.DocumentElement.NamespaceURI)
        Assert.Equal(New String("5"c, 50), Entorno.Texto(xml, "Clave"))
        Assert.Equal("00100001010000000001", Entorno.Texto(xml, "NumeroConsecutivo"))
        Assert.Equal("3101123456", Entorno.Texto(xml, "Numero"))
        Assert.Equal("Frente al parque", Entorno.Texto(xml, "OtrasSenas"))
        ' Index 1 picks the receptor's Nombre and Numero, because the issuer's elements of the
        ' same names come first in the document.
        Assert.Equal("Ana Mora", Entorno.Texto(xml, "Nombre", 1))
        Assert.Equal("112340567", Entorno.Texto(xml, "Numero", 1))
        Assert.Equal("02", Entorno.Texto(xml, "MedioPago"))
        ' The empty credit term passed to the constructor yields no PlazoCredito element.
        Assert.Equal(0, xml.GetElementsByTagName("PlazoCredito").Count)

        Dim lineas As XmlNodeList = xml.GetElementsByTagName("LineaDetalle")
        Assert.Equal(2, lineas.Count)
        ' Quantities are written with three decimals, prices and amounts with five, and the tax
        ' rate with two.
        Assert.Equal("2.000", lineas(0)("Cantidad").InnerText)
        Assert.Equal("500.00000", lineas(0)("PrecioUnitario").InnerText)
        Assert.Equal("13.00", lineas(0)("Impuesto")("Tarifa").InnerText)
        Assert.Equal("130.00000", lineas(0)("Impuesto")("Monto").InnerText)
        ' A zero discount leaves MontoDescuento out, and the second line shows that a zero rate
        ' leaves Impuesto out.
        Assert.Null(lineas(0)("MontoDescuento"))
        Assert.Equal("1130.00000", lineas(0)("MontoTotalLinea").InnerText)
        Assert.Null(lineas(1)("Impuesto"))
        Assert.Equal("100.00000", lineas(1)("MontoDescuento").InnerText)
        Assert.Equal("Descuento al cliente", lineas(1)("NaturalezaDescuento").InnerText)
        Assert.Equal("1900.00000", lineas(1)("SubTotal").InnerText)

        Assert.Equal("1000.00000", Entorno.Texto(xml, "TotalMercanciasGravadas"))
        Assert.Equal("2000.00000", Entorno.Texto(xml, "TotalMercanciasExentas"))
        Assert.Equal("100.00000", Entorno.Texto(xml, "TotalDescuentos"))
        Assert.Equal("2900.00000", Entorno.Texto(xml, "TotalVentaNeta"))
        Assert.Equal("3030.00000", Entorno.Texto(xml, "TotalComprobante"))
        Assert.Equal("DGT-R-48-2016", Entorno.Texto(xml, "NumeroResolucion"))
    End Sub

    <Fact>
    Sub ElTiqueteNoTieneReceptor()
        ' The ticket has the same lines and totals as the invoice, but TiqueteElectronicoCR takes
        ' no receptor at all.
        Dim xml As XmlDocument = New TiqueteElectronicoCR("00100001040000000002", New String("5"c, 50), Emisor(), "01", "", "01", Detalles(), "CRC", "1.00000",
                                                         0, 0, 1000, 2000, 1000, 2000, 3000, 100, 2900, 130, 3030, "DGT-R-48-2016", "07-10-2016 01:00:00").CreaXMLFacturaElectronica()
        Assert.Equal("TiqueteElectronico", xml.DocumentElement.Name)
        Assert.Equal("https://tribunet.hacienda.go.cr/docs/esquemas/2017/v4.2/tiqueteElectronico", xml.DocumentElement.NamespaceURI)
        Assert.Equal(0, xml.GetElementsByTagName("Receptor").Count)
        Assert.Equal(2, xml.GetElementsByTagName("LineaDetalle").Count)
    End Sub

    <Fact>
    Sub LaFirmaVerificaYDejaDeVerificarSiCambiaUnValor()
        Dim base As String = Path.Combine(Path.GetTempPath(), "firma_prueba")
        Factura(New String("5"c, 50)).Save(base & "_01_SF.xml")
        ' Firma signs base_01_SF.xml into base_02_Firmado.xml with the PKCS#12 certificate that
        ' Entorno created and its password 1234.
        Call New Firma().FirmaXML_Xades(base, Path.Combine(Entorno.Carpeta, Entorno.NombreCertificado), False, "1234")

        ' PreserveWhitespace keeps the text exactly as it was signed. Reformatting it would change
        ' the canonical form and make the digests fail.
        Dim firmado As New XmlDocument With {.PreserveWhitespace = True}
        firmado.Load(base & "_02_Firmado.xml")
        Assert.True(Verifica(firmado))
        Assert.Equal(1, firmado.GetElementsByTagName("SigningCertificate", "http://uri.etsi.org/01903/v1.3.2#").Count)
        Assert.Equal("Ohixl6upD6av8N7pEvDABhEL6hM=", firmado.GetElementsByTagName("SigPolicyHash", "http://uri.etsi.org/01903/v1.3.2#")(0).LastChild.InnerText)

        ' Each change is made on a clone, so every check starts from the signed file. Changing the
        ' total breaks the document's digest, and changing SigningTime breaks the digest of the
        ' XAdES signed properties.
        Dim cambiado As XmlDocument = firmado.Clone()
        cambiado.GetElementsByTagName("TotalComprobante")(0).InnerText = "1.00000"
        Assert.False(Verifica(cambiado))
        cambiado = firmado.Clone()
        cambiado.GetElementsByTagName("SigningTime", "http://uri.etsi.org/01903/v1.3.2#")(0).InnerText = "2000-01-01T00:00:00-06:00"
        Assert.False(Verifica(cambiado))
    End Sub

    ''' <summary>
    ''' CheckSignature without arguments takes the key from the signature's KeyInfo. The first
    ''' Signature element in the XML-DSig namespace is the one that gets loaded.
    ''' </summary>
    Private Shared Function Verifica(documento As XmlDocument) As Boolean
        Dim firma As New SignedXml(documento)
        firma.LoadXml(documento.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)(0))
        Return firma.CheckSignature()
    End Function
End Class
