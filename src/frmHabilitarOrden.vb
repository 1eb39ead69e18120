' Lists Nomina_Disponible rows with a null estado in DataGridView1 and marks them with estado '1'
' and the date picked on MonthCalendar1. Display queries and counts go through CD_conexion, while
' the update and the ListadoOrdenes procedure open their own SqlConnection from
' My.Settings.NominaConnectionString. contarEncontrados sets whether btnHabilitar and btnMostrar
' are enabled, and MostrarNominas calls it after each reload.
Imports System.Data.SqlClient

Public Class frmHabilitarOrden
    Private Sub frmHabilitarOrden_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'asigno fecha del calendario a la txt
        txtFechaActivada.Enabled = False
        txtFechaActivada.Text = MonthCalendar1.SelectionRange.Start.Date.ToShortDateString
        ' Order matters: contarEncontrados may enable the buttons, and ocultarbotones then
        ' disables them. MostrarNominas counts again, so the buttons end enabled only if rows with
        ' a null estado exist.
        contarEncontrados()
        ocultarbotones()
        MostrarNominas()
    End Sub

    Private Sub btnHabilitar_Click(sender As Object, e As EventArgs) Handles btnHabilitar.Click
        Dim conex As New SqlConnection(My.Settings.NominaConnectionString)
        ' @parametro1 is compared with '1' as a value, not against the column, so a row is updated
        ' only when its grid estado text is '1'. @parametro2 matches orden through LIKE.
        Dim habilitar As New SqlCommand("UPDATE Nomina_Disponible SET estado = '1',fechaActivada = @parametro3 WHERE @parametro1 like '1' and orden like @parametro2", conex)
        conex.Open()
        Try
            If DataGridView1.Rows.Count = 0 Then
                MsgBox("Sin Datos")
            Else
                For Each fila As Object In DataGridView1.Rows
                    ' The command is reused for every row, so old parameters are removed before
                    ' the same names are added again.
                    habilitar.Parameters.Clear()
                    habilitar.Parameters.AddWithValue("@parametro1", Convert.ToString(fila.cells("estado").value))
                    habilitar.Parameters.AddWithValue("@parametro2", Convert.ToString(fila.cells("orden").value))
                    habilitar.Parameters.AddWithValue("@parametro3", txtFechaActivada.Text)
                    habilitar.ExecuteNonQuery()
                Next
                ' Clearing the columns empties the grid until MostrarNominas reloads it.
                DataGridView1.Columns.Clear()
                MsgBox("Todos los datos fueron almacenados de manera Correcta!", vbInformation + vbOKOnly)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        conex.Close()

    End Sub

    Private Sub MostrarNominas()
        Dim conexion As New CD_conexion
        Dim sSql As String
        sSql = "SELECT * FROM Nomina_Disponible where estado IS NULL"
        DataGridView1.DataSource = conexion.Seleccionar(sSql)
        contarEncontrados()
    End Sub

    Sub ocultarbotones()
        btnHabilitar.Enabled = False
        btnMostrar.Enabled = False
    End Sub
    Sub mostrarBotones()
        btnHabilitar.Enabled = True
        btnMostrar.Enabled = True
    End Sub


    Private Sub btnMostrar_Click(sender As Object, e As EventArgs) Handles btnMostrar.Click

        MostrarNominas()
    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        txtFechaActivada.Text = MonthCalendar1.SelectionRange.Start.Date.ToShortDateString
    End Sub

    Private Sub btnCapturar_Click(sender As Object, e As EventArgs) Handles btnCapturar.Click
        Dim conex As New SqlConnection(My.Settings.NominaConnectionString)
        Dim Procedure As New SqlCommand("ListadoOrdenes", conex)
        Procedure.CommandType = CommandType.StoredProcedure
        Procedure.Connection.Open()
        Procedure.ExecuteNonQuery()
        Procedure.Connection.Close()
        mostrarBotones()
        ' Reloading recounts, so the buttons stay enabled after the procedure runs.
        MostrarNominas()
    End Sub
    Sub contarEncontrados()
        Dim conex As New CD_conexion
        Dim sSql As String
        sSql = "SELECT COUNT(orden) as total  FROM dbo.Nomina_Disponible WHERE estado IS Null"
        Dim total As Integer = Convert.ToInt16(conex.Contar(sSql))
        ' Buttons are only enabled here, never disabled: a total of 3 enables both, while 0 leaves
        ' them unchanged.
        If total > 0 Then
            mostrarBotones()
        End If
        lbltotalReg.Text = "Total registros encontrados: " & total
    End Sub


    Private Sub btnMostrarPendiente_Click(sender As Object, e As EventArgs) Handles btnMostrarPendientes.Click
        Dim conexion As New CD_conexion
        Dim sSql As String
        sSql = "Select * from nomina_disponible where estado = 1"
        DataGridView2.DataSource = conexion.Seleccionar(sSql)
    End Sub
End Class
