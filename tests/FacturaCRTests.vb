''' <summary>
''' The issuer's data screen.
''' </summary>
<Collection("Programa")>
Public Class FacturaCRTests

    ''' <summary>
    ''' Values typed into the text box named by each key, then expected back unchanged after the
    ''' form is reopened; the Hacienda user, password and certificate name come from Entorno rather
    ''' than being fixed here.
    ''' </summary>
    Private Shared ReadOnly Datos As New Dictionary(Of String, String) From {
        {"txtNombre", "Comercio de Prueba"}, {"txtTipoId", "02"}, {"txtNumeroId", "3101123456"}, {"txtProvincia", "4"}, {"txtCanton", "01"},
        {"txtDistrito", "02"}, {"txtBarrio", "11403"}, {"txtOtrasSenas", "Frente al parque"}, {"txtTelefono", "22223333"}, {"txtCodPais", "506"},
        {"txtEmail", "ventas@prueba.cr"}, {"txtUsuarioHacienda", Entorno.Usuario}, {"txtPassHacienda", Entorno.Clave}, {"txtCodCompañia", "1"},
        {"txtNomCertificado", Entorno.NombreCertificado}, {"txtClaveCert", "1234"}}

    <Fact>
    Sub LosDatosGuardadosVuelvenAlAbrirDeNuevo()
        ' Each test starts from a new database whose only regional configuration row is Costa
        ' Rica.
        Entorno.NuevaBase("insert into configuracionregional (nombre) values ('Costa Rica')")
        Using opciones As New frmOpciones
            Using ventana As New frmFacturaCR
                ventana.Show()
                For Each campo In Datos
                    Entorno.Control(Of TextBox)(ventana, campo.Key).Text = campo.Value
                Next
                ' Typing into the fields makes the frOkCancel panel visible, and a successful save
                ' hides it again.
                Assert.True(Entorno.Control(Of Panel)(ventana, "frOkCancel").Visible)
                Entorno.Control(Of Button)(ventana, "cmdGuardar").PerformClick()
                Assert.False(Entorno.Control(Of Panel)(ventana, "frOkCancel").Visible)
            End Using
            ' A second, new instance must load every field back from the database, so each value
            ' is compared with what was typed.
            Using ventana As New frmFacturaCR
                ventana.Show()
                For Each campo In Datos
                    Assert.Equal(campo.Value, Entorno.Control(Of TextBox)(ventana, campo.Key).Text)
                Next
            End Using
        End Using
        ' Saving twice or adding rows would fail this, since exactly one FacturaCostaRica row is
        ' expected.
        Assert.Equal(1L, Entorno.Valor("select count(*) from FacturaCostaRica"))
    End Sub

    <Fact>
    Sub UnCertificadoQueYaEstaEnLaCarpetaSeEligeSinCopiarlo()
        Entorno.NuevaBase("insert into configuracionregional (nombre) values ('Costa Rica')")
        ' The certificate already sits in Entorno.Carpeta; its bytes are read first so the last
        ' assertion can show the file was left untouched.
        Dim certificado As String = Path.Combine(Entorno.Carpeta, Entorno.NombreCertificado)
        Dim contenido() As Byte = File.ReadAllBytes(certificado)
        Using opciones As New frmOpciones
            Using ventana As New frmFacturaCR
                ventana.Show()
                ' Mono's file dialog: the file name is typed in its editable box, then Open.
                Using reloj As New Timer With {.Interval = 100}
                    ' Clicking btnSelCertificado opens a modal dialog that blocks PerformClick, so
                    ' this timer, every 100 ms, finds open forms of type DialogForm, types the
                    ' full path into the first editable combo box and clicks Open.
                    AddHandler reloj.Tick, Sub()
                                               For Each dialogo As Form In Application.OpenForms.Cast(Of Form).Where(Function(abierta) abierta.GetType.Name = "DialogForm").ToList
                                                   dialogo.Controls.OfType(Of ComboBox).First(Function(caja) caja.DropDownStyle = ComboBoxStyle.DropDown).Text = certificado
                                                   dialogo.Controls.OfType(Of Button).First(Function(boton) boton.Text = "Open").PerformClick()
                                               Next
                                           End Sub
                    reloj.Start()
                    Entorno.Control(Of Button)(ventana, "btnSelCertificado").PerformClick()
                End Using
                ' Only the file name, not the full path, ends up in txtNomCertificado.
                Assert.Equal(Entorno.NombreCertificado, Entorno.Control(Of TextBox)(ventana, "txtNomCertificado").Text)
            End Using
        End Using
        ' The file must be byte-for-byte the same as before it was chosen.
        Assert.Equal(contenido, File.ReadAllBytes(certificado))
    End Sub

    <Fact>
    Sub UnCampoQueFaltaNoSeGuardaYCancelarVuelveALoGuardado()
        Entorno.NuevaBase("insert into configuracionregional (nombre) values ('Costa Rica')")
        ' An issuer is stored before the form opens; the assertions below expect its provincia to
        ' be 4.
        Entorno.Emisor()
        Using opciones As New frmOpciones
            Using ventana As New frmFacturaCR
                ventana.Show()
                Entorno.Control(Of TextBox)(ventana, "txtProvincia").Text = ""
                ' Exactly one message, "Campo Obligatorio", must appear while saving with an empty
                ' province.
                Dim mensajes As List(Of String) = Entorno.CerrandoMensajes(Sub() Entorno.Control(Of Button)(ventana, "cmdGuardar").PerformClick())
                Assert.Equal({"Campo Obligatorio"}, mensajes)
                ' The stored province is still 4, so the failed save wrote nothing.
                Assert.Equal("4", Entorno.Valor("select provincia from FacturaCostaRica"))
                ' The panel stays visible because the edit is still pending.
                Assert.True(Entorno.Control(Of Panel)(ventana, "frOkCancel").Visible)

                ' Cancel restores the saved value into the box and hides the panel.
                Entorno.Control(Of Button)(ventana, "cmdCancelar").PerformClick()
                Assert.Equal("4", Entorno.Control(Of TextBox)(ventana, "txtProvincia").Text)
                Assert.False(Entorno.Control(Of Panel)(ventana, "frOkCancel").Visible)
            End Using
        End Using
    End Sub
End Class
