''' <summary>
''' The v4.2 TiqueteElectronico of a sale: the invoice's document without the customer.
''' </summary>
Public Class TiqueteElectronicoCR
    Inherits FacturaElectronicaCR

    Sub New(_consecutivo As String, _clave As String, _emisor As EmisorCR, _condicionVenta As String, _plazoCredito As String, _medioPago As String, _detalles As DataSet,
            _moneda As String, _tipoCambio As String, totalServGravados As Decimal, totalServExentos As Decimal, totalMercanciasGravadas As Decimal, totalMercanciasExentas As Decimal,
            totalGravado As Decimal, totalExento As Decimal, totalVenta As Decimal, totalDescuentos As Decimal, totalVentaNeta As Decimal, totalImpuesto As Decimal,
            totalComprobante As Decimal, _resolucion As String, _fechaResolucion As String)
        ' Passing Nothing as the customer makes CreaXMLFacturaElectronica leave out Receptor.
        ' Everything else is built exactly as for the invoice.
        MyBase.New(_consecutivo, _clave, _emisor, Nothing, _condicionVenta, _plazoCredito, _medioPago, _detalles, _moneda, _tipoCambio, totalServGravados, totalServExentos,
                   totalMercanciasGravadas, totalMercanciasExentas, totalGravado, totalExento, totalVenta, totalDescuentos, totalVentaNeta, totalImpuesto, totalComprobante,
                   _resolucion, _fechaResolucion)
        ' Overwriting after the base constructor is enough, because the root and every element
        ' take raiz and espacio only later, when CreaXMLFacturaElectronica runs.
        raiz = "TiqueteElectronico"
        espacio = "https://tribunet.hacienda.go.cr/docs/esquemas/2017/v4.2/tiqueteElectronico"
    End Sub
End Class
