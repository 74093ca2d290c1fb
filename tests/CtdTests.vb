''' <summary>
''' CTD tab (chain of inductive CTDs behind a modem): set-up and config_ctd.txt, addressed and
''' modem commands answered byte by byte over a serial port, faults, sampling into
''' config_ctd_SD_NN.txt, "Inicio manual", "Borrar log" and "Revisión".
''' </summary>
Public Class CtdTests
    Implements IDisposable

    ''' <summary>
    ''' Both settings are read when the instance is built. START saves the chosen port, and the
    ''' byte-delay test saves 25 into RetardoRespuesta, so Dispose restores both and saves them.
    ''' </summary>
    Private ReadOnly puertos As String = Simulador_Oceanografica.My.MySettings.Default.Puertos
    Private ReadOnly retardo As Integer = Simulador_Oceanografica.My.MySettings.Default.RetardoRespuesta

    Private Const Hecho As String = "<Executed/>" & vbCrLf
    Private Const Remoto As String = "<RemoteReply>" & vbCrLf
    ''' <summary>How a successful addressed reply ends.</summary>
    Private Const Fin As String = Hecho & Remoto & Hecho
    ''' <summary>
    ''' A DS reply ends with the baud rate line, an &lt;Executed/&gt;, &lt;RemoteReply&gt;, and a
    ''' last &lt;Executed/&gt; with no line end after it.
    ''' </summary>
    Private Const FinDS As String = "RS232 baud rate = 9600" & vbCrLf & Hecho & Remoto & "<Executed/>"

    ''' <summary>
    ''' A new instance for each test, so every test starts without config_ctd.txt or any SD file.
    ''' </summary>
    Public Sub New()
        BorrarFicheros()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Simulador_Oceanografica.My.MySettings.Default.Puertos = puertos
        Simulador_Oceanografica.My.MySettings.Default.RetardoRespuesta = retardo
        Simulador_Oceanografica.My.MySettings.Default.Save()
    End Sub

    ''' <summary>The form with its Load (and so the start check) left out, so that it can be shown.</summary>
    Private Class FormularioSinCarga
        Inherits frmPrincipal
        ''' <summary>
        ''' Left empty, so the base OnLoad is not called and the Load event is never raised.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
        End Sub
    End Class

    Private Shared Sub Arrancar(f As frmPrincipal, par As ParSerie)
        ' Replies go out byte by byte, with this delay between bytes. Capping it at 1 keeps whole
        ' replies within the tests' waits; the byte-delay test, which needs 25, does not use this
        ' method.
        If f.nudCTDRetardoBytesRespuesta.Value > 1 Then f.nudCTDRetardoBytesRespuesta.Value = 1
        Elegir(f, f.cmbCTDpuertos, f.cmbCTDvelocidad, par.Puerto)
        Llamar(f, "btnCTDstart_Click", Nothing, Nothing)
        ' A successful START turns the button's text into STOP.
        Assert.Equal("STOP", f.btnCTDStart.Text)
    End Sub

    ''' <summary>Gives the chain one CTD per id, as the user does: number of CTDs, each CTD, its ID, "Guardar".</summary>
    Private Shared Sub Configurar(f As frmPrincipal, ParamArray ids() As Integer)
        ' Sets the chain size first; this fills cmbCTDactual with "CTD 1" to "CTD n", so every
        ' index i exists.
        f.nudNumCTDsTotal.Value = ids.Length
        For i As Integer = 0 To ids.Length - 1
            f.cmbCTDactual.SelectedIndex = i
            f.nudCTDidActual.Value = ids(i)
            ' Saving writes config_ctd.txt with one line per CTD, starting with its ID and ';'.
            Llamar(f, "BtnGuardarConfig_Click", Nothing, Nothing)
        Next
    End Sub

    Private Shared Function Fichero(nombre As String) As String
        Return Path.Combine(Carpeta, nombre)
    End Function

    ''' <summary>Sends a line and waits for its whole reply, which ends in the given text.</summary>
    Private Shared Function Respuesta(par As ParSerie, linea As String, final As String) As String
        ' Preguntar clears the buffer, sends the line and pumps until the text appears. The
        ' assertion then fails if anything arrived after that text.
        Dim recibido As String = par.Preguntar(linea, final)
        Assert.EndsWith(final, recibido)
        Return recibido
    End Function

    ''' <summary>Sends a line nothing should answer and gives back what came in meanwhile.</summary>
    Private Shared Function SinRespuesta(par As ParSerie, linea As String) As String
        par.Vaciar()
        par.Escribir(linea & vbCrLf)
        ' 400 ms of pumping gives any answer time to arrive before the caller checks that nothing
        ' came.
        Bombear(400)
        Return par.Recibido
    End Function

    <Fact>
    Public Sub La_configuracion_se_guarda_en_config_ctd_y_se_lee_al_arrancar()
        Using f As frmPrincipal = NuevoFormulario()
            ' Growing the chain to 3 and then shrinking it to 2 checks that the list follows the
            ' count.
            f.nudNumCTDsTotal.Value = 3
            Assert.Equal({"CTD 1", "CTD 2", "CTD 3"}, f.cmbCTDactual.Items.Cast(Of String).ToArray())
            f.nudNumCTDsTotal.Value = 2
            Configurar(f, 5, 7)
            ' When only IDs are given, each line is just the ID followed by ';'.
            Assert.Equal({"5;", "7;"}, File.ReadAllLines(Fichero("config_ctd.txt")))

            ' Switching the selected CTD loads that CTD's saved ID back into nudCTDidActual.
            f.cmbCTDactual.SelectedIndex = 0
            Assert.Equal(5D, f.nudCTDidActual.Value)
            f.cmbCTDactual.SelectedIndex = 1
            Assert.Equal(7D, f.nudCTDidActual.Value)
        End Using

        Using g As frmPrincipal = NuevoFormulario()
            ' A fresh form reads back the count, selects the first CTD with its ID, and logs that
            ' the settings were recovered.
            Llamar(g, "CTD_LeerConfiguracion")
            Assert.Equal(2D, g.nudNumCTDsTotal.Value)
            Assert.Equal(0, g.cmbCTDactual.SelectedIndex)
            Assert.Equal(5D, g.nudCTDidActual.Value)
            g.cmbCTDactual.SelectedIndex = 1
            Assert.Equal(7D, g.nudCTDidActual.Value)
            Assert.Contains("Configuración recuperada correctamente", g.rtbxCTDlog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Los_ajustes_de_cada_CTD_van_y_vuelven_por_config_ctd()
        Using f As frmPrincipal = NuevoFormulario()
            Configurar(f, 5, 7)
            ' All the settings below belong to the second CTD only.
            f.cmbCTDactual.SelectedIndex = 1
            f.chkCTDpumpControl.Checked = True
            f.nudCTDSampleIntervalInductivo.Value = 45
            f.nudCTDOutputFormat.Value = 1
            f.chkCTDOutputTemp.Checked = True
            f.nudCTDTempUnit.Value = 1
            f.chkCTDOutputCond.Checked = True
            f.nudCTDCondUnits.Value = 2
            f.chkCTDOutputPres.Checked = True
            f.nudCTDPresUnit.Value = 1
            f.chkCTDOutputOx.Checked = True
            f.nudCTDOxUnits.Value = 1
            f.chkCTDOutputSal.Checked = True
            f.chkCTDOutputSV.Checked = True
            f.chkCTDTxSampleNum.Checked = True
            f.nudCTDsampleNumber.Value = 12
            f.chkCTDSetEnableFullPwrTx.Checked = True
            Llamar(f, "CTD_Actualizar_Configuracion_CTD_Actual")
        End Using

        Using g As frmPrincipal = NuevoFormulario()
            Llamar(g, "CTD_LeerConfiguracion")
            ' The first CTD was never given settings, so its interval reads 0; settings are kept
            ' for each CTD separately.
            Assert.Equal(0D, g.nudCTDSampleIntervalInductivo.Value)
            g.cmbCTDactual.SelectedIndex = 1
            Assert.Equal(7D, g.nudCTDidActual.Value)
            Assert.Equal({True, True, True, True, True, True, True, True},
                         {g.chkCTDpumpControl.Checked, g.chkCTDOutputTemp.Checked, g.chkCTDOutputCond.Checked, g.chkCTDOutputPres.Checked,
                          g.chkCTDOutputOx.Checked, g.chkCTDOutputSal.Checked, g.chkCTDOutputSV.Checked, g.chkCTDTxSampleNum.Checked})
            Assert.Equal({45D, 1D, 1D, 2D, 1D, 1D, 12D},
                         {g.nudCTDSampleIntervalInductivo.Value, g.nudCTDOutputFormat.Value, g.nudCTDTempUnit.Value, g.nudCTDCondUnits.Value,
                          g.nudCTDPresUnit.Value, g.nudCTDOxUnits.Value, g.nudCTDsampleNumber.Value})
            Assert.True(g.chkCTDSetEnableFullPwrTx.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Los_comandos_direccionados_a_un_ID_se_responden()
        Using par As New ParSerie(50), f As frmPrincipal = NuevoFormulario()
            Configurar(f, 5)
            Arrancar(f, par)

            ' #05 addresses the CTD whose ID is 5. DATETIME answers with Fin and sets the
            ' simulated clock.
            Assert.Equal(Fin, Respuesta(par, "#05DATETIME=01022024100000", Fin))
            Assert.Equal(New Date(2024, 1, 2, 10, 0, 0), f.mvarCTDclock)
            ' STARTDATETIME's reply states the start and the current interval, still 0 at this
            ' point.
            Assert.Equal("<RemoteReply><!--start logging at = 02 Jan 2024 09:00:00, sample interval = 0 seconds-->" & vbCrLf & Fin, Respuesta(par, "#05STARTDATETIME=01022024090000", Fin))
            Assert.Equal(New Date(2024, 1, 2, 9, 0, 0), f.dtpCTDStartDateTime.Value)

            ' Setting commands answer only <RemoteReply> and <Executed/>, but they update the
            ' controls and config_ctd.txt.
            Assert.Equal(Remoto & Hecho, Respuesta(par, "#05SAMPLEINTERVAL=30", Remoto & Hecho))
            Respuesta(par, "#05OUTPUTFORMAT=1", Remoto & Hecho)
            Respuesta(par, "#05SETCONDUNITS=1", Remoto & Hecho)
            Respuesta(par, "#05OUTPUTSAL=Y", Remoto & Hecho)
            Assert.Equal(30D, f.nudCTDSampleIntervalInductivo.Value)
            Assert.True(f.chkCTDOutputSal.Checked)
            ' The line holds the ID and ';', then the '#' settings: pump False, interval 30,
            ' format 1, temperature off with unit 0, conductivity off with unit 1.
            Assert.StartsWith("5;False#30#1#False#0#False#1#", File.ReadAllLines(Fichero("config_ctd.txt"))(0))

            ' STARTLATER now reports the 30 s interval and switches logging on.
            Assert.Equal("<RemoteReply><!--start logging at = 02 Jan 2024 09:00:00, sample interval = 30 seconds-->" & vbCrLf & Fin, Respuesta(par, "#05STARTLATER", Fin))
            Assert.True(f.chkCTDEncendido.Checked)

            ' DS gives the model, serial number 20405, the simulated clock and the state set
            ' above.
            Dim ds As String = Respuesta(par, "#05DS", FinDS)
            Assert.Contains("SBE37IMP-ODO v6.1.1  SERIAL NO. 20405  02 Jan 2024 10:00:00", ds)
            Assert.Contains("not logging, waiting to start at 02 Jan 2024 09:00:00", ds)
            Assert.Contains("data format = converted engineering" & vbCrLf, ds)
            Assert.Contains("output conductivity, mS/cm" & vbCrLf, ds)

            ' TCC first answers <Executing/>, then a cable coupler test result; the wait covers
            ' the whole reply.
            Assert.StartsWith("<RemoteReply><Executing/>", Respuesta(par, "#05TCC", "'/>" & vbCrLf & "<Executed/>" & Remoto & Hecho))
            Assert.Contains("<CableCouplerTest status='GOOD' Z='", par.Recibido)
            ' STOP answers without <RemoteReply> and switches logging off.
            Assert.Equal("<Executing/>" & vbCrLf & Hecho, Respuesta(par, "#05STOP", Hecho))
            Assert.False(f.chkCTDEncendido.Checked)
            Assert.Contains("not logging, stop command", Respuesta(par, "#05DS", FinDS))
        End Using
    End Sub

    <Fact>
    Public Sub G0_llega_a_toda_la_cadena_y_un_ID_solo_a_su_CTD()
        Using par As New ParSerie(59), f As frmPrincipal = NuevoFormulario()
            Configurar(f, 5, 7)
            Arrancar(f, par)

            ' #G0 addresses the whole chain, yet only one reply comes back, and both lines of
            ' config_ctd.txt get the new interval.
            Assert.Equal(Remoto & Hecho, Respuesta(par, "#G0SAMPLEINTERVAL=30", Remoto & Hecho))
            Bombear(100)
            Assert.Equal(Remoto & Hecho, par.Recibido)
            Dim lineas As String() = File.ReadAllLines(Fichero("config_ctd.txt"))
            Assert.StartsWith("5;False#30#", lineas(0))
            Assert.StartsWith("7;False#30#", lineas(1))

            ' A setting addressed to one ID changes only that ID's line.
            Respuesta(par, "#07SAMPLEINTERVAL=45", Remoto & Hecho)
            lineas = File.ReadAllLines(Fichero("config_ctd.txt"))
            Assert.StartsWith("5;False#30#", lineas(0))
            Assert.StartsWith("7;False#45#", lineas(1))

            ' #G0DS answers for each CTD in chain order: serial 20405 for ID 5, then 20407 for ID
            ' 7. The wait runs on to the end of the last reply.
            par.Preguntar("#G0DS", "SERIAL NO. 20407")
            Assert.True(Esperar(Function() par.Recibido.EndsWith(FinDS)))
            Dim cadena As String = par.Recibido
            Assert.Contains("SERIAL NO. 20405", cadena)
            Assert.Contains("SERIAL NO. 20407", cadena)
            Assert.True(cadena.IndexOf("20405") < cadena.IndexOf("20407"))

            Dim uno As String = Respuesta(par, "#07DS", FinDS)
            Assert.Contains("SERIAL NO. 20407", uno)
            Assert.DoesNotContain("20405", uno)

            ' CTD 7, the second in the chain, is logging and CTD 5 is not: DS gives CTD 7's state.
            f.cmbCTDactual.SelectedIndex = 0
            f.mvarCTDEncendido(1) = True
            f.mvarCTDComenzadoTomaMuestras(1) = True
            Assert.Contains("logging data", Respuesta(par, "#07DS", FinDS))
        End Using
    End Sub

    <Fact>
    Public Sub Las_lineas_del_modem_se_responden_y_las_desconocidas_se_anotan()
        Using par As New ParSerie(52), f As frmPrincipal = NuevoFormulario()
            Arrancar(f, par)
            ' An empty line is answered by the modem with <Executed/> alone.
            Assert.Equal(Hecho, Respuesta(par, "", Hecho))
            Dim cd As String = Respuesta(par, "GETCD", "</ConfigurationData>" & vbCrLf & Hecho)
            Assert.StartsWith("<ConfigurationData DeviceType='SBE90554 IMM' SerialNumber='70005114'>", cd)

            ' Modem setting lines answer only <Executed/> and tick their matching boxes.
            Assert.Equal(Hecho, Respuesta(par, "SETENABLEFULLPWRTX=1", Hecho))
            Respuesta(par, "SETENABLEECHO=1", Hecho)
            Respuesta(par, "SETENABLEPROMPT=1", Hecho)
            Respuesta(par, "FCL", Hecho)
            Assert.True(f.chkCTDSetEnableEco.Checked)
            Assert.True(f.chkCTDSetEnablePrompt.Checked)
            Assert.True(f.chkCTDFCL.Checked)

            ' An unknown line gets no answer, only a warning in the CTD log.
            Assert.Equal("", SinRespuesta(par, "HOLA"))
            Assert.Contains("==> NO SE HA PODIDO PROCESAR EL COMANDO (CTD): HOLA", f.rtbxCTDlog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Con_fallos_simulados_los_CTD_fallan_y_el_modem_sigue()
        Using par As New ParSerie(53), f As frmPrincipal = NuevoFormulario()
            Configurar(f, 5)
            Arrancar(f, par)

            ' Setting Value does not raise Scroll, so the handler is called directly to update the
            ' label.
            f.trbError.Value = 50
            Llamar(f, "TrbError_Scroll", Nothing, Nothing)
            Assert.Equal("50", f.lblCTDerror.Text)

            ' With a forced error, an addressed command returns a failed-reply error instead of
            ' its answer.
            f.chkForzarError.Checked = True
            Assert.Equal("ERROR type='FAILED' msg='No reply from remote device'/" & vbCrLf & "Executed/" & vbCrLf,
                         Respuesta(par, "#05DATETIME=01022024100000", "Executed/" & vbCrLf))
            Dim ds As String = Respuesta(par, "#05DS", "invalid characters received'/>" & vbCrLf & Hecho)
            ' The IM RECEIVE error begins with a count of invalid characters. The number before
            ' the first space is parsed and must be above 0.
            Dim cuantos As Integer = CInt(ds.Split({"<ERROR type='IM RECEIVE' msg='"}, StringSplitOptions.None)(1).Split(" "c)(0))
            Assert.True(cuantos > 0)

            f.chkForzarError.Checked = False
            ' With simulated CTD failure, the addressed line gets no answer and is logged, while
            ' the modem still answers GETCD.
            f.chkSimularFalloCTDsInductivos.Checked = True
            Assert.Equal("", SinRespuesta(par, "#05DS"))
            Assert.Contains("==> NO SE HA PODIDO PROCESAR EL COMANDO (CTD): #05DS", f.rtbxCTDlog.Text)
            Respuesta(par, "GETCD", "</ConfigurationData>" & vbCrLf & Hecho)
        End Using
    End Sub

    <Fact>
    Public Sub Las_muestras_se_guardan_en_la_SD_y_se_piden_con_SL_y_DD()
        Using par As New ParSerie(54), f As frmPrincipal = NuevoFormulario()
            Configurar(f, 5)
            Arrancar(f, par)
            Respuesta(par, "#05DATETIME=01022024100000", Fin)
            Respuesta(par, "#05STARTDATETIME=01022024090000", Fin)
            Respuesta(par, "#05SAMPLEINTERVAL=30", Remoto & Hecho)
            Respuesta(par, "#05STARTLATER", Fin)
            Assert.True(f.chkCTDEncendido.Checked)

            ' The simulated clock reaches second 10 of two minutes: one sample each time.
            f.mvarCTDclock = New Date(2024, 1, 2, 10, 0, 9)
            ' Each tick adds a second before checking for a sample. From :09 a tick reaches second
            ' 10 and stores one; from :10 it reaches :11 and stores none; from 10:01:09 it stores
            ' the second sample.
            Llamar(f, "tmrClock_Tick", Nothing, Nothing)
            f.mvarCTDclock = New Date(2024, 1, 2, 10, 0, 10)
            Llamar(f, "tmrClock_Tick", Nothing, Nothing)
            f.mvarCTDclock = New Date(2024, 1, 2, 10, 1, 9)
            Llamar(f, "tmrClock_Tick", Nothing, Nothing)

            Dim muestras As String() = File.ReadAllLines(Fichero("config_ctd_SD_05.txt"))
            Assert.Equal(2, muestras.Length)
            ' Samples carry their due times: the 09:00:00 start, then 30 s later. Their data
            ' begins with the serial number.
            Assert.StartsWith("1" & vbTab & "2024-01-02-09-00-00" & vbTab & "20405,", muestras(0))
            Assert.StartsWith("2" & vbTab & "2024-01-02-09-00-30" & vbTab & "20405,", muestras(1))
            Assert.EndsWith(", 02 Jan 2024, 09:00:30, 2", muestras(1))
            Assert.Equal(2D, f.nudCTDsampleNumber.Value)
            ' The settings line now ends with sample number 2 and the full-power flag.
            Assert.Contains("5;False#30#0#False#0#False#0#False#0#False#0#False#False#False#2#False", File.ReadAllText(Fichero("config_ctd.txt")))

            ' SL answers with the data field of the last sample, between <RemoteReply> and Fin.
            Assert.Equal("<RemoteReply>" & muestras(1).Split(vbTab(0))(2) & vbCrLf & Fin,
                         Respuesta(par, "#05SL", Fin))

            ' DD is refused while logging is on.
            Assert.Equal("", SinRespuesta(par, "#05DD000001,000002"))
            Assert.Contains("Los CTD deben estar parados", f.rtbxCTDlog.Text)

            Respuesta(par, "#05STOP", Hecho)
            ' After STOP, DD gives the first sample number and its due time, then one line per
            ' sample with its time and a dd-MM-yyyy date.
            Dim dd As String = Respuesta(par, "#05DD000001,000002", Fin)
            Assert.StartsWith("<RemoteReply>start sample number = 1" & vbCrLf & "start time = 02 Jan 2024 09:00:00" & vbCrLf & vbCrLf, dd)
            Assert.Contains(" 09:00:00, 02-01-2024" & vbCrLf, dd)
            Assert.Contains(" 09:00:30, 02-01-2024" & vbCrLf, dd)
        End Using
    End Sub

    <Fact>
    Public Sub Inicio_manual_arranca_los_dos_CTD_en_la_siguiente_marca_de_20_minutos()
        ' Two pairs: the CTD chain on 55 and the serial CTD on 56.
        Using par As New ParSerie(55), serie As New ParSerie(56), f As frmPrincipal = NuevoFormulario()
            Configurar(f, 5)
            Arrancar(f, par)
            ' The serial CTD is started on its own pair too, because Inicio manual also programs
            ' it.
            f.cmbCTDSerialPuertos.Text = serie.Puerto
            f.cmbCTDSerialVelocidad.Text = "9600"
            Llamar(f, "btnCTDSerialStart_Click", Nothing, Nothing)
            Respuesta(par, "#05SAMPLEINTERVAL=30", Remoto & Hecho)

            ' 14:25 gives 14:40, the next multiple of 20 minutes.
            f.mvarCTDclock = New Date(2024, 3, 3, 14, 25, 0)
            ' Cleared so that only replies caused by the manual start are counted.
            par.Vaciar()
            Llamar(f, "BtnCTDInicioManual_Click", Nothing, Nothing)
            Dim ambas As String = "<RemoteReply><!--start logging at = 03 Mar 2024 14:40:00, sample interval = 30 seconds-->" & vbCrLf & Fin
            ' The chain's port receives exactly two identical start replies.
            Assert.True(Esperar(Function() par.Recibido = ambas & ambas, 3000), par.Recibido)
            Assert.True(Esperar(Function() serie.Recibido.EndsWith("seconds-->" & vbCrLf & Hecho), 3000))
            ' The serial pair receives the STARTDATETIME answer first, then the STARTLATER echo
            ' and its reply.
            Assert.StartsWith("STARTDATETIME=03032024144000" & vbCrLf & "<start dateTime = 03 Mar 2024 14:40:00/>" & vbCrLf & Hecho & "STARTLATER" & vbCrLf, serie.Recibido)
            Assert.True(f.chkCTDEncendido.Checked)
            Assert.Equal(New Date(2024, 3, 3, 14, 40, 0), f.dtpCTDSiguienteTomaDeMuestras.Value)
            Assert.Equal(New Date(2024, 3, 3, 14, 40, 0), f.dtpCTDserialStartDateTime.Value)
        End Using
    End Sub

    <Fact>
    Public Sub Inicio_manual_redondea_a_la_siguiente_marca_de_20_minutos()
        Using f As frmPrincipal = NuevoFormulario()
            Configurar(f, 5)
            ' A time that falls on a mark goes to the next one (14:20 gives 14:40). Marks roll
            ' over into the next hour and into a new year.
            Dim casos As Date(,) = {
                {New Date(2024, 3, 3, 14, 0, 0), New Date(2024, 3, 3, 14, 20, 0)},
                {New Date(2024, 3, 3, 14, 19, 59), New Date(2024, 3, 3, 14, 20, 0)},
                {New Date(2024, 3, 3, 14, 20, 0), New Date(2024, 3, 3, 14, 40, 0)},
                {New Date(2024, 3, 3, 14, 40, 0), New Date(2024, 3, 3, 15, 0, 0)},
                {New Date(2023, 12, 31, 23, 50, 0), New Date(2024, 1, 1, 0, 0, 0)}}
            For i As Integer = 0 To casos.GetLength(0) - 1
                f.mvarCTDclock = casos(i, 0)
                ' No port is open here, yet both start times are still set.
                Llamar(f, "BtnCTDInicioManual_Click", Nothing, Nothing)
                Assert.Equal(casos(i, 1), f.dtpCTDStartDateTime.Value)
                Assert.Equal(casos(i, 1), f.dtpCTDserialStartDateTime.Value)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Borrar_log_vacia_el_log_y_cada_linea_va_a_control_procesos_global()
        Using par As New ParSerie(57), f As frmPrincipal = NuevoFormulario()
            Arrancar(f, par)
            ' Each log line is also appended to control_procesos_global.txt.
            Respuesta(par, "", Hecho)
            Assert.Contains("<Executed/>", f.rtbxCTDlog.Text)
            Dim todo As String = File.ReadAllText(Fichero("control_procesos_global.txt"))
            Assert.Contains("-- INICIADO EL SIMULADOR DEL CTD --", todo)
            Assert.Contains("<Executed/>", todo)

            ' Borrar log clears the box but leaves the file's lines in place.
            Pulsar(f.btnBorrarLog)
            Assert.Equal("", f.rtbxCTDlog.Text)
            Assert.Contains("-- INICIADO EL SIMULADOR DEL CTD --", File.ReadAllText(Fichero("control_procesos_global.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub Revision_pasa_cada_linea_de_cuatro_bytes_a_un_float()
        Using f As frmPrincipal = NuevoFormulario()
            ' Each line holds four tab-separated byte values. The program turns each line into one
            ' float and writes them, one per line, to RevisionDatosSalida.txt.
            File.WriteAllText(Fichero("RevisionDatos.txt"), "0" & vbTab & "0" & vbTab & "128" & vbTab & "63" & vbCrLf &
                                                             "0" & vbTab & "0" & vbTab & "32" & vbTab & "65" & vbCrLf &
                                                             "0" & vbTab & "0" & vbTab & "192" & vbTab & "191" & vbCrLf)
            Dim aviso As String = CerrarMensaje(Sub() Pulsar(f.btnRevisionDatos))
            Assert.Contains("Ok: ", aviso)
            Assert.Contains("RevisionDatosSalida.txt", aviso)
            ' The three input lines above must come out as 1, 10 and -1.5.
            Assert.Equal({"1", "10", "-1.5"}, File.ReadAllLines(Fichero("RevisionDatosSalida.txt")))

            ' Deleted so the next check shows that nothing is written when a line fails.
            File.Delete(Fichero("RevisionDatosSalida.txt"))
            ' The second line has only three values.
            File.WriteAllText(Fichero("RevisionDatos.txt"), "0" & vbTab & "0" & vbTab & "128" & vbTab & "63" & vbCrLf &
                                                             "0" & vbTab & "0" & vbTab & "32" & vbCrLf)
            aviso = CerrarMensaje(Sub() Pulsar(f.btnRevisionDatos))
            ' The failure is shown in a message holding the exception text, and no output file is
            ' left behind.
            Assert.Contains("Index was outside the bounds of the array", aviso)
            Assert.False(File.Exists(Fichero("RevisionDatosSalida.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub El_retardo_entre_bytes_se_aplica_y_se_guarda_en_My_Settings()
        ' FormularioSinCarga skips Load, so it can be shown; the delay change is then checked on a
        ' visible form.
        Using par As New ParSerie(58), f As New FormularioSinCarga()
            f.Show()
            Assert.True(f.Visible)
            f.nudCTDRetardoBytesRespuesta.Value = 25
            ' Reload reads the stored settings again, so 25 here means the change was saved, not
            ' only held in memory.
            Simulador_Oceanografica.My.MySettings.Default.Reload()
            Assert.Equal(25, Simulador_Oceanografica.My.MySettings.Default.RetardoRespuesta)

            Elegir(f, f.cmbCTDpuertos, f.cmbCTDvelocidad, par.Puerto)
            ' START is called directly rather than through Arrancar, which would cap the delay at
            ' 1.
            Llamar(f, "btnCTDstart_Click", Nothing, Nothing)
            Dim reloj As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            Assert.Equal(Hecho, Respuesta(par, "", Hecho))
            ' The answer, "<Executed/>" plus a line end, is 13 bytes with 12 gaps between them, so
            ' it takes at least 12 × 25 ms = 300 ms.
            Assert.True(reloj.ElapsedMilliseconds >= 12 * 25, reloj.ElapsedMilliseconds & " ms")
        End Using
    End Sub

End Class
