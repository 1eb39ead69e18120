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
        Dim menu = Assert.IsType(Of frmMenu)(ComoAdministrador())
        Assert.Empty(Mensajes)
        menu.Close()
        Assert.Empty(Application.OpenForms)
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

    <Fact>
    Sub ConexionAbreInsertaModificaYCierraContraElMismoServidor()
        Dim conexion As New CD_conexion
        conexion.Abrir()
        conexion.Cerrar()
        Assert.Equal({"Conectado", "Desconectado"}, Mensajes)
        Assert.Equal(1, conexion.Insertar("INSERT INTO Nomina (ORDEN, PAGARE) VALUES ('7', 'A')"))
        Assert.Equal(1, conexion.Agregar("INSERT INTO Nomina (ORDEN, PAGARE) VALUES ('7', 'B')"))
        Assert.Equal(2, conexion.modificar("UPDATE Nomina SET Recepcion = 'SI' WHERE ORDEN = '7'"))
        Assert.Equal(2, Sql("SELECT * FROM Nomina WHERE Recepcion = 'SI'").Rows.Count)
        Assert.Equal(0, conexion.Insertar("INSERT INTO NoExiste VALUES (1)"))
        Assert.Equal("Problemas al actualizar", Mensajes.Last())
    End Sub
End Class
