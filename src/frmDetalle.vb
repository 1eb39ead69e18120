Public Class frmDetalle
    Private Sub frmDetalle_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Disabled boxes still show any Text assigned from code.
        DesactivarCampos()
    End Sub

    Private Sub BtnAplicar_Click(sender As System.Object, e As System.EventArgs) Handles BtnAplicar.Click
        ' Acepta el diálogo; frmProcesaDatos aplica la Recepción y la Observación a su fila.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Locks only the five identification boxes; ComboBox1 and txtObs stay editable.
    ''' </summary>
    Sub DesactivarCampos()
        txtOrden.Enabled = False
        txtRut.Enabled = False
        txtCustomer.Enabled = False
        txtPagare.Enabled = False
        txtSkp.Enabled = False

    End Sub

End Class
