<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test starts from a clean state: no applied updates, no log, an empty folder on the
' FTP server that run.sh starts, and settings that point at it.
Public Module Entorno
    Public ReadOnly Servidor As String = Path.Combine(Environment.GetEnvironmentVariable("VL_FTP_DIR"), "pruebas")
    Public ReadOnly Descargas As String = Path.Combine(Path.GetTempPath(), "vl-pruebas-descargas") & "/"

    Public Sub Preparar()
        File.Delete(Application.StartupPath & "/actualizaciones")
        File.Delete(Application.StartupPath & "/miberia.log")
        If Directory.Exists(Servidor) Then Directory.Delete(Servidor, True)
        If Directory.Exists(Descargas) Then Directory.Delete(Descargas, True)
        Directory.CreateDirectory(Servidor)
        Dim Configuracion As New Configuracion With {
            .Host = "ftp://127.0.0.1:" & Environment.GetEnvironmentVariable("VL_FTP_PORT"),
            .Usuario = "vl", .Clave = "vl", .Carpeta = "/pruebas/",
            .URL_Descarga = "", .Carpeta_Descarga = Descargas}
        Configuracion.GuardarConfiguracion()
    End Sub

    ' Puts a copy of the installer stand-in on the server under an update's name.
    Public Sub Publicar(ByVal Nombre As String)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Instalador.exe"), Path.Combine(Servidor, Nombre))
    End Sub

    Public Function Esperar(ByVal Condicion As Func(Of Boolean)) As Boolean
        Dim Limite As Date = Now.AddSeconds(20)
        Do Until Condicion() OrElse Now > Limite
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return Condicion()
    End Function
End Module
