''' <summary>
''' Tests the order-enabling screen opened from the administrator's menu. It lists Nomina_Disponible
''' rows with a NULL estado as pending, and it saves only the rows whose estado cell was set in the
''' grid, stamping each with the activation date. Capture adds to the list orders found in Nomina
''' that have no Nomina_Disponible row yet. The calendar fills in the activation date.
''' </summary>
Public Class PruebasOrdenes
    Inherits Prueba

    <Fact>
    Sub HabilitarOrdenListaPendientesYHabilitaLasMarcadas()
        Sql("INSERT INTO Nomina_Disponible (orden, estado) VALUES ('100', NULL); INSERT INTO Nomina_Disponible (orden, estado) VALUES ('200', NULL); INSERT INTO Nomina_Disponible (orden, estado) VALUES ('300', 1)")
        Dim habilitar = DesdeMenu(Of frmHabilitarOrden)(Function(m) m.btnHabilitarOrden)
        ' Only the two rows with a NULL estado count as pending, because order 300 already has
        ' estado 1.
        Assert.Equal("Total registros encontrados: 2", habilitar.lbltotalReg.Text)
        Assert.True(habilitar.btnHabilitar.Enabled)
        Assert.Equal(2, habilitar.DataGridView1.Rows.Count)

        ' A row is marked by typing "1" into its estado cell. Only order 200 is marked, so order
        ' 100 must still be NULL after saving.
        habilitar.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("orden").Value = "200").Cells("estado").Value = "1"
        habilitar.btnHabilitar.PerformClick()
        Assert.Equal({"Todos los datos fueron almacenados de manera Correcta!"}, Mensajes)
        Dim filas = Sql("SELECT orden, estado, fechaActivada FROM Nomina_Disponible ORDER BY orden")
        Assert.True(IsDBNull(filas.Rows(0)("estado")))
        ' The stored activation date must equal the text in txtFechaActivada.
        Assert.Equal({"200", "1", habilitar.txtFechaActivada.Text}, {filas.Rows(1)(0), filas.Rows(1)(1).ToString(), filas.Rows(1)(2)})

        habilitar.btnMostrarPendientes.PerformClick()
        ' The orders are sorted because the grid's row order isn't asserted. Orders 200 and 300
        ' now have an estado and are listed, while 100, still NULL, is not.
        Assert.Equal({"200", "300"}, habilitar.DataGridView2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("orden").Value).OrderBy(Function(o) o))
    End Sub

    <Fact>
    Sub HabilitarOrdenSinPendientesDejaLosBotonesApagados()
        Dim habilitar = DesdeMenu(Of frmHabilitarOrden)(Function(m) m.btnHabilitarOrden)
        Assert.Equal("Total registros encontrados: 0", habilitar.lbltotalReg.Text)
        ' With zero pending rows, both action buttons stay disabled.
        Assert.False(habilitar.btnHabilitar.Enabled)
        Assert.False(habilitar.btnMostrar.Enabled)
    End Sub

    <Fact>
    Sub CapturarListaLasOrdenesNuevasDeNomina()
        Pagares("100", "2-7", "P1", "P2")
        Pagares("200", "2-7", "P3")
        Sql("INSERT INTO Nomina_Disponible (orden, estado) VALUES ('200', 1)")
        Dim habilitar = DesdeMenu(Of frmHabilitarOrden)(Function(m) m.btnHabilitarOrden)
        ' Order 200 already has a Nomina_Disponible row, so only 100 is added. Its two pagarés
        ' yield one order row, which leaves the table with 2 rows.
        habilitar.btnCapturar.PerformClick()
        Assert.Equal("100", habilitar.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single().Cells("orden").Value)
        Assert.Equal("Total registros encontrados: 1", habilitar.lbltotalReg.Text)
        Assert.Equal(2, Sql("SELECT * FROM Nomina_Disponible").Rows.Count)
    End Sub

    <Fact>
    Sub CalendarioPoneLaFechaDeActivacion()
        Dim habilitar = DesdeMenu(Of frmHabilitarOrden)(Function(m) m.btnHabilitarOrden)
        Dim fecha = New Date(2026, 3, 9)
        habilitar.MonthCalendar1.SetDate(fecha)
        ' SetDate does not raise DateSelected. The protected OnDateSelected is therefore invoked
        ' through reflection to act like a user's click.
        GetType(MonthCalendar).GetMethod("OnDateSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(habilitar.MonthCalendar1, {New DateRangeEventArgs(fecha, fecha)})
        Assert.Equal(fecha.ToShortDateString(), habilitar.txtFechaActivada.Text)
    End Sub
End Class
