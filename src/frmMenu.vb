''' <summary>
''' Each button opens a new modeless instance of its form, so pressing a button twice gives two
''' windows. Only frmProcesaDatos receives state: rutUsuario is copied into its txtRutEjecutivo
''' before Show, so the field must be set before that button is pressed.
''' </summary>
Public Class frmMenu
    ' RUT del Administrador que ingresó; frmProcesaDatos lo necesita antes de cargarse.
    Public rutUsuario As String

    Private Sub btnCargaDatos_Click(sender As Object, e As EventArgs) Handles btnCargaDatos.Click
        Dim frm As New frmCargaDatos
        frm.Show()
    End Sub

    Private Sub btnCargarSAC_Click(sender As Object, e As EventArgs) Handles btnCargarSAC.Click
        Dim frm As New FrmCargarDatosSAC
        frm.Show()
    End Sub

    Private Sub btnHabilitarOrden_Click(sender As Object, e As EventArgs) Handles btnHabilitarOrden.Click
        Dim frm As New frmHabilitarOrden
        frm.Show()
    End Sub

    Private Sub btnProcesaDatos_Click(sender As Object, e As EventArgs) Handles btnProcesaDatos.Click
        Dim frm As New frmProcesaDatos
        frm.txtRutEjecutivo.Text = rutUsuario
        frm.Show()
    End Sub

End Class
