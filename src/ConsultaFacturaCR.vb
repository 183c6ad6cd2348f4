' Looks up the status of an electronic invoice by its access key. The constructor opens the
' database through the shared bd and con, makes sure the per-month output folder exists, and loads
' the Hacienda credentials. Consultar then gets a token with those credentials and asks
' Comunicacion for the key's status. It saves the JSON reply and any XML reply to the folder and
' stores the reply message on the matching facturae row.
Imports System.IO
Imports System.Xml
Public Class ConsultaFacturaCR
    Dim clave As String
    Dim numeroConsecutivo As String
    Dim usuarioHacienda As String = ""
    Dim pwdHacienda As String = ""
    ''' <summary>
    ''' The month is not zero-padded, so folders come out like year-3 rather than year-03.
    ''' </summary>
    Dim ruta As String = Application.StartupPath + "\FacturaE\" + Now.Year.ToString + "-" + Now.Month.ToString


    Sub New(_clave As String, _numeroConsecutivo As String)
        'Abre la conexion con la BD
        bd = Utilidades.ConexionBD.AbrirConexionXTipoPrograma(tipo_programa)
        con = bd._conexion
        'Fin Abre la conexion con la BD
        clave = _clave
        numeroConsecutivo = _numeroConsecutivo

        If Not File.Exists(Application.StartupPath + "\FacturaE") Then

            My.Computer.FileSystem.CreateDirectory(Application.StartupPath + "\FacturaE")
        End If


        If Not File.Exists(ruta) Then
            My.Computer.FileSystem.CreateDirectory(ruta)
        End If

        ' Credentials must load here; otherwise getToken runs with empty strings.
        CrearEmisor()
    End Sub

    Sub Consultar()
        Try
            If clave.Trim.Length = 0 Then
                MsgBox("Indique la clave a consultar")
                Exit Sub
            End If

            Dim ruta As String = Me.ruta + "\"

            Dim nombreBase As String = ""
            ' Output files are named by the consecutive number when one is given, else by the key.
            If numeroConsecutivo.Length = 0 Then

                nombreBase = clave
            Else
                nombreBase = numeroConsecutivo
            End If
            Dim accessToken As String = getToken()


            Dim comu As New Comunicacion

            comu.ConsultaEstatus(accessToken, clave)

            Dim sw As StreamWriter = New StreamWriter(ruta + nombreBase + "_06_jsonRespuestaClave.txt")
            sw.Write(comu.jsonRespuesta)
            sw.Close()

            If Not IsNothing(comu.xmlRespuesta) Then
                comu.xmlRespuesta.Save(ruta + nombreBase + "_07_RespuestaClave.xml")
            End If


            ' Single quotes are doubled so both values stay inside their SQL string literals.
            bd.GrabacionBD("update facturae set mensaje='" + Replace(comu.mensajeRespuesta, "'", "''") + "'  where clavedeacceso='" + Replace(clave, "'", "''") + "'")


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Function getToken() As String
        Try
            Dim tokenH As New TokenHacienda

            tokenH.GetTokenHacienda(usuarioHacienda, pwdHacienda)

            Return tokenH.accessToken
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Rethrowing makes Consultar stop before querying status.
            Throw
        End Try

    End Function

    Private Sub CrearEmisor()
        '*Carga los datos del Emisor
        Dim sql As String = "select * from FacturaCostaRica"
        Dim reader As OleDb.OleDbDataReader = bd.ConsultaBD(sql)
        ' Only the first row is used, and NULL columns become empty strings.
        If reader.Read() Then

            usuarioHacienda = IIf(IsDBNull(reader("UsuarioHacienda")) = True, "", reader("UsuarioHacienda"))
            pwdHacienda = IIf(IsDBNull(reader("PwdHacienda")) = True, "", reader("PwdHacienda"))

        End If

        reader.Close()
    End Sub


End Class
