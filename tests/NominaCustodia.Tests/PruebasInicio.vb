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
        Sql("INSERT INTO usuarios VALUES ('1-9', 'admin', 'Ana', 'Administrador')")
        Assert.IsType(Of frmMenu)(Ingresar("1-9", "admin"))
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Sub UsuarioIngresaAProcesarConSuRut()
        Sql("INSERT INTO usuarios VALUES ('2-7', 'clave', 'Luis', 'usuario')")
        Dim procesa = Assert.IsType(Of frmProcesaDatos)(Ingresar("2-7", "clave"))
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
        Sql("INSERT INTO usuarios VALUES ('1-9', 'admin', 'Ana', 'Administrador')")
        Dim menu As frmMenu = Ingresar("1-9", "admin")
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
