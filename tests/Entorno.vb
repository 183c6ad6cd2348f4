Imports Mono.Data.Sqlite

''' <summary>
''' What the tests share. The program keeps its files beside the running executable, which under
''' dotnet test is the test host, so that folder is the program's folder here: its two databases
''' are made anew from the schema for each test, and the test certificate (made with openssl) is
''' put there. The Hacienda stand-in listens on the port of App.config.
''' </summary>
Public Class Entorno
    Implements IDisposable

    Public Const Usuario As String = "emisor@prueba"
    Public Const Clave As String = "clave-hacienda"
    Public Shared ReadOnly Carpeta As String = Application.StartupPath
    Public Shared ReadOnly CarpetaMes As String = Path.Combine(Carpeta, "FacturaE", Now.Year & "-" & Now.Month)
    Public Const NombreCertificado As String = "certificado_prueba.p12"

    Sub New()
        Hacienda.Servidor.Iniciar(8086, Usuario, Clave)
        Dim llave As String = Path.Combine(Path.GetTempPath(), "certificado_prueba")
        Openssl("req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=Emisor/C=CR -keyout " & llave & ".key -out " & llave & ".crt")
        Openssl("pkcs12 -export -in " & llave & ".crt -inkey " & llave & ".key -out """ & Path.Combine(Carpeta, NombreCertificado) & """ -passout pass:1234 -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1")
    End Sub

    Private Sub Openssl(argumentos As String)
        Using proceso As Process = Process.Start(New ProcessStartInfo("openssl", argumentos) With {.UseShellExecute = False, .RedirectStandardError = True})
            proceso.StandardError.ReadToEnd()
            proceso.WaitForExit()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Path.Combine(Carpeta, "FacturaE")) Then Directory.Delete(Path.Combine(Carpeta, "FacturaE"), True)
        For Each archivo As String In Directory.GetFiles(Carpeta, "*.accdb").Concat(Directory.GetFiles(Carpeta, "*_01_SF.xml")).Concat({Path.Combine(Carpeta, NombreCertificado)})
            File.Delete(archivo)
        Next
    End Sub

    ''' <summary>
    ''' Both databases made anew from the schema, no documents left from an earlier test, then the
    ''' given rows.
    ''' </summary>
    Public Shared Sub NuevaBase(ParamArray filas As String())
        If Directory.Exists(Path.Combine(Carpeta, "FacturaE")) Then Directory.Delete(Path.Combine(Carpeta, "FacturaE"), True)
        For Each nombre As String In {"SUPERMERCADO", "Informes"}
            File.Delete(Path.Combine(Carpeta, nombre & ".accdb"))
            Ejecutar(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, nombre & ".sql")), nombre)
        Next
        For Each fila As String In filas
            Ejecutar(fila)
        Next
    End Sub

    ''' <summary>
    ''' The issuer's row as the issuer screen saves it, with the test certificate.
    ''' </summary>
    Public Shared Sub Emisor(Optional clave As String = Clave)
        Ejecutar("create table FacturaCostaRica (Nombre text(255), TipoId text(255),Numeroid text(255),provincia text(255),canton text(255),Distrito text(255),Barrio text(255),OtrasSenas text(255),Telefono text(255),CodPais text(255),UsuarioHacienda text(255),PwdHacienda text(255),CodigoCompania text(255),NombreCertificado text(255),ClaveCertificado text(255),Email text(255))")
        Ejecutar("insert into FacturaCostaRica values ('Comercio de Prueba', '02', '3101123456', '4', '01', '02', '11403', 'Frente al parque', '22223333', '506', '" & Usuario & "', '" & clave & "', '1', '" & NombreCertificado & "', '1234', 'ventas@prueba.cr')")
    End Sub

    Public Shared Sub Ejecutar(sql As String, Optional base As String = "SUPERMERCADO")
        Using conexion As New SqliteConnection("Data Source=" & Path.Combine(Carpeta, base & ".accdb"))
            conexion.Open()
            Using comando As New SqliteCommand(sql, conexion)
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Shared Function Valor(sql As String) As Object
        Using conexion As New SqliteConnection("Data Source=" & Path.Combine(Carpeta, "SUPERMERCADO.accdb"))
            conexion.Open()
            Using comando As New SqliteCommand(sql, conexion)
                Return comando.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Sends a sale as the sending window does: EnviarFacturaCR is built on the caller's thread and
    ''' Enviar runs on its own. Returns the unsigned document that it wrote.
    ''' </summary>
    Public Shared Function Enviar(numero As String, esBoleta As Boolean) As XmlDocument
        Dim envio As New EnviarFacturaCR(numero, esBoleta)
        Dim hilo As New Threading.Thread(AddressOf envio.Enviar)
        hilo.Start()
        hilo.Join()
        Dim documento As New XmlDocument
        documento.Load(Archivo(numero, esBoleta, "_01_SF.xml"))
        Return documento
    End Function

    ''' <summary>
    ''' A file that the sending or the query writes in the month folder.
    ''' </summary>
    Public Shared Function Archivo(numero As String, esBoleta As Boolean, sufijo As String) As String
        Return Path.Combine(CarpetaMes, CreaNumeroSecuencia("1", "1", If(esBoleta, "04", "01"), numero) & sufijo)
    End Function

    Public Shared Function Texto(documento As XmlDocument, elemento As String, Optional indice As Integer = 0) As String
        Return documento.GetElementsByTagName(elemento)(indice).InnerText
    End Function

    ''' <summary>
    ''' A click on the first cell of a grid's row, as the grid raises it.
    ''' </summary>
    Public Shared Sub Clic(grid As DataGridView, fila As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, fila)})
    End Sub

    Public Shared Function Control(Of T As Control)(ventana As Form, nombre As String) As T
        Return CType(ventana.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs the action, closing each message box that it shows (Yes where it asks); returns their
    ''' captions.
    ''' </summary>
    Public Shared Function CerrandoMensajes(accion As Action) As List(Of String)
        Dim titulos As New List(Of String)
        Using reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       For Each ventana As Form In Application.OpenForms.Cast(Of Form).ToList
                                           If ventana.GetType.Name.Contains("MessageBox") Then
                                               titulos.Add(ventana.Text)
                                               Dim si As Button = ventana.Controls.OfType(Of Button).FirstOrDefault(Function(boton) boton.Text = "Yes")
                                               If si IsNot Nothing Then si.PerformClick() Else ventana.Close()
                                           End If
                                       Next
                                   End Sub
            reloj.Start()
            accion()
        End Using
        Return titulos
    End Function
End Class

<CollectionDefinition("Programa")>
Public Class Programa
    Implements ICollectionFixture(Of Entorno)
End Class
