' Lists electronic invoice records and lets the user query their status or send them on, working
' in one of two modes: invoices, read from cabecera_factura, or tickets, read from
' cabecera_factura_1. Both loaders refill the same DataSet and grid, and esboleta records which
' mode is active so that a status query reloads the right list. A cell click calls
' ConsultaFacturaCR, reloads the grid, and shows the DetalleMensaje text from the saved reply XML.
' Sending collects the sale numbers marked "SI" into listaVentas and passes each one to
' EnvioDirecto, which runs EnviarFacturaCR.Enviar on a worker thread while the UI thread keeps
' pumping events.
Imports System.Data.OleDb
Imports System.Xml

Public Class frmConsultaFacturas
    Private col As Utilidades.Colorear
    'Variables para dimensionar formulario
    Private anchoOrigen As Double
    Private altoOrigen As Double

    ''' <summary>
    ''' Holds the sale numbers, as text, that are queued for sending; cmdEnviarEmail_Click rebuilds
    ''' it and EnviarBloque reads it.
    ''' </summary>
    Dim listaVentas As New List(Of String)
    Private nombre_plantilla As String
    Dim rutaImagen As String = ""
    Dim tieneImagen As String = False
    Private sql As String
    Private tabla As DataSet

    ''' <summary>
    ''' Position in listaVentas of the next number EnviarBloque sends; it advances by the size of
    ''' each block.
    ''' </summary>
    Private indiceEnvio As Int32 = 0
    ''' <summary>
    ''' The most sale numbers EnviarBloque puts into one comma-separated block.
    ''' </summary>
    Private cantidadEnviosXTick As Int32 = 15

    Dim licencia As String = "-"
    Dim mCargarDatos As EnviarFacturaCR
    Dim WithEvents mThreadCarga As System.Threading.Thread

    Public Sub New()
        ' The connection is opened before lanzarPrincipal runs, because the Colorear instance
        ' built there is given con.
        bd = Utilidades.ConexionBD.AbrirConexionXTipoPrograma(tipo_programa)
        con = bd._conexion
        lanzarPrincipal()
    End Sub

    Public Sub lanzarPrincipal()
        InitializeComponent()
        ' The color profile is keyed by the assembly name and the form's full type name, joined by
        ' "-".
        col = New Utilidades.Colorear(con, disco_num, procesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "-" & Me.GetType().ToString())
        col.ColorearFormulario(Me)
        tam.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
    End Sub

#Region "Iniciar"
    Private Sub frmConsultaFacturas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The DataSet must exist before btnFactura_Click loads the first grid, since both loaders
        ' call tabla.Reset.
        tabla = New DataSet
        CargarPais()
        ' Calling the click handler directly makes the form open in invoice mode with the Factura
        ' button highlighted.
        btnFactura_Click(btnFactura, Nothing)
    End Sub
    Public Sub CargarPais()
        ' Only the first matching row is read; a null DatoA leaves the label empty.
        Dim dr As OleDbDataReader = bd.ConsultaBD("select datoA from relaciones_fijas where indice='PaisFacturaE'")
        If dr.Read = True Then
            lblPais.Text = IIf(IsDBNull(dr.Item("DatoA")), "", dr.Item("DatoA"))
        End If
        dr.Close()

    End Sub
#End Region

    ''' <summary>
    ''' False means invoice mode and True means ticket mode; the click handler uses it to choose
    ''' which loader refreshes the grid.
    ''' </summary>
    Dim esboleta As Boolean = False
    Private Sub cargarGridVentas()
        ' Rows with Cliente <= 0 are labeled Ticket with a generic client name, and the LEFT JOIN
        ' keeps them even when no Clientes row matches. The INNER JOIN drops sales that have no
        ' facturae row, and only numerico1 = 1 with estado = 1 are listed.
        sql = "SELECT cabecera_factura.Numero, facturae.Texto1 as RefFactura, facturae.Texto2 as Directorio, facturae.ClaveDeacceso as clave, facturae.Mensaje, cabecera_factura.Fecha as FechaVenta, " &
              " iif(cabecera_factura.Cliente<=0,'Ticket','Factura') as Tipo, " &
              "       iif(cabecera_factura.Cliente<=0,'Cliente Generico',Clientes.Nombre) as nomCliente, cabecera_factura.Total, cabecera_factura.Impuesto  " &
              " FROM ((cabecera_factura LEFT JOIN Clientes ON cabecera_factura.Cliente = Clientes.codigo) " &
              " INNER JOIN Facturae ON cabecera_factura.numero = facturae.NumeroFactura)" &
              " where cabecera_factura.numero > -1 and facturae.numerico1 = 1 and facturae.estado=1"
        sql = sql & " order by cabecera_factura.numero"
        Dim adaptador = New OleDbDataAdapter(sql, con)

        ' Reset drops the old tables and schema, so Fill rebuilds "Ventas" from this query's
        ' columns.
        tabla.Reset()
        adaptador.Fill(tabla, "Ventas")
        grid_Facturas.DataSource = tabla.Tables("Ventas")
        txtCantidad.Text = tabla.Tables("Ventas").Rows.Count
        AplicarOrdenColumnas()
    End Sub
    Private Sub cargarGridTickets()
        ' Same query as cargarGridVentas but against cabecera_factura_1, with numerico1 = 2
        ' marking ticket records.
        sql = "SELECT cabecera_factura_1.Numero, facturae.Texto1 as RefFactura, facturae.Texto2 as Directorio, facturae.ClaveDeacceso as clave, facturae.Mensaje, cabecera_factura_1.Fecha as FechaVenta, " &
              " iif(cabecera_factura_1.Cliente<=0,'Ticket','Factura') as Tipo, " &
              "       iif(cabecera_factura_1.Cliente<=0,'Cliente Generico',Clientes.Nombre) as nomCliente, cabecera_factura_1.Total, cabecera_factura_1.Impuesto  " &
              " FROM ((cabecera_factura_1 LEFT JOIN Clientes ON cabecera_factura_1.Cliente = Clientes.codigo) " &
              " INNER JOIN Facturae ON cabecera_factura_1.numero = facturae.NumeroFactura)" &
              " where cabecera_factura_1.numero > -1 and facturae.numerico1 = 2 and facturae.estado=1"
        sql = sql & " order by cabecera_factura_1.numero"
        Dim adaptador = New OleDbDataAdapter(sql, con)


        tabla.Reset()
        adaptador.Fill(tabla, "Ventas")
        grid_Facturas.DataSource = tabla.Tables("Ventas")
        txtCantidad.Text = tabla.Tables("Ventas").Rows.Count
        AplicarOrdenColumnas()
    End Sub

    ''' <summary>
    ''' Fixes the visible column order by the aliases from the loaders' SELECT, so the names here
    ''' must match those aliases.
    ''' </summary>
    Private Sub AplicarOrdenColumnas()
        Me.grid_Facturas.Columns("Numero").DisplayIndex = 0
        Me.grid_Facturas.Columns("FechaVenta").DisplayIndex = 1
        Me.grid_Facturas.Columns("RefFactura").DisplayIndex = 2
        Me.grid_Facturas.Columns("clave").DisplayIndex = 3
        Me.grid_Facturas.Columns("Mensaje").DisplayIndex = 4
        Me.grid_Facturas.Columns("Tipo").DisplayIndex = 5
        Me.grid_Facturas.Columns("NomCliente").DisplayIndex = 6
        Me.grid_Facturas.Columns("Impuesto").DisplayIndex = 7
        Me.grid_Facturas.Columns("total").DisplayIndex = 8
    End Sub

    Private Sub grid_Facturas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_Facturas.CellClick
        ' RowIndex is -1 when a header cell is clicked, so header clicks are ignored.
        If e.RowIndex > -1 Then
            Dim clave As String = IIf(IsDBNull(grid_Facturas.Rows(e.RowIndex).Cells("clave").Value), "", grid_Facturas.Rows(e.RowIndex).Cells("clave").Value)
            Dim nroRefFactura As String = IIf(IsDBNull(grid_Facturas.Rows(e.RowIndex).Cells("refFactura").Value), "", grid_Facturas.Rows(e.RowIndex).Cells("refFactura").Value)
            Dim directorio As String = IIf(IsDBNull(grid_Facturas.Rows(e.RowIndex).Cells("Directorio").Value), "", grid_Facturas.Rows(e.RowIndex).Cells("Directorio").Value)
            ' A query needs both the access key and the reference; a null in either becomes "" and
            ' leads to the message below.
            If clave.Length > 0 And nroRefFactura.Length > 0 Then
                Dim rpt As DialogResult = MessageBox.Show("¿Consultar la venta " & grid_Facturas.Rows(e.RowIndex).Cells("numero").Value & "?", "Consulta ventas", MessageBoxButtons.YesNo)
                If rpt = DialogResult.Yes Then
                    Dim consulta As New ConsultaFacturaCR(clave, nroRefFactura)
                    consulta.Consultar()
                    If esboleta = False Then
                        ' Reloading shows any state change the query wrote, using the loader for
                        ' the current mode.
                        cargarGridVentas()
                    Else
                        cargarGridTickets()
                    End If

                    grid_Facturas.Rows(e.RowIndex).DefaultCellStyle.BackColor = col.ObtenerColor_Foco
                    If directorio.Length > 0 Then
                        ' Adds a trailing backslash, so "C:\FE" becomes "C:\FE\" before the
                        ' reference is appended to build the reply path.
                        If Not directorio.EndsWith("\") Then
                            directorio = directorio & "\"
                        End If

                        MsgBox(respuestaXml(directorio & nroRefFactura), MsgBoxStyle.Information, "Respuesta Hacienda")
                    End If
                End If
            Else
                MsgBox("Esta venta no se puede consultar falta la referencia o la clave de acceso", MsgBoxStyle.Information, "No se puede consultar")
            End If
        End If
    End Sub

    Private Function respuestaXml(ByVal ruta As String) As String
        Dim mensaje As String = ""
        Dim documentoXML As New XmlDocument()
        ' The reply file name is the directory, then the reference, then a fixed suffix. For
        ' example, directory "C:\FE" and reference "ABC" give "C:\FE\ABC_07_RespuestaClave.xml".
        ' When Hacienda gave no XML reply there is no such file, and an empty message is returned.
        If Not IO.File.Exists(ruta + "_07_RespuestaClave.xml") Then Return mensaje
        documentoXML.Load(ruta + "_07_RespuestaClave.xml")
        Dim resultadosSerie As XmlNodeList = documentoXML.GetElementsByTagName("DetalleMensaje")
        ' Only the first DetalleMensaje element is used; if there is none, the message stays
        ' empty.
        Dim nodo As XmlNode = resultadosSerie.Item(0)

        If nodo IsNot Nothing Then
            mensaje = nodo.InnerText
        End If
        Return mensaje
    End Function

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    Private Sub cmdEnviarEmail_Click(sender As Object, e As EventArgs) Handles cmdEnviarEmail.Click
        listaVentas.Clear()
        For Each row As DataGridViewRow In grid_Facturas.Rows
            ' Rows are picked by the text "SI" in the Enviar column, which chkMarcarTodos sets for
            ' every row.
            If row.Cells("enviar").Value = "SI" Then
                listaVentas.Add(row.Cells("numero").Value.ToString)
            End If
        Next
        If listaVentas.Count > 0 Then
            frEspera.Visible = True
            tmrEspera.Enabled = True
            tmrEnvios.Enabled = True
            ' The button is disabled while sending, because EnvioDirecto processes events and a
            ' second click could otherwise start an overlapping run.
            cmdEnviarEmail.Enabled = False
            For Each ventas As String In listaVentas
                ' Sends one sale at a time, and each call blocks for at least five seconds before
                ' its thread starts.
                EnvioDirecto(ventas, True)
            Next
            cmdEnviarEmail.Enabled = True
            lblEnviado.Visible = True
        Else
            MsgBox("No ha seleccionado ninguna factura o ticket", MsgBoxStyle.Information, "Enviar Promocion")
        End If
    End Sub

    Private Sub EnviarBloque()
        Dim envios As String = ""
        Dim i As Int32 = 0
        ' Stops at the block size or at the end of the list. For example, with 40 numbers and
        ' indiceEnvio 30, i reaches 10, sends numbers 30 to 39, and indiceEnvio becomes 40.
        While i < cantidadEnviosXTick And (indiceEnvio + i) < listaVentas.Count
            envios &= listaVentas(indiceEnvio + i) & ","
            i += 1
        End While

        ' Cuts the trailing comma, so at least one number must remain past indiceEnvio when this
        ' runs.
        envios = envios.Substring(0, envios.Length - 1)
        EnvioDirecto(envios, True)
        indiceEnvio += i
        lblCuentaEnvios.Text = indiceEnvio & " - " & listaVentas.Count
    End Sub

    Private Sub EnvioDirecto(ByVal venta As String, Optional ByVal barraProgreso As Boolean = True)
        frEspera.Visible = True
        ' Each call replaces the sender object and the thread fields, so only the latest thread is
        ' tracked.
        mCargarDatos = New EnviarFacturaCR(venta, False)
        mThreadCarga = New Threading.Thread(AddressOf mCargarDatos.Enviar)
        ' Blocks the UI thread for five seconds before the worker starts.
        System.Threading.Thread.Sleep(5000)
        mThreadCarga.Start()
        If barraProgreso Then
            frEspera.Visible = True
            tmrEspera.Enabled = True
            Dim sw As Boolean = True
            ' Events, including clicks, are processed inside this loop. The loop exits once the
            ' worker thread has ended.
            Do
                ' IsAlive is read before DoEvents, so the spinner is hidden on the same pass the
                ' loop ends.
                sw = mThreadCarga.IsAlive
                Application.DoEvents()
                If sw = False Then
                    tmrEspera.Enabled = False
                    frEspera.Visible = False
                End If
            Loop While sw = True
        End If
        ' The send button stays hidden until txtEmailsSeleccionados changes again.
        cmdEnviarEmail.Visible = False
    End Sub

    Private Sub txtEmailsSeleccionados_TextChanged(sender As Object, e As EventArgs) Handles txtEmailsSeleccionados.TextChanged
        Dim boton As Boolean = False
        If txtEmailsSeleccionados.Text.Length > 0 Then
            ' The button is shown only for a positive count in the text box, which CInt converts.
            If CInt(txtEmailsSeleccionados.Text) > 0 Then boton = True
        End If

        cmdEnviarEmail.Visible = boton
    End Sub

    Private Sub chkMarcarTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkMarcarTodos.CheckedChanged
        For Each row As DataGridViewRow In grid_Facturas.Rows
            row.Cells("Enviar").Value = IIf(chkMarcarTodos.Checked, "SI", "NO")
        Next

        ' Setting the count here raises TextChanged, which shows or hides the send button.
        If chkMarcarTodos.Checked Then txtEmailsSeleccionados.Text = grid_Facturas.RowCount Else txtEmailsSeleccionados.Text = 0
    End Sub

    Private Sub tmrEspera_Tick(sender As Object, e As EventArgs) Handles tmrEspera.Tick
        ' Loops the bar forever while waiting: after 100 the next tick resets it to 0.
        If progreso.Value = 100 Then
            progreso.Value = 0
        Else
            progreso.Value += 1
        End If
    End Sub

    Private Sub btnFactura_Click(sender As Object, e As EventArgs) Handles btnFactura.Click
        btnFactura.BackColor = col.ObtenerColor_Foco
        btnTicket.BackColor = col.ObtenercolorFondoBoton
        ' Set before loading so that a later status query reloads invoices.
        esboleta = False
        cargarGridVentas()
    End Sub

    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnTicket.Click
        btnFactura.BackColor = col.ObtenercolorFondoBoton
        btnTicket.BackColor = col.ObtenerColor_Foco
        ' Set before loading so that a later status query reloads tickets.
        esboleta = True
        cargarGridTickets()
    End Sub

End Class
