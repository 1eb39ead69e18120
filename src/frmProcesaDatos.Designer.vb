<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcesaDatos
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnFiltrar = New System.Windows.Forms.Button()
        Me.txtOrden = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.txtRutEjecutivo = New System.Windows.Forms.TextBox()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblHora = New System.Windows.Forms.Label()
        Me.txtHora = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtPagareCliente = New System.Windows.Forms.TextBox()
        Me.txtRutCliente = New System.Windows.Forms.TextBox()
        Me.lblPagare = New System.Windows.Forms.Label()
        Me.lblRut = New System.Windows.Forms.Label()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.lblEncontrados = New System.Windows.Forms.Label()
        Me.btnCapturar = New System.Windows.Forms.Button()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtObservacion = New System.Windows.Forms.TextBox()
        Me.gboxDetalle = New System.Windows.Forms.GroupBox()
        Me.lblObs = New System.Windows.Forms.Label()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.lblRecepcion = New System.Windows.Forms.Label()
        Me.gBoxCapturar = New System.Windows.Forms.GroupBox()
        Me.lblProcesados = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxDetalle.SuspendLayout()
        Me.gBoxCapturar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 17)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1110, 380)
        Me.DataGridView1.TabIndex = 0
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnFiltrar.BackColor = System.Drawing.Color.Red
        Me.btnFiltrar.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltrar.ForeColor = System.Drawing.Color.White
        Me.btnFiltrar.Location = New System.Drawing.Point(133, 24)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(113, 25)
        Me.btnFiltrar.TabIndex = 1
        Me.btnFiltrar.Text = "Filtrar"
        Me.btnFiltrar.UseVisualStyleBackColor = False
        '
        'txtOrden
        '
        Me.txtOrden.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.txtOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrden.Location = New System.Drawing.Point(12, 29)
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.Size = New System.Drawing.Size(115, 20)
        Me.txtOrden.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(9, 187)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1116, 400)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nominas"
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnGuardar.BackColor = System.Drawing.Color.Red
        Me.btnGuardar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.ForeColor = System.Drawing.Color.White
        Me.btnGuardar.Location = New System.Drawing.Point(916, 745)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(156, 60)
        Me.btnGuardar.TabIndex = 7
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'txtRutEjecutivo
        '
        Me.txtRutEjecutivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRutEjecutivo.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRutEjecutivo.Location = New System.Drawing.Point(110, 35)
        Me.txtRutEjecutivo.Name = "txtRutEjecutivo"
        Me.txtRutEjecutivo.Size = New System.Drawing.Size(136, 20)
        Me.txtRutEjecutivo.TabIndex = 9
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.ForeColor = System.Drawing.Color.Red
        Me.lblUsuario.Location = New System.Drawing.Point(68, 40)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(26, 15)
        Me.lblUsuario.TabIndex = 10
        Me.lblUsuario.Text = "RUT"
        '
        'txtFecha
        '
        Me.txtFecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFecha.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFecha.Location = New System.Drawing.Point(110, 61)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(136, 20)
        Me.txtFecha.TabIndex = 11
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.ForeColor = System.Drawing.Color.Red
        Me.lblFecha.Location = New System.Drawing.Point(55, 66)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(39, 15)
        Me.lblFecha.TabIndex = 12
        Me.lblFecha.Text = "FECHA"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblHora)
        Me.GroupBox2.Controls.Add(Me.txtHora)
        Me.GroupBox2.Controls.Add(Me.txtRutEjecutivo)
        Me.GroupBox2.Controls.Add(Me.lblFecha)
        Me.GroupBox2.Controls.Add(Me.lblUsuario)
        Me.GroupBox2.Controls.Add(Me.txtFecha)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(24, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(277, 137)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Datos"
        '
        'lblHora
        '
        Me.lblHora.AutoSize = True
        Me.lblHora.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHora.ForeColor = System.Drawing.Color.Red
        Me.lblHora.Location = New System.Drawing.Point(59, 92)
        Me.lblHora.Name = "lblHora"
        Me.lblHora.Size = New System.Drawing.Size(35, 15)
        Me.lblHora.TabIndex = 14
        Me.lblHora.Text = "HORA"
        '
        'txtHora
        '
        Me.txtHora.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHora.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHora.Location = New System.Drawing.Point(110, 87)
        Me.txtHora.Name = "txtHora"
        Me.txtHora.Size = New System.Drawing.Size(136, 20)
        Me.txtHora.TabIndex = 13
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = Global.NominaCustodia.My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1113, 169)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'txtPagareCliente
        '
        Me.txtPagareCliente.BackColor = System.Drawing.Color.White
        Me.txtPagareCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPagareCliente.ForeColor = System.Drawing.Color.Black
        Me.txtPagareCliente.Location = New System.Drawing.Point(136, 39)
        Me.txtPagareCliente.Name = "txtPagareCliente"
        Me.txtPagareCliente.Size = New System.Drawing.Size(115, 20)
        Me.txtPagareCliente.TabIndex = 41
        '
        'txtRutCliente
        '
        Me.txtRutCliente.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtRutCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRutCliente.Location = New System.Drawing.Point(15, 38)
        Me.txtRutCliente.Name = "txtRutCliente"
        Me.txtRutCliente.Size = New System.Drawing.Size(115, 20)
        Me.txtRutCliente.TabIndex = 40
        '
        'lblPagare
        '
        Me.lblPagare.AutoSize = True
        Me.lblPagare.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagare.ForeColor = System.Drawing.Color.Red
        Me.lblPagare.Location = New System.Drawing.Point(133, 15)
        Me.lblPagare.Name = "lblPagare"
        Me.lblPagare.Size = New System.Drawing.Size(48, 17)
        Me.lblPagare.TabIndex = 18
        Me.lblPagare.Text = "&Pagaré"
        '
        'lblRut
        '
        Me.lblRut.AutoSize = True
        Me.lblRut.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRut.ForeColor = System.Drawing.Color.Red
        Me.lblRut.Location = New System.Drawing.Point(12, 16)
        Me.lblRut.Name = "lblRut"
        Me.lblRut.Size = New System.Drawing.Size(27, 17)
        Me.lblRut.TabIndex = 19
        Me.lblRut.Text = "&Rut"
        '
        'btnLimpiar
        '
        Me.btnLimpiar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnLimpiar.BackColor = System.Drawing.Color.Red
        Me.btnLimpiar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpiar.ForeColor = System.Drawing.Color.White
        Me.btnLimpiar.Location = New System.Drawing.Point(724, 745)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(155, 60)
        Me.btnLimpiar.TabIndex = 20
        Me.btnLimpiar.Text = "Limpiar"
        Me.btnLimpiar.UseVisualStyleBackColor = False
        '
        'lblEncontrados
        '
        Me.lblEncontrados.AutoSize = True
        Me.lblEncontrados.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncontrados.ForeColor = System.Drawing.Color.Red
        Me.lblEncontrados.Location = New System.Drawing.Point(12, 587)
        Me.lblEncontrados.Name = "lblEncontrados"
        Me.lblEncontrados.Size = New System.Drawing.Size(60, 17)
        Me.lblEncontrados.TabIndex = 21
        Me.lblEncontrados.Text = "Total Reg"
        '
        'btnCapturar
        '
        Me.btnCapturar.BackColor = System.Drawing.Color.Red
        Me.btnCapturar.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCapturar.ForeColor = System.Drawing.Color.White
        Me.btnCapturar.Location = New System.Drawing.Point(252, 23)
        Me.btnCapturar.Name = "btnCapturar"
        Me.btnCapturar.Size = New System.Drawing.Size(100, 26)
        Me.btnCapturar.TabIndex = 24
        Me.btnCapturar.Text = "Capturar"
        Me.btnCapturar.UseVisualStyleBackColor = False
        '
        'lbltotal
        '
        Me.lbltotal.AutoSize = True
        Me.lbltotal.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.ForeColor = System.Drawing.Color.Red
        Me.lbltotal.Location = New System.Drawing.Point(375, 23)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(63, 15)
        Me.lbltotal.TabIndex = 25
        Me.lbltotal.Text = "Disponibles"
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"(Seleccionar...)", "SI", "NO", "DISPONIBLE CON PROBLEMA", "REPROCESO "})
        Me.ComboBox1.Location = New System.Drawing.Point(257, 39)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(181, 21)
        Me.ComboBox1.TabIndex = 42
        '
        'txtObservacion
        '
        Me.txtObservacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservacion.Location = New System.Drawing.Point(457, 37)
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(373, 21)
        Me.txtObservacion.TabIndex = 43
        '
        'gboxDetalle
        '
        Me.gboxDetalle.BackColor = System.Drawing.Color.White
        Me.gboxDetalle.Controls.Add(Me.lblObs)
        Me.gboxDetalle.Controls.Add(Me.btnConfirmar)
        Me.gboxDetalle.Controls.Add(Me.lblRecepcion)
        Me.gboxDetalle.Controls.Add(Me.ComboBox1)
        Me.gboxDetalle.Controls.Add(Me.txtObservacion)
        Me.gboxDetalle.Controls.Add(Me.txtRutCliente)
        Me.gboxDetalle.Controls.Add(Me.lblRut)
        Me.gboxDetalle.Controls.Add(Me.lblPagare)
        Me.gboxDetalle.Controls.Add(Me.txtPagareCliente)
        Me.gboxDetalle.ForeColor = System.Drawing.Color.Red
        Me.gboxDetalle.Location = New System.Drawing.Point(15, 649)
        Me.gboxDetalle.Name = "gboxDetalle"
        Me.gboxDetalle.Size = New System.Drawing.Size(1057, 80)
        Me.gboxDetalle.TabIndex = 28
        Me.gboxDetalle.TabStop = False
        Me.gboxDetalle.Text = "Detalle"
        '
        'lblObs
        '
        Me.lblObs.AutoSize = True
        Me.lblObs.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObs.ForeColor = System.Drawing.Color.Red
        Me.lblObs.Location = New System.Drawing.Point(454, 15)
        Me.lblObs.Name = "lblObs"
        Me.lblObs.Size = New System.Drawing.Size(89, 17)
        Me.lblObs.TabIndex = 45
        Me.lblObs.Text = "Observaciones"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnConfirmar.BackColor = System.Drawing.Color.Red
        Me.btnConfirmar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfirmar.ForeColor = System.Drawing.Color.White
        Me.btnConfirmar.Location = New System.Drawing.Point(851, 16)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(187, 52)
        Me.btnConfirmar.TabIndex = 44
        Me.btnConfirmar.Text = "Confirmar"
        Me.btnConfirmar.UseVisualStyleBackColor = False
        '
        'lblRecepcion
        '
        Me.lblRecepcion.AutoSize = True
        Me.lblRecepcion.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecepcion.ForeColor = System.Drawing.Color.Red
        Me.lblRecepcion.Location = New System.Drawing.Point(267, 15)
        Me.lblRecepcion.Name = "lblRecepcion"
        Me.lblRecepcion.Size = New System.Drawing.Size(66, 17)
        Me.lblRecepcion.TabIndex = 28
        Me.lblRecepcion.Text = "Recepción"
        '
        'gBoxCapturar
        '
        Me.gBoxCapturar.Controls.Add(Me.btnFiltrar)
        Me.gBoxCapturar.Controls.Add(Me.btnCapturar)
        Me.gBoxCapturar.Controls.Add(Me.txtOrden)
        Me.gBoxCapturar.Controls.Add(Me.lbltotal)
        Me.gBoxCapturar.ForeColor = System.Drawing.Color.Red
        Me.gBoxCapturar.Location = New System.Drawing.Point(15, 745)
        Me.gBoxCapturar.Name = "gBoxCapturar"
        Me.gBoxCapturar.Size = New System.Drawing.Size(614, 60)
        Me.gBoxCapturar.TabIndex = 29
        Me.gBoxCapturar.TabStop = False
        Me.gBoxCapturar.Text = "Capturar Orden"
        '
        'lblProcesados
        '
        Me.lblProcesados.AutoSize = True
        Me.lblProcesados.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcesados.ForeColor = System.Drawing.Color.Red
        Me.lblProcesados.Location = New System.Drawing.Point(469, 587)
        Me.lblProcesados.Name = "lblProcesados"
        Me.lblProcesados.Size = New System.Drawing.Size(60, 17)
        Me.lblProcesados.TabIndex = 30
        Me.lblProcesados.Text = "Total Reg"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 822)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1137, 22)
        Me.StatusStrip1.TabIndex = 31
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(102, 17)
        Me.ToolStripStatusLabel1.Text = "Usuario Conectado:"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(111, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'frmProcesaDatos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ClientSize = New System.Drawing.Size(1137, 844)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblProcesados)
        Me.Controls.Add(Me.gBoxCapturar)
        Me.Controls.Add(Me.gboxDetalle)
        Me.Controls.Add(Me.lblEncontrados)
        Me.Controls.Add(Me.btnLimpiar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmProcesaDatos"
        Me.ShowIcon = False
        Me.Text = "Procesar Datos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxDetalle.ResumeLayout(False)
        Me.gboxDetalle.PerformLayout()
        Me.gBoxCapturar.ResumeLayout(False)
        Me.gBoxCapturar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents btnFiltrar As Button
    Friend WithEvents txtOrden As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnGuardar As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txtRutEjecutivo As TextBox
    Friend WithEvents lblUsuario As Label
    Friend WithEvents txtFecha As TextBox
    Friend WithEvents lblFecha As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtPagareCliente As TextBox
    Friend WithEvents txtRutCliente As TextBox
    Friend WithEvents lblPagare As Label
    Friend WithEvents lblRut As Label
    Friend WithEvents btnLimpiar As Button
    Friend WithEvents lblEncontrados As Label
    Friend WithEvents lblHora As Label
    Friend WithEvents txtHora As TextBox
    Friend WithEvents lbltotal As Label
    Public WithEvents btnCapturar As Button
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents txtObservacion As TextBox
    Friend WithEvents gboxDetalle As GroupBox
    Friend WithEvents gBoxCapturar As GroupBox
    Friend WithEvents lblRecepcion As Label
    Friend WithEvents btnConfirmar As Button
    Friend WithEvents lblObs As Label
    Friend WithEvents lblProcesados As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
End Class
