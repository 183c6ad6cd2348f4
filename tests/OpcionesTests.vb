''' <summary>
''' The main window and the choice of the invoicing country.
''' </summary>
<Collection("Programa")>
Public Class OpcionesTests

    <Fact>
    Sub AbreYVuelveASeleccionarElPaisGuardado()
        ' The relaciones_fijas row with indice PaisFacturaE holds the country chosen earlier.
        Entorno.NuevaBase("insert into configuracionregional (nombre) values ('Costa Rica')",
                          "insert into relaciones_fijas (indice, datoA) values ('PaisFacturaE', 'Costa Rica')")
        Using ventana As New frmOpciones
            ventana.Show()
            Assert.Equal("Costa Rica", Entorno.Control(Of Label)(ventana, "lblPais").Text)
            ' The saved country's button is highlighted in LightYellow when the window opens.
            Assert.Equal(Color.LightYellow, Entorno.Control(Of Button)(ventana, "btnCostaRica").BackColor)
            Assert.True(Entorno.Control(Of Panel)(ventana, "frBotones").Visible)
            Assert.False(Entorno.Control(Of Label)(ventana, "lblAviso").Visible)
        End Using
    End Sub

    <Fact>
    Sub ElPaisDeLaRegionSeGuardaYOtroMuestraElAviso()
        ' The region is Peru, written without an accent.
        Entorno.NuevaBase("insert into configuracionregional (nombre) values ('Peru')")
        Using ventana As New frmOpciones
            ventana.Show()
            ' Choosing a country other than the region's shows the warning, hides frBotones and
            ' stores nothing.
            Entorno.Control(Of Button)(ventana, "btnCostaRica").PerformClick()
            Assert.True(Entorno.Control(Of Label)(ventana, "lblAviso").Visible)
            Assert.False(Entorno.Control(Of Panel)(ventana, "frBotones").Visible)
            Assert.Equal(0L, Entorno.Valor("select count(*) from relaciones_fijas"))

            Entorno.Control(Of Button)(ventana, "btnPeru").PerformClick()
            ' The matching country is stored as "Perú", with an accent, in a single row.
            Assert.Equal("Perú", Entorno.Valor("select datoA from relaciones_fijas where indice='PaisFacturaE'"))
            Assert.Equal(1L, Entorno.Valor("select count(*) from relaciones_fijas"))
            Assert.True(Entorno.Control(Of Panel)(ventana, "frBotones").Visible)
            Assert.False(Entorno.Control(Of Label)(ventana, "lblAviso").Visible)
            ' The newly chosen country's button takes the LightYellow highlight.
            Assert.Equal(Color.LightYellow, Entorno.Control(Of Button)(ventana, "btnPeru").BackColor)
        End Using
    End Sub
End Class
