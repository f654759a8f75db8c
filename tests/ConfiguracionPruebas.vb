''' <summary>
''' Confirms that settings saved through Configuracion are what a new Actualizaciones_FTP reads
''' back, field by field.
''' </summary>
Public Class ConfiguracionPruebas

    <Fact>
    Public Sub LoGuardadoEsLoQueLeeElServidorDeActualizaciones()
        Dim Configuracion As New Configuracion With {
            .Host = "ftp://127.0.0.1:2999", .Usuario = "usuario", .Clave = "clave",
            .Carpeta = "/precios/", .URL_Descarga = "http://127.0.0.1/descargas", .Carpeta_Descarga = "/tmp/descargas/"}
        Configuracion.GuardarConfiguracion()
        ' Reload rereads the stored settings, so the test passes only if Save persisted them.
        VL_Check_Update.My.MySettings.Default.Reload()
        Dim Servidor As New Actualizaciones_FTP
        Assert.Equal({"ftp://127.0.0.1:2999", "usuario", "clave", "/precios/", "http://127.0.0.1/descargas", "/tmp/descargas/"},
                     {Servidor.Host, Servidor.Usuario, Servidor.Clave, Servidor.Carpeta, Servidor.URL_Descarga, Servidor.Carpeta_Descarga})
    End Sub

End Class
