''' <summary>
''' Edits the update settings through one Configuracion instance. On load it reads the stored values
''' into the text boxes. Guardar copies the boxes back and saves them before closing.
''' </summary>
Public Class frmConfiguracion

    Private Configuracion As New Configuracion

    Private Sub frmConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Configuracion.LeerConfiguracion()
        txtHost.Text = Configuracion.Host
        txtUsuario.Text = Configuracion.Usuario
        txtClave.Text = Configuracion.Clave
        txtCarpeta.Text = Configuracion.Carpeta
        txtURL_Descarga.Text = Configuracion.URL_Descarga
        txtCarpeta_Descarga.Text = Configuracion.Carpeta_Descarga
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Configuracion.Host = txtHost.Text
        Configuracion.Usuario = txtUsuario.Text
        Configuracion.Clave = txtClave.Text
        Configuracion.Carpeta = txtCarpeta.Text
        Configuracion.URL_Descarga = txtURL_Descarga.Text
        Configuracion.Carpeta_Descarga = txtCarpeta_Descarga.Text
        ' Saving comes before Close, so the stored settings hold the new values once the form is
        ' gone.
        Configuracion.GuardarConfiguracion()
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closes without writing anything, so edits left in the boxes are dropped.
        Me.Close()
    End Sub

End Class
