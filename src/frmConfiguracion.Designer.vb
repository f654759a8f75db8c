<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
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
        Me.lbHost = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.lbUsuario = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lbClave = New System.Windows.Forms.Label()
        Me.txtClave = New System.Windows.Forms.TextBox()
        Me.lbCarpeta = New System.Windows.Forms.Label()
        Me.txtCarpeta = New System.Windows.Forms.TextBox()
        Me.lbURL_Descarga = New System.Windows.Forms.Label()
        Me.txtURL_Descarga = New System.Windows.Forms.TextBox()
        Me.lbCarpeta_Descarga = New System.Windows.Forms.Label()
        Me.txtCarpeta_Descarga = New System.Windows.Forms.TextBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbHost
        '
        Me.lbHost.AutoSize = True
        Me.lbHost.Location = New System.Drawing.Point(12, 18)
        Me.lbHost.Name = "lbHost"
        Me.lbHost.TabIndex = 0
        Me.lbHost.Text = "Servidor FTP:"
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(130, 15)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(300, 20)
        Me.txtHost.TabIndex = 1
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.Location = New System.Drawing.Point(12, 48)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.TabIndex = 2
        Me.lbUsuario.Text = "Usuario:"
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(130, 45)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(300, 20)
        Me.txtUsuario.TabIndex = 3
        '
        'lbClave
        '
        Me.lbClave.AutoSize = True
        Me.lbClave.Location = New System.Drawing.Point(12, 78)
        Me.lbClave.Name = "lbClave"
        Me.lbClave.TabIndex = 4
        Me.lbClave.Text = "Clave:"
        '
        'txtClave
        '
        Me.txtClave.Location = New System.Drawing.Point(130, 75)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtClave.Size = New System.Drawing.Size(300, 20)
        Me.txtClave.TabIndex = 5
        '
        'lbCarpeta
        '
        Me.lbCarpeta.AutoSize = True
        Me.lbCarpeta.Location = New System.Drawing.Point(12, 108)
        Me.lbCarpeta.Name = "lbCarpeta"
        Me.lbCarpeta.TabIndex = 6
        Me.lbCarpeta.Text = "Carpeta:"
        '
        'txtCarpeta
        '
        Me.txtCarpeta.Location = New System.Drawing.Point(130, 105)
        Me.txtCarpeta.Name = "txtCarpeta"
        Me.txtCarpeta.Size = New System.Drawing.Size(300, 20)
        Me.txtCarpeta.TabIndex = 7
        '
        'lbURL_Descarga
        '
        Me.lbURL_Descarga.AutoSize = True
        Me.lbURL_Descarga.Location = New System.Drawing.Point(12, 138)
        Me.lbURL_Descarga.Name = "lbURL_Descarga"
        Me.lbURL_Descarga.TabIndex = 8
        Me.lbURL_Descarga.Text = "Página de descarga:"
        '
        'txtURL_Descarga
        '
        Me.txtURL_Descarga.Location = New System.Drawing.Point(130, 135)
        Me.txtURL_Descarga.Name = "txtURL_Descarga"
        Me.txtURL_Descarga.Size = New System.Drawing.Size(300, 20)
        Me.txtURL_Descarga.TabIndex = 9
        '
        'lbCarpeta_Descarga
        '
        Me.lbCarpeta_Descarga.AutoSize = True
        Me.lbCarpeta_Descarga.Location = New System.Drawing.Point(12, 168)
        Me.lbCarpeta_Descarga.Name = "lbCarpeta_Descarga"
        Me.lbCarpeta_Descarga.TabIndex = 10
        Me.lbCarpeta_Descarga.Text = "Carpeta de descarga:"
        '
        'txtCarpeta_Descarga
        '
        Me.txtCarpeta_Descarga.Location = New System.Drawing.Point(130, 165)
        Me.txtCarpeta_Descarga.Name = "txtCarpeta_Descarga"
        Me.txtCarpeta_Descarga.Size = New System.Drawing.Size(300, 20)
        Me.txtCarpeta_Descarga.TabIndex = 11
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(274, 195)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 26)
        Me.btnGuardar.TabIndex = 12
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(355, 195)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 26)
        Me.btnCancelar.TabIndex = 13
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'frmConfiguracion
        '
        Me.AcceptButton = Me.btnGuardar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(444, 233)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.lbHost)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.lbUsuario)
        Me.Controls.Add(Me.txtClave)
        Me.Controls.Add(Me.lbClave)
        Me.Controls.Add(Me.txtCarpeta)
        Me.Controls.Add(Me.lbCarpeta)
        Me.Controls.Add(Me.txtURL_Descarga)
        Me.Controls.Add(Me.lbURL_Descarga)
        Me.Controls.Add(Me.txtCarpeta_Descarga)
        Me.Controls.Add(Me.lbCarpeta_Descarga)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbHost As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lbClave As System.Windows.Forms.Label
    Friend WithEvents txtClave As System.Windows.Forms.TextBox
    Friend WithEvents lbCarpeta As System.Windows.Forms.Label
    Friend WithEvents txtCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents lbURL_Descarga As System.Windows.Forms.Label
    Friend WithEvents txtURL_Descarga As System.Windows.Forms.TextBox
    Friend WithEvents lbCarpeta_Descarga As System.Windows.Forms.Label
    Friend WithEvents txtCarpeta_Descarga As System.Windows.Forms.TextBox
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
