' Loads an Excel worksheet into a grid and then copies the grid's rows into the SAC_TMP table of a
' SQL Server database. Importing opens the chosen workbook through the ACE OLE DB provider, fills
' a DataSet, and binds it to DataGridView1. The grid is the only state shared by the two buttons,
' so import must run before send. Sending reads each grid row by column position and inserts it
' with one parameterized command.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.OleDb
Public Class FrmCargarDatosSAC
    Public cnn As New SqlConnection(My.Settings.NominaConnectionString) 'Crear Instancia de Conexion; la cadena viene de la configuración

    Private Sub BtnImportar_Click(sender As Object, e As EventArgs) Handles BtnImportar.Click
        Dim dlgArchivo As New OpenFileDialog
        Dim dts As New DataSet
        dlgArchivo.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' The dialog starts in the user's Documents folder; the chosen path is passed into the
        ' connection string below.
        dlgArchivo.Filter = "All files (*.*) |*.*|Excel files (*.xlsx) Xls files (*.xls)|*.xls"
        If dlgArchivo.ShowDialog(Me) = DialogResult.OK Then

            Dim objFile As System.IO.FileInfo
            objFile = New System.IO.FileInfo(dlgArchivo.FileName)

            Dim ruta As String
            ruta = objFile.FullName

            ' Excel 8.0 reads only the .xls format; an .xlsx workbook needs Excel 12.0 Xml.
            Dim MyConString As String = "Provider = Microsoft.ACE.OLEDB.12.0;Data Source=" & ruta & ";Extended Properties ='" & If(objFile.Extension.ToLower() = ".xlsx", "Excel 12.0 Xml", "Excel 8.0") & ";HDR=YES';"

            Dim objConn As New OleDbConnection(MyConString)
            Try
                ' The query only reads a worksheet named exactly "Sheet"; the trailing $ tells the
                ' provider to address a worksheet rather than a named range.
                Dim myDataAdapter As New OleDbDataAdapter("SELECT * FROM  [Sheet$]", objConn)
                objConn.Open()
                ' The DataSet table is named literally "[Sheet$]", brackets included, and the
                ' DataMember set below must use that same string to bind.
                myDataAdapter.Fill(dts, "[Sheet$]")
                Me.DataGridView1.DataSource = dts
                'Indicamos la tabla dentro del DataSet de donde ira a tomar el origen de datos
                'Es decir la tabla ficticia dentro del DataSet
                Me.DataGridView1.DataMember = "[Sheet$]"
            Catch ex As Exception
                ' Every exception lands here, including a missing or locked file, although the
                ' text blames the sheet name.
                MsgBox("Error en el nombre de la hoja" & vbCrLf & ex.Message,
                        MsgBoxStyle.Information)
            End Try
            ' Reached whether or not the fill succeeded, so a failed open still ends with the
            ' connection closed.
            objConn.Close()
        End If

        ' If the dialog is cancelled, the grid is unchanged and the label keeps its earlier count.
        If DataGridView1.Rows.Count > 0 Then
            LblTotalReg.Text = "Total de Registros leidos: " & DataGridView1.Rows.Count
        End If
    End Sub

    Private Sub BtnEnviar_Click(sender As Object, e As EventArgs) Handles BtnEnviar.Click

        If DataGridView1.Rows.Count > 0 Then
            Dim cnn As New SqlConnection(My.Settings.NominaConnectionString)
            ' The column order in this list must match the grid's column order, because values are
            ' taken by cell index rather than by header name.
            Dim cmd As New SqlCommand("INSERT INTO SAC_TMP (nsac, rutC, nomC, tiporeq, produc, tipoOp, DetalleOp, rutIng, nomIng, EtapaAct, fchInicioEtapa, fchPlazoGes, estadoCaraSLA, nomUnidad, codUnidad, fchReq, fchCompCli, EstadoCC, GerenciaRes, Subgerencia, UniResp, DeptoResp) VALUES (@parametro1,@parametro2,@parametro3,@parametro4,@parametro5,@parametro6,@parametro7,@parametro8,@parametro9,@parametro10,@parametro11,@parametro12,@parametro13,@parametro14,@parametro15,@parametro16,@parametro17,@parametro18,@parametro19,@parametro20,@parametro21,@parametro22)", cnn)

            cnn.Open()
            ' A command on a connection with an open transaction must carry that transaction, or
            ' ExecuteNonQuery throws.
            cmd.Transaction = cnn.BeginTransaction()
            Dim row As DataGridViewRow 'Representa una Fila del grilla

            ' All rows go in one transaction, so after a failing row none stays in SAC_TMP.
            Try
                For Each row In Me.DataGridView1.Rows
                    ' AddWithValue appends, so without clearing, the second row would add a second
                    ' @parametro1 and the command would fail.
                    cmd.Parameters.Clear()


                    ' Cell index i feeds @parametro(i+1); for example, cell 0 feeds nsac and cell
                    ' 21 feeds DeptoResp. Convert.ToString turns Nothing or DBNull into an empty
                    ' string, so blank cells are inserted as empty text.
                    cmd.Parameters.AddWithValue("@parametro1", Convert.ToString(row.cells(0).Value))
                    cmd.Parameters.AddWithValue("@parametro2", Convert.ToString(row.cells(1).Value))
                    cmd.Parameters.AddWithValue("@parametro3", Convert.ToString(row.cells(2).Value))
                    cmd.Parameters.AddWithValue("@parametro4", Convert.ToString(row.cells(3).Value))
                    cmd.Parameters.AddWithValue("@parametro5", Convert.ToString(row.cells(4).Value))
                    cmd.Parameters.AddWithValue("@parametro6", Convert.ToString(row.cells(5).Value))
                    cmd.Parameters.AddWithValue("@parametro7", Convert.ToString(row.cells(6).Value))
                    cmd.Parameters.AddWithValue("@parametro8", Convert.ToString(row.cells(7).Value))
                    cmd.Parameters.AddWithValue("@parametro9", Convert.ToString(row.cells(8).Value))
                    cmd.Parameters.AddWithValue("@parametro10", Convert.ToString(row.cells(9).Value))
                    cmd.Parameters.AddWithValue("@parametro11", Convert.ToString(row.cells(10).Value))
                    cmd.Parameters.AddWithValue("@parametro12", Convert.ToString(row.cells(11).Value))
                    cmd.Parameters.AddWithValue("@parametro13", Convert.ToString(row.cells(12).Value))
                    cmd.Parameters.AddWithValue("@parametro14", Convert.ToString(row.cells(13).Value))
                    cmd.Parameters.AddWithValue("@parametro15", Convert.ToString(row.cells(14).Value))
                    cmd.Parameters.AddWithValue("@parametro16", Convert.ToString(row.cells(15).Value))
                    cmd.Parameters.AddWithValue("@parametro17", Convert.ToString(row.cells(16).Value))
                    cmd.Parameters.AddWithValue("@parametro18", Convert.ToString(row.cells(17).Value))
                    cmd.Parameters.AddWithValue("@parametro19", Convert.ToString(row.cells(18).Value))
                    cmd.Parameters.AddWithValue("@parametro20", Convert.ToString(row.cells(19).Value))
                    cmd.Parameters.AddWithValue("@parametro21", Convert.ToString(row.cells(20).Value))
                    cmd.Parameters.AddWithValue("@parametro22", Convert.ToString(row.cells(21).Value))
                    cmd.ExecuteNonQuery()
                Next
                cmd.Transaction.Commit()
                ' After a successful commit the grid's columns are removed so the same data is not
                ' shown as still pending.
                DataGridView1.Columns.Clear()
                MsgBox("Todos los datos fueron almacenados de manera Correcta!",
                        MsgBoxStyle.Information)
            Catch ex As Exception
                ' Rollback undoes every row inserted so far in this click.
                cmd.Transaction.Rollback()
                MsgBox(ex.ToString)
            End Try

            cnn.Close()
        Else
            ' Shown when nothing was imported yet.
            MsgBox("sin Datos!")
        End If
    End Sub
End Class
