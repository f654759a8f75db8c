''' <summary>
''' Holds the six update-server and download settings as plain properties and copies them to and
''' from the application's user settings. LeerConfiguracion fills the properties from My.Settings,
''' and GuardarConfiguracion writes them back.
''' </summary>
Public Class Configuracion
    Public Property Host As String
    Public Property Usuario As String
    Public Property Clave As String
    Public Property Carpeta As String
    Public Property URL_Descarga As String
    Public Property Carpeta_Descarga As String

    Public Sub LeerConfiguracion()
        Host = My.Settings.Host
        Usuario = My.Settings.Usuario
        Clave = My.Settings.Clave
        Carpeta = My.Settings.Carpeta
        URL_Descarga = My.Settings.URL_Descarga
        Carpeta_Descarga = My.Settings.Carpeta_Descarga
    End Sub

    Public Sub GuardarConfiguracion()
        My.Settings.Host = Host
        My.Settings.Usuario = Usuario
        My.Settings.Clave = Clave
        My.Settings.Carpeta = Carpeta
        My.Settings.URL_Descarga = URL_Descarga
        My.Settings.Carpeta_Descarga = Carpeta_Descarga
        ' Without this Save, the new values are not written to the stored settings.
        My.Settings.Save()
    End Sub

End Class
