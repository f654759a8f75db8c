<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PopupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PopupForm))
        Me.btnVerificar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lbUltima = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbLink = New System.Windows.Forms.LinkLabel()
        Me.lvNuevas = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lbAccion = New System.Windows.Forms.Label()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.btnDescartar = New System.Windows.Forms.Button()
        Me.lbSeleccione = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnVerificar
        '
        Me.btnVerificar.BackColor = System.Drawing.SystemColors.ControlDark
        Me.btnVerificar.ForeColor = System.Drawing.Color.White
        Me.btnVerificar.Location = New System.Drawing.Point(12, 12)
        Me.btnVerificar.Name = "btnVerificar"
        Me.btnVerificar.Size = New System.Drawing.Size(190, 31)
        Me.btnVerificar.TabIndex = 1
        Me.btnVerificar.Text = "Verificar actualizaciones"
        Me.btnVerificar.UseVisualStyleBackColor = False
        '
        'btnCerrar
        '
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.BackColor = System.Drawing.SystemColors.ControlDark
        Me.btnCerrar.ForeColor = System.Drawing.Color.White
        Me.btnCerrar.Location = New System.Drawing.Point(494, 283)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(76, 26)
        Me.btnCerrar.TabIndex = 6
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.miberia_logotipo
        Me.PictureBox2.Location = New System.Drawing.Point(498, 50)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(66, 26)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.vl_icono
        Me.PictureBox3.Location = New System.Drawing.Point(501, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(55, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.header
        Me.PictureBox4.Location = New System.Drawing.Point(484, 84)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(98, 239)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 12
        Me.PictureBox4.TabStop = False
        '
        'lbUltima
        '
        Me.lbUltima.AutoSize = True
        Me.lbUltima.BackColor = System.Drawing.Color.Transparent
        Me.lbUltima.Location = New System.Drawing.Point(173, 57)
        Me.lbUltima.Name = "lbUltima"
        Me.lbUltima.Size = New System.Drawing.Size(25, 13)
        Me.lbUltima.TabIndex = 14
        Me.lbUltima.Text = "......"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Última actualización de precios:"
        '
        'lbLink
        '
        Me.lbLink.AutoSize = True
        Me.lbLink.Location = New System.Drawing.Point(9, 296)
        Me.lbLink.Name = "lbLink"
        Me.lbLink.Size = New System.Drawing.Size(222, 13)
        Me.lbLink.TabIndex = 15
        Me.lbLink.TabStop = True
        Me.lbLink.Text = "http://www.fabrikam.example/actualizaciones"
        '
        'lvNuevas
        '
        Me.lvNuevas.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvNuevas.BackColor = System.Drawing.SystemColors.Control
        Me.lvNuevas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvNuevas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvNuevas.FullRowSelect = True
        Me.lvNuevas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvNuevas.HideSelection = False
        Me.lvNuevas.HotTracking = True
        Me.lvNuevas.HoverSelection = True
        Me.lvNuevas.Location = New System.Drawing.Point(9, 143)
        Me.lvNuevas.Name = "lvNuevas"
        Me.lvNuevas.Size = New System.Drawing.Size(294, 104)
        Me.lvNuevas.TabIndex = 16
        Me.lvNuevas.UseCompatibleStateImageBehavior = False
        Me.lvNuevas.View = System.Windows.Forms.View.Details
        Me.lvNuevas.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fecha"
        Me.ColumnHeader1.Width = 112
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Tipo"
        Me.ColumnHeader2.Width = 153
        '
        'lbAccion
        '
        Me.lbAccion.AutoSize = True
        Me.lbAccion.Location = New System.Drawing.Point(8, 99)
        Me.lbAccion.Name = "lbAccion"
        Me.lbAccion.Size = New System.Drawing.Size(73, 13)
        Me.lbAccion.TabIndex = 17
        Me.lbAccion.Text = "......................"
        '
        'btnActualizar
        '
        Me.btnActualizar.Image = My.Resources.Resources.dw
        Me.btnActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizar.Location = New System.Drawing.Point(307, 142)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(171, 31)
        Me.btnActualizar.TabIndex = 18
        Me.btnActualizar.Text = "Descargar y Actualizar"
        Me.btnActualizar.UseVisualStyleBackColor = True
        Me.btnActualizar.Visible = False
        '
        'btnDescartar
        '
        Me.btnDescartar.Image = My.Resources.Resources.cancel
        Me.btnDescartar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDescartar.Location = New System.Drawing.Point(307, 180)
        Me.btnDescartar.Name = "btnDescartar"
        Me.btnDescartar.Size = New System.Drawing.Size(171, 23)
        Me.btnDescartar.TabIndex = 19
        Me.btnDescartar.Text = "Descartar actualización"
        Me.btnDescartar.UseVisualStyleBackColor = True
        Me.btnDescartar.Visible = False
        '
        'lbSeleccione
        '
        Me.lbSeleccione.AutoSize = True
        Me.lbSeleccione.Location = New System.Drawing.Point(6, 128)
        Me.lbSeleccione.Name = "lbSeleccione"
        Me.lbSeleccione.Size = New System.Drawing.Size(297, 13)
        Me.lbSeleccione.TabIndex = 20
        Me.lbSeleccione.Text = "Seleccione una actualización para poder realizar la descarga:"
        Me.lbSeleccione.Visible = False
        '
        'PopupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.header
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(576, 317)
        Me.Controls.Add(Me.btnDescartar)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.lbAccion)
        Me.Controls.Add(Me.lvNuevas)
        Me.Controls.Add(Me.lbLink)
        Me.Controls.Add(Me.lbUltima)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnVerificar)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.lbSeleccione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PopupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fabrikam"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnVerificar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lbUltima As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lvNuevas As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbAccion As System.Windows.Forms.Label
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnDescartar As System.Windows.Forms.Button
    Friend WithEvents lbSeleccione As System.Windows.Forms.Label
End Class
