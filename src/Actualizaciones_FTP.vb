Imports System.Net

Public Class Actualizaciones_FTP
    Inherits Actualizaciones

    ''' <summary>
    ''' These settings are copied from Configuracion in the constructor. Host, Carpeta and
    ''' Carpeta_Descarga are joined by plain string concatenation, so each must carry its own
    ''' slashes.
    ''' </summary>
    Public Property Host As String
    Public Property Usuario As String
    Public Property Clave As String
    Public Property Carpeta As String
    Public Property URL_Descarga As String
    Public Property Carpeta_Descarga As String

    Public Sub New()
        Dim Configuracion As New Configuracion
        Configuracion.LeerConfiguracion()
        Host = Configuracion.Host
        Usuario = Configuracion.Usuario
        Clave = Configuracion.Clave
        Carpeta = Configuracion.Carpeta
        URL_Descarga = Configuracion.URL_Descarga
        Carpeta_Descarga = Configuracion.Carpeta_Descarga
    End Sub

    ''' <summary>
    ''' Replaces the list with the dated updates found in the FTP folder. On a failure it sets
    ''' HuboError and UltimoError and leaves the list empty or partial. Neither flag is cleared
    ''' here, so HuboError stays True after one failure.
    ''' </summary>
    Public Overrides Sub Cargar()
        Clear()

        Dim Listado As String
        Listado = ObtenerDirectorio()
        ' An empty string covers both a failed request and an empty folder.
        If Listado = "" Then Return

        Try
            '' Divide el contenido del archivo que se lee el FTP  
            Dim Lineas() As String = Listado.Split(ControlChars.CrLf)

            Dim Linea As String
            For Each Linea In Lineas

                Dim PosicionDeEspacio As Integer
                ' The file name is taken as the text after the last space of a detail line, so a
                ' name containing spaces is cut to its last word.
                PosicionDeEspacio = Linea.LastIndexOf(" ")

                Dim Nombre As String
                Nombre = Mid(Linea, PosicionDeEspacio + 2, Linea.Length)

                Dim Actualizacion As New Actualizacion(Nombre)

                ' Lines that do not parse to a dated name, such as folders, other files or an
                ' empty trailing line, are dropped, so every kept entry has a Fecha.
                If Actualizacion.Fecha IsNot Nothing Then
                    Add(Actualizacion)
                End If
            Next

        Catch ex As System.Exception
            UltimoError = ex.Message
            HuboError = True

        End Try
    End Sub

    ''' <summary>
    ''' Requests a detailed listing of Host &amp; Carpeta and returns the whole response text, or
    ''' records the error and returns an empty string.
    ''' </summary>
    Private Function ObtenerDirectorio() As String
        Try
            ' Get the object used to communicate with the server.

            Dim FTP As FtpWebRequest = WebRequest.Create(Host & Carpeta)
            FTP.Method = WebRequestMethods.Ftp.ListDirectoryDetails
            FTP.Credentials = New NetworkCredential(Usuario, Clave)

            ' Read the full response stream in one go.
            Dim result As String
            result = ""
            Using response As FtpWebResponse = FTP.GetResponse
                Dim responseStream As IO.Stream = response.GetResponseStream()
                Dim reader As New IO.StreamReader(responseStream)
                result = reader.ReadToEnd()
                reader.Close()
                response.Close()
            End Using

            Return result

        Catch ex As System.Exception
            UltimoError = ex.Message
            HuboError = True
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Hides the base Guardar by name and writes nothing. A call made through an Actualizaciones
    ''' reference still runs the base method.
    ''' </summary>
    Public Function Guardar(ByVal NombreArchivoCompleto As String) As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Uses the same latest-per-name selection as the base GetMaximos. Building the result runs the
    ''' constructor, so its connection settings are read from configuration again rather than copied
    ''' from this instance.
    ''' </summary>
    Public Shadows Function GetMaximos() As Actualizaciones_FTP
        Dim Maximos As New Actualizaciones_FTP
        Dim ListadoDeArchivos As New List(Of String)
        Dim ArchivoEnCurso As Actualizacion


        For Each a In Me
            If Not ListadoDeArchivos.Exists(Function(x) x = a.Archivo) Then ListadoDeArchivos.Add(a.Archivo)
        Next

        For Each Archivo As String In ListadoDeArchivos
            ArchivoEnCurso = Nothing
            For Each a In Me
                If a.Archivo = Archivo Then
                    If ArchivoEnCurso Is Nothing Then
                        ArchivoEnCurso = a.Clonar
                    Else
                        If a.Fecha > ArchivoEnCurso.Fecha Then
                            ArchivoEnCurso = a.Clonar
                        End If
                    End If
                End If
            Next
            If Not ArchivoEnCurso Is Nothing Then Maximos.Add(ArchivoEnCurso.Clonar)
        Next

        Return Maximos
    End Function

    ''' <summary>
    ''' Keeps copies of the entries whose name and date pair is absent from the given record list.
    ''' That list is not loaded here, so if it is empty every entry counts as new. Names match
    ''' because Guardar records them upper-cased, as the FTP entries are.
    ''' </summary>
    Public Function SoloNuevos(ActualizacionesRealizadas As Actualizaciones) As Actualizaciones_FTP
        Dim Nuevos As New Actualizaciones_FTP

        For Each a In Me
            If Not ActualizacionesRealizadas.Exists(Function(x) x.Fecha = a.Fecha And x.Archivo = a.Archivo) Then
                Nuevos.Add(a.Clonar)
            End If
        Next

        Return Nuevos
    End Function

    ''' <summary>
    ''' Accepts only a bare file name. Empty text, any invalid file-name character (path separators
    ''' included) and the . and .. names are rejected, so the name cannot add a folder to the paths
    ''' that Download and Ejecutar build.
    ''' </summary>
    Private Shared Function EsNombreDeArchivo(ByVal archivo As String) As Boolean
        Return Not String.IsNullOrEmpty(archivo) AndAlso
            archivo.IndexOfAny(IO.Path.GetInvalidFileNameChars()) < 0 AndAlso
            archivo <> "." AndAlso archivo <> ".."
    End Function

    ''' <summary>
    ''' Downloads one file into Carpeta_Descarga, creating that folder if needed and overwriting any
    ''' file of the same name. Returns an empty string on success or the exception message on
    ''' failure.
    ''' </summary>
    Public Function Download(ByVal Archivo As String) As String
        Try
            If Not EsNombreDeArchivo(Archivo) Then
                Throw New ArgumentException("Nombre de archivo no válido: " & Archivo)
            End If

            If Not IO.Directory.Exists(Carpeta_Descarga) Then
                IO.Directory.CreateDirectory(Carpeta_Descarga)
            End If

            Dim URL As String
            URL = Host & Carpeta & Archivo


            ' Get the object used to communicate with the server.
            Dim FTP As FtpWebRequest = WebRequest.Create(URL)
            FTP.Credentials = New NetworkCredential(Usuario, Clave)

            'Do not keep alive (stateless mode) 
            FTP.KeepAlive = False

            'Set the binary transfer type (either Ascii or Binary) 
            FTP.UseBinary = True

            'Set the method of request to download a file from the ftp server 
            FTP.Method = System.Net.WebRequestMethods.Ftp.DownloadFile


            Using response As FtpWebResponse = FTP.GetResponse
                Using responseStream As IO.Stream = response.GetResponseStream()
                    Using fileStream As New IO.FileStream(Carpeta_Descarga & Archivo, IO.FileMode.Create)
                        Dim buffer(2047) As Byte
                        Dim read As Integer = 0
                        Do
                            ' Copies in 2048-byte blocks until Read returns 0 at end of stream;
                            ' the final zero-length Write does nothing.
                            read = responseStream.Read(buffer, 0, buffer.Length)
                            fileStream.Write(buffer, 0, read)
                        Loop Until read = 0 'Se para cuando leemos 0 bytes
                        responseStream.Close()
                        fileStream.Flush()
                        fileStream.Close()
                    End Using
                    responseStream.Close() 'Releases the resources of the response.
                End Using
                response.Close()
            End Using

            Return ""
        Catch ex As System.Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Starts the file from Carpeta_Descarga. If the file was not downloaded first, Process.Start
    ''' throws and its message is returned; success returns an empty string.
    ''' </summary>
    Public Function Ejecutar(ByVal archivo As String) As String
        Try
            If Not EsNombreDeArchivo(archivo) Then
                Throw New ArgumentException("Nombre de archivo no válido: " & archivo)
            End If
            System.Diagnostics.Process.Start(Carpeta_Descarga & archivo)
            Return ""
        Catch ex As System.Exception
            Return ex.Message
        End Try
    End Function

End Class
