' Stand-in for Microsoft SQL Server (a host that can't be had on this machine).
' It listens on 127.0.0.1:1433, speaks the part of TDS 7.4 (MS-TDS) that Mono's SqlClient uses
' and hands every statement on to an in-memory SQLite database through Mono.Data.Sqlite.
' Each .sql file named on the command line is run at start, in order (batches split on GO).
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Mono.Data.Sqlite

Public Module Servidor
    Public Const Puerto As Integer = 1433

    Private ReadOnly bloqueo As New Object
    Private ReadOnly procedimientos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private baseDatos As SqliteConnection

    Sub Main(args As String())
        Iniciar(args)
        Console.WriteLine("Sustituto de SQL Server escuchando en 127.0.0.1:" & Puerto)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Opens the database, runs the given scripts and starts listening.</summary>
    Public Sub Iniciar(scripts As IEnumerable(Of String))
        SqliteFunction.RegisterFunction(GetType(LikeSqlServer))
        baseDatos = New SqliteConnection("Data Source=:memory:")
        baseDatos.Open()
        For Each archivo In scripts
            For Each lote In Regex.Split(File.ReadAllText(archivo), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If lote.Trim() <> "" Then Ejecutar(lote, Nothing, New TdsEscritor())
            Next
        Next
        Dim oyente As New TcpListener(IPAddress.Loopback, Puerto)
        oyente.Start()
        Dim hilo As New Thread(Sub()
                                   Do
                                       Dim cliente = oyente.AcceptTcpClient()
                                       Dim sesion As New Thread(AddressOf New Sesion(cliente).Atender)
                                       sesion.IsBackground = True
                                       sesion.Start()
                                   Loop
                               End Sub)
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    ''' <summary>Runs a stored procedure created by CREATE PROCEDURE.</summary>
    Public Sub EjecutarProcedimiento(nombre As String, salida As TdsEscritor)
        Dim cuerpo As String = Nothing
        If Not procedimientos.TryGetValue(Regex.Replace(nombre, "^(\[?dbo\]?\.)", "", RegexOptions.IgnoreCase), cuerpo) Then
            Throw New SqliteException("Could not find stored procedure '" & nombre & "'.")
        End If
        Ejecutar(cuerpo, Nothing, salida, True)
    End Sub

    ''' <summary>Runs one T-SQL batch on SQLite and writes its results as TDS tokens.</summary>
    Public Sub Ejecutar(sql As String, parametros As Dictionary(Of String, Object), salida As TdsEscritor, Optional enProcedimiento As Boolean = False)
        Dim proc = Regex.Match(sql, "^(\s*--[^\n]*\n)*\s*CREATE\s+PROC(EDURE)?\s+(\[?dbo\]?\.)?\[?(?<nombre>\w+)\]?\s+AS\s+(?<cuerpo>.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        SyncLock bloqueo
            If proc.Success Then
                procedimientos(proc.Groups("nombre").Value) = proc.Groups("cuerpo").Value
                salida.Done(0, False, enProcedimiento)
                Return
            End If
            Using cmd As New SqliteCommand(Traducir(sql), baseDatos)
                If parametros IsNot Nothing Then
                    For Each p In parametros
                        cmd.Parameters.Add(New SqliteParameter(p.Key, p.Value))
                    Next
                End If
                Using lector = cmd.ExecuteReader()
                    Do
                        If lector.FieldCount > 0 Then salida.Resultado(lector, enProcedimiento)
                    Loop While lector.NextResult()
                    salida.Done(lector.RecordsAffected, False, enProcedimiento)
                End Using
            End Using
        End SyncLock
    End Sub

    ''' <summary>Rewrites the T-SQL that SQLite lacks: dbo., NEWID(), SELECT TOP n and the length of VARCHAR(n).</summary>
    Public Function Traducir(sql As String) As String
        sql = Regex.Replace(sql, "\[?\bdbo\]?\.", "", RegexOptions.IgnoreCase)
        ' SQL Server refuses a text longer than its column (String or binary data would be truncated).
        If Regex.IsMatch(sql, "\bCREATE\s+TABLE\b", RegexOptions.IgnoreCase) Then sql = Regex.Replace(sql, "\b(\w+)\s+N?VARCHAR\s*\(\s*(\d+)\s*\)", "$0 CHECK (length($1) <= $2)", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bNEWID\s*\(\s*\)", "random()", RegexOptions.IgnoreCase)
        Dim top = Regex.Match(sql, "^(\s*SELECT\s+)TOP\s*\(?\s*(\d+)\s*\)?", RegexOptions.IgnoreCase)
        If top.Success Then
            sql = top.Groups(1).Value & sql.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(2).Value
        End If
        Return sql
    End Function
End Module

''' <summary>LIKE as SQL Server does it: case-insensitive, % and _, [set] and [^set].</summary>
<SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class LikeSqlServer
    Inherits SqliteFunction

    Public Overrides Function Invoke(args As Object()) As Object
        If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
        Return If(Regex.IsMatch(Convert.ToString(args(1)), APatron(Convert.ToString(args(0))), RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1L, 0L)
    End Function

    Public Shared Function APatron(patron As String) As String
        Dim r As New StringBuilder("^")
        Dim i = 0
        While i < patron.Length
            Dim c = patron(i)
            Dim cierre = If(c = "["c AndAlso i + 2 <= patron.Length, patron.IndexOf("]"c, i + 2), -1)
            If c = "%"c Then
                r.Append(".*")
            ElseIf c = "_"c Then
                r.Append(".")
            ElseIf cierre > 0 Then
                Dim conjunto = patron.Substring(i + 1, cierre - i - 1)
                Dim negado = conjunto.StartsWith("^") AndAlso conjunto.Length > 1
                If negado Then conjunto = conjunto.Substring(1)
                r.Append(If(negado, "[^", "[")).Append(Regex.Replace(conjunto, "[\\\[\]\^]", "\$0")).Append("]")
                i = cierre
            Else
                r.Append(Regex.Escape(c))
            End If
            i += 1
        End While
        Return r.Append("$").ToString()
    End Function
End Class
