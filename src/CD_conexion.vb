Imports System.Data.SqlClient


Public Class CD_conexion
    ''' <summary>
    ''' One connection is shared by every method. Each query method opens it at the start and closes
    ''' it before returning, so calls must not overlap, because Open on a connection that is already
    ''' open throws and lands in that method's catch.
    ''' </summary>
    Private cnn As SqlConnection

    Sub New()
        ' The connection string is read from the application settings. The connection is only
        ' created here, not opened.
        cnn = New SqlConnection(My.Settings.NominaConnectionString)
    End Sub

    ''' <summary>
    ''' Opens only when the state is Closed, so calling this while open does nothing. Both success
    ''' and failure are shown in a message box and not returned to the caller.
    ''' </summary>
    Sub Abrir()

        Try
            If cnn.State = ConnectionState.Closed Then
                cnn.Open()
                MsgBox("Conectado", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Closes only an Open connection and reports the result in a message box, like Abrir.
    ''' </summary>
    Sub Cerrar()

        Try

            If cnn.State = ConnectionState.Open Then
                cnn.Close()
                MsgBox("Desconectado", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Counts users whose rut and pw both match, using parameters. The result is True only when the
    ''' count is exactly 1, so zero matches, or duplicates such as a count of 2, give False.
    ''' </summary>
    Function validar(rut As String, pw As String) As Boolean
        Dim val As Boolean
        Try
            cnn.Open()
            Dim query As String = "SELECT Count(nom) as Total  FROM usuarios WHERE (rut = @rut AND pw = @pw)"
            Dim cms As New SqlCommand(query, cnn)
            ' Nothing is mapped to an empty string, so each parameter always has a value.
            cms.Parameters.AddWithValue("@rut", If(rut, ""))
            cms.Parameters.AddWithValue("@pw", If(pw, ""))
            Dim dr As SqlDataReader = cms.ExecuteReader()

            ' COUNT returns a single row, so this loop runs once.
            While dr.Read()
                If dr(0) = 1 Then
                    val = True
                Else
                    val = False
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' This runs after the catch as well, so the connection is closed whether or not the query
        ' failed. On failure val keeps its default of False.
        cnn.Close()
        Return val
    End Function

    ''' <summary>
    ''' Runs the caller's query text as given and loads the first result set into a new table. On
    ''' error a message is shown and the same table is returned.
    ''' </summary>
    Function Seleccionar(query As String) As System.Data.DataTable
        Dim dt As System.Data.DataTable
        dt = New System.Data.DataTable()
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            Dim dr As SqlDataReader = cms.ExecuteReader()

            dt.Load(dr)
            cnn.Close()
            Return dt
        Catch ex As Exception
            MessageBox.Show("Problemas al seleccionar")
            cnn.Close()
            Return dt
        End Try

    End Function
    ''' <summary>
    ''' Returns the first column of the last row read. The result is an empty string when no rows
    ''' come back or the query fails.
    ''' </summary>
    Function aleatorio(query As String) As String
        Dim dato As String = ""

        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            Dim dr As SqlDataReader = cms.ExecuteReader()

            While dr.Read()
                dato = dr(0)
            End While
        Catch ex As Exception
            MessageBox.Show("Problemas al seleccionar")
        End Try
        cnn.Close()
        Return dato
    End Function
    ''' <summary>
    ''' Works like aleatorio, but ToString turns a database NULL into an empty string.
    ''' </summary>
    Function Contar(query As String) As String
        Dim dato As String = ""
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            Dim dr As SqlDataReader = cms.ExecuteReader()

            While dr.Read()
                dato = dr(0).ToString()
            End While
            cnn.Close()
            Return dato
        Catch ex As Exception
            MessageBox.Show("Problemas al seleccionar")
            cnn.Close()
            Return dato
        End Try
    End Function
    ''' <summary>
    ''' Returns the affected-row count from ExecuteNonQuery. If the command fails, fila keeps its
    ''' default of 0.
    ''' </summary>
    Function modificar(query As String) As Integer
        Dim fila As Integer
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            fila = cms.ExecuteNonQuery()
            cnn.Close()
            Return fila
        Catch ex As Exception
            MessageBox.Show("Problemas al actualizar")
            cnn.Close()
            Return fila
        End Try
    End Function
    ''' <summary>
    ''' Returns the perfil value of the last row matching rut and pw, or an empty string when
    ''' nothing matches.
    ''' </summary>
    Function perfil(rut As String, pw As String) As String
        Dim per As String = ""
        Try
            cnn.Open()
            Dim query As String = "SELECT perfil as Total  FROM usuarios WHERE (rut = @rut AND pw = @pw)"
            Dim cms As New SqlCommand(query, cnn)
            cms.Parameters.AddWithValue("@rut", If(rut, ""))
            cms.Parameters.AddWithValue("@pw", If(pw, ""))
            Dim dr As SqlDataReader = cms.ExecuteReader()

            While dr.Read()
                per = dr(0)

            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        cnn.Close()
        Return per
    End Function

    ''' <summary>
    ''' Same body as modificar: the count of affected rows, or 0 on failure.
    ''' </summary>
    Function Actualizar(query As String) As Integer
        Dim fila As Integer
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            fila = cms.ExecuteNonQuery()
            cnn.Close()
            Return fila
        Catch ex As Exception
            MessageBox.Show("Problemas al actualizar")
            cnn.Close()
            Return fila
        End Try
    End Function

    ''' <summary>
    ''' Same body as modificar: the count of affected rows, or 0 on failure.
    ''' </summary>
    Function Agregar(query As String) As Integer
        Dim fila As Integer
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            fila = cms.ExecuteNonQuery()
            cnn.Close()
            Return fila
        Catch ex As Exception
            MessageBox.Show("Problemas al actualizar")
            cnn.Close()
            Return fila
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the first column of the last row is above zero. For example, a count of 3
    ''' gives True. No rows or an error leave total at 0, which gives False.
    ''' </summary>
    Function buscarOrden(query As String) As Boolean
        Dim total As Integer
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            Dim dr As SqlDataReader = cms.ExecuteReader()

            While dr.Read()
                total = dr(0)

            End While
        Catch ex As Exception
            MessageBox.Show("Problemas al seleccionar")

        End Try
        cnn.Close()
        If (total > 0) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Works like aleatorio: the first column of the last row, or an empty string.
    ''' </summary>
    Function tipoPerfil(query As String) As String
        Dim dato As String = ""
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            Dim dr As SqlDataReader = cms.ExecuteReader()
            While dr.Read()
                dato = dr(0)
            End While
        Catch ex As Exception
            MessageBox.Show("Problemas al seleccionar")
        End Try
        cnn.Close()
        Return dato
    End Function

    ''' <summary>
    ''' Same body as modificar and Agregar: the count of affected rows, or 0 on failure.
    ''' </summary>
    Function Insertar(query As String) As Integer
        Dim fila As Integer
        Try
            cnn.Open()
            Dim cms As New SqlCommand(query, cnn)
            fila = cms.ExecuteNonQuery()
            cnn.Close()
            Return fila
        Catch ex As Exception
            MessageBox.Show("Problemas al actualizar")
            cnn.Close()
            Return fila
        End Try
    End Function

End Class
