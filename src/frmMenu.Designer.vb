<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCargaDatos = New System.Windows.Forms.Button()
        Me.btnCargarSAC = New System.Windows.Forms.Button()
        Me.btnHabilitarOrden = New System.Windows.Forms.Button()
        Me.btnProcesaDatos = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCargaDatos
        '
        Me.btnCargaDatos.BackColor = System.Drawing.Color.Red
        Me.btnCargaDatos.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCargaDatos.ForeColor = System.Drawing.Color.White
        Me.btnCargaDatos.Location = New System.Drawing.Point(24, 20)
        Me.btnCargaDatos.Name = "btnCargaDatos"
        Me.btnCargaDatos.Size = New System.Drawing.Size(220, 38)
        Me.btnCargaDatos.TabIndex = 0
        Me.btnCargaDatos.Text = "Cargar Nómina"
        Me.btnCargaDatos.UseVisualStyleBackColor = False
        '
        'btnCargarSAC
        '
        Me.btnCargarSAC.BackColor = System.Drawing.Color.Red
        Me.btnCargarSAC.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCargarSAC.ForeColor = System.Drawing.Color.White
        Me.btnCargarSAC.Location = New System.Drawing.Point(24, 70)
        Me.btnCargarSAC.Name = "btnCargarSAC"
        Me.btnCargarSAC.Size = New System.Drawing.Size(220, 38)
        Me.btnCargarSAC.TabIndex = 1
        Me.btnCargarSAC.Text = "Cargar SAC"
        Me.btnCargarSAC.UseVisualStyleBackColor = False
        '
        'btnHabilitarOrden
        '
        Me.btnHabilitarOrden.BackColor = System.Drawing.Color.Red
        Me.btnHabilitarOrden.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHabilitarOrden.ForeColor = System.Drawing.Color.White
        Me.btnHabilitarOrden.Location = New System.Drawing.Point(24, 120)
        Me.btnHabilitarOrden.Name = "btnHabilitarOrden"
        Me.btnHabilitarOrden.Size = New System.Drawing.Size(220, 38)
        Me.btnHabilitarOrden.TabIndex = 2
        Me.btnHabilitarOrden.Text = "Habilitar Orden"
        Me.btnHabilitarOrden.UseVisualStyleBackColor = False
        '
        'btnProcesaDatos
        '
        Me.btnProcesaDatos.BackColor = System.Drawing.Color.Red
        Me.btnProcesaDatos.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcesaDatos.ForeColor = System.Drawing.Color.White
        Me.btnProcesaDatos.Location = New System.Drawing.Point(24, 170)
        Me.btnProcesaDatos.Name = "btnProcesaDatos"
        Me.btnProcesaDatos.Size = New System.Drawing.Size(220, 38)
        Me.btnProcesaDatos.TabIndex = 3
        Me.btnProcesaDatos.Text = "Procesar Datos"
        Me.btnProcesaDatos.UseVisualStyleBackColor = False
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(268, 230)
        Me.Controls.Add(Me.btnProcesaDatos)
        Me.Controls.Add(Me.btnHabilitarOrden)
        Me.Controls.Add(Me.btnCargarSAC)
        Me.Controls.Add(Me.btnCargaDatos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menú"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCargaDatos As System.Windows.Forms.Button
    Friend WithEvents btnCargarSAC As System.Windows.Forms.Button
    Friend WithEvents btnHabilitarOrden As System.Windows.Forms.Button
    Friend WithEvents btnProcesaDatos As System.Windows.Forms.Button

End Class
