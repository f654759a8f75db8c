''' <summary>
''' Checks the update flow against the test FTP server: which published installers count as new,
''' what the updates window does on update and on discard, how failed downloads report, and how the
''' log writes and clears. Each test starts with Entorno.Preparar, so applied updates, the log and
''' the server folder start empty.
''' </summary>
Public Class ActualizacionesPruebas

    <Fact>
    Public Sub LaVerificacionTraeLaMasNuevaDeCadaTipoSinLasYaRealizadas()
        Entorno.Preparar()
        ' Three PRECIOS files, one RUBROS and one LISTAS are published, and only the newest
        ' PRECIOS, 20261201, should be offered.
        For Each Nombre In {"PRECIOS_20250301.exe", "PRECIOS_20261201.exe", "PRECIOS_20250415.exe", "RUBROS_20241110.exe", "LISTAS_20250101.exe"}
            Entorno.Publicar(Nombre)
        Next
        ' LISTAS dated 01/01/2025 is recorded as applied, matching LISTAS_20250101.exe, so it must
        ' be left out; RUBROS has no record and stays.
        File.WriteAllLines(Application.StartupPath & "/actualizaciones", {"LISTAS,01/01/2025"})
        Assert.True(Generales.VerificarSiExistenNuevas())
        ' Sorting makes the assertion independent of the order of Nuevas.
        Assert.Equal({"PRECIOS_20261201.exe", "RUBROS_20241110.exe"}, Generales.Nuevas.Select(Function(a) a.NombreArchivo).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub DescargarYActualizarEjecutaLaActualizacionYLaSaca()
        Using Ventana As PopupForm = VentanaConUnaNueva()
            Ventana.btnActualizar.PerformClick()
            Dim Registro As String = Entorno.Descargas & "instalaciones.txt"
            Assert.True(Entorno.Esperar(Function() File.Exists(Registro)))
            Assert.StartsWith("PRECIOS_20250415.exe,", File.ReadAllText(Registro))
            Assert.False(Ventana.lvNuevas.Visible)
            ' Once applied, the same file no longer counts as new.
            Assert.False(Generales.VerificarSiExistenNuevas())
        End Using
    End Sub

    <Fact>
    Public Sub DescartarLaSacaSinEjecutarla()
        Using Ventana As PopupForm = VentanaConUnaNueva()
            Ventana.btnDescartar.PerformClick()
            ' Discarding must not download, so the download folder is never created.
            Assert.False(Directory.Exists(Entorno.Descargas))
            Assert.False(Ventana.lvNuevas.Visible)
            Assert.False(Generales.VerificarSiExistenNuevas())
        End Using
    End Sub

    Private Function VentanaConUnaNueva() As PopupForm
        Entorno.Preparar()
        Entorno.Publicar("PRECIOS_20250415.exe")
        Dim Ventana As New PopupForm
        Ventana.Show()
        Ventana.btnVerificar.PerformClick()
        Ventana.lvNuevas.Items(0).Selected = True
        Return Ventana
    End Function

    <Fact>
    Public Sub UnaDescargaFallidaDevuelveElError()
        Entorno.Preparar()
        Entorno.Publicar("PRECIOS_20250415.exe")
        ' A name absent from the server, and then an empty download folder, each make Download
        ' return non-empty error text.
        Assert.NotEqual("", New Actualizaciones_FTP().Download("NOEXISTE_20250101.exe"))
        Dim Configuracion As New Configuracion
        Configuracion.LeerConfiguracion()
        Configuracion.Carpeta_Descarga = ""
        Configuracion.GuardarConfiguracion()
        Assert.NotEqual("", New Actualizaciones_FTP().Download("PRECIOS_20250415.exe"))
    End Sub

    <Fact>
    Public Sub ElLogAgregaLineasConFechaYSeBorra()
        Entorno.Preparar()
        Assert.True(Log.Agregar("prueba"))
        Dim Archivo As String = Application.StartupPath & "/miberia.log"
        Assert.StartsWith(Now.ToString("dd/MM/yyyy"), File.ReadAllText(Archivo))
        Assert.EndsWith(": prueba" & Environment.NewLine, File.ReadAllText(Archivo))
        Assert.True(Log.Clear())
        Assert.False(File.Exists(Archivo))
    End Sub

End Class
