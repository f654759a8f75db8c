''' <summary>
''' Opens the updates window over a recorded history and checks its images and its last-update
''' label.
''' </summary>
Public Class VentanaPruebas

    <Fact>
    Public Sub LaVentanaMuestraSusImagenesYLaUltimaActualizacionRealizada()
        Entorno.Preparar()
        File.WriteAllLines(Application.StartupPath & "/actualizaciones", {"PRECIOS,01/03/2025", "PRECIOS,15/04/2025", "RUBROS,10/11/2024"})
        Using Ventana As New PopupForm
            Ventana.Show()
            ' Of the three records, the latest date, 15/04/2025, is shown.
            Assert.Equal("15/04/2025", Ventana.lbUltima.Text)
            Assert.NotNull(Ventana.BackgroundImage)
            Assert.NotNull(Ventana.PictureBox2.Image)
            Assert.NotNull(Ventana.btnActualizar.Image)
        End Using
    End Sub

End Class
