' Lets an executive load an order's rows from NOMINA into the grid, set a reception status and
' remarks for each note, save them back and then reserve the order. On load, the count of
' available orders decides whether Capturar is enabled; Capturar draws a random order and runs
' Filtrar. ConsultarOrden checks that the order exists, loads rows according to the executive's
' profile, refreshes the counters and locks the order box. Leaving the note box runs buscarPagare,
' and Confirmar or the detail dialog edits grid cells; Guardar writes those rows, calls
' reservarNomina and then resets through Limpiar.
Imports System.Data.SqlClient
Public Class frmProcesaDatos
    ''' <summary>
    ''' Used only by reservarNomina, which opens and closes it; every other query goes through a
    ''' fresh CD_conexion.
    ''' </summary>
    Public cnn As New SqlConnection(My.Settings.NominaConnectionString)
    Private Sub btnFiltrar_Click(sender As Object, e As EventArgs) Handles btnFiltrar.Click
        btnCapturar.Enabled = False
        ' Capturar is turned off first so no new order can be drawn once one is being loaded.
        ConsultarOrden(txtOrden.Text, txtRutEjecutivo.Text)

    End Sub

    Private Sub frmProcesaDatos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DefaultCellStyle.ForeColor = Color.Red
        btnFiltrar.Enabled = True
        txtOrden.Enabled = True
        txtRutEjecutivo.Enabled = False
        ' Date and time are taken once at load, so every save and reservation from this form
        ' carries the load-time stamp, not the moment of saving.
        Dim fechaString As String = DateTime.Now.ToString("dd-MM-yyyy")
        Dim horaString As String = DateTime.Now.ToString("HH:mm tt")
        txtHora.Text = horaString
        txtFecha.Text = fechaString
        txtFecha.Enabled = False
        txtHora.Enabled = False
        btnGuardar.Enabled = False
        ListarNominasDisponibles()
        gboxDetalle.Hide()
        ' Reads the executive RUT already present at load; later changes to that box are not
        ' reflected here.
        ToolStripStatusLabel2.Text = txtRutEjecutivo.Text

    End Sub

    Private Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click

        Dim sql As String
        Try
            Dim conexion As New CD_conexion

            ' Rows with an empty status are skipped, so notes nobody touched keep their stored
            ' values; each UPDATE targets one order and note pair and stamps the date and time
            ' joined by " - ".
            For Each fila As Object In DataGridView1.Rows
                If Convert.ToString(fila.cells("recepcion").value) = "" Then
                Else
                    sql = "UPDATE nomina SET recepcion = '" & Escapar(fila.cells("recepcion").value) & "',Fecha_Entrega_Despacho_GRC ='" & Escapar(txtFecha.Text) & " - " & Escapar(txtHora.Text) & "', Observacion = '" & Escapar(fila.Cells("Observacion").Value) & "' WHERE (orden = '" & Escapar(txtOrden.Text) & "' and pagare = '" & Escapar(fila.cells("pagare").value) & "')"

                    ' A failed update keeps the order unreserved and the grid as it is, to save again.
                    If conexion.Actualizar(sql) = 0 Then Return
                End If
            Next

        Catch excepcion As Exception

            ' Rows updated before the exception stay written, while the reservation and the reset
            ' below are skipped.
            MsgBox(excepcion.ToString())
            Return

        End Try
        ' Reservation runs only after every row with a status has been written; Limpiar then
        ' recounts orders and empties the grid.
        reservarNomina()
        btnGuardar.Enabled = False
        btnLimpiar_Click(sender, e)


    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click

        ListarNominasDisponibles()

        DataGridView1.Columns.Clear()

        gBoxCapturar.Show()
        gboxDetalle.Hide()
        btnGuardar.Enabled = False
        txtOrden.Enabled = True
        txtPagareCliente.Enabled = True
        txtRutCliente.Enabled = True
        btnFiltrar.Enabled = True
        btnGuardar.Text = "Guardar"
        txtOrden.Text = ""
        txtPagareCliente.Text = ""
        txtRutCliente.Text = ""

        lblEncontrados.Text = ""
        lblProcesados.Text = ""

    End Sub

    Private Sub btnCapturar_Click(sender As Object, e As EventArgs) Handles btnCapturar.Click
        Dim cd As New CD_conexion
        ' NEWID ordering returns one random order from Num_Orden; nothing in this form removes it
        ' from that table.
        Dim consulta As String = "SELECT TOP 1 orden AS dato FROM Num_Orden ORDER BY NEWID()"
        txtOrden.Text = cd.aleatorio(consulta)
        btnFiltrar.Enabled = True
        btnCapturar.Enabled = False
        ' Filtrar loads the drawn order, and the button caption then signals that saving will also
        ' reserve it.
        btnFiltrar_Click(sender, e)
        btnGuardar.Text = "RESERVAR"
        MsgBox("Número de orden asignada es: " & txtOrden.Text, MsgBoxStyle.Information)


    End Sub
    Private Sub ListarNominasDisponibles()

        Dim conexion As New CD_conexion
        Dim consulta As String
        consulta = "select COUNT (orden) as Total from dbo.Num_orden"
        Dim dato As String = conexion.Contar(consulta)
        ' Convert.ToInt16 throws OverflowException for counts above 32767, which the caller does
        ' not catch.
        Dim total As Integer = Convert.ToInt16(dato)
        lbltotal.Text = "Total de Ordenes disponibles: " & dato
        ' With no orders to draw, Capturar stays off.
        If total = 0 Then
            btnCapturar.Enabled = False
        Else
            btnCapturar.Enabled = True
        End If
    End Sub

    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        For Each row As DataGridViewRow In DataGridView1.Rows

            ' Every grid row with this note number gets the chosen status and upper-cased remarks;
            ' the changes live only in the grid until Guardar.
            If (txtPagareCliente.Text = row.Cells("pagare").Value) Then
                row.Cells("Recepcion").Value = ComboBox1.Text
                row.Cells("Observacion").Value = UCase(txtObservacion.Text)
            End If
        Next

        txtPagareCliente.Text = ""
        txtRutCliente.Text = ""
        txtObservacion.Text = ""
        ComboBox1.Text = "(Seleccionar...)"
    End Sub

    ''' <summary>
    ''' Clears the previous lookup's values before searching, so a note that is not found leaves no
    ''' stale data in the boxes.
    ''' </summary>
    Private Sub txtPagare_LostFocus(sender As Object, e As EventArgs) Handles txtPagareCliente.LostFocus
        txtRutCliente.Text = ""
        txtObservacion.Text = ""
        ComboBox1.Text = "(Seleccionar...)"
        buscarPagare()

    End Sub
    Private Sub reservarNomina()

        Try
            cnn.Open()
            ' The escaping makes wildcard characters in the order match literally, for example
            ' "A_1" becomes "A[_]1"; the values are passed as parameters, so quotes need no
            ' doubling here.
            Dim cmd As New SqlCommand("UPDATE dbo.nomina_disponible SET estado = 2 , fchReserva = @fecha , usuario = @usuario where Orden like @orden", cnn)
            cmd.Parameters.AddWithValue("@fecha", txtFecha.Text)
            cmd.Parameters.AddWithValue("@usuario", txtRutEjecutivo.Text)
            cmd.Parameters.AddWithValue("@orden", EscaparLike(txtOrden.Text))
            cmd.ExecuteNonQuery()
            ' Assigning the executive to every NOMINA row of the order is what lets a "usuario"
            ' profile see that order in ConsultarOrden.
            Dim cmd2 As New SqlCommand("UPDATE dbo.nomina SET usuario = @usuario where Orden like @orden", cnn)
            cmd2.Parameters.AddWithValue("@usuario", txtRutEjecutivo.Text)
            cmd2.Parameters.AddWithValue("@orden", EscaparLike(txtOrden.Text))
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error al reservar la Orden!")
        End Try
        ' Runs after both success and a caught failure; SqlConnection.Close on a connection that
        ' never opened does nothing.
        cnn.Close()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A double-click on the column header arrives with RowIndex -1.
        If e.RowIndex < 0 Then Return
        Dim row As DataGridViewRow = DataGridView1.Rows(e.RowIndex)
        Dim detalle As New frmDetalle
        detalle.txtOrden.Text = Convert.ToString(row.Cells("orden").Value)
        detalle.txtRut.Text = Convert.ToString(row.Cells("rut").Value)
        detalle.txtPagare.Text = Convert.ToString(row.Cells("pagare").Value)
        detalle.txtCustomer.Text = Convert.ToString(row.Cells("customer_id").Value)
        detalle.txtSkp.Text = Convert.ToString(row.Cells("skp_box_n").Value)
        detalle.ComboBox1.Text = Convert.ToString(row.Cells("Recepcion").Value)
        detalle.txtObs.Text = Convert.ToString(row.Cells("Observacion").Value)
        ' Como Confirmar: la fila cambia solo si se pulsó Aplicar, y Guardar la escribe en Nomina.
        If detalle.ShowDialog(Me) = DialogResult.OK Then
            row.Cells("Recepcion").Value = detalle.ComboBox1.Text
            row.Cells("Observacion").Value = UCase(detalle.txtObs.Text)
        End If
    End Sub

    Private Sub txtOrden_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOrden.KeyPress
        btnCapturar.Enabled = False
    End Sub

    Private Sub buscarPagare()

        ' Unselects the first row so that, after the search, the highlighted row is the matched
        ' one.
        If Me.DataGridView1.Rows.Count > 0 Then
            Me.DataGridView1.Rows(0).Selected = False
        End If
        Dim encontrado As Integer = 0
        Dim index As Integer = 0

        For Each row As DataGridViewRow In DataGridView1.Rows

            ' Every row with this note number is matched; if several match, the last one fills the
            ' boxes and stays selected.
            If (txtPagareCliente.Text = row.Cells("pagare").Value) Then
                ' The lookup shows the row's RUT, status and remarks; Confirmar writes them back.
                ComboBox1.Text = Convert.ToString(row.Cells("Recepcion").Value)
                txtRutCliente.Text = row.Cells("rut").Value
                txtObservacion.Text = Convert.ToString(row.Cells("Observacion").Value)
                index = row.Index
                encontrado = 1
                txtObservacion.Enabled = True
                ComboBox1.Enabled = True
                Me.DataGridView1.Rows(index).Selected = True

            End If

        Next


        ' With no match, the note and RUT boxes are emptied so a new note can be typed.
        If encontrado = 0 Then
            MsgBox("Pagaré no encontrado!", MsgBoxStyle.Information)
            txtRutCliente.Text = ""
            index = 0
            txtPagareCliente.Text = ""
        End If

    End Sub
    Private Sub ConsultarOrden(dato As String, rutEjecutivo As String)
        Dim cnn As New CD_conexion
        Dim sqlverificar As String
        ' EscaparLike runs before Escapar, for example "O'_1" becomes "O'[_]1" and then "O''[_]1";
        ' the doubled quote keeps the value inside the SQL literal.
        sqlverificar = "SELECT COUNT(orden) AS total FROM dbo.NOMINA WHERE (orden LIKE '" & Escapar(EscaparLike(dato)) & "')"
        If cnn.buscarOrden(sqlverificar) = True Then
            Dim cn As New CD_conexion
            Dim sql As String
            ' "Administrador" sees every row of the order, while "usuario" sees only the rows
            ' whose Usuario matches the executive RUT.
            Dim perfil As String = obtenerPerfil(txtRutEjecutivo.Text)
            Select Case perfil
                Case "Administrador"
                    sql = "SELECT * FROM dbo.NOMINA WHERE (orden LIKE '" & Escapar(EscaparLike(dato)) & "')"
                    DataGridView1.DataSource = cn.Seleccionar(sql)
                Case "usuario"
                    sql = "SELECT * FROM dbo.NOMINA WHERE (orden LIKE '" & Escapar(EscaparLike(dato)) & "' and Usuario like '" & Escapar(EscaparLike(rutEjecutivo)) & "')"
                    DataGridView1.DataSource = cn.Seleccionar(sql)
            End Select

            ' Both counters query the database, so they reflect saved data, not unsaved grid
            ' edits.
            Encontrados()
            Procesados()

            ' A loaded order stays locked until Limpiar re-enables the order box.
            btnGuardar.Enabled = True
            btnFiltrar.Enabled = False
            txtOrden.Enabled = False
            txtPagareCliente.Enabled = True
            gboxDetalle.Show()
            ComboBox1.Enabled = False
            txtObservacion.Enabled = False

        Else
            MsgBox("No existe la Orden!")
            txtOrden.Text = ""
            btnCapturar.Enabled = True
        End If
    End Sub
    Private Sub Procesados()
        Dim cnn As New CD_conexion
        Dim sqlTotal As String = "SELECT count(Recepcion) AS Registros FROM dbo.NOMINA WHERE (orden LIKE '" & Escapar(EscaparLike(txtOrden.Text)) & "' and Recepcion NOT LIKE '' )"
        ' COUNT ignores NULL values and NOT LIKE '' excludes empty strings, so only rows with a
        ' stored status are counted.
        Dim total As Integer = Convert.ToInt16(cnn.Contar(sqlTotal))
        lblProcesados.Text = "Total registros procesados: " & total
    End Sub
    Private Sub Encontrados()
        Dim cnn As New CD_conexion
        ' The three conditions are joined by OR; an empty note or RUT box gives a pattern that
        ' matches only empty values, so the count is mostly the order's rows.
        Dim sqlTotal As String = "SELECT count(rut) AS Registros FROM dbo.NOMINA WHERE (orden LIKE '" & Escapar(EscaparLike(txtOrden.Text)) & "' OR pagare LIKE '" & Escapar(EscaparLike(txtPagareCliente.Text)) & "' OR rut LIKE '" & Escapar(EscaparLike(txtRutCliente.Text)) & "')"
        lblEncontrados.Text = "Total registros encontrados: " & cnn.Contar(sqlTotal)
    End Sub
    ''' <summary>
    ''' Counts grid rows of the current order that already carry a status, reading the grid and not
    ''' the database.
    ''' </summary>
    Private Function PendienteConfirmacion() As Integer
        Dim total As Integer
        For Each row As DataGridViewRow In DataGridView1.Rows
            If (txtOrden.Text = row.Cells("orden").Value And Convert.ToString(row.Cells("recepcion").Value) <> "") Then
                total = total + 1
            End If
        Next
        Return total

    End Function
    Private Function obtenerPerfil(rutEjecutivo As String) As String
        Dim cnn As New CD_conexion
        ' The returned profile text is matched against "Administrador" and "usuario" in
        ' ConsultarOrden.
        Dim consulta As String = "SELECT perfil FROM usuarios WHERE rut LIKE '" & Escapar(EscaparLike(rutEjecutivo)) & "'"
        Return cnn.tipoPerfil(consulta)
    End Function

    Private Shared Function Escapar(valor As Object) As String
        ' Doubles single quotes so the value stays inside a SQL string literal; Nothing becomes an
        ' empty string through Convert.ToString.
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Shared Function EscaparLike(valor As Object) As String
        ' Brackets are escaped first so the brackets added for % and _ are not escaped again, for
        ' example "5%_" becomes "5[%][_]".
        Return Convert.ToString(valor).Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]")
    End Function

End Class
