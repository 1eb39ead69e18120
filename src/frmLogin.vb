''' <summary>
''' Checks the RUT and password through CD_conexion, then asks it for the profile. Exactly
''' "Administrador" opens frmMenu with the RUT in rutUsuario; any other profile opens
''' frmProcesaDatos with the RUT in txtRutEjecutivo. The login window is hidden, not closed, and a
''' wrong pair only shows a message.
''' </summary>
Public Class frmLogin

    Private Sub btnIngresar_Click(sender As Object, e As EventArgs) Handles btnIngresar.Click
        Dim conexion As New CD_conexion
        If conexion.validar(txtRut.Text, txtPassword.Text) Then
            Dim perfil As String = conexion.perfil(txtRut.Text, txtPassword.Text)
            Dim siguiente As Form
            If perfil = "Administrador" Then
                Dim menu As New frmMenu
                menu.rutUsuario = txtRut.Text
                siguiente = menu
            Else
                Dim procesa As New frmProcesaDatos
                procesa.txtRutEjecutivo.Text = txtRut.Text
                siguiente = procesa
            End If
            ' Cerrar la ventana abierta desde el ingreso termina el programa.
            AddHandler siguiente.FormClosed, Sub() Me.Close()
            siguiente.Show()
            Me.Hide()
        Else
            MsgBox("RUT o contraseña incorrectos!", MsgBoxStyle.Information)
        End If
    End Sub

End Class
