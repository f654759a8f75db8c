Imports Microsoft.Win32

Public Class AppContextPruebas
    Private Const Inicio As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"

    <Fact>
    Public Sub AlIniciarQuedaRegistradoParaArrancarConLaSesion()
        ' Removes any Run entry that already points at this executable, so the check below passes
        ' only if constructing AppContext adds it again.
        Dim Clave As RegistryKey = Registry.CurrentUser.CreateSubKey(Inicio)
        For Each Nombre In Clave.GetValueNames().Where(Function(n) Clave.GetValue(n).Equals(Application.ExecutablePath))
            Clave.DeleteValue(Nombre)
        Next
        Using Contexto As New VL_Check_Update.AppContext
        End Using
        Clave = Registry.CurrentUser.OpenSubKey(Inicio)
        Assert.Contains(Application.ExecutablePath, Clave.GetValueNames().Select(Function(n) CStr(Clave.GetValue(n))))
    End Sub

    <Fact>
    Public Sub SinNuevasActualizacionesElTimerVuelveAArrancar()
        Entorno.Preparar()
        Using Contexto As New VL_Check_Update.AppContext
            ' Shortening the first interval makes the first tick come quickly. The tick sets the
            ' one-hour interval, and with nothing published the timer must be running again.
            Contexto.tmTimer.Interval = 100
            Assert.True(Entorno.Esperar(Function() Contexto.tmTimer.Interval = 3600000))
            Assert.True(Contexto.tmTimer.Enabled)
        End Using
    End Sub

End Class
