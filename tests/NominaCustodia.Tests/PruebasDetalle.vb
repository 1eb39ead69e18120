''' <summary>
''' Tests the detail dialog that opens on a double-click in frmProcesaDatos's grid. One test checks
''' the values it shows, and that Aplicar followed by Guardar stores the edits. The other checks
''' that closing without Aplicar leaves the grid row unchanged.
''' </summary>
Public Class PruebasDetalle
    Inherits Prueba

    ''' <summary>Un usuario filtra la orden 100 y hace doble clic en la fila del pagaré P2.</summary>
    Private Function DobleClicEnP2(enElDetalle As Action(Of frmDetalle)) As frmProcesaDatos
        Pagares("100", "2-7", "P1", "P2")
        ' Only P2 gets Recepcion and Observacion preset, so the dialog's initial values show they
        ' came from that row.
        Sql("UPDATE Nomina SET Recepcion = 'SI', Observacion = 'PREVIA' WHERE PAGARE = 'P2'")
        Dim procesa = ComoUsuario()
        procesa.txtOrden.Text = "100"
        procesa.btnFiltrar.PerformClick()
        ' Single fails the test unless the filter leaves exactly one row with pagaré P2.
        Dim fila = procesa.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("pagare").Value = "P2")
        ' The base class's timer runs this on the next modal form, which is expected to be the
        ' frmDetalle.
        EnDialogo = Sub(f) enElDetalle(DirectCast(f, frmDetalle))
        ' OnCellDoubleClick is protected, so it is invoked by reflection to raise the event as a
        ' real double-click on column 0 would.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(procesa.DataGridView1, {New DataGridViewCellEventArgs(0, fila.Index)})
        ' EnDialogo goes back to Nothing only when the timer ran the action, which proves a modal
        ' dialog opened.
        Assert.Null(EnDialogo)
        Return procesa
    End Function

    <Fact>
    Sub AplicarCambiaLaFilaYGuardarLaEscribe()
        Dim mostrado As Object() = Nothing
        Dim procesa = DobleClicEnP2(Sub(detalle)
                                        mostrado = {detalle.txtOrden.Text, detalle.txtRut.Text, detalle.txtPagare.Text, detalle.ComboBox1.Text, detalle.txtObs.Text, detalle.txtPagare.Enabled, detalle.txtObs.Enabled}
                                        detalle.ComboBox1.Text = "NO"
                                        detalle.txtObs.Text = "roto"
                                        detalle.BtnAplicar.PerformClick()
                                    End Sub)
        ' The RUT is "R" plus the pagaré, as Pagares builds it. The two flags expect txtPagare
        ' disabled and txtObs enabled.
        Assert.Equal({"100", "RP2", "P2", "SI", "PREVIA", False, True}, mostrado)
        procesa.btnGuardar.PerformClick()
        ' The typed "roto" is expected back as ROTO.
        Assert.Equal({"NO", "ROTO"}, Sql("SELECT Recepcion, Observacion FROM Nomina WHERE PAGARE = 'P2'").Rows(0).ItemArray)
    End Sub

    <Fact>
    Sub CerrarSinAplicarNoCambiaLaFila()
        Dim procesa = DobleClicEnP2(Sub(detalle)
                                        detalle.ComboBox1.Text = "NO"
                                        detalle.Close()
                                    End Sub)
        Dim fila = procesa.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("pagare").Value = "P2")
        Assert.Equal({"SI", "PREVIA"}, {fila.Cells("Recepcion").Value, fila.Cells("Observacion").Value})
    End Sub
End Class
