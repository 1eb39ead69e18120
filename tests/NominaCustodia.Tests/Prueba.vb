Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base de las pruebas: arranca una vez, dentro del proceso, el sustituto de SQL Server con
''' src/Nomina.sql; vacía las tablas antes de cada prueba; cierra cada mensaje que el programa
''' muestra guardando su texto, y responde los diálogos de archivo con <see cref="Archivo"/>.
''' </summary>
Public MustInherit Class Prueba
    Implements IDisposable

    Private Shared iniciado As Boolean
    Protected ReadOnly Mensajes As New List(Of String)
    Protected Archivo As String
    ''' <summary>Lo que la prueba hace en el próximo diálogo modal que el programa abra.</summary>
    Protected EnDialogo As Action(Of Form)
    Private tratado As Form
    Private ReadOnly reloj As New Timer With {.Interval = 50}

    Sub New()
        If Not iniciado Then
            SqlServer.Servidor.Iniciar({IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Nomina.sql")})
            iniciado = True
        End If
        Sql("DELETE FROM usuarios; DELETE FROM Nomina; DELETE FROM Nomina_Disponible; DELETE FROM SAC_TMP")
        AddHandler reloj.Tick, AddressOf Revisar
        reloj.Start()
    End Sub

    Protected Shared Function Sql(consulta As String) As DataTable
        Using conexion As New SqlConnection(NominaCustodia.My.MySettings.Default.NominaConnectionString)
            conexion.Open()
            Dim tabla As New DataTable
            tabla.Load(New SqlCommand(consulta, conexion).ExecuteReader())
            Return tabla
        End Using
    End Function

    ''' <summary>Ingresa por frmLogin como lo hace el programa y devuelve la ventana que abre.</summary>
    Protected Function Ingresar(rut As String, clave As String) As Form
        Dim login As New frmLogin
        login.Show()
        login.txtRut.Text = rut
        login.txtPassword.Text = clave
        Dim antes = Abiertos()
        login.btnIngresar.PerformClick()
        Return Abiertos().Except(antes).FirstOrDefault()
    End Function

    Protected Function ComoAdministrador() As frmMenu
        Sql("INSERT INTO usuarios VALUES ('1-9', 'admin', 'Ana', 'Administrador')")
        Return Ingresar("1-9", "admin")
    End Function

    ''' <summary>Ingresa como Administrador, pulsa un botón de frmMenu y devuelve el formulario que abre.</summary>
    Protected Function DesdeMenu(Of T As Form)(boton As Func(Of frmMenu, Button)) As T
        boton(ComoAdministrador()).PerformClick()
        Return Abiertos().OfType(Of T)().Single()
    End Function

    Protected Function ComoUsuario() As frmProcesaDatos
        Sql("INSERT INTO usuarios VALUES ('2-7', 'clave', 'Luis', 'usuario')")
        Return Ingresar("2-7", "clave")
    End Function

    ''' <summary>Pone en Nomina una fila por pagaré de la orden, con RUT "R" y el pagaré.</summary>
    Protected Shared Sub Pagares(orden As String, usuario As String, ParamArray pagares As String())
        For Each p In pagares
            Sql("INSERT INTO Nomina (Usuario, ORDEN, RUT, PAGARE) VALUES ('" & usuario.Replace("'", "''") & "', '" & orden.Replace("'", "''") & "', 'R" & p.Replace("'", "''") & "', '" & p.Replace("'", "''") & "')")
        Next
    End Sub

    Protected Shared Function Abiertos() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
    End Function

    Private Sub Revisar(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(CStr(Campo(f, "msgbox_text")))
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" Then
                Dim dialogo = Campo(f, "owner")
                CType(Campo(dialogo, "fileNameComboBox"), ComboBox).Text = Archivo
                CType(Campo(dialogo, "openSaveButton"), Button).PerformClick()
            ElseIf f Is tratado Then
                f.Close()
            ElseIf f.Modal AndAlso f.Visible AndAlso EnDialogo IsNot Nothing Then
                ' Un diálogo que la acción deja abierto se cierra en el tic siguiente, sin aceptarlo.
                Dim accion = EnDialogo
                EnDialogo = Nothing
                tratado = f
                accion(f)
            End If
        Next
    End Sub

    Private Shared Function Campo(objeto As Object, nombre As String) As Object
        Dim tipo = objeto.GetType()
        While tipo.GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            tipo = tipo.BaseType
        End While
        Return tipo.GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Stop()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub
End Class
