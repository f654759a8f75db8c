Public Class AppContext
    Inherits ApplicationContext

    Public WithEvents tmTimer As New System.Windows.Forms.Timer
    Private Icono As New NotifyIcon

    Public Sub New()
        Dim Menu As New ContextMenuStrip
        Menu.Items.Add("Ver actualizaciones", Nothing, Sub() Generales.ShowDialogMain())
        Menu.Items.Add("Configuración", Nothing, Sub() Generales.ShowDialogConfiguracion())
        Menu.Items.Add("Ver log", Nothing, Sub() Log.Abrir())
        Menu.Items.Add("Borrar log", Nothing, Sub() Log.Clear())
        Menu.Items.Add("Salir", Nothing, Sub() Generales.ExitApplication())
        Icono.Icon = Icon.FromHandle(My.Resources.vl_icono.GetHicon)
        Icono.Text = "Actualizaciones de precios"
        Icono.ContextMenuStrip = Menu
        Icono.Visible = True
        AddHandler Application.ApplicationExit, Sub() Dispose()

        Dim Ret As String = Generales.AgregarAlInicio()
        If Ret <> "" Then Log.Agregar(Ret)

        ' The first check comes a few seconds after the start, later ones every hour.
        tmTimer.Interval = 5000
        tmTimer.Start()
    End Sub

    Private Sub tmTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmTimer.Tick
        tmTimer.Stop()
        tmTimer.Interval = 3600000
        ' The updates window starts the timer again when it closes.
        If Generales.VerificarSiExistenNuevas() Then
            Generales.ShowDialogMain()
        Else
            tmTimer.Start()
        End If
    End Sub

    ' The tray icon goes away with the program.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            tmTimer.Dispose()
            Icono.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
