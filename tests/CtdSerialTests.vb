''' <summary>
''' CTD Serial tab: START/STOP on the chosen port, the serial CTD's commands answered over its
''' port, sampling into config_ctd_SD_serial.txt, its settings in config_ctd_serial.txt and its log
''' shown in the CTD log box.
''' </summary>
Public Class CtdSerialTests
    Implements IDisposable

    ''' <summary>
    ''' Read when the instance is built, before START runs: START writes the chosen port into this
    ''' setting, and the first test expects it to end in ":port;9600". Dispose puts the value back
    ''' and saves it.
    ''' </summary>
    Private ReadOnly puertosGuardados As String = Simulador_Oceanografica.My.MySettings.Default.Puertos
    ''' <summary>
    ''' The serial CTD's settings file holds one '#'-separated line of 15 fields. They are in the
    ''' same order the last test joins its controls in.
    ''' </summary>
    Private ReadOnly Configuracion As String = Path.Combine(Carpeta, "config_ctd_serial.txt")
    ''' <summary>
    ''' Stored samples, one line each: the sample number, a tab, the due time as
    ''' yyyy-MM-dd-HH-mm-ss, a tab, then the data field.
    ''' </summary>
    Private ReadOnly TarjetaSD As String = Path.Combine(Carpeta, "config_ctd_SD_serial.txt")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with no .txt files in the
    ''' program folder. The checks that TarjetaSD does not exist rely on this.
    ''' </summary>
    Public Sub New()
        BorrarFicheros()
    End Sub

    ''' <summary>
    ''' xUnit disposes the instance it built for each test, so this runs after every test. Saving
    ''' makes the restored port list the value that is read next time.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Simulador_Oceanografica.My.MySettings.Default.Puertos = puertosGuardados
        Simulador_Oceanografica.My.MySettings.Default.Save()
    End Sub

    ''' <summary>A new form with the serial CTD started on the pair's port at 9600.</summary>
    Private Shared Function Arrancar(par As ParSerie) As frmPrincipal
        Dim f As frmPrincipal = NuevoFormulario()
        ' Elegir refreshes the port lists first, so the socat link is among them, then picks it at
        ' 9600. The START handler needs both a port and a speed.
        Elegir(f, f.cmbCTDSerialPuertos, f.cmbCTDSerialVelocidad, par.Puerto)
        ' The handler is called directly with a Nothing sender and args. When it succeeds,
        ' SerialCTDserial is open and the simulator answers lines that arrive on the pair.
        Llamar(f, "btnCTDSerialStart_Click", Nothing, Nothing)
        Return f
    End Function

    ''' <summary>Sends SAMPLEINTERVAL=10, STARTDATETIME (15 Mar 2024 10:00:00) and STARTLATER.</summary>
    Private Shared Sub Programar(par As ParSerie)
        ' The SAMPLEINTERVAL answer is the echoed line followed by an empty line, with no
        ' <Executed/>. Its end is therefore awaited as two line ends.
        par.Preguntar("SAMPLEINTERVAL=10", "SAMPLEINTERVAL=10" & vbCrLf & vbCrLf)
        ' The date is MMddyyyyHHmmss, so 03152024100000 is 15 Mar 2024 10:00:00. The DATETIME test
        ' checks this same start in the reply.
        par.Preguntar("STARTDATETIME=03152024100000", "<Executed/>")
        ' STARTLATER switches logging on and makes the programmed start the next sample time.
        par.Preguntar("STARTLATER", "<Executed/>")
    End Sub

    ''' <summary>Stores n samples, due from 15 Mar 2024 10:00:00 every 10 s, as sampling does.</summary>
    Private Shared Sub GuardarMuestras(f As frmPrincipal, n As Integer)
        ' The interval and the first due time are set straight on the controls, with no serial
        ' command. The first stored line is stamped 10:00:00, and each save moves the due time on
        ' by 10 s.
        f.nudCTDserialSampleInterval.Value = 10
        f.dtpCTDSerialSiguienteTomaDeMuestras.Value = New Date(2024, 3, 15, 10, 0, 0)
        For i As Integer = 1 To n
            ' Each call appends one line to TarjetaSD; the second-9 test shows a save also sets
            ' the sample number to that line's number.
            Llamar(f, "CTDserial_Guardar_Muestra_enSD")
        Next
    End Sub

    ''' <summary>The data field of a stored sample line.</summary>
    Private Function Datos(numero As Integer) As String
        ' Sample numbers start at 1, so sample numero is on line numero - 1. Field 2 after
        ' splitting on tabs is the data that SL and DD send back.
        Return Split(File.ReadAllLines(TarjetaSD)(numero - 1), vbTab)(2)
    End Function

    ''' <summary>Sends a line that gets no answer and waits until the CTD log tells so.</summary>
    Private Shared Sub SinRespuesta(f As frmPrincipal, par As ParSerie, linea As String, aviso As String)
        ' Clears the pair's buffer first, so the final check sees only what arrived after this
        ' line.
        par.Vaciar()
        par.Escribir(linea & vbCrLf)
        ' The warning can land in either log box, because chkCTDserialVerLogEnCTDinductivo moves
        ' the serial CTD's log into the CTD log. The assertion's message is the warning itself.
        Assert.True(Esperar(Function() f.rtbxCTDlog.Text.Contains(aviso) OrElse f.rtbxCTDSerialLog.Text.Contains(aviso)), aviso)
        ' Gives a late answer 200 ms to arrive before asserting that none came.
        Bombear(200)
        Assert.Equal("", par.Recibido)
    End Sub

    <Fact>
    Public Sub START_pide_la_velocidad_y_STOP_cierra_el_puerto()
        ' Each test uses its own ttyS number for its socat pair.
        Using par As New ParSerie(60), f As frmPrincipal = NuevoFormulario()
            Llamar(f, "lnkRefrescarPuertos_LinkClicked", Nothing, Nothing)
            f.cmbCTDSerialPuertos.Text = par.Puerto
            ' START with a port but no speed shows a message asking for the speed, which
            ' CerrarMensaje closes. The port stays closed.
            Assert.Contains("Seleccione la velocidad", CerrarMensaje(Sub() Llamar(f, "btnCTDSerialStart_Click", Nothing, Nothing)))
            Assert.False(f.SerialCTDserial.IsOpen)

            f.cmbCTDSerialVelocidad.Text = "9600"
            Llamar(f, "btnCTDSerialStart_Click", Nothing, Nothing)
            Assert.True(f.SerialCTDserial.IsOpen)
            ' Opening the port also records the choice: the Puertos setting ends with a colon, the
            ' port, ';' and the speed, e.g. ":/dev/ttyS60;9600".
            Assert.EndsWith(":" & par.Puerto & ";9600", Simulador_Oceanografica.My.MySettings.Default.Puertos)

            ' While running, the same button acts as STOP: its text goes back to START, the port
            ' closes and the log says the simulator is paused.
            Llamar(f, "btnCTDSerialStart_Click", Nothing, Nothing)
            Assert.Equal("START", f.btnCTDSerialStart.Text)
            Assert.False(f.SerialCTDserial.IsOpen)
            Assert.Contains("-- PAUSADO EL SIMULADOR DEL CTD SERIAL --", f.rtbxCTDSerialLog.Text)
            ' Both pseudo-terminals use echo=0, so an empty buffer after 300 ms means the stopped
            ' simulator answered nothing.
            par.Escribir(vbCrLf)
            Bombear(300)
            Assert.Equal("", par.Recibido)
        End Using
    End Sub

    <Fact>
    Public Sub DATETIME_pone_el_reloj_y_STARTDATETIME_y_STARTLATER_programan_el_registro()
        Using par As New ParSerie(61), f As frmPrincipal = Arrancar(par)
            ' DATETIME answers with its echo and <Executed/>, then sets the simulated clock. The
            ' clock label shows it as dd-MM-yyyy HH:mm:ss.
            Assert.Equal("DATETIME=03152024101500" & vbCrLf & "<Executed/>" & vbCrLf, par.Preguntar("DATETIME=03152024101500", "<Executed/>" & vbCrLf))
            Assert.Equal(New Date(2024, 3, 15, 10, 15, 0), f.mvarCTDserialclock)
            Assert.Equal("15-03-2024 10:15:00", f.lblCTDSerialClock.Text)

            par.Preguntar("SAMPLEINTERVAL=10", "SAMPLEINTERVAL=10" & vbCrLf & vbCrLf)
            ' STARTDATETIME only sets the start: the reply confirms the date, but
            ' chkCTDSerialEncendido stays off until STARTLATER.
            Assert.Equal("STARTDATETIME=03152024100000" & vbCrLf & "<start dateTime = 15 Mar 2024 10:00:00/>" & vbCrLf & "<Executed/>" & vbCrLf,
                         par.Preguntar("STARTDATETIME=03152024100000", "<Executed/>" & vbCrLf))
            Assert.Equal(New Date(2024, 3, 15, 10, 0, 0), f.dtpCTDserialStartDateTime.Value)
            Assert.False(f.chkCTDSerialEncendido.Checked)

            ' STARTLATER's reply repeats the start and the 10 s interval set two steps earlier. It
            ' ticks both boxes and makes the start the next sample time.
            Assert.Equal("STARTLATER" & vbCrLf & "<!--start logging at = 15 Mar 2024 10:00:00, sample interval = 10 seconds-->" & vbCrLf & "<Executed/>" & vbCrLf,
                         par.Preguntar("STARTLATER", "<Executed/>" & vbCrLf))
            Assert.True(f.chkCTDserialStartLater.Checked)
            Assert.True(f.chkCTDSerialEncendido.Checked)
            Assert.Equal(New Date(2024, 3, 15, 10, 0, 0), f.mvarCTDSerialProxMuestra)
        End Using
    End Sub

    <Fact>
    Public Sub Los_ajustes_se_devuelven_se_guardan_y_el_siguiente_arranque_los_lee()
        Using par As New ParSerie(62), f As frmPrincipal = Arrancar(par)
            ' Each of these setting lines is answered by its echo and an empty line, and changes
            ' the matching control.
            For Each linea As String In {"SAMPLEINTERVAL=30", "ADAPTIVEPUMPCONTROL=Y", "OUTPUTFORMAT=1", "OUTPUTTEMP=Y", "SETTEMPUNITS=1", "OUTPUTCOND=Y", "SETCONDUNITS=2",
                                         "OUTPUTPRESS=Y", "SETPRESSUNITS=1", "OUTPUTOX=Y", "SETOXUNITS=1", "OUTPUTSAL=Y", "OUTPUTSV=Y", "TXSAMPLENUM=Y"}
                Assert.Equal(linea & vbCrLf & vbCrLf, par.Preguntar(linea, linea & vbCrLf & vbCrLf))
            Next
            ' The fields run: pump control, interval, format, each output flag followed by its
            ' unit (salinity and sound velocity have none), sample-number output, and the sample
            ' number, here 0.
            Assert.Equal("True#30#1#True#1#True#2#True#1#True#1#True#True#True#0", File.ReadAllLines(Configuracion)(0))
        End Using

        ' A fresh form with no port open reads the file written above and gets every value back
        ' into its control.
        Using f As frmPrincipal = NuevoFormulario()
            Llamar(f, "CTDserial_LeerConfiguracion")
            Assert.Equal({30D, 1D, 1D, 2D, 1D, 1D}, {f.nudCTDserialSampleInterval.Value, f.nudCTDserialOutputFormat.Value, f.nudCTDserialTempUnit.Value, f.nudCTDserialCondUnits.Value, f.nudCTDserialPresUnit.Value, f.nudCTDserialOxUnits.Value})
            Assert.All({f.chkCTDserialPumpControl, f.chkCTDserialOutputTemp, f.chkCTDserialOutputCond, f.chkCTDserialOutputPres, f.chkCTDserialOutputOx, f.chkCTDserialOutputSal, f.chkCTDserialOutputSV, f.chkCTDserialTxSampleNum},
                       Sub(c) Assert.True(c.Checked, c.Name))
        End Using
    End Sub

    <Fact>
    Public Sub DS_da_el_estado_con_los_ajustes_actuales()
        Using par As New ParSerie(63), f As frmPrincipal = Arrancar(par)
            ' The state is set straight on the form's fields and controls, and DS reports them as
            ' they are when it answers.
            f.mvarCTDserialclock = New Date(2024, 3, 15, 10, 15, 0)
            f.nudCTDserialSampleNumber.Value = 7
            f.nudCTDserialSampleInterval.Value = 30
            f.nudCTDserialOutputFormat.Value = 1
            f.nudCTDserialTempUnit.Value = 1
            f.nudCTDserialCondUnits.Value = 1
            f.nudCTDserialPresUnit.Value = 1
            f.nudCTDserialOxUnits.Value = 1
            ' With every unit set to 1, DS names converted engineering format, Fahrenheit, mS/cm,
            ' Psi and mg/L. It also reports sample number 7 and the clock set above.
            Dim estado As String = par.Preguntar("DS", "<Executed/>" & vbCrLf)
            Assert.StartsWith("DS" & vbCrLf & "SBE37SMP-ODO-RS232 v6.1.2  SERIAL NO. 55555  15 Mar 2024 10:15:00" & vbCrLf & "vMain = ", estado)
            Assert.Contains(vbCrLf & "samplenumber = 7, free = 399450" & vbCrLf & "not logging, stop command" & vbCrLf & "sample interval = 30 seconds" & vbCrLf &
                            "data format = converted engineering" & vbCrLf & "output temperature, Fahrenheit" & vbCrLf & "output conductivity, mS/cm" & vbCrLf &
                            "output pressure, Psi" & vbCrLf & "output oxygen, mg/L" & vbCrLf, estado)
            Assert.EndsWith("nTau = 7.0" & vbCrLf & "<Executed/>" & vbCrLf, estado)
        End Using
    End Sub

    <Fact>
    Public Sub STOP_para_el_registro_programado()
        Using par As New ParSerie(64), f As frmPrincipal = Arrancar(par)
            Programar(par)
            ' After Programar, DS reports that the CTD is waiting to start at the programmed time.
            Assert.Contains("not logging, waiting to start at 15 Mar 2024 10:00:00" & vbCrLf, par.Preguntar("DS", "<Executed/>" & vbCrLf))

            Assert.Equal("STOP" & vbCrLf & "<!--logging stopped-->" & vbCrLf & "<Executed/>" & vbCrLf, par.Preguntar("STOP", "<Executed/>" & vbCrLf))
            Assert.False(f.chkCTDSerialEncendido.Checked)
            Assert.False(f.chkCTDserialStartLater.Checked)
            ' STOP moves the next sample time to a date in 1999; only the year is checked.
            Assert.Equal(1999, f.mvarCTDSerialProxMuestra.Year)
            Assert.Contains("not logging, stop command" & vbCrLf, par.Preguntar("DS", "<Executed/>" & vbCrLf))

            ' Nothing is sampled once stopped.
            f.mvarCTDserialclock = New Date(2024, 3, 15, 10, 15, 8)
            ' Each tick adds one second to the simulated clock; in the next test, three ticks take
            ' 10:15:07 to 10:15:10. With logging stopped, this tick stores nothing.
            Llamar(f, "tmrClock_Tick", Nothing, Nothing)
            Assert.False(File.Exists(TarjetaSD))
        End Using
    End Sub

    <Fact>
    Public Sub Al_segundo_9_se_guarda_la_muestra_debida_en_la_tarjeta_SD()
        Using par As New ParSerie(65), f As frmPrincipal = Arrancar(par)
            Programar(par)
            f.mvarCTDserialclock = New Date(2024, 3, 15, 10, 15, 7)
            ' One tick from 10:15:07 stores nothing yet.
            Llamar(f, "tmrClock_Tick", Nothing, Nothing)
            Assert.False(File.Exists(TarjetaSD))

            ' Two more ticks pass second 9. Exactly one sample is stored, even though the clock is
            ' 15 minutes past the start.
            Llamar(f, "tmrClock_Tick", Nothing, Nothing)
            Llamar(f, "tmrClock_Tick", Nothing, Nothing)
            Assert.Equal("15-03-2024 10:15:10", f.lblCTDSerialClock.Text)
            Dim muestras As String() = File.ReadAllLines(TarjetaSD)
            Assert.Single(muestras)
            ' The stored sample is number 1, stamped with its due time (the programmed 10:00:00),
            ' not with the clock time. Its data ends with that date, time and number.
            Assert.StartsWith("1" & vbTab & "2024-03-15-10-00-00" & vbTab, muestras(0))
            Assert.EndsWith(", 15 Mar 2024, 10:00:00, 1", muestras(0))
            Assert.Equal(1D, f.nudCTDserialSampleNumber.Value)
            ' The next due time moves on by the 10 s interval, and the sample number is saved as
            ' the last field of the settings file.
            Assert.Equal(New Date(2024, 3, 15, 10, 0, 10), f.mvarCTDSerialProxMuestra)
            Assert.EndsWith("#1", File.ReadAllLines(Configuracion)(0))
        End Using
    End Sub

    <Fact>
    Public Sub SL_da_la_ultima_muestra_y_DD_las_del_intervalo()
        Using par As New ParSerie(66), f As frmPrincipal = Arrancar(par)
            GuardarMuestras(f, 3)
            ' SL answers with its echo, then the data field of the last stored sample (here sample
            ' 3), then <Executed/>.
            Assert.Equal("SL" & vbCrLf & Datos(3) & vbCrLf & "<Executed/>" & vbCrLf, par.Preguntar("SL", "<Executed/>" & vbCrLf))

            ' DD sends each sample's data without its trailing sample number.
            Dim sinNumero As Func(Of Integer, String) = Function(n) Datos(n).Substring(0, Datos(n).LastIndexOf(","))
            ' DD takes two six-digit sample numbers, both included. The reply gives the echo, the
            ' first number and its due time, an empty line, then one line per sample.
            Assert.Equal("DD000001,000002" & vbCrLf & "start sample number = 1" & vbCrLf & "start time = 15 Mar 2024 10:00:00" & vbCrLf & vbCrLf &
                         sinNumero(1) & vbCrLf & sinNumero(2) & vbCrLf & "<Executed/>" & vbCrLf,
                         par.Preguntar("DD000001,000002", "<Executed/>" & vbCrLf))
        End Using
    End Sub

    <Fact>
    Public Sub DD_rechaza_un_intervalo_no_creciente_o_mas_alla_de_las_muestras_y_mientras_registra()
        Using par As New ParSerie(69), f As frmPrincipal = Arrancar(par)
            GuardarMuestras(f, 3)
            ' A range whose end is not above its start is refused: nothing is answered, and the
            ' log shows the command.
            SinRespuesta(f, par, "DD000002,000002", "NO SE HA PODIDO PROCESAR EL COMANDO (CTD SERIAL): DD000002,000002")
            ' Only 3 samples are stored, so an end of 4 is refused too, while 2 to 3 is answered.
            SinRespuesta(f, par, "DD000001,000004", "NO SE HA PODIDO PROCESAR EL COMANDO (CTD SERIAL): DD000001,000004")
            Assert.Contains("start sample number = 2", par.Preguntar("DD000002,000003", "<Executed/>" & vbCrLf))

            ' Once logging is programmed, DD is refused with a different warning.
            Programar(par)
            SinRespuesta(f, par, "DD000001,000002", "Los CTD deben estar parados para solicitar muestras anteriores.")
        End Using
    End Sub

    <Fact>
    Public Sub Una_linea_desconocida_queda_en_el_log_sin_respuesta()
        Using par As New ParSerie(67), f As frmPrincipal = Arrancar(par)
            ' An unknown line is logged with a warning and the line itself, and nothing is sent
            ' back.
            SinRespuesta(f, par, "HOLA", "==> NO SE HA PODIDO PROCESAR EL COMANDO (CTD SERIAL): HOLA")
            Assert.Contains("HOLA", f.rtbxCTDSerialLog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Ver_log_en_CTD_inductivo_lleva_el_log_del_CTD_serie_al_del_CTD()
        Using par As New ParSerie(68), f As frmPrincipal = Arrancar(par)
            ' While this box is checked, the serial CTD's log lines, such as the DS answer with
            ' its serial number, go to the CTD log instead of its own.
            f.chkCTDserialVerLogEnCTDinductivo.Checked = True
            par.Preguntar("DS", "<Executed/>" & vbCrLf)
            Assert.Contains("SERIAL NO. 55555", f.rtbxCTDlog.Text)
            Assert.DoesNotContain("SERIAL NO. 55555", f.rtbxCTDSerialLog.Text)

            f.chkCTDserialVerLogEnCTDinductivo.Checked = False
            par.Preguntar("DS", "<Executed/>" & vbCrLf)
            Assert.Contains("SERIAL NO. 55555", f.rtbxCTDSerialLog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub La_configuracion_guardada_vuelve_entera_y_sin_fichero_nada_cambia()
        ' No port is opened here: values are set on the controls and written out directly. Fields
        ' left alone keep a new form's False or 0.
        Using f As frmPrincipal = NuevoFormulario()
            f.chkCTDserialPumpControl.Checked = True
            f.nudCTDserialSampleInterval.Value = 45
            f.nudCTDserialOutputFormat.Value = 2
            f.chkCTDserialOutputCond.Checked = True
            f.nudCTDserialCondUnits.Value = 1
            f.nudCTDserialPresUnit.Value = 1
            f.chkCTDserialOutputOx.Checked = True
            f.chkCTDserialOutputSV.Checked = True
            f.nudCTDserialSampleNumber.Value = 42
            Llamar(f, "CTDserial_Actualizar_Configuracion_CTD_Actual")
        End Using
        ' Read after the form is disposed. The fields not set above come out as False and 0, e.g.
        ' the temperature flag and its unit.
        Assert.Equal("True#45#2#False#0#True#1#False#1#True#0#False#True#False#42", File.ReadAllLines(Configuracion)(0))

        Using f As frmPrincipal = NuevoFormulario()
            Llamar(f, "CTDserial_LeerConfiguracion")
            ' Joining the controls in the file's field order gives back the same line, so each
            ' field is restored to its own control.
            Assert.Equal("True#45#2#False#0#True#1#False#1#True#0#False#True#False#42",
                         String.Join("#", f.chkCTDserialPumpControl.Checked, f.nudCTDserialSampleInterval.Value, f.nudCTDserialOutputFormat.Value, f.chkCTDserialOutputTemp.Checked,
                                     f.nudCTDserialTempUnit.Value, f.chkCTDserialOutputCond.Checked, f.nudCTDserialCondUnits.Value, f.chkCTDserialOutputPres.Checked, f.nudCTDserialPresUnit.Value,
                                     f.chkCTDserialOutputOx.Checked, f.nudCTDserialOxUnits.Value, f.chkCTDserialOutputSal.Checked, f.chkCTDserialOutputSV.Checked, f.chkCTDserialTxSampleNum.Checked,
                                     f.nudCTDserialSampleNumber.Value))
            Assert.Contains("-- Configuración recuperada correctamente desde fichero.", f.rtbxCTDSerialLog.Text)
        End Using

        ' Without the file, reading logs that there are no earlier settings and leaves the sample
        ' number at 0.
        File.Delete(Configuracion)
        Using f As frmPrincipal = NuevoFormulario()
            Llamar(f, "CTDserial_LeerConfiguracion")
            Assert.Contains("-- No existen configuraciones previas.", f.rtbxCTDSerialLog.Text)
            Assert.Equal(0D, f.nudCTDserialSampleNumber.Value)
        End Using
    End Sub

End Class
