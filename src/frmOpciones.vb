' Lets the user choose the country used for electronic invoicing and opens the invoice
' configuration, sending and query forms. Only the button whose Tag matches the name in
' configuracionregional is accepted. That choice is saved as the single PaisFacturaE row of
' relaciones_fijas. The constructor reads the disk and processor values, opens the program
' database and builds the resize and colour helpers before the designer initialisation runs. On
' Load the stored country is replayed as a click on its button.
Imports System.Data.OleDb
Imports Utilidades
Public Class frmOpciones

    Dim col As Colorear
    '************ variables para redimensionar ************
    Dim anchoOrigen As Double
    Dim altoOrigen As Double
    Dim pais As String = ""
    Dim paisOpc As String = ""

    ''' <summary>
    ''' Order matters here: disco_num and procesador must be filled before Redimensionar and
    ''' Colorear are built with them, and col must exist before lanzarPrincipal uses it to colour
    ''' the form.
    ''' </summary>
    Sub New()
        ObtenerDisco_Procesador(disco_num, procesador)
        bd = ConexionBD.AbrirConexionXTipoPrograma(tipo_programa)
        con = bd._conexion
        tam = New Redimensionar(con, disco_num, procesador)
        col = New Colorear(con, disco_num, procesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "-" & Me.GetType.ToString())
        lanzarPrincipal() 'para conservar el comportamiento del codigo de Visual
    End Sub

    Sub lanzarPrincipal()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Colorear el formulario
        col.ColorearFormulario(Me)
        ' The form is scaled against the primary screen's working area, which excludes the
        ' taskbar.
        tam.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height, True)
        ' Añada cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Only the first row of listadostemporal in Informes.accdb, next to the executable, is used:
    ''' list2 goes to disco and list1 to procesador. Both stay empty if there is no row or the query
    ''' fails.
    ''' </summary>
    Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        Dim conInf As OleDbConnection = Nothing
        disco = ""
        procesador = ""
        Dim strConexionInf As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Informes.accdb"
        Dim dr_aux As OleDbDataReader
        Dim conexInf As ConexionBD
        Try
            conInf = New OleDbConnection(strConexionInf)
            conInf.Open()
            conexInf = New ConexionBD(conInf)
            dr_aux = conexInf.ConsultaBD("select * from listadostemporal")
            If dr_aux.Read Then
                disco = dr_aux!list2
                procesador = dr_aux!list1
            End If
        Catch ex As Exception
            ' Any failure, not just a missing Access engine, launches the installer from the
            ' startup folder.
            Process.Start(Application.StartupPath & "\AccessDatabaseEngine.exe") 'instalar componente access
        Finally
            If conInf IsNot Nothing Then conInf.Close()
        End Try
    End Sub


    Private Sub btnConfiguracion_Click(sender As System.Object, e As System.EventArgs) Handles btnConfiguracion.Click
        ' Only a Costa Rica selection opens a dialog here; for any other country the click does
        ' nothing.
        If (pais = Me.btnCostaRica.Text) Then
            Dim fc As New frmFacturaCR
            fc.ShowDialog()
        End If
    End Sub

    Private Sub btnEnvioFacturas_Click(sender As System.Object, e As System.EventArgs) Handles btnEnvioFacturas.Click
        Dim env As New frmEnvioFactura
        env.ShowDialog()
    End Sub

    Private Sub cmd_Salir_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Salir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all eight country buttons. The Tag is compared case-insensitively with
    ''' paisOpc, so a Tag of "CHILE" matches a paisOpc of "Chile". A mismatch hides the option
    ''' buttons and shows the warning.
    ''' </summary>
    Private Sub btnCostaRica_Click(sender As System.Object, e As System.EventArgs) Handles btnCostaRica.Click, btnPeru.Click, btnParaguay.Click, btnMexico.Click, btnEcuador.Click, btnColombia.Click, btnChile.Click, btnArgentina.Click
        If LCase(paisOpc) = LCase(sender.Tag) Then
            pais = sender.Text

            ' Deleting before inserting keeps at most one PaisFacturaE row.
            bd.GrabacionBD("delete from relaciones_fijas where indice='PaisFacturaE'")

            ' Doubling single quotes keeps a country name containing an apostrophe from breaking
            ' the SQL literal.
            bd.GrabacionBD("insert into relaciones_fijas (indice, datoA) values ('PaisFacturaE','" + pais.Replace("'", "''") + "')")

            LimpiarBotones()

            ' The clicked button is highlighted only after LimpiarBotones has reset all eight.
            sender.BackColor = col.ObtenerColor_Foco

            lblPais.Text = pais
            lblAviso.Visible = False
            frBotones.Visible = True
        Else
            frBotones.Visible = False
            lblAviso.Visible = True

        End If

    End Sub
    Sub LimpiarBotones()
        btnCostaRica.BackColor = col.ObtenercolorFondoBoton
        btnPeru.BackColor = col.ObtenercolorFondoBoton
        btnParaguay.BackColor = col.ObtenercolorFondoBoton
        btnMexico.BackColor = col.ObtenercolorFondoBoton
        btnEcuador.BackColor = col.ObtenercolorFondoBoton
        btnColombia.BackColor = col.ObtenercolorFondoBoton
        btnChile.BackColor = col.ObtenercolorFondoBoton
        btnArgentina.BackColor = col.ObtenercolorFondoBoton
    End Sub

    Private Sub frmOpciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblPais.Text = ""
        ' paisOpc must be loaded before the click is replayed, because the handler compares
        ' against it.
        CargarPaisOpc()
        CargarPais()
        Me.lblPais.Text = pais
        For Each ctrl As Control In Panel3.Controls
            If TypeOf ctrl Is Button Then

                If ctrl.Text = pais Then
                    ' The handler ignores e, so passing Nothing is harmless. If no button text
                    ' matches (for example, nothing is stored), no button is highlighted and the
                    ' panels keep their designer visibility.
                    btnCostaRica_Click(ctrl, Nothing)

                End If
            End If

        Next

    End Sub
    Sub CargarPais()
        Dim dr_aux As OleDbDataReader
        dr_aux = bd.ConsultaBD("select datoA from relaciones_fijas where indice='PaisFacturaE'")
        If dr_aux.Read Then
            ' A missing row leaves pais as an empty string, and a DBNull value also becomes an
            ' empty string.
            pais = IIf(IsDBNull(dr_aux!DatoA), "", dr_aux!DatoA)
        End If
        dr_aux.Close()
    End Sub
    Sub CargarPaisOpc()
        Dim dr_aux As OleDbDataReader
        ' Only the first row's nombre is used as the allowed country.
        dr_aux = bd.ConsultaBD("select nombre from configuracionregional")
        If dr_aux.Read Then
            paisOpc = IIf(IsDBNull(dr_aux!nombre), "", dr_aux!nombre)
        End If
        dr_aux.Close()
    End Sub

    Private Sub btnConsultaFacturas_Click(sender As Object, e As EventArgs) Handles btnConsultaFacturas.Click
        Dim fac As New frmConsultaFacturas
        fac.ShowDialog()
    End Sub
End Class
