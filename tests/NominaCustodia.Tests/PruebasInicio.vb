Public Class PruebasInicio
    Inherits Prueba

    <Fact>
    Sub CargaDatosSeAbreSinCargarYLimpiarRestableceLosBotones()
        Dim carga As New frmCargaDatos
        carga.Show()
        Assert.False(carga.btnCargarDatos.Enabled)
        carga.btnImportar.Enabled = False
        carga.btnLimpiar.PerformClick()
        Assert.True(carga.btnImportar.Enabled)
        Assert.False(carga.btnCargarDatos.Enabled)
    End Sub

    <Fact>
    Sub AdministradorIngresaAlMenu()
        Assert.IsType(Of frmMenu)(ComoAdministrador())
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Sub UsuarioIngresaAProcesarConSuRut()
        Dim procesa = Assert.IsType(Of frmProcesaDatos)(ComoUsuario())
        Assert.Equal("2-7", procesa.ToolStripStatusLabel2.Text)
    End Sub

    <Fact>
    Sub ClaveErroneaMuestraUnMensajeYNoAbreNada()
        Sql("INSERT INTO usuarios VALUES ('1-9', 'admin', 'Ana', 'Administrador')")
        Assert.Null(Ingresar("1-9", "otra"))
        Assert.Equal({"RUT o contraseña incorrectos!"}, Mensajes)
    End Sub

    <Fact>
    Sub CadaBotonDelMenuAbreSuFormulario()
        Dim menu = ComoAdministrador()
        menu.btnCargaDatos.PerformClick()
        menu.btnCargarSAC.PerformClick()
        menu.btnHabilitarOrden.PerformClick()
        menu.btnProcesaDatos.PerformClick()
        Dim tipos = Abiertos().Select(Function(f) f.GetType()).ToList()
        Assert.Equal({GetType(frmMenu), GetType(frmCargaDatos), GetType(FrmCargarDatosSAC), GetType(frmHabilitarOrden), GetType(frmProcesaDatos)}, tipos)
        Assert.Equal("1-9", DirectCast(Abiertos().Last(), frmProcesaDatos).ToolStripStatusLabel2.Text)
        Assert.Empty(Mensajes)
    End Sub
End Class
