Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The numbers that identify an electronic document in Costa Rica.
''' </summary>
Public Module FuncionesCR

    ''' <summary>
    ''' The 20-digit consecutive number: branch (3), terminal (5), document type (2), number (10).
    ''' </summary>
    Function CreaNumeroSecuencia(sucursal As String, terminal As String, tipoDocumento As String, numero As String) As String
        Return sucursal.PadLeft(3, "0"c) & terminal.PadLeft(5, "0"c) & tipoDocumento.PadLeft(2, "0"c) & numero.PadLeft(10, "0"c)
    End Function

    ''' <summary>
    ''' An 8-digit code drawn from a hash of its inputs, so the same sale always gets the same code.
    ''' </summary>
    Function CreaCodigoSeguridad(compania As String, localidad As String, situacion As String, fecha As Date, numero As String) As String
        Dim texto As String = compania & "|" & localidad & "|" & situacion & "|" & fecha.ToString("yyyyMMddHHmmss") & "|" & numero
        Dim hash() As Byte = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(texto))
        Return (BitConverter.ToUInt32(hash, 0) Mod 100000000UI).ToString("00000000")
    End Function

    ''' <summary>
    ''' The 50-digit key: country (3), day, month and year (2 each), issuer id (12), consecutive
    ''' number (20), situation (1), security code (8).
    ''' </summary>
    Function CreaClave(pais As String, dia As String, mes As String, anio As String, idEmisor As String, consecutivo As String, situacion As String, codigoSeguridad As String) As String
        Return pais & dia & mes & anio & idEmisor.PadLeft(12, "0"c) & consecutivo & situacion & codigoSeguridad
    End Function

    Function EncodeStrToBase64(texto As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(texto))
    End Function

End Module
