''' <summary>
''' Shows the price updates held in Generales.Nuevas and lets the user either download and run the
''' selected one or discard it; both outcomes are recorded through Generales.Realizadas.Guardar. On
''' load the recorded updates are read first, then UpdateControls builds the label, list,
''' last-applied date and button visibility. Verifying refreshes Generales.Nuevas and calls
''' UpdateControls again. After an apply or discard, the form runs verification again so the list
''' matches the new state. Closing the form restarts the timer on Principal.contexto.
''' </summary>
Public Class PopupForm

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Generales.ExitApplication()
    End Sub

    Private Sub btnVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerificar.Click
        'busco
        lvNuevas.Visible = False
        Try
            Log.Agregar("El usuario inicio verificacion")
            btnVerificar.Enabled = False
            lbAccion.Text = "Verificando...."
            lbAccion.ForeColor = Color.Green
            ' The check below runs on the UI thread, so this lets the "Verificando" label and the
            ' disabled button repaint before the form blocks.
            Application.DoEvents()
            If Generales.VerificarSiExistenNuevas() Then
                Log.Agregar("Se encontraron nuevas actualizaciones")
            Else
                Log.Agregar("No se encontraron nuevas actualizaciones")
            End If
            ' Must run after VerificarSiExistenNuevas, because UpdateControls reads
            ' Generales.Nuevas to rebuild the list.
            Me.UpdateControls()
            btnVerificar.Enabled = True
        Catch ex As Exception
            ' Re-enabled on failure too, so the user can retry.
            btnVerificar.Enabled = True
            lbAccion.Text = "Error:" + ex.Message
            MsgBox("Error:" + ex.Message, MsgBoxStyle.Exclamation, "Atención")
        End Try
    End Sub

    Private Sub UpdateControls()
        If Generales.Nuevas.Count > 0 Then
            lbAccion.Text = "Existen nuevas actualizaciones de precios:"
            lbAccion.ForeColor = Color.Red
            lvNuevas.Visible = True
            ' Cleared before refilling, so repeated verifications don't duplicate rows.
            lvNuevas.Items.Clear()
            For Each act As Actualizacion In Generales.Nuevas
                Dim item As ListViewItem = lvNuevas.Items.Add(Format(act.Fecha, "dd/MM/yyyy"))
                item.SubItems.Add(act.Archivo)
                ' The Actualizacion is kept in Tag so the apply and discard handlers can get it
                ' back from the selected row.
                item.Tag = act
            Next
            lbSeleccione.Visible = True
        Else
            lbAccion.Text = "No existen actualizaciones nuevas, sus precios estan actualizados:"
            lbAccion.ForeColor = Color.Black
            lvNuevas.Visible = False
            lbSeleccione.Visible = False
        End If
        ' Runs in both branches, so the last-applied date and the buttons always match the current
        ' list.
        Me.ActualizarFechaRealizada()
        Me.ActualizarBotonesDescarga()
    End Sub

    Private Sub ActualizarBotonesDescarga()
        btnActualizar.Visible = False
        btnDescartar.Visible = False

        ' With the list hidden (no new updates), the buttons stay hidden even if an old selection
        ' remains in the list.
        If lvNuevas.Visible = False Then
            Return
        End If

        If Me.lvNuevas.SelectedItems.Count = 0 Then
            Return
        End If
        btnActualizar.Visible = True
        btnDescartar.Visible = True
    End Sub

    Private Sub PopupForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whatever the close reason.
        Principal.contexto.tmTimer.Start()
    End Sub

    Private Sub PopupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Loaded before UpdateControls, because ActualizarFechaRealizada reads the maximum
            ' date from Realizadas.
            Generales.CargarRealizadas()
            Me.UpdateControls()
        Catch ex As Exception
            MsgBox("Error:" + ex.Message, MsgBoxStyle.Exclamation, "Atención")
        End Try

    End Sub

    Private Sub ActualizarFechaRealizada()
        Dim fecha As Date? = Generales.Realizadas.GetFechaMaxima
        ' No date means nothing has been recorded yet, so a note is shown instead of a date.
        If fecha Is Nothing Then
            Me.lbUltima.Text = " (no hay actualizaciones realizadas)"
        Else
            Me.lbUltima.Text = Format(fecha, "dd/MM/yyyy")
        End If
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub lbLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbLink.LinkClicked
        Try
            Process.Start(Generales.Nuevas.URL_Descarga)
        Catch ex As Exception
            MsgBox("Error:" + ex.Message, MsgBoxStyle.Exclamation, "Atención")
        End Try

    End Sub

    Private Sub onlvNuevas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvNuevas.SelectedIndexChanged
        ActualizarBotonesDescarga()
    End Sub

    Private Sub onbtnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        btnActualizar.Enabled = False
        btnDescartar.Enabled = False
        ' The button is only visible while at least one row is selected, so index 0 is the first
        ' selected row.
        If Me.lvNuevas.SelectedItems(0) Is Nothing Then
        Else
            Dim actu As Actualizacion = Me.lvNuevas.SelectedItems(0).Tag
            DescargarYActualizar(actu)
            ' Re-verifying rebuilds the list, and the buttons are enabled again afterwards.
            Me.btnVerificar_Click(Nothing, Nothing)
            btnActualizar.Enabled = True
            btnDescartar.Enabled = True
        End If
    End Sub

    Private Sub onbtnDescartar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescartar.Click
        btnActualizar.Enabled = False
        btnDescartar.Enabled = False

        If Me.lvNuevas.SelectedItems(0) Is Nothing Then
        Else
            Dim actu As Actualizacion = Me.lvNuevas.SelectedItems(0).Tag
            Descartar(actu)
            Me.btnVerificar_Click(Nothing, Nothing)
            btnActualizar.Enabled = True
            btnDescartar.Enabled = True
        End If
    End Sub

    Private Sub DescargarYActualizar(ByVal actu As Actualizacion)
        Log.Agregar("--------------------------")
        Log.Agregar("Comenzando con la descarga")
        ' Download and Ejecutar return an empty string on success and error text otherwise. Each
        ' step returns at the first error, so a failed download is never run and a failed run is
        ' never recorded.
        Dim res As String = Generales.Nuevas.Download(actu.NombreArchivo)
        If res <> "" Then
            Log.Agregar("Error descarga:" + res)
            Return
        End If
        Log.Agregar("Descarga realizada con éxito")
        Log.Agregar("Comenzando con la ejecución")
        res = Generales.Nuevas.Ejecutar(actu.NombreArchivo)
        If res <> "" Then
            Log.Agregar("Error ejecución:" + res)
            Return
        End If
        Log.Agregar("Ejecución de actualización realizada con éxito")
        ' Reached only after both the download and the run succeed.
        Dim ok As Boolean = Generales.Realizadas.Guardar(actu.NombreArchivo)
        If ok Then
            Log.Agregar("Se marcó como actualizado el archivo de forma correcta")
        End If
        Log.Agregar("--------------------------")
    End Sub

    Private Sub Descartar(ByVal actu As Actualizacion)
        Log.Agregar("--------------------------")
        Log.Agregar("El usuario descarto la actualización " + actu.NombreArchivo)
        ' Discarding records the file name with the same Guardar call used after a successful
        ' apply, without downloading anything. A discarded entry is therefore stored the same way
        ' as an applied one.
        If Generales.Realizadas.Guardar(actu.NombreArchivo) Then
            Log.Agregar("Se marcó como descartado el archivo de forma correcta")
        End If
        Log.Agregar("--------------------------")
    End Sub

End Class
