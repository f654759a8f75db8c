''' <summary>
''' Runs the app under one shared AppContext only when no other process has this process name, and
''' otherwise shows a warning and exits.
''' </summary>
Module Principal
    Public contexto As AppContext
    Sub Main()
        If CheckForExistingInstance() Then
            Application.EnableVisualStyles()
            contexto = New AppContext
            Application.Run(contexto)
        End If
    End Sub

    Function CheckForExistingInstance() As Boolean
        ' The count includes the current process, so a value above one means another copy is
        ' running.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MessageBox.Show("La aplicación ya está corriendo", "No se permiten multiples instancias", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If
    End Function

End Module
