' Stand-in for the Microsoft ACE OLE DB provider, a Windows component that can't be had here
' (and Mono's System.Data.OleDb is not implemented). Only what the forms call: a connection to an
' Excel file (Data Source), and an adapter that fills a DataSet from "SELECT * FROM [Sheet$]",
' the first row giving the column names (HDR=YES). The reading is handed to ExcelDataReader.
' As with the provider, Extended Properties 'Excel 8.0' reads only .xls files and 'Excel 12.0 Xml'
' only .xlsx files.
' The program compiles this file only where the OS isn't Windows_NT.
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Archivo As String
        Friend ReadOnly Formato As String

        Sub New(cadena As String)
            Archivo = Regex.Match(cadena, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            Formato = Regex.Match(cadena, "Excel [\d.]+( Xml)?", RegexOptions.IgnoreCase).Value
        End Sub

        Sub Open()
            If Not IO.File.Exists(Archivo) Then Throw New IO.FileNotFoundException("No se encuentra el archivo.", Archivo)
        End Sub

        Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly hoja As String
        Private ReadOnly conexion As OleDbConnection

        Sub New(consulta As String, conexion As OleDbConnection)
            hoja = Regex.Match(consulta, "FROM\s*\[(.+)\$\]", RegexOptions.IgnoreCase).Groups(1).Value
            Me.conexion = conexion
        End Sub

        ''' <summary>Adds the sheet as table <paramref name="tabla"/>; throws when the sheet is missing.</summary>
        Function Fill(dataSet As DataSet, tabla As String) As Integer
            Using flujo = IO.File.OpenRead(conexion.Archivo), lector = If(conexion.Formato = "Excel 8.0", ExcelReaderFactory.CreateBinaryReader(flujo),
                    If(conexion.Formato.EndsWith("Xml"), ExcelReaderFactory.CreateOpenXmlReader(flujo), ExcelReaderFactory.CreateReader(flujo)))
                Do
                    If String.Equals(lector.Name, hoja, StringComparison.OrdinalIgnoreCase) Then Return Leer(lector, dataSet.Tables.Add(tabla))
                Loop While lector.NextResult()
            End Using
            Throw New ArgumentException("La hoja '" & hoja & "$' no existe en el archivo.")
        End Function

        Private Shared Function Leer(lector As IExcelDataReader, datos As DataTable) As Integer
            Dim filas As New List(Of Object())
            While lector.Read()
                Dim valores(lector.FieldCount - 1) As Object
                lector.GetValues(valores)
                If Array.Exists(valores, Function(v) v IsNot Nothing) Then filas.Add(valores)
            End While
            If filas.Count = 0 Then Return 0
            Dim cabecera = filas(0)
            filas.RemoveAt(0)
            For i = 0 To cabecera.Length - 1
                Dim columna = i
                ' A column keeps its cells' type when they share one, as the provider does; else text.
                Dim tipos = filas.Where(Function(f) f(columna) IsNot Nothing).Select(Function(f) f(columna).GetType()).Distinct().ToList()
                Dim nombre = Convert.ToString(cabecera(i))
                datos.Columns.Add(If(nombre = "", "F" & (i + 1), nombre), If(tipos.Count = 1, tipos(0), GetType(String)))
            Next
            For Each f In filas
                datos.Rows.Add(Array.ConvertAll(f, Function(v) If(v, DBNull.Value)))
            Next
            Return filas.Count
        End Function
    End Class

End Namespace
