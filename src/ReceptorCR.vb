''' <summary>
''' The customer of an invoice.
''' </summary>
Public Class ReceptorCR
    ''' <summary>
    ''' Unlike EmisorCR there are no location fields, because CreaXMLFacturaElectronica writes only
    ''' name, identification, phone and email for the customer.
    ''' </summary>
    Public Nombre, TipoId, NumeroId, CodPais, Telefono, Email As String

    Sub New(_nombre As String, _tipoId As String, _numeroId As String, _codPais As String, _telefono As String, _email As String)
        Nombre = _nombre
        TipoId = _tipoId
        NumeroId = _numeroId
        CodPais = _codPais
        Telefono = _telefono
        Email = _email
    End Sub
End Class
