''' <summary>
''' Tests the Excel imports reached from frmMenu. frmCargaDatos reads sheet Hoja1 of .xls or .xlsx
''' files into its grid and saves the rows to Nomina. FrmCargarDatosSAC counts rows and sends them
''' to SAC_TMP. The base class answers each file dialog with the path set by Elegir, and collects
''' every message box text in Mensajes.
''' </summary>
Public Class PruebasExcel
    Inherits Prueba

    Private Sub Elegir(archivo As String)
        ' Must run before the import click, because the dialog is answered from Archivo when it
        ' appears.
        Me.Archivo = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos", archivo)
    End Sub

    <Fact>
    Sub CargaDatosImportaXlsYXlsxYCargaLaNomina()
        Dim carga = DesdeMenu(Of frmCargaDatos)(Function(m) m.btnCargaDatos)
        Elegir("nomina.xls")
        carga.btnImportar.PerformClick()
        Assert.Equal(3, carga.DataGridView1.Rows.Count)
        ' Limpiar empties the grid, so the .xlsx import is checked on its own rows.
        carga.btnLimpiar.PerformClick()
        Elegir("nomina.xlsx")
        carga.btnImportar.PerformClick()
        Assert.Equal("PG-3", carga.DataGridView1.Rows(2).Cells("PAGARE").Value)
        Assert.True(carga.btnCargarDatos.Enabled)

        carga.btnCargarDatos.PerformClick()
        Assert.Equal({"Todos los datos fueron almacenados de manera Correcta!"}, Mensajes)
        ' A successful save leaves the grid with no columns at all, not just no rows.
        Assert.Equal(0, carga.DataGridView1.Columns.Count)
        ' Ordering by PAGARE makes row 2 the PG-3 line that the .xlsx file supplied.
        Dim nomina = Sql("SELECT Usuario, ORDEN, RUT, PAGARE, CUSTOMER_ID, SKP_BOX_N FROM Nomina ORDER BY PAGARE")
        Assert.Equal(3, nomina.Rows.Count)
        Assert.Equal({"3-5", "600", "13.333.333-3", "PG-3", "C3", "B2"}, nomina.Rows(2).ItemArray)
    End Sub

    <Fact>
    Sub CargaDatosSinHoja1AvisaElNombreDeLaHoja()
        Dim carga = DesdeMenu(Of frmCargaDatos)(Function(m) m.btnCargaDatos)
        Elegir("sac.xlsx")
        carga.btnImportar.PerformClick()
        ' sac.xlsx has no Hoja1 sheet, so the form's own text is followed by the reader's "sheet
        ' missing" error.
        Assert.Equal({"Error en el nombre de la hoja" & vbCrLf & "La hoja 'Hoja1$' no existe en el archivo."}, Mensajes)
        Assert.Equal(0, carga.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Sub UnaFilaRechazadaNoDejaGuardadaNingunaDelArchivo()
        ' One path answers both forms' dialogs. The test expects each save to fail and store
        ' nothing.
        Elegir("largo.xlsx")
        Dim menu = ComoAdministrador()
        menu.btnCargaDatos.PerformClick()
        menu.btnCargarSAC.PerformClick()
        Dim carga = Abiertos().OfType(Of frmCargaDatos)().Single()
        carga.btnImportar.PerformClick()
        carga.btnCargarDatos.PerformClick()
        Assert.Equal(0, Sql("SELECT * FROM Nomina").Rows.Count)
        ' After the failed save the grid keeps its two rows, whereas a successful save clears it.
        Assert.Equal(2, carga.DataGridView1.Rows.Count)
        Dim sac = Abiertos().OfType(Of FrmCargarDatosSAC)().Single()
        sac.BtnImportar.PerformClick()
        sac.BtnEnviar.PerformClick()
        Assert.Equal(0, Sql("SELECT * FROM SAC_TMP").Rows.Count)
        ' Each form is expected to show the exception text once, and that text starts with the
        ' type name, as Exception.ToString gives it.
        Assert.Equal(2, Mensajes.Where(Function(m) m.StartsWith("System.Data.SqlClient.SqlException")).Count())
    End Sub

    <Fact>
    Sub CargarSacImportaCuentaYEnviaASacTmp()
        Dim sac = DesdeMenu(Of FrmCargarDatosSAC)(Function(m) m.btnCargarSAC)
        Elegir("sac.xlsx")
        sac.BtnImportar.PerformClick()
        ' Only the two data rows are counted; the sheet's header row is not.
        Assert.Equal("Total de Registros leidos: 2", sac.LblTotalReg.Text)
        sac.BtnEnviar.PerformClick()
        Assert.Equal({"Todos los datos fueron almacenados de manera Correcta!"}, Mensajes)
        Dim filas = Sql("SELECT * FROM SAC_TMP ORDER BY nsac")
        Assert.Equal({"9001", "a1"}, {filas.Rows(0)("nsac"), filas.Rows(0)("rutC")})
        Assert.Equal({"9002", "b21"}, {filas.Rows(1)("nsac"), filas.Rows(1)("DeptoResp")})
    End Sub

    <Fact>
    Sub CargarSacSinFilasDiceSinDatos()
        Dim sac = DesdeMenu(Of FrmCargarDatosSAC)(Function(m) m.btnCargarSAC)
        ' Enviar with nothing imported only warns and writes no rows.
        sac.BtnEnviar.PerformClick()
        Assert.Equal({"sin Datos!"}, Mensajes)
        Assert.Equal(0, Sql("SELECT * FROM SAC_TMP").Rows.Count)
    End Sub
End Class
