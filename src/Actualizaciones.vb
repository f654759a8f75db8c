Imports System.IO
Imports System.Windows.Forms

Public Class Actualizaciones
    Inherits List(Of Actualizacion)

    ''' <summary>
    ''' Path of the local record of applied updates: a file named actualizaciones, with no
    ''' extension, in the startup folder, holding one name,dd/MM/yyyy line per update.
    ''' </summary>
    Private Archivo As String

    Public Property HuboError As Boolean = False
    Public Property UltimoError As String = ""

    Public Sub New()
        Archivo = Application.StartupPath & "\actualizaciones"
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the record file. A missing file leaves the list empty. A read error
    ''' is shown in a message box and not rethrown, so entries added before the error stay in the
    ''' list.
    ''' </summary>
    Public Overridable Sub Cargar()
        Clear()
        Try

            If File.Exists(Archivo) Then
                Dim lines As IEnumerable(Of String) = File.ReadLines(Archivo)


                Dim line As String
                For Each line In lines
                    ' Parse line.
                    Dim a() As String = line.Split(",")
                    If a.Length > 1 Then
                        Dim Actualizacion As New Actualizacion
                        Actualizacion.Archivo = a(0)

                        Dim FechaGuardada As Date
                        If Date.TryParseExact(a(1), "dd/MM/yyyy", Nothing, Globalization.DateTimeStyles.None, FechaGuardada) Then
                            Actualizacion.Fecha = FechaGuardada

                        Else
                            ' An unreadable date falls back to 1 January 2000, so every loaded
                            ' entry has a Fecha.
                            Actualizacion.Fecha = New Date(2000, 1, 1)
                        End If
                        ' Rebuilds the installer name from the name and the date; for example, the
                        ' line SETUP,12/09/2016 gives SETUP_20160912.exe.
                        Actualizacion.NombreArchivo = Actualizacion.Archivo & "_" & FormatearLaFecha(Actualizacion.Fecha) & ".exe"
                        Add(Actualizacion)
                    End If
                Next
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Public Function ExisteActualizacion(ByVal Archivo As String, ByVal Fecha As Date) As Boolean
        ' Loads lazily, but an empty record file leaves Count at zero, so every call rereads the
        ' file.
        If Count = 0 Then Cargar()


        Return Exists(Function(x) x.Fecha = Fecha And x.Archivo = Archivo)

    End Function
    Public Function ExisteActualizacion(ByVal ArchivoCompleto As String) As Boolean
        If Count = 0 Then Cargar()


        Return Nothing

    End Function

    ''' <summary>
    ''' Appends one line for the given installer name and creates the record file if it is missing.
    ''' It returns False without writing when the name yields no valid date, and also on any error.
    ''' The in-memory list is not updated, so Cargar must run again before the new entry can be
    ''' found.
    ''' </summary>
    Public Function Guardar(ByVal NombreArchivoCompleto As String) As Boolean
        Try


            Dim NuevActualizacion As Actualizacion
            NuevActualizacion = New Actualizacion(NombreArchivoCompleto)

            If NuevActualizacion.Fecha IsNot Nothing Then

                Using sw As StreamWriter = File.AppendText(Archivo)
                    ' ToString writes the same name,dd/MM/yyyy layout that Cargar parses, with the
                    ' name upper-cased by the Actualizacion constructor.
                    sw.WriteLine(NuevActualizacion.ToString)
                    sw.Flush()
                    sw.Close()
                End Using
                Return True
            Else
                Return False
            End If

        Catch ex As System.Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Left-pads each part, so 12 September 2016 gives 2016, 09 and 12, which join to 20160912.
    ''' </summary>
    Private Function FormatearLaFecha(ByVal fecha As Date) As String
        Dim Resultado As String
        Resultado = Right("0000" & fecha.Year, 4)
        Resultado &= Right("00" & fecha.Month, 2)
        Resultado &= Right("00" & fecha.Day, 2)

        Return Resultado

    End Function

    ''' <summary>
    ''' For each distinct name, in first-seen order, returns a copy of the entry with the latest
    ''' date; when dates are equal, the first entry is kept. Because these are copies, changes to
    ''' the result do not reach this list.
    ''' </summary>
    Public Overridable Function GetMaximos() As Actualizaciones
        Dim Maximos As New Actualizaciones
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
            If Not ArchivoEnCurso Is Nothing Then Maximos.Add(ArchivoEnCurso)
        Next

        Return Maximos
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty list; otherwise returns the latest date across all names.
    ''' </summary>
    Public Function GetFechaMaxima() As Date?
        Dim FechaMaxima As New Date?
        For Each a In Me
            If FechaMaxima Is Nothing Then
                FechaMaxima = a.Fecha
            ElseIf a.Fecha > FechaMaxima Then
                FechaMaxima = a.Fecha
            End If
        Next
        Return FechaMaxima
    End Function

End Class

Public Class Actualizacion


    Public Property Archivo As String
    Public Property Fecha As Date?
    Public Property NombreArchivo As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Splits on underscores and uses only the first two pieces. The first, upper-cased, becomes
    ''' the name, and the first eight characters of the second are read as yyyyMMdd; for example,
    ''' setup_20160912.exe gives SETUP and 12 September 2016.
    ''' </summary>
    Public Sub New(ArchivoCompleto As String)

        'Ejemplo: vl_configuravlfe_20160912.exe
        Dim a() As String
        a = ArchivoCompleto.Split("_")
        Dim Dia As Int32
        Dim Mes As Int32
        Dim Año As Int32
        If a.Length > 1 Then
            'Separaos nombre de la fecha
            Archivo = a(0).ToUpper
            'Obtenemos la fecha
            Año = Val(Mid(a(1), 1, 4))
            Mes = Val(Mid(a(1), 5, 2))
            Dia = Val(Mid(a(1), 7, 2))

            ' A day outside 1 to 31, a month outside 1 to 12 or a year before 2000 leaves Fecha as
            ' Nothing, which callers use to reject the name. A name with no underscore also leaves
            ' it Nothing.
            If Dia < 1 Or Dia > 31 Or Mes < 1 Or Mes > 12 Or Año < 2000 Then
                Fecha = Nothing
            Else
                Fecha = New Date(Año, Mes, Dia)
            End If

        End If

        NombreArchivo = ArchivoCompleto


    End Sub

    Public Overrides Function ToString() As String
        Return Archivo & "," & Format(Fecha, "dd/MM/yyyy")
    End Function

    Public Function Clonar() As Actualizacion
        Dim ActualizacionClonada As New Actualizacion

        ActualizacionClonada.Archivo = Archivo
        ActualizacionClonada.NombreArchivo = NombreArchivo
        ActualizacionClonada.Fecha = Fecha
        Return ActualizacionClonada
    End Function

End Class
