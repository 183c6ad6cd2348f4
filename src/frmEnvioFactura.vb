' Lists sales whose Facturae row has estado 0 in a grid, lets the user mark rows, and sends the
' marked sale numbers one at a time through EnviarFacturaCR on a worker thread. Two buttons switch
' esboleta and reload the grid from cabecera_factura or cabecera_factura_1. A text box holds the
' count of marked rows, and that count decides whether the send button is visible. While each
' worker thread runs, the UI waits in a DoEvents loop, and after the whole list is sent the same
' grid is reloaded. Load creates the DataSet that every grid reload resets, so no reload can run
' before Load.
Imports Utilidades.Modulos
Imports Utilidades
Imports FirmaXadesNet
Imports FirmaXadesNet.Crypto
Imports System.IO

Public Class frmEnvioFactura


    Public col As Colorear

    Dim anchoOrigen As Double
    Dim altoOrigen As Double

    Sub New()

        ' The connection is stored in the shared Principal fields, and Colorear is built with it,
        ' so both steps must come before lanzarPrincipal, which uses col.
        Principal.bd = ConexionBD.AbrirConexionXTipoPrograma(Principal.tipo_programa)
        Principal.con = Principal.bd._conexion
        ' The Colorear key is the assembly name, a dash and this form's full type name.
        col = New Colorear(Principal.con, Principal.disco_num, Principal.procesador, System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "-" & Me.GetType.ToString)
        Call lanzarPrincipal()

    End Sub

    Sub lanzarPrincipal()
        ' The controls must exist before they are coloured and resized, so InitializeComponent
        ' runs first.
        Call InitializeComponent()
        Call col.ColorearFormulario(Me)
        Call Principal.tam.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
    End Sub

    Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        ' Both outputs are reset first, so they stay empty when the query fails or returns no row.
        disco = ""
        procesador = ""

        Dim cadena As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Informes.accdb"

        Dim con As System.Data.OleDb.OleDbConnection = Nothing
        Try

            con = New System.Data.OleDb.OleDbConnection(cadena)

            con.Open()
            Dim bd As New ConexionBD(con)
            Dim rs As System.Data.OleDb.OleDbDataReader
            rs = bd.ConsultaBD("select * from listadostemporal")

            ' Only the first row of listadostemporal is read.
            If rs.Read Then
                disco = rs.Item("list2")
                procesador = rs.Item("list1")
            End If

        Catch ex As Exception
            ' Any failure, whether opening the Access file or reading it, launches
            ' AccessDatabaseEngine.exe from the program folder and leaves both outputs empty.
            System.Diagnostics.Process.Start(Application.StartupPath & "\AccessDatabaseEngine.exe")
        Finally
            If con IsNot Nothing Then con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Filled from rows marked SI on each send. The Facturas and Tickets buttons empty it too.
    ''' </summary>
    Dim listaVentas As New List(Of String)
    Dim nombre_plantilla As String
    Dim rutaImagen As String = ""
    Dim tieneImagen As String = False
    Dim sql As String
    Dim tabla As DataSet

    ''' <summary>
    ''' indiceEnvio and cantidadEnviosXTick drive EnviarBloque: the start position in listaVentas
    ''' and the most numbers sent per call.
    ''' </summary>
    Dim indiceEnvio As Integer = 0
    Dim cantidadEnviosXTick As Integer = 15
    Dim licencia As String = "-"
    Dim mCargarDatos As EnviarFacturaCR

    Friend WithEvents mThreadCarga As System.Threading.Thread

    ''' <summary>
    ''' True means tickets from cabecera_factura_1 and false means invoices. It is passed to
    ''' EnviarFacturaCR and picks which grid is reloaded after sending.
    ''' </summary>
    Dim esboleta As Boolean = False

    Private Sub frmEnvioFactura_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The DataSet has to exist before btnFactura_Click reaches cargarGridVentas, which calls
        ' tabla.Reset.
        tabla = New DataSet
        Call CargarPais()
        Call btnFactura_Click(btnFactura, Nothing)

    End Sub
    Sub CargarPais()
        Dim dr As System.Data.OleDb.OleDbDataReader

        dr = Principal.bd.ConsultaBD("select datoA from relaciones_fijas where indice='PaisFacturaE'")

        If dr.Read Then
            ' A null DatoA gives an empty label. If there is no matching row, the label keeps its
            ' designer text.
            lblPais.Text = IIf(IsDBNull(dr("DatoA")), "", dr("DatoA"))
        End If


        dr.Close()

    End Sub
    Private Sub cargarGridVentas()

        ' Rows with Facturae.numerico1 = 1 and estado = 0 are selected. A Cliente of zero or less
        ' is labelled Ticket with the generic client name. The LEFT JOIN keeps sales whose client
        ' code is missing from Clientes.
        sql = "SELECT cabecera_factura.Numero, cabecera_factura.Fecha as FechaVenta, " &
            " iif(cabecera_factura.Cliente<=0,'Ticket','Factura') as Tipo, " &
            "       iif(cabecera_factura.Cliente<=0,'Cliente Generico',Clientes.Nombre) as nomCliente," &
            " cabecera_factura.Total, cabecera_factura.Impuesto " &
            "  FROM ((cabecera_factura LEFT JOIN Clientes ON cabecera_factura.Cliente = Clientes.codigo) " &
            " INNER JOIN Facturae ON cabecera_factura.numero = facturae.NumeroFactura) where cabecera_factura.numero > -1 " &
            "and facturae.numerico1=1 and facturae.estado=0 order by cabecera_factura.numero"

        Dim consulta As New System.Data.OleDb.OleDbDataAdapter(sql, Principal.con)
        ' Reset drops both the schema and the data, so each reload rebuilds the Ventas table, and
        ' the grid is bound again.
        tabla.Reset()
        consulta.Fill(tabla, "Ventas")
        grid_Facturas.DataSource = tabla.Tables("Ventas")
        txtCantidad.Text = tabla.Tables("Ventas").Rows.Count
        Call AplicarOrdenColumnas()

        ' The enviar column is not in the query, so every row starts at NO after binding.
        For Each fila As DataGridViewRow In grid_Facturas.Rows
            fila.Cells("enviar").Value = "NO"
        Next

    End Sub

    Private Sub cargarGridTickets()

        ' This query matches cargarGridVentas but reads cabecera_factura_1 and takes rows with
        ' Facturae.numerico1 = 2.
        sql = "SELECT cabecera_factura_1.Numero, cabecera_factura_1.Fecha as FechaVenta, " &
            " iif(cabecera_factura_1.Cliente<=0,'Ticket','Factura') as Tipo, " &
            "       iif(cabecera_factura_1.Cliente<=0,'Cliente Generico',Clientes.Nombre) as nomCliente," &
            " cabecera_factura_1.Total, cabecera_factura_1.Impuesto " &
            "  FROM ((cabecera_factura_1 LEFT JOIN Clientes ON cabecera_factura_1.Cliente = Clientes.codigo) " &
            " INNER JOIN Facturae ON cabecera_factura_1.numero = facturae.NumeroFactura) where cabecera_factura_1.numero > -1 " &
            "and facturae.numerico1=2 and facturae.estado=0 order by cabecera_factura_1.numero"

        Dim consulta As New System.Data.OleDb.OleDbDataAdapter(sql, Principal.con)
        tabla.Reset()
        consulta.Fill(tabla, "Ventas")
        grid_Facturas.DataSource = tabla.Tables("Ventas")
        txtCantidad.Text = tabla.Tables("Ventas").Rows.Count
        Call AplicarOrdenColumnas()

        For Each fila As DataGridViewRow In grid_Facturas.Rows
            fila.Cells("enviar").Value = "NO"
        Next

    End Sub
    Private Sub AplicarOrdenColumnas()

        grid_Facturas.Columns("Numero").DisplayIndex = 0
        grid_Facturas.Columns("FechaVenta").DisplayIndex = 1
        grid_Facturas.Columns("Tipo").DisplayIndex = 2
        grid_Facturas.Columns("NomCliente").DisplayIndex = 3
        grid_Facturas.Columns("Impuesto").DisplayIndex = 4
        grid_Facturas.Columns("total").DisplayIndex = 5
        grid_Facturas.Columns("Enviar").DisplayIndex = 6
    End Sub
    Private Sub grid_Facturas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Facturas.CellClick

        Dim nuevoNumero As Integer

        ' An empty counter counts as 0. Each click moves the counter by one and swaps the row
        ' between the focus colour and the text-box colour.
        nuevoNumero = IIf(txtEmailsSeleccionados.Text.Length = 0, 0, txtEmailsSeleccionados.Text)

        If e.RowIndex > -1 Then
            If grid_Facturas.Rows(e.RowIndex).Cells("enviar").Value = "SI" Then
                grid_Facturas.Rows(e.RowIndex).Cells("enviar").Value = "NO"

                txtEmailsSeleccionados.Text = nuevoNumero - 1
                grid_Facturas.Rows(e.RowIndex).DefaultCellStyle.BackColor = col.ObtenercolorTextBox
            Else
                grid_Facturas.Rows(e.RowIndex).Cells("enviar").Value = "SI"
                txtEmailsSeleccionados.Text = nuevoNumero + 1
                grid_Facturas.Rows(e.RowIndex).DefaultCellStyle.BackColor = col.ObtenerColor_Foco
            End If
        End If
    End Sub
    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub
    Private Sub cmdEnviarEmail_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmail.Click

        listaVentas.Clear()
        For Each fila As DataGridViewRow In grid_Facturas.Rows
            If fila.Cells("enviar").Value = "SI" Then
                ' The sale number is stored as text, because EnvioDirecto takes a string.
                listaVentas.Add(fila.Cells("numero").Value.ToString())
            End If
        Next


        If listaVentas.Count > 0 Then
            frEspera.Visible = True
            tmrEspera.Enabled = True
            tmrEnvios.Enabled = True
            ' Each call blocks until its own thread finishes, so the done label shows only after
            ' the last sale in the list. The buttons that change the list take no click until then,
            ' and the sent sales leave the grid.
            cmdEnviarEmail.Enabled = False
            btnFactura.Enabled = False
            btnTicket.Enabled = False
            For Each Item As String In listaVentas
                Call EnvioDirecto(Item)
            Next
            cmdEnviarEmail.Enabled = True
            btnFactura.Enabled = True
            btnTicket.Enabled = True
            If esboleta Then cargarGridTickets() Else cargarGridVentas()
            ' Setting the counter to 0 makes the TextChanged handler keep the send button hidden.
            txtEmailsSeleccionados.Text = 0

            lblEnviado.Visible = True

        Else
            MsgBox("No ha seleccionado ninguna factura o ticket", vbInformation, "Enviar Promocion")

        End If

    End Sub
    ''' <summary>
    ''' Up to cantidadEnviosXTick numbers, starting at indiceEnvio, are joined with commas and the
    ''' trailing comma is removed. For example, with 40 sales and indiceEnvio 30, contador reaches
    ''' 10, the numbers at positions 30 to 39 are sent as one string, indiceEnvio becomes 40 and the
    ''' label reads "40 - 40". At least one number must remain past indiceEnvio.
    ''' </summary>
    Private Sub EnviarBloque()
        Dim cadena As String = ""
        Dim contador As Integer = 0
        While contador < cantidadEnviosXTick And indiceEnvio + contador < listaVentas.Count
            cadena += listaVentas(indiceEnvio + contador) & ","
            contador += 1
        End While
        cadena = cadena.Substring(0, cadena.Length - 1)

        Call EnvioDirecto(cadena)
        indiceEnvio += contador
        lblCuentaEnvios.Text = indiceEnvio & " - " & listaVentas.Count

    End Sub

    Private Sub EnvioDirecto(ByVal venta As String, Optional ByVal barraProgreso As Boolean = True)

        frEspera.Visible = True

        ' Each call builds a new sender and a new thread, which replace the previous ones in the
        ' fields.
        mCargarDatos = New EnviarFacturaCR(venta, esboleta)
        mThreadCarga = New System.Threading.Thread(AddressOf mCargarDatos.Enviar)


        ' The calling thread waits five seconds before the worker starts.
        System.Threading.Thread.Sleep(5000)
        mThreadCarga.Start()

        If barraProgreso Then
            frEspera.Visible = True
            tmrEspera.Enabled = True

            Dim esperar As Boolean = True
            ' The loop polls IsAlive and pumps window messages, so the progress timer keeps
            ' ticking and other UI events keep running until the worker ends.
            Do While esperar
                esperar = mThreadCarga.IsAlive
                Application.DoEvents()

                If Not esperar Then
                    tmrEspera.Enabled = False
                    frEspera.Visible = False
                End If
            Loop
        End If
        ' The send button is hidden after every call, whether or not the progress wait ran.
        cmdEnviarEmail.Visible = False

    End Sub
    Private Sub txtEmailsSeleccionados_TextChanged(sender As Object, e As EventArgs) Handles txtEmailsSeleccionados.TextChanged

        Dim viendo As Boolean = False

        ' The button shows only when the counter holds a number above zero.
        If txtEmailsSeleccionados.Text.Length > 0 Then
            If CInt(txtEmailsSeleccionados.Text) > 0 Then
                viendo = True
            End If
        End If
        cmdEnviarEmail.Visible = viendo
    End Sub

    Private Sub chkMarcarTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkMarcarTodos.CheckedChanged

        For Each Fila As DataGridViewRow In grid_Facturas.Rows
            ' Only the enviar values and the counter change. The row colours are left as they
            ' were.
            Fila.Cells("Enviar").Value = IIf(chkMarcarTodos.Checked, "SI", "NO")
        Next
        If chkMarcarTodos.Checked Then
            txtEmailsSeleccionados.Text = grid_Facturas.RowCount
        Else
            txtEmailsSeleccionados.Text = 0
        End If
    End Sub

    Private Sub tmrEspera_Tick(sender As Object, e As EventArgs) Handles tmrEspera.Tick
        ' The bar counts up one step per tick and wraps from 100 back to 0, so it cycles for as
        ' long as the timer runs.
        If progreso.Value = 100 Then
            progreso.Value = 0
        Else
            progreso.Value = progreso.Value + 1
        End If
    End Sub

    Private Sub btnFactura_Click(sender As Object, e As EventArgs) Handles btnFactura.Click
        cmdEnviarEmail.Visible = False
        btnFactura.BackColor = col.ObtenerColor_Foco
        btnTicket.BackColor = col.ObtenercolorFondoBoton
        ' Switching type drops any collected numbers, so a later send only uses rows marked in the
        ' grid being loaded.
        If listaVentas.Count > 0 Then
            listaVentas.Clear()
        End If
        esboleta = False
        Call cargarGridVentas()
    End Sub

    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnTicket.Click
        cmdEnviarEmail.Visible = False
        btnFactura.BackColor = col.ObtenercolorFondoBoton
        btnTicket.BackColor = col.ObtenerColor_Foco
        If listaVentas.Count > 0 Then
            listaVentas.Clear()
        End If
        esboleta = True
        Call cargarGridTickets()
    End Sub
End Class
