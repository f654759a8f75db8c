' Holds application-wide state and helpers. It shows the main popup and the configuration form as
' modal dialogs, registers the executable to start at user logon, and works out which FTP updates
' have not yet been applied. VerificarSiExistenNuevas reduces both the available list and the
' applied list through GetMaximos, then stores the difference in the shared Nuevas field. Log
' appends timestamped lines to a file beside the executable, opens that file in Notepad, or
' deletes it, and returns False on any exception.
Imports Microsoft.Win32
Imports System.IO


Module Generales
    Private PF As PopupForm
    Private CF As frmConfiguracion
    Public Realizadas As New Actualizaciones
    Public Nuevas As New Actualizaciones_FTP

    Public Sub ExitApplication()
        Application.Exit()
    End Sub


    ''' <summary>
    ''' If the popup is already open, it is brought to the front rather than opened twice.
    ''' ShowDialog blocks until the popup closes, and a DialogResult of Abort ends the application.
    ''' </summary>
    Public Sub ShowDialogMain()
        If IsNothing(PF) = False Then
            If PF.IsDisposed = True Then Exit Sub
            PF.BringToFront()
        Else
            Dim Salir As Boolean = False
            PF = New PopupForm
            PF.ShowDialog()
            Salir = PF.DialogResult = Windows.Forms.DialogResult.Abort
            PF = Nothing
            If Salir = True Then Call ExitApplication()
        End If
    End Sub

    Public Sub ShowDialogConfiguracion()
        If IsNothing(CF) OrElse CF.IsDisposed = True Then
            CF = New frmConfiguracion
            CF.ShowDialog()
            ' The reference is cleared so that the next call creates a fresh form.
            CF = Nothing
        Else
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Returns an empty string on success, or the exception message if the registry write fails.
    ''' </summary>
    Public Function AgregarAlInicio()
        Dim Producto As String = Application.ProductName
        Dim Ret As String = ""
        Try
            Using rk As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                With rk
                    .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)?.Close()
                    .SetValue(Producto, Application.ExecutablePath) 'Reemplaza nuestras variables
                End With
            End Using
            Return ""

        Catch ex As Exception
            Ret = ex.Message
        End Try
        Return Ret
    End Function

    Public Function VerificarSiExistenNuevas() As Boolean
        Dim Existentes As New Actualizaciones_FTP
        Existentes.Cargar()
        Existentes = Existentes.GetMaximos
        ' Realizadas must be reloaded before SoloNuevos compares against it, or stale applied
        ' entries would count as new.
        Call CargarRealizadas()
        Nuevas = Existentes.SoloNuevos(Realizadas)
        Return Nuevas.Count > 0
    End Function

    Public Sub CargarRealizadas()
        Dim Cargadas As New Actualizaciones
        Cargadas.Cargar()
        Realizadas = Cargadas.GetMaximos
    End Sub

End Module

Public Class Log
    Private Shared archivo As String = Application.StartupPath & "\miberia.log"
    ''' <summary>
    ''' Me permite agregar un error en el archivo de log, agrega la fecha actual
    ''' </summary>
    Public Shared Function Agregar(ByVal texto As String) As Boolean
        Try
            ' Append mode creates the file if it is missing.
            Dim fs As FileStream = New FileStream(archivo, FileMode.Append, FileAccess.Write)
            Dim w As StreamWriter = New StreamWriter(fs)
            w.WriteLine(Now.ToString & ": " & texto)
            w.Close()
            fs.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function Abrir()
        Try
            Dim proc As New ProcessStartInfo("notepad.exe", archivo)
            Process.Start(proc)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function Clear()
        Try
            ' Deleting a file that does not exist raises no exception, so Clear still returns
            ' True.
            System.IO.File.Delete(archivo)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
