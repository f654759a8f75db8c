' Stand-in for the publisher's price-update installer, which the program downloads and runs.
' When run, it appends its own file name and the time to instalaciones.txt beside itself,
' so that a run can be seen.
Module Instalador
    Sub Main()
        Dim Programa As String = System.Reflection.Assembly.GetEntryAssembly().Location
        Dim Registro As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Programa), "instalaciones.txt")
        System.IO.File.AppendAllText(Registro, System.IO.Path.GetFileName(Programa) & "," & DateTime.Now.ToString("s") & Environment.NewLine)
    End Sub
End Module
