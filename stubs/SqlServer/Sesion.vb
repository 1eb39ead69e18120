' Part of the SQL Server stand-in: one TDS connection (MS-TDS, version 7.4), on its own thread.
Imports System.Globalization
Imports System.Net.Sockets

''' <summary>
''' Serves one client connection on its own thread. Atender reads whole TDS messages and answers
''' each one through a fresh TdsEscritor, which collects the tokens and sends them as packets.
''' </summary>
Public Class Sesion
    Private ReadOnly red As NetworkStream
    Private enTransaccion As Boolean

    Sub New(cliente As TcpClient)
        red = cliente.GetStream()
    End Sub

    Public Sub Atender()
        Try
            Do
                Dim tipo As Byte
                Dim datos = Leer(tipo)
                If datos Is Nothing Then Exit Do
                Dim salida As New TdsEscritor
                Select Case tipo
                    Case &H12 : salida.PreLogin()
                    ' In this stub any login is accepted without checking user or password, unlike
                    ' SQL Server, which rejects unknown logins.
                    Case &H10 : salida.Login()
                    Case &H6 : salida.Done(-1, False, False, &H20)
                    Case &H1, &H3, &HE
                        Try
                            Dim cabeceras = BitConverter.ToInt32(datos, 0)
                            If tipo = &H1 Then
                                Servidor.Ejecutar(Encoding.Unicode.GetString(datos, cabeceras, datos.Length - cabeceras), Nothing, salida)
                            ElseIf tipo = &H3 Then
                                Rpc(datos, salida)
                            Else
                                Transaccion(BitConverter.ToUInt16(datos, cabeceras), salida)
                            End If
                        Catch ex As Exception
                            salida = New TdsEscritor
                            salida.Error(ex.Message, tipo = &H3)
                        End Try
                End Select
                salida.Enviar(red)
            Loop
        Catch ex As IOException
        End Try
        ' As SQL Server does, a transaction left open by a client that has gone is rolled back.
        If enTransaccion Then Servidor.Ejecutar("ROLLBACK", Nothing, New TdsEscritor())
        red.Close()
    End Sub

    ''' <summary>Transaction manager request: begin (5), commit (7) or rollback (8), on the one database.</summary>
    Private Sub Transaccion(peticion As Integer, salida As TdsEscritor)
        ' Every session shares the one SQLite connection, so BEGIN starts a transaction that all
        ' clients see, unlike SQL Server, where a transaction belongs to its own session.
        Servidor.Ejecutar(If(peticion = 5, "BEGIN", If(peticion = 7, "COMMIT", "ROLLBACK")), Nothing, New TdsEscritor())
        enTransaccion = peticion = 5
        salida.Transaccion(CByte(If(peticion = 5, 8, If(peticion = 7, 9, 10))))
        salida.Done(-1, False, False)
    End Sub

    ''' <summary>Reads one message, joining its packets; Nothing when the client has gone.</summary>
    Private Function Leer(ByRef tipo As Byte) As Byte()
        Dim mensaje As New MemoryStream
        Do
            Dim cabecera = LeerExacto(8)
            If cabecera Is Nothing Then Return Nothing
            tipo = cabecera(0)
            Dim cuerpo = LeerExacto(cabecera(2) * 256 + cabecera(3) - 8)
            If cuerpo Is Nothing Then Return Nothing
            mensaje.Write(cuerpo, 0, cuerpo.Length)
            If (cabecera(1) And 1) = 1 Then Return mensaje.ToArray()
        Loop
    End Function

    Private Function LeerExacto(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim leidos = 0
        While leidos < n
            Dim r = red.Read(b, leidos, n - leidos)
            If r = 0 Then Return Nothing
            leidos += r
        End While
        Return b
    End Function

    ''' <summary>RPC: sp_executesql with NVARCHAR parameters, or a stored procedure by name.</summary>
    Private Sub Rpc(d As Byte(), salida As TdsEscritor)
        Dim pos = BitConverter.ToInt32(d, 0)
        Dim largo = BitConverter.ToUInt16(d, pos)
        Dim nombre As String = Nothing
        If largo = &HFFFF Then
            pos += 4
        Else
            nombre = Encoding.Unicode.GetString(d, pos + 2, largo * 2)
            pos += 2 + largo * 2
        End If
        pos += 2
        Dim valores As New List(Of KeyValuePair(Of String, Object))
        While pos < d.Length
            Dim nombreParametro = Encoding.Unicode.GetString(d, pos + 1, d(pos) * 2)
            pos += 2 + d(pos) * 2
            ' Only NVARCHAR (0xE7) parameters are read, and any other type fails the call, whereas
            ' SQL Server accepts every parameter type.
            If d(pos) <> &HE7 Then Throw New NotSupportedException("Tipo de parámetro no soportado: " & d(pos))
            Dim maximo = BitConverter.ToUInt16(d, pos + 1)
            pos += 8
            Dim valor As Object = DBNull.Value
            If maximo = &HFFFF Then
                Dim total = BitConverter.ToUInt64(d, pos)
                pos += 8
                If total <> ULong.MaxValue Then
                    Dim texto As New MemoryStream
                    Do
                        Dim trozo = BitConverter.ToInt32(d, pos)
                        pos += 4
                        If trozo = 0 Then Exit Do
                        texto.Write(d, pos, trozo)
                        pos += trozo
                    Loop
                    valor = Encoding.Unicode.GetString(texto.ToArray())
                End If
            Else
                Dim n = BitConverter.ToUInt16(d, pos)
                pos += 2
                If n <> &HFFFF Then
                    valor = Encoding.Unicode.GetString(d, pos, n)
                    pos += n
                End If
            End If
            valores.Add(New KeyValuePair(Of String, Object)(nombreParametro, valor))
        End While
        If nombre Is Nothing Then
            Dim parametros As New Dictionary(Of String, Object)
            For i = 2 To valores.Count - 1
                parametros(valores(i).Key) = valores(i).Value
            Next
            Servidor.Ejecutar(CStr(valores(0).Value), parametros, salida, True)
        Else
            ' Parameters sent with a call by procedure name are read but not passed on, unlike SQL
            ' Server, which binds them to the procedure.
            Servidor.EjecutarProcedimiento(nombre, salida)
        End If
        salida.FinProcedimiento()
    End Sub
End Class

''' <summary>Builds the tokens of one answer and sends them as TDS packets.</summary>
Public Class TdsEscritor
    Private Shared ReadOnly Intercalacion As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly buffer As New MemoryStream
    Private ReadOnly w As New BinaryWriter(buffer)

    Public Sub PreLogin()
        ' VERSION at offset 11 (6 bytes), ENCRYPTION at 17 (1 byte): not supported.
        w.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 0, 0, 0, 0, 2})
    End Sub

    Public Sub Login()
        Token(&HAD, Sub(t)
                        t.Write(CByte(1))
                        t.Write(New Byte() {&H74, 0, 0, 4})
                        BVarChar(t, "SqlServer")
                        t.Write(New Byte() {15, 0, 0, 0})
                    End Sub)
        Token(&HE3, Sub(t)
                        t.Write(CByte(1))
                        BVarChar(t, "Nomina")
                        BVarChar(t, "master")
                    End Sub)
        Token(&HE3, Sub(t)
                        t.Write(CByte(7))
                        t.Write(CByte(5))
                        t.Write(Intercalacion)
                        t.Write(CByte(0))
                    End Sub)
        Done(-1, False, False)
    End Sub

    ''' <summary>ENVCHANGE of a transaction, descriptor 1: begin (8) gives it as the new value; commit (9) and rollback (10) as the old.</summary>
    Public Sub Transaccion(tipo As Byte)
        Token(&HE3, Sub(t)
                        t.Write(tipo)
                        If tipo <> 8 Then t.Write(CByte(0))
                        t.Write(CByte(8))
                        t.Write(1L)
                        If tipo = 8 Then t.Write(CByte(0))
                    End Sub)
    End Sub

    ''' <summary>COLMETADATA and ROW tokens: whole numbers as BIGINT, all else as NVARCHAR(MAX).</summary>
    Public Sub Resultado(lector As IDataReader, enProcedimiento As Boolean)
        Dim filas As New List(Of Object())
        While lector.Read()
            Dim valores(lector.FieldCount - 1) As Object
            lector.GetValues(valores)
            filas.Add(valores)
        End While
        Dim entero(lector.FieldCount - 1) As Boolean
        w.Write(CByte(&H81))
        w.Write(CUShort(lector.FieldCount))
        For i = 0 To lector.FieldCount - 1
            Dim columna = i
            Dim valores = filas.Select(Function(f) f(columna)).Where(Function(v) Not IsDBNull(v)).ToList()
            ' Columns go out only as BIGINT or NVARCHAR(MAX), not with SQL Server's declared
            ' types, so non-integer values such as reals reach the client as text.
            entero(i) = If(valores.Count = 0, {GetType(Long), GetType(Integer)}.Contains(lector.GetFieldType(i)),
                           valores.TrueForAll(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer))
            w.Write(0UI)
            w.Write(CUShort(&H9))
            If entero(i) Then
                w.Write(New Byte() {&H26, 8})
            Else
                w.Write(CByte(&HE7))
                w.Write(UShort.MaxValue)
                w.Write(Intercalacion)
            End If
            BVarChar(w, lector.GetName(i))
        Next
        For Each fila In filas
            w.Write(CByte(&HD1))
            For i = 0 To fila.Length - 1
                If entero(i) AndAlso IsDBNull(fila(i)) Then
                    w.Write(CByte(0))
                ElseIf entero(i) Then
                    w.Write(CByte(8))
                    w.Write(Convert.ToInt64(fila(i)))
                ElseIf IsDBNull(fila(i)) Then
                    w.Write(ULong.MaxValue)
                Else
                    Dim texto = Encoding.Unicode.GetBytes(Convert.ToString(fila(i), CultureInfo.InvariantCulture))
                    w.Write(CULng(texto.Length))
                    If texto.Length > 0 Then
                        w.Write(texto.Length)
                        w.Write(texto)
                    End If
                    w.Write(0)
                End If
            Next
        Next
        Done(filas.Count, True, enProcedimiento)
    End Sub

    ''' <summary>DONE, or DONEINPROC inside an RPC; a negative count is sent without DONE_COUNT.</summary>
    Public Sub Done(filas As Integer, mas As Boolean, enProcedimiento As Boolean, Optional estado As Integer = 0)
        If filas >= 0 Then estado = estado Or &H10
        If mas OrElse enProcedimiento Then estado = estado Or &H1
        w.Write(CByte(If(enProcedimiento, &HFF, &HFD)))
        w.Write(CUShort(estado))
        w.Write(CUShort(0))
        w.Write(CLng(Math.Max(filas, 0)))
    End Sub

    Public Sub FinProcedimiento(Optional estado As Integer = 0)
        w.Write(CByte(&H79))
        w.Write(0)
        w.Write(CByte(&HFE))
        w.Write(CUShort(estado))
        w.Write(CUShort(0))
        w.Write(0L)
    End Sub

    ''' <summary>An ERROR token (class 16, so the client raises SqlException) and its DONE.</summary>
    Public Sub [Error](mensaje As String, enProcedimiento As Boolean)
        Token(&HAA, Sub(t)
                        ' The error number is always 50000 and the class always 16, unlike SQL
                        ' Server, which sends each error's own number and severity.
                        t.Write(50000)
                        t.Write(CByte(1))
                        t.Write(CByte(16))
                        t.Write(CUShort(mensaje.Length))
                        t.Write(Encoding.Unicode.GetBytes(mensaje))
                        BVarChar(t, "SqlServer")
                        BVarChar(t, "")
                        t.Write(1)
                    End Sub)
        If enProcedimiento Then FinProcedimiento(&H2) Else Done(-1, False, False, &H2)
    End Sub

    Private Sub Token(tipo As Byte, cuerpo As Action(Of BinaryWriter))
        Dim datos As New MemoryStream
        cuerpo(New BinaryWriter(datos))
        w.Write(tipo)
        w.Write(CUShort(datos.Length))
        w.Write(datos.ToArray())
    End Sub

    Private Shared Sub BVarChar(t As BinaryWriter, texto As String)
        t.Write(CByte(texto.Length))
        t.Write(Encoding.Unicode.GetBytes(texto))
    End Sub

    ''' <summary>Sends the answer as packets of type 4 (tabular result), 4096 bytes at most.</summary>
    Public Sub Enviar(red As Stream)
        Dim datos = buffer.ToArray()
        Dim pos = 0
        Dim numero As Byte = 1
        Do
            Dim n = Math.Min(4088, datos.Length - pos)
            Dim ultimo = pos + n >= datos.Length
            red.Write(New Byte() {4, CByte(If(ultimo, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, numero, 0}, 0, 8)
            red.Write(datos, pos, n)
            pos += n
            numero = CByte((numero + 1) Mod 256)
            If ultimo Then Exit Do
        Loop
        red.Flush()
    End Sub
End Class
