Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class frmCargaDatos


    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Dim ofd As New OpenFileDialog
        Dim conexion As OleDbConnection
        Dim dtsDatos As New DataSet
        Dim strpath As String

        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ofd.Filter = "All files (*.*) |*.*|Excel files (*.xlsx) Xls files (*.xls)|*.xls"


        If ofd.ShowDialog(Me) = DialogResult.OK Then

            'Establecemos el path del archivo seleccionado para la conexión al archivo
            Dim fiArchivo As New IO.FileInfo(ofd.FileName)
            strpath = fiArchivo.FullName

            ' HDR=YES makes the first sheet row the column names that the insert reads later.
            ' Excel 8.0 reads only the .xls format; an .xlsx workbook needs Excel 12.0 Xml.
            conexion = New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0;Data Source=" & strpath & ";Extended Properties ='" & If(fiArchivo.Extension.ToLower() = ".xlsx", "Excel 12.0 Xml", "Excel 8.0") & ";HDR=YES';")

            Try
                ' The sheet must be named Hoja1; any failure in this block shows the sheet-name
                ' message with its cause.
                Dim oledaDatos As New OleDbDataAdapter("SELECT * FROM  [Hoja1$]", conexion)

                conexion.Open()
                oledaDatos.Fill(dtsDatos, "[Hoja1$]")
                DataGridView1.DataSource = dtsDatos
                ' DataMember must match the table name given to Fill.
                DataGridView1.DataMember = "[Hoja1$]"

            Catch ex As Exception
                Call MsgBox("Error en el nombre de la hoja" & vbCrLf & ex.Message, MsgBoxStyle.Information)
            End Try

            conexion.Close()

        End If
        ' Runs even when the dialog is cancelled, so loading is enabled with no data; btnLimpiar
        ' re-enables import.
        btnImportar.Enabled = False
        btnCargarDatos.Enabled = True

    End Sub

    'Boton para insertar los datos en la SQL Server
    Private Sub btnCargarDatos_Click(sender As Object, e As EventArgs) Handles btnCargarDatos.Click
        'Conexión con la base de datos  
        Dim conn As New SqlConnection(My.Settings.NominaConnectionString)
        Dim cmd As New SqlCommand("INSERT INTO Nomina (Usuario,ORDEN,RUT,PAGARE,CUSTOMER_ID,SKP_BOX_N) VALUES (@parametro1,@parametro2,@parametro3,@parametro4,@parametro5,@parametro6)", conn)


        'Abrimos conección a la base de datos
        conn.Open()
        cmd.Transaction = conn.BeginTransaction()

        ' All rows go in one transaction, so after an error no row stays saved and the grid still
        ' holds every row to load again.
        Try

            'En este caso recorro todas las lineas de mi datagirdview
            For Each registro In DataGridView1.Rows
                'Limpio los parametros generados con el comando SqlCommand
                cmd.Parameters.Clear()
                'Agregamos los nuevos parametros obtenidos del DataGridView, Cada uno pertenece a una columna del datagridview
                cmd.Parameters.AddWithValue("@parametro1", Convert.ToString(registro.cells(0).value))
                ' These columns are read by header name, so a renamed header throws and stops the
                ' load; parameter 1 uses the first column by position.
                cmd.Parameters.AddWithValue("@parametro2", Convert.ToString(registro.cells("ORDEN").value))
                cmd.Parameters.AddWithValue("@parametro3", Convert.ToString(registro.cells("RUT").value))
                cmd.Parameters.AddWithValue("@parametro4", Convert.ToString(registro.cells("PAGARE").value))
                cmd.Parameters.AddWithValue("@parametro5", Convert.ToString(registro.cells("CUSTOMER_ID").value))
                ' Convert.ToString turns empty cells (DBNull) into empty strings, not NULL.
                cmd.Parameters.AddWithValue("@parametro6", Convert.ToString(registro.cells("SKP_BOX_N").value))

                'Ejecutamos el comando
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
            DataGridView1.Columns.Clear()

            'Se recorre todo el DataGridView.Y
            'se muestra mensaje cuando se registren todos los datos correctamente

            MsgBox("Todos los datos fueron almacenados de manera Correcta!", MsgBoxStyle.Information)

        Catch ex As Exception
            'Si hay error al registra lo muestro con un mensaje.
            cmd.Transaction.Rollback()
            MsgBox(ex.ToString)     'Mensaje cuando un dato no se logro ingresar.
        End Try

        'Cerramos conexión con la base de datos.
        conn.Close()

    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        DataGridView1.Columns.Clear()
        btnImportar.Enabled = True
        btnCargarDatos.Enabled = False
    End Sub

    Private Sub frmCargaDatos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loading stays off until an import is attempted.
        btnCargarDatos.Enabled = False
    End Sub

End Class
