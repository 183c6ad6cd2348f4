Imports System.Data.OleDb
Imports System.IO
Imports FacturacionElectronica.Principal
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Utilidades

Public Class frmFacturaCR
    ''' <summary>
    ''' Set to False while CargarDatos fills the boxes and True afterwards, so the shared
    ''' TextChanged handler only reveals the OK/Cancel panel for edits made after loading, not for
    ''' the programmatic fill.
    ''' </summary>
    Dim Bloquear As Boolean = False
    ''' <summary>
    ''' Supplies the focus and normal text box colours; it is created in lanzarPrincipal, so it must
    ''' exist before Load and the focus handlers run.
    ''' </summary>
    Protected col As Colorear
    Private anchoOrigen, altoOrigen As Double

    Private Sub frmFacturaCR_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Ensures the table exists, then clears and fills the boxes from it; this relies on bd
        ' having been opened in the constructor.
        PantallaInicial()
        txtNombre.Focus()
        btnSelCertificado.BackColor = col.ObtenerColor_Foco
    End Sub

    Public Sub crearTabla()
        Dim instruccion As String = ""

        On Error GoTo 0
        ' From here on any runtime error is ignored and execution continues with the next
        ' statement, so a failed schema query or CREATE does not raise anything to the caller.
        On Error Resume Next

        ''comprobamos si existe la tabla en la bd
        Dim adoEsquema As DataTable = con.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        ' The schema query above is limited to user tables ("TABLE"); the loop scans them by name
        ' and stops at the first match, and an empty result simply leaves Encontrado False.
        Dim Encontrado As Boolean = False
        Dim i As Integer = 0

        While i < adoEsquema.Rows.Count And Not Encontrado
            If adoEsquema.Rows(i)("TABLE_NAME").ToString = "FacturaCostaRica" Then Encontrado = True
            i = i + 1
        End While

        If Not Encontrado Then 'creamos la tabla
            ' All sixteen columns are text(255); GuardarDatos and CargarDatos use the same column
            ' names, so renaming one here means changing both.
            instruccion = "create table FacturaCostaRica (Nombre text(255), TipoId text(255),Numeroid text(255),provincia text(255),canton text(255),Distrito text(255),Barrio text(255),OtrasSenas text(255),Telefono text(255),CodPais text(255),UsuarioHacienda text(255),PwdHacienda text(255),CodigoCompania text(255),NombreCertificado text(255),ClaveCertificado text(255),Email text(255))"
            bd.GrabacionBD(instruccion)
        End If
        adoEsquema = Nothing

        On Error GoTo 0
        On Error Resume Next
    End Sub

    Private Sub LimpiarCajas()
        ' Only direct children of the form are visited, so a text box placed inside a container
        ' control is not cleared by this loop.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is TextBox Then ctl.Text = ""
        Next
    End Sub

    Public Sub PantallaInicial()
        ' Order matters: the table must exist before CargarDatos queries it, and the boxes are
        ' emptied first so no value from a previous load survives when the table has no row.
        crearTabla()
        LimpiarCajas()
        CargarDatos()
    End Sub

    Private Sub CargarDatos()
        Dim Rs As OleDbDataReader
        Dim lSql As String

        ' Only the first row is read; GuardarDatos deletes every row before inserting, so after a
        ' save the table holds a single configuration row.
        lSql = "select * from FacturaCostaRica"

        Rs = bd.ConsultaBD(lSql)
        Bloquear = False
        If Rs.Read Then
            ' Each column maps DBNull to an empty string; IIf evaluates both arguments, which
            ' causes no problem here because reading a null column just yields DBNull.
            txtNombre.Text = IIf(IsDBNull(Rs!nombre), "", Rs!nombre)
            txtTipoId.Text = IIf(IsDBNull(Rs!TipoId), "", Rs!TipoId)
            txtNumeroId.Text = IIf(IsDBNull(Rs!NumeroId), "", Rs!NumeroId)
            txtProvincia.Text = IIf(IsDBNull(Rs!provincia), "", Rs!provincia)
            txtCanton.Text = IIf(IsDBNull(Rs!canton), "", Rs!canton)
            txtDistrito.Text = IIf(IsDBNull(Rs!distrito), "", Rs!distrito)
            txtBarrio.Text = IIf(IsDBNull(Rs!barrio), "", Rs!barrio)
            txtOtrasSenas.Text = IIf(IsDBNull(Rs!OtrasSenas), "", Rs!OtrasSenas)
            txtTelefono.Text = IIf(IsDBNull(Rs!telefono), "", Rs!telefono)
            txtCodPais.Text = IIf(IsDBNull(Rs!CodPais), "", Rs!CodPais)
            txtEmail.Text = IIf(IsDBNull(Rs!email), "", Rs!email)
            txtUsuarioHacienda.Text = IIf(IsDBNull(Rs!UsuarioHacienda), "", Rs!UsuarioHacienda)
            txtPassHacienda.Text = IIf(IsDBNull(Rs!PwdHacienda), "", Rs!PwdHacienda)
            txtCodCompañia.Text = IIf(IsDBNull(Rs!CodigoCompania), "", Rs!CodigoCompania)
            txtNomCertificado.Text = IIf(IsDBNull(Rs!NombreCertificado), "", Rs!NombreCertificado)
            txtClaveCert.Text = IIf(IsDBNull(Rs!ClaveCertificado), "", Rs!ClaveCertificado)
        End If
        Rs.Close()
        ' Edits count as modifications only from this point, once the boxes hold the stored
        ' values.
        Bloquear = True
    End Sub

    Private Sub GuardarDatos()
        Dim instruccion As String

        ' Existing rows are removed first so the insert below replaces the stored configuration
        ' instead of adding a second row.
        bd.GrabacionBD("Delete from FacturaCostaRica")

        ' The values are passed as Column=value pairs, each ending in "|"; for example Nombre
        ' "Test" and TipoId "01" start the string as Nombre=Test|TipoId=01|. The names must match
        ' the columns created in crearTabla.
        instruccion = "Nombre=" & txtNombre.Text & "|"
        instruccion = instruccion & "TipoId=" & txtTipoId.Text & "|"
        instruccion = instruccion & "Numeroid=" & txtNumeroId.Text & "|"
        instruccion = instruccion & "provincia=" & txtProvincia.Text & "|"
        instruccion = instruccion & "canton=" & txtCanton.Text & "|"
        instruccion = instruccion & "Distrito=" & txtDistrito.Text & "|"
        instruccion = instruccion & "Barrio=" & txtBarrio.Text & "|"
        instruccion = instruccion & "OtrasSenas=" & txtOtrasSenas.Text & "|"
        instruccion = instruccion & "Telefono=" & txtTelefono.Text & "|"
        instruccion = instruccion & "CodPais=" & txtCodPais.Text & "|"
        instruccion = instruccion & "Email=" & txtEmail.Text & "|"
        instruccion = instruccion & "UsuarioHacienda=" & txtUsuarioHacienda.Text & "|"
        instruccion = instruccion & "PwdHacienda=" & txtPassHacienda.Text & "|"
        instruccion = instruccion & "CodigoCompania=" & txtCodCompañia.Text & "|"
        instruccion = instruccion & "NombreCertificado=" & txtNomCertificado.Text & "|"
        instruccion = instruccion & "ClaveCertificado=" & txtClaveCert.Text & "|"

        ' The table name and the pair string go to Insert_BD_Local; the remaining arguments are
        ' passed as empty strings and False.
        bd.Insert_BD_Local("FacturaCostaRica", instruccion, "", False, "")
    End Sub

    Private Function ComprobarObligatorios() As Boolean
        ' If the name is empty only that one message is shown and nothing else is checked;
        ' otherwise each of the other fifteen fields is checked in turn, with one message box per
        ' empty field, so several may appear. Length > 0 means a box holding only spaces counts as
        ' filled.
        Dim resultado As Boolean = False
        If txtNombre.Text.Length > 0 Then
            resultado = True
            If txtTipoId.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un Id", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtNumeroId.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir una Cedula", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtProvincia.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir una Provincia", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtCanton.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un canton", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtDistrito.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un Distrito", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtBarrio.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un Barrio", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtOtrasSenas.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir otras señas", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtTelefono.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un Telefono", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtCodPais.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir Codigo Pais", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtEmail.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un Email", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtUsuarioHacienda.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un Usuario de Hacienda", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtPassHacienda.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir la Clave de hacienda", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtCodCompañia.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir un codigo compañia", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtNomCertificado.Text.Length > 0 Then
            Else
                MsgBox("Tiene que seleccionar un certificado", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
            If txtClaveCert.Text.Length > 0 Then
            Else
                MsgBox("Tiene que introducir una clave de certificado", MsgBoxStyle.Information, "Campo Obligatorio")
                resultado = False
            End If
        Else
            MsgBox("Tiene que introducir un nombre", MsgBoxStyle.Information, "Campo Obligatorio")
            resultado = False
        End If

        Return resultado
    End Function

    Private Sub ModoModificacion(ByVal Modificando As Boolean)
        ' Shows the OK/Cancel panel while there are unsaved edits and hides it otherwise.
        If Modificando = True Then
            frOkCancel.Visible = True
        Else
            frOkCancel.Visible = False
        End If
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNumeroId.TextChanged, txtNomCertificado.TextChanged, txtTipoId.TextChanged, txtNombre.TextChanged, txtProvincia.TextChanged, txtCodPais.TextChanged, txtPassHacienda.TextChanged, txtClaveCert.TextChanged, txtUsuarioHacienda.TextChanged, txtTelefono.TextChanged, txtEmail.TextChanged, txtDistrito.TextChanged, txtCanton.TextChanged, txtBarrio.TextChanged, txtOtrasSenas.TextChanged
        ' While Bloquear is False, during loading, typing or filling does nothing here.
        If Bloquear = True Then ModoModificacion(True)
    End Sub

    Private Sub cmdGuardar_Click(sender As Object, e As EventArgs) Handles cmdGuardar.Click
        ' Nothing is saved unless every required field passes.
        If ComprobarObligatorios() = True Then
            GuardarDatos()
            ' Clearing the boxes raises TextChanged while Bloquear is True and shows the panel, so
            ' ModoModificacion(False) has to come last, after the reload.
            LimpiarCajas()
            CargarDatos()
            ModoModificacion(False)
        End If
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNumeroId.GotFocus, txtTipoId.GotFocus, txtNombre.GotFocus, txtProvincia.GotFocus, txtCodPais.GotFocus, txtPassHacienda.GotFocus, txtClaveCert.GotFocus, txtUsuarioHacienda.GotFocus, txtTelefono.GotFocus, txtEmail.GotFocus, txtDistrito.GotFocus, txtCanton.GotFocus, txtBarrio.GotFocus, txtOtrasSenas.GotFocus
        ' sender is typed Object, so BackColor is set through late binding; any control wired to
        ' this handler must have that property.
        sender.BackColor = col.ObtenerColor_Foco
    End Sub

    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNumeroId.LostFocus, txtTipoId.LostFocus, txtNombre.LostFocus, txtProvincia.LostFocus, txtCodPais.LostFocus, txtPassHacienda.LostFocus, txtClaveCert.LostFocus, txtUsuarioHacienda.LostFocus, txtTelefono.LostFocus, txtEmail.LostFocus, txtDistrito.LostFocus, txtCanton.LostFocus, txtBarrio.LostFocus, txtOtrasSenas.LostFocus
        sender.BackColor = col.ObtenercolorTextBox
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Discards edits by reloading the stored row; the steps follow the same order as in
        ' cmdGuardar_Click for the same reason.
        LimpiarCajas()
        CargarDatos()
        ModoModificacion(False)
    End Sub

    Private Sub frmFacturaCR_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Focus returns to the name box every time the form becomes active, not only on first
        ' load.
        txtNombre.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens a fixed web page with the system's default handler.
        Process.Start("https://tribunet.hacienda.go.cr/FormatosYEstructurasXML.jsp#")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Process.Start("https://www.hacienda.go.cr/atv/login.aspx")
    End Sub

    Private Sub btnSelCertificado_Click(sender As Object, e As EventArgs) Handles btnSelCertificado.Click
        Dim UnOpenFileDialog As New OpenFileDialog
        UnOpenFileDialog.Title = "Selecciona el certificado digital"

        ' The dialog starts in the Fotos subfolder of the program folder; RestoreDirectory puts
        ' the process's current directory back after the dialog closes.
        UnOpenFileDialog.InitialDirectory = Application.StartupPath & "/Fotos/"
        UnOpenFileDialog.Filter = "Archivos de certificado(*.PFX;*.P12)|*.PFX;*.P12|" + "Todos los archivos (*.*)|*.*"
        UnOpenFileDialog.FilterIndex = 1
        UnOpenFileDialog.RestoreDirectory = True
        If UnOpenFileDialog.ShowDialog() = DialogResult.OK Then

            ' Only the file name is stored, not its path, so the certificate is expected in the
            ' program folder; the copy below puts it there.
            txtNomCertificado.Text = Path.GetFileName(UnOpenFileDialog.FileName)
            'FileIO copiamos, salvo que ya este en la carpeta del programa
            If Path.GetDirectoryName(UnOpenFileDialog.FileName) <> Application.StartupPath Then
                ' The True argument overwrites any file with the same name already in the program
                ' folder.
                FileIO.FileSystem.CopyFile(UnOpenFileDialog.FileName, Application.StartupPath & "\" & Path.GetFileName(UnOpenFileDialog.FileName), True)
            End If
        End If
    End Sub

    Public Sub New()
        ' The connection must be opened before lanzarPrincipal, because Colorear receives con and
        ' Load later uses bd.
        bd = ConexionBD.AbrirConexionXTipoPrograma(tipo_programa)
        con = bd._conexion 'copiamos la conexion que tenga la clase principal ya realizada

        lanzarPrincipal()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()

        ' Must follow InitializeComponent so the designer controls exist before they are coloured
        ' and resized; the key passed combines the assembly name with the form's type name.
        col = New Colorear(con, disco_num, procesador, Reflection.Assembly.GetExecutingAssembly().GetName().Name & "-" & Me.GetType.ToString)
        col.ColorearFormulario(Me)
        ' Scales the form from its designed size to the working area of the primary screen.
        tam.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
    End Sub
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Both outputs start empty, so callers get empty strings when the query fails or the table
        ' has no rows.
        disco = ""
        procesador = ""
        Dim Conex As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Informes.accdb"
        Dim ConexOleDb As OleDbConnection = Nothing
        Try
            ConexOleDb = New OleDbConnection(Conex)
            ConexOleDb.Open()
            Dim conexInf As New ConexionBD(ConexOleDb)
            Dim rs As OleDbDataReader
            ' Only the first row of listadostemporal is used: list2 becomes the disk value and
            ' list1 the processor value.
            rs = conexInf.ConsultaBD("select * from listadostemporal")
            If rs.Read Then
                disco = rs!list2
                procesador = rs!list1
            End If
        Catch ex As Exception
            ' Any exception in the block, including one from opening the connection, launches the
            ' AccessDatabaseEngine.exe found in the program folder.
            Process.Start(Application.StartupPath & "\AccessDatabaseEngine.exe")
        Finally
            ' The connection is closed whether or not the query succeeded.
            If ConexOleDb IsNot Nothing Then ConexOleDb.Close()
        End Try
    End Sub

End Class
