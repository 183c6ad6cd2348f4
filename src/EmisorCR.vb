''' <summary>
''' The issuer of an electronic document, as FacturaCostaRica holds it.
''' </summary>
Public Class EmisorCR
    ''' <summary>
    ''' Every field is plain text written into the XML as given; a Nothing value gives an empty
    ''' element, and the fields from Provincia to OtrasSenas go under Ubicacion.
    ''' </summary>
    Public Nombre, TipoId, NumeroId, Provincia, Canton, Distrito, Barrio, OtrasSenas, CodPais, Telefono, Email As String

    ''' <summary>
    ''' The eleven strings are assigned in order. Swapping two arguments still compiles, so callers
    ''' must keep this order.
    ''' </summary>
    Sub New(_nombre As String, _tipoId As String, _numeroId As String, _provincia As String, _canton As String, _distrito As String, _barrio As String, _otrasSenas As String, _codPais As String, _telefono As String, _email As String)
        Nombre = _nombre
        TipoId = _tipoId
        NumeroId = _numeroId
        Provincia = _provincia
        Canton = _canton
        Distrito = _distrito
        Barrio = _barrio
        OtrasSenas = _otrasSenas
        CodPais = _codPais
        Telefono = _telefono
        Email = _email
    End Sub
End Class
