''' <summary>
''' The message that Comunicacion.EnvioDatos sends to Hacienda's reception service.
''' </summary>
Public Class Recepcion
    Public Property clave As String
    Public Property fecha As String
    Public Property emisor As Emisor
    Public Property receptor As Receptor
    Public Property comprobanteXml As String
End Class

Public Class Emisor
    Public Property numeroIdentificacion As String
    Public Property TipoIdentificacion As String
End Class

''' <summary>
''' With sinReceptor set, the message goes without a receptor.
''' </summary>
Public Class Receptor
    Public Property numeroIdentificacion As String
    Public Property TipoIdentificacion As String
    Public Property sinReceptor As Boolean
End Class
