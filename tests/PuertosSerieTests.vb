Imports System.ComponentModel

''' <summary>
''' Serial ports: each simulator opens a port, hears a command from its host and answers on it;
''' START without a port, the saved ports at start-up and closing the window.
''' </summary>
Public Class PuertosSerieTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts after BorrarFicheros and
    ''' with an empty Puertos setting; ports saved by an earlier test therefore never reopen here.
    ''' </summary>
    Public Sub New()
        BorrarFicheros()
        Simulador_Oceanografica.My.MySettings.Default.Puertos = ""
    End Sub

    <Fact>
    Public Sub El_ADCP_arranca_despierta_y_responde_ID_y_para()
        Using par As New ParSerie(21), f As frmPrincipal = NuevoFormulario()
            Elegir(f, f.cmbADCPPuertos, f.cmbADCPConfiguracion, par.Puerto)
            ' The same handler toggles the simulator: this first call opens the port and turns the
            ' button to STOP, and the second call below pauses it.
            Llamar(f, "btnStartADCP_Click", Nothing, Nothing)
            Assert.Equal("STOP", f.btnADCPStart.Text)
            Assert.Contains("-- INICIADO EL SIMULADOR DEL ADCP --", f.rtbADCPLog.Text)
            ' Starting saves the open port as "port;speed"; the ADCP entry comes first and here
            ' carries 9600.
            Assert.StartsWith(par.Puerto & ";9600", Simulador_Oceanografica.My.MySettings.Default.Puertos)

            ' The first text from the host is answered with the COMMAND MODE banner followed by
            ' OK, and that text is also written to the ADCP log.
            Dim banner As String = par.Preguntar("hola", "OK" & vbCrLf)
            Assert.Contains("COMMAND MODE" & vbCrLf & "OK" & vbCrLf, banner)
            Assert.Contains("hola", f.rtbADCPLog.Text)
            Assert.Contains("""Signature55"",200070" & vbCrLf & "OK" & vbCrLf, par.Preguntar("ID", "OK" & vbCrLf))

            ' The second click closes SerialADCP, puts START back on the button and logs the
            ' pause.
            Llamar(f, "btnStartADCP_Click", Nothing, Nothing)
            Assert.Equal("START", f.btnADCPStart.Text)
            Assert.False(f.SerialADCP.IsOpen)
            Assert.Contains("-- PAUSADO EL SIMULADOR DEL ADCP --", f.rtbADCPLog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub El_CTD_responde_Executed_a_una_linea_en_blanco()
        Using par As New ParSerie(22), f As frmPrincipal = NuevoFormulario()
            f.nudCTDRetardoBytesRespuesta.Value = 1
            Elegir(f, f.cmbCTDpuertos, f.cmbCTDvelocidad, par.Puerto)
            Llamar(f, "btnCTDstart_Click", Nothing, Nothing)
            Assert.Contains("-- INICIADO EL SIMULADOR DEL CTD --", f.rtbxCTDlog.Text)
            ' An empty line from the host is enough for the CTD to reply with the Executed tag.
            Assert.Contains("<Executed/>", par.Preguntar("", "<Executed/>"))
        End Using
    End Sub

    <Fact>
    Public Sub El_CTD_serie_responde_Executed_y_queda_despierto()
        Using par As New ParSerie(23), f As frmPrincipal = NuevoFormulario()
            Elegir(f, f.cmbCTDSerialPuertos, f.cmbCTDSerialVelocidad, par.Puerto)
            Llamar(f, "btnCTDSerialStart_Click", Nothing, Nothing)
            Assert.Equal("STOP", f.btnCTDSerialStart.Text)
            Assert.Contains("<Executed/>", par.Preguntar("", "<Executed/>"))
            ' Answering the host leaves the serial CTD's awake box checked.
            Assert.True(f.chkCTDserialDespierto.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub START_sin_puerto_o_sin_velocidad_avisa_y_no_abre_nada()
        Using par As New ParSerie(24), f As frmPrincipal = NuevoFormulario()
            ' CerrarMensaje runs the click and returns the warning's text; with no port chosen,
            ' the port warning comes before any speed check.
            Dim aviso As String = CerrarMensaje(Sub() Llamar(f, "btnStartADCP_Click", Nothing, Nothing))
            Assert.Contains("Seleccione un puerto de comunicaciones", aviso)

            ' Refreshing first puts the pair's port in the list, so only the speed is missing at
            ' the next START.
            Llamar(f, "lnkRefrescarPuertos_LinkClicked", Nothing, Nothing)
            f.cmbADCPPuertos.Text = par.Puerto
            aviso = CerrarMensaje(Sub() Llamar(f, "btnStartADCP_Click", Nothing, Nothing))
            Assert.Contains("Seleccione la velocidad", aviso)
            Assert.False(f.SerialADCP.IsOpen)
            Assert.Equal("START", f.btnADCPStart.Text)
            ' A refused START saves nothing, so the setting stays empty.
            Assert.Equal("", Simulador_Oceanografica.My.MySettings.Default.Puertos)
        End Using
    End Sub

    <Fact>
    Public Sub Al_arrancar_vuelven_los_puertos_guardados_y_al_cerrar_se_cierran()
        Using adcp As New ParSerie(25), ctd As New ParSerie(26), f As frmPrincipal = NuevoFormulario()
            ' Entries are split by ':' and each one is "port;speed", in the order ADCP, CTD,
            ' serial CTD; /dev/ttyS99 is not in the refreshed list, so the serial CTD stays closed
            ' and its combo stays empty.
            Simulador_Oceanografica.My.MySettings.Default.Puertos = adcp.Puerto & ";9600:" & ctd.Puerto & ";115200:/dev/ttyS99;9600"
            Llamar(f, "lnkRefrescarPuertos_LinkClicked", Nothing, Nothing)
            ' The list is refreshed before this call, so the saved ports can be found in it.
            Llamar(f, "Cargar_Puertos_Actuales")
            Assert.True(f.SerialADCP.IsOpen)
            Assert.True(f.SerialCTD.IsOpen)
            Assert.Equal("115200", f.cmbCTDvelocidad.Text)
            Assert.False(f.SerialCTDserial.IsOpen)
            Assert.Equal("", f.cmbCTDSerialPuertos.Text)

            ' Closing the form closes every port that was open.
            f.Close()
            Assert.False(f.SerialADCP.IsOpen)
            Assert.False(f.SerialCTD.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub Refrescar_puertos_conserva_la_seleccion_que_sigue_existiendo()
        Using f As frmPrincipal = NuevoFormulario()
            Dim seguido As String
            Using par As New ParSerie(27)
                Llamar(f, "lnkRefrescarPuertos_LinkClicked", Nothing, Nothing)
                f.cmbADCPPuertos.Text = par.Puerto
                f.cmbCTDpuertos.Text = par.Puerto
                ' A refresh keeps a selection whose port still exists.
                Llamar(f, "lnkRefrescarPuertos_LinkClicked", Nothing, Nothing)
                Assert.Equal(par.Puerto, f.cmbADCPPuertos.SelectedItem)
                seguido = par.Puerto
            End Using
            ' The inner Using has already disposed the pair, so this refresh no longer lists its
            ' port.
            Llamar(f, "lnkRefrescarPuertos_LinkClicked", Nothing, Nothing)
            Assert.DoesNotContain(seguido, f.cmbCTDpuertos.Items.Cast(Of String))
        End Using
    End Sub

End Class
