Imports System.Diagnostics

''' <summary>
''' Start: the version/licence check of ModSeguridad against the stand-in protection server, which
''' always refuses.
''' </summary>
Public Class ArranqueTests

    <Fact>
    Public Sub La_comprobacion_de_version_rechaza_contra_el_servidor_de_proteccion()
        Dim url As String = Simulador_Oceanografica.My.MySettings.Default.URLProteccion
        ' python3 runs the protection-server script from the stubs folder, three levels above the
        ' test folder, on port 18095, which the URL below names.
        Dim servidor As Process = Process.Start(New ProcessStartInfo("python3", """" & Path.Combine(Carpeta, "..", "..", "..", "stubs", "servidor_proteccion.py") & """ 18095") With {.UseShellExecute = False})
        Try
            Simulador_Oceanografica.My.MySettings.Default("URLProteccion") = "http://127.0.0.1:18095/version"
            ' The server needs time to start listening, so the check is retried for up to 5 s.
            Assert.True(Esperar(Function() ModSeguridad.HayInternet(), 5000))
            Assert.False(ModSeguridad.ProteccionXVersionHTTP())

            servidor.Kill()
            servidor.WaitForExit()
            Assert.False(ModSeguridad.HayInternet())
            Assert.False(ModSeguridad.ProteccionXVersionHTTP())
        Finally
            Simulador_Oceanografica.My.MySettings.Default("URLProteccion") = url
            ' Kill on a process that has already exited throws InvalidOperationException, hence
            ' the check.
            If Not servidor.HasExited Then servidor.Kill()
        End Try
    End Sub

End Class
