''' <summary>
''' Covers the processing form, where a user takes an available order, filters its pagarés, confirms
''' each one's reception with an observation, and saves. The helpers drive the form as a person
''' would: Filtrar types an order and clicks filter, PagaresMostrados reads the grid's pagaré column
''' sorted, and BuscarPagare types a pagaré and then moves focus away. The tests check which rows
''' each role can see, literal handling of SQL wildcard and quote characters, the messages for
''' unknown orders and pagarés, and what saving writes. When one row fails to save, the order is not
''' reserved.
''' </summary>
Public Class PruebasProcesa
    Inherits Prueba

    Private Shared Sub Filtrar(procesa As frmProcesaDatos, orden As String)
        procesa.txtOrden.Text = orden
        procesa.btnFiltrar.PerformClick()
    End Sub

    Private Shared Function PagaresMostrados(procesa As frmProcesaDatos) As String()
        ' The values are sorted so that assertions don't depend on the grid's row order.
        Return procesa.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("pagare").Value)).OrderBy(Function(p) p).ToArray()
    End Function

    Private Shared Sub BuscarPagare(procesa As frmProcesaDatos, pagare As String)
        ' Focus enters the pagaré box and then moves to Confirmar. DoEvents lets the resulting
        ' focus events run before the test reads the grid.
        procesa.txtPagareCliente.Focus()
        procesa.txtPagareCliente.Text = pagare
        procesa.txtObservacion.Enabled = True
        procesa.btnConfirmar.Focus()
        Application.DoEvents()
    End Sub

    <Fact>
    Sub CargaMuestraElRutYLasOrdenesDisponibles()
        Sql("INSERT INTO Nomina_Disponible (orden, estado) VALUES ('100', 1); INSERT INTO Nomina_Disponible (orden, estado) VALUES ('200', 2); INSERT INTO Nomina_Disponible (orden) VALUES ('300')")
        Dim procesa = ComoUsuario()
        Assert.Equal("2-7", procesa.ToolStripStatusLabel2.Text)
        ' Only estado 1 counts as available. Order 200 (estado 2) and order 300 (NULL estado) are
        ' excluded, which gives 1.
        Assert.Equal("Total de Ordenes disponibles: 1", procesa.lbltotal.Text)
        Assert.True(procesa.btnCapturar.Enabled)
        Sql("UPDATE Nomina_Disponible SET estado = 2")
        ' After every order is set to 2, Limpiar counts again from the database: 0 orders are
        ' available and capture is disabled.
        procesa.btnLimpiar.PerformClick()
        Assert.Equal("Total de Ordenes disponibles: 0", procesa.lbltotal.Text)
        Assert.False(procesa.btnCapturar.Enabled)
    End Sub

    <Fact>
    Sub CapturarAsignaUnaOrdenDisponibleYLaCarga()
        Pagares("100", "1-9", "P1", "P2")
        Pagares("200", "1-9", "P3")
        Sql("INSERT INTO Nomina_Disponible (orden, estado) VALUES ('100', 1); INSERT INTO Nomina_Disponible (orden, estado) VALUES ('200', 2)")
        Dim procesa = DesdeMenu(Of frmProcesaDatos)(Function(m) m.btnProcesaDatos)
        ' Order 200 has estado 2, so capture can only take 100. It loads both of 100's pagarés and
        ' announces the assigned number.
        procesa.btnCapturar.PerformClick()
        Assert.Equal("100", procesa.txtOrden.Text)
        Assert.Equal({"P1", "P2"}, PagaresMostrados(procesa))
        Assert.Equal({"Número de orden asignada es: 100"}, Mensajes)
    End Sub

    <Fact>
    Sub FiltrarMuestraAlAdministradorTodasLasFilasYAlUsuarioLasSuyas()
        Pagares("100", "2-7", "P1", "P2")
        Pagares("100", "3-5", "P3")
        Sql("UPDATE Nomina SET Recepcion = 'SI' WHERE PAGARE = 'P1'")
        Dim admin = DesdeMenu(Of frmProcesaDatos)(Function(m) m.btnProcesaDatos)
        Filtrar(admin, "100")
        ' The administrator sees all three rows of order 100, including P3 owned by 3-5. The
        ' processed count includes only P1, whose Recepcion is 'SI'.
        Assert.Equal({"P1", "P2", "P3"}, PagaresMostrados(admin))
        Assert.Equal("Total registros encontrados: 3", admin.lblEncontrados.Text)
        Assert.Equal("Total registros procesados: 1", admin.lblProcesados.Text)
        Dim usuario = ComoUsuario()
        Filtrar(usuario, "100")
        ' User 2-7 sees only their own two rows of the same order.
        Assert.Equal({"P1", "P2"}, PagaresMostrados(usuario))
    End Sub

    <Fact>
    Sub FiltrarTomaComodinesYComillasLiteralmente()
        ' The orders contain LIKE wildcards (%, _, [) and a quote, and decoys such as 1x, 12, 1[2]
        ' and O''1 sit beside them. Each filter must return only its exact order, so any
        ' pattern-style reading would pull in the decoys.
        For Each orden In {"1%", "1_", "1[2]", "O'1", "1x", "12", "1[", "O''1"}
            Pagares(orden, "r%_[x]'", "P" & orden)
        Next
        ' Potro belongs to user "r", so the RUT filter must also match exactly.
        Pagares("1x", "r", "Potro")
        ' The quote inside the RUT is doubled only in this SQL literal. The login below passes the
        ' raw value.
        Sql("INSERT INTO usuarios VALUES ('r%_[x]''', 'c', 'Raro', 'usuario')")
        Dim usuario As frmProcesaDatos = Ingresar("r%_[x]'", "c")
        For Each orden In {"1%", "1_", "1[", "O'1"}
            ' Limpiar runs between filters so that each result comes from a fresh search.
            usuario.btnLimpiar.PerformClick()
            Filtrar(usuario, orden)
            Assert.Equal({"P" & orden}, PagaresMostrados(usuario))
        Next
        Assert.Equal("Total registros encontrados: 1", usuario.lblEncontrados.Text)
    End Sub

    <Fact>
    Sub FiltrarOrdenInexistenteLoDice()
        Pagares("100", "1-9", "P1")
        Dim procesa = DesdeMenu(Of frmProcesaDatos)(Function(m) m.btnProcesaDatos)
        Filtrar(procesa, "10")
        Assert.Equal({"No existe la Orden!"}, Mensajes)
        ' Order 10 is a prefix of 100 but still gets no match. The box is cleared and the grid is
        ' left empty.
        Assert.Equal("", procesa.txtOrden.Text)
        Assert.Equal(0, procesa.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Sub PagareBuscadoSeSeleccionaYElDesconocidoSeAvisa()
        Pagares("100", "1-9", "P1", "P2")
        Dim procesa = DesdeMenu(Of frmProcesaDatos)(Function(m) m.btnProcesaDatos)
        Filtrar(procesa, "100")
        BuscarPagare(procesa, "P2")
        ' A pagaré that is found becomes the only selected row and enables the reception combo
        ' box.
        Assert.Equal("P2", procesa.DataGridView1.SelectedRows.Cast(Of DataGridViewRow)().Single().Cells("pagare").Value)
        Assert.True(procesa.ComboBox1.Enabled)
        Assert.Empty(Mensajes)
        BuscarPagare(procesa, "P9")
        Assert.Equal({"Pagaré no encontrado!"}, Mensajes)
    End Sub

    <Fact>
    Sub ConfirmarYGuardarEscribenLaNominaYReservanLaOrden()
        Pagares("100", "2-7", "P1", "P2", "P3")
        Sql("INSERT INTO Nomina_Disponible (orden, estado) VALUES ('100', 1)")
        Dim procesa = ComoUsuario()
        procesa.btnCapturar.PerformClick()
        For Each p In {"P1", "P3"}
            BuscarPagare(procesa, p)
            procesa.ComboBox1.Text = "SI"
            procesa.txtObservacion.Text = "sin firma " & p
            procesa.btnConfirmar.PerformClick()
        Next
        Dim fila = procesa.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("pagare").Value = "P3")
        ' Confirming copies the combo value and the observation into the selected row, and the
        ' observation is stored in upper case.
        Assert.Equal({"SI", "SIN FIRMA P3"}, {fila.Cells("Recepcion").Value, fila.Cells("Observacion").Value})
        ' Buscar de nuevo un pagaré ya confirmado no le cambia la recepción.
        BuscarPagare(procesa, "P3")
        Assert.Equal({"SI", "SIN FIRMA P3"}, {fila.Cells("Recepcion").Value, fila.Cells("Observacion").Value})
        ' The delivery stamp is the date and the time joined by " - ", exactly as it is written to
        ' Fecha_Entrega_Despacho_GRC.
        Dim fecha = procesa.txtFecha.Text & " - " & procesa.txtHora.Text

        procesa.btnGuardar.PerformClick()
        Dim nomina = Sql("SELECT PAGARE, Recepcion, Observacion, Fecha_Entrega_Despacho_GRC, Usuario FROM Nomina WHERE Recepcion = 'SI' ORDER BY PAGARE")
        ' Only confirmed rows receive the stamp and the user, so P2's stamp stays NULL.
        Assert.Equal({"P1", "SI", "SIN FIRMA P1", fecha, "2-7"}, nomina.Rows(0).ItemArray)
        Assert.Equal("SIN FIRMA P3", nomina.Rows(1)("Observacion"))
        Assert.True(IsDBNull(Sql("SELECT Fecha_Entrega_Despacho_GRC FROM Nomina WHERE PAGARE = 'P2'").Rows(0)(0)))
        Dim orden = Sql("SELECT estado, fchReserva, usuario FROM Nomina_Disponible").Rows(0)
        ' Saving reserves the order: estado goes from 1 to 2 (read back as Long) and records the
        ' reservation date and user. The form then shows 0 available orders, an empty grid and an
        ' empty order box.
        Assert.Equal({2L, procesa.txtFecha.Text, "2-7"}, orden.ItemArray)
        Assert.Equal("Total de Ordenes disponibles: 0", procesa.lbltotal.Text)
        Assert.Equal(0, procesa.DataGridView1.Rows.Count)
        Assert.Equal("", procesa.txtOrden.Text)
    End Sub

    <Fact>
    Sub GuardarConUnaFilaRechazadaNoReservaNiLimpiaLaOrden()
        Pagares("100", "2-7", "P1", "P2")
        Sql("INSERT INTO Nomina_Disponible (orden, estado) VALUES ('100', 1)")
        Dim procesa = ComoUsuario()
        procesa.btnCapturar.PerformClick()
        BuscarPagare(procesa, "P2")
        procesa.ComboBox1.Text = "NO"
        ' A 501-character observation makes this row's save fail. The order therefore keeps estado
        ' 1 and the grid keeps both rows.
        procesa.txtObservacion.Text = New String("x"c, 501)
        procesa.btnConfirmar.PerformClick()
        procesa.btnGuardar.PerformClick()
        Assert.Equal("Problemas al actualizar", Mensajes.Last())
        Assert.Equal(1L, Sql("SELECT estado FROM Nomina_Disponible").Rows(0)(0))
        Assert.Equal(2, procesa.DataGridView1.Rows.Count)
    End Sub
End Class
