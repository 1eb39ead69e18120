''' <summary>
''' Checks the start-up flow: the data-load form's button states, logging in as administrator or
''' plain user and which form each one lands on, a wrong password, the menu buttons opening their
''' forms, and the CD_conexion data class run against the test database. Tests use the inherited
''' Prueba helpers to seed rows with Sql, to log in, and to read Mensajes, the user-facing texts in
''' the order they appeared. Many tests assert that Mensajes is empty to show that no error text was
''' raised along the way.
''' </summary>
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
    Sub ConexionSirveParaVariasConsultasSeguidas()
        Sql("INSERT INTO usuarios VALUES ('1-9', 'admin', 'Ana', 'Administrador'); INSERT INTO Nomina_Disponible (orden, estado) VALUES ('100', 1)")
        Pagares("100", "1-9", "P1")
        Dim conexion As New CD_conexion
        Assert.True(conexion.validar("1-9", "admin"))
        Assert.Equal("Administrador", conexion.perfil("1-9", "admin"))
        Assert.Equal("100", conexion.aleatorio("SELECT TOP 1 orden AS dato FROM Num_Orden ORDER BY NEWID()"))
        Assert.Equal("1", conexion.Contar("SELECT COUNT(orden) FROM Num_Orden"))
        Assert.True(conexion.buscarOrden("SELECT COUNT(orden) FROM Nomina WHERE orden = '100'"))
        Assert.Equal("Administrador", conexion.tipoPerfil("SELECT perfil FROM usuarios WHERE rut = '1-9'"))
        Assert.Equal(1, conexion.Seleccionar("SELECT * FROM Nomina").Rows.Count)
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Sub AbrirSinServidorMuestraElError()
        Dim configuracion = NominaCustodia.My.MySettings.Default
        Dim cadena = configuracion.NominaConnectionString
        configuracion("NominaConnectionString") = "Server=127.0.0.1,1;Database=Nomina;User Id=sa;Password=nomina;Connect Timeout=1"
        Dim conexion As New CD_conexion
        configuracion("NominaConnectionString") = cadena
        conexion.Abrir()
        Assert.StartsWith("System.Data.SqlClient.SqlException", Mensajes.Single())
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
