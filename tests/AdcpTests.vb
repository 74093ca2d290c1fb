''' <summary>
''' ADCP tab: the commands of ADCP_Procesar_Trama, the sweeps after START, the configuration file,
''' the sleep timer and the clock buttons, driven from the host end of the serial port.
''' </summary>
Public Class AdcpTests

    ''' <summary>
    ''' Every reply the tests expect ends with this line, and each Preguntar call is passed it as
    ''' its second argument.
    ''' </summary>
    Private Const OK As String = "OK" & vbCrLf

    Public Sub New()
        ' xUnit builds a new instance of the class for each test, so this runs before every test,
        ' not once for the class.
        BorrarFicheros()
    End Sub

    ''' <summary>A form with the ADCP started on the pair's port, as a user starts it.</summary>
    Private Shared Function ADCPEnMarcha(par As ParSerie) As frmPrincipal
        Dim f As frmPrincipal = NuevoFormulario()
        Elegir(f, f.cmbADCPPuertos, f.cmbADCPConfiguracion, par.Puerto)
        ' The START click handler is called by name with Nothing for sender and event arguments.
        Llamar(f, "btnStartADCP_Click", Nothing, Nothing)
        Return f
    End Function

    Private Shared Function Lineas(texto As String) As String()
        ' Dropping empty entries means a trailing CRLF adds no empty element: "A" & vbCrLf & "B" &
        ' vbCrLf gives two lines, which the line counts below rely on.
        Return texto.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>The NMEA checksum: XOR of the characters between "$" and "*", as two hex digits.</summary>
    Private Shared Function SumaNMEA(linea As String) As String
        Dim suma As Integer = 0
        ' Skips the "$" at index 0 and stops before the first "*"; for "$AB*" the XOR is &H41 Xor
        ' &H42 = 3, written "03". A line with no "*" makes Substring throw
        ' ArgumentOutOfRangeException.
        For Each c As Char In linea.Substring(1, linea.IndexOf("*"c) - 1)
            suma = suma Xor AscW(c)
        Next
        Return suma.ToString("X2")
    End Function

    ''' <summary>The clock in a GETCLOCKSTR reply: "yyyy-MM-dd HH:mm:ss" between quotes.</summary>
    Private Shared Function Reloj(respuesta As String) As Date
        ' Element 1 of the split on the quote character is the text between the first two quotes;
        ' ParseExact throws FormatException if that text does not follow the pattern.
        Return Date.ParseExact(Split(respuesta, """")(1), "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function


    <Fact>
    Public Sub Los_comandos_responden_como_los_construye_el_codigo()
        Using par As New ParSerie(40), f As frmPrincipal = ADCPEnMarcha(par)
            ' The first line sent gets the wake-up banner ahead of its OK, so Contains is used
            ' instead of Equal.
            Assert.Contains("COMMAND MODE" & vbCrLf & OK, par.Preguntar("hola", OK))
            Assert.True(f.rbtnADCP_DESPIERTO.Checked)
            Assert.Equal("0005" & vbCrLf & OK, par.Preguntar("INQ", OK))
            Assert.Equal(OK, par.Preguntar("MC", OK))

            f.mvarADCPclock = New Date(2024, 3, 5, 6, 7, 8)
            Assert.Equal("""2024-03-05 06:07:08""" & vbCrLf & OK, par.Preguntar("GETCLOCKSTR", OK))
            Assert.Equal(OK, par.Preguntar("SETCLOCKSTR,TIME=""2025-12-31 23:59:59""", OK))
            ' The label is checked one second past the time sent, in day-month-year order.
            Assert.Equal("01-01-2026 00:00:00", f.lblADCPClock.Text)

            Dim ficheros As String = "{0}.deploy" & vbCrLf & "{0}.ad2cp" & vbCrLf & "{0}.hdr" & vbCrLf & "{0}.cfg" & vbCrLf & OK
            ' All four files share one base name: before the box is set here it is
            ' "sinnombretodavia", afterwards the box text with ".deploy" stripped.
            Assert.Equal(String.Format(ficheros, "sinnombretodavia"), par.Preguntar("LISTFILES", OK))
            f.txtADCPNombredelfichero.Text = "PERFIL.deploy"
            Assert.Equal(String.Format(ficheros, "PERFIL"), par.Preguntar("LISTFILES", OK))

            ' Sent without waiting for a reply; the complaint is looked for in the ADCP log.
            par.Escribir("SETPLAN,600,1" & vbCrLf)
            Assert.True(Esperar(Function() f.rtbADCPLog.Text.Contains("Trama SETPLAN con parámetros insuficientes: SETPLAN,600,1")))
            ' An unknown command is reported in the CTD log box, not the ADCP one.
            par.Escribir("FOO" & vbCrLf)
            Assert.True(Esperar(Function() f.rtbxCTDlog.Text.Contains("==> NO SE HA PODIDO PROCESAR EL COMANDO (ADCP): FOO")))
        End Using
    End Sub

    <Fact>
    Public Sub START_saca_los_barridos_de_los_dos_perfiles_cada_uno_a_su_intervalo()
        Using par As New ParSerie(41), f As frmPrincipal = ADCPEnMarcha(par)
            ' Profile 1 takes its cells and interval from the unsuffixed boxes (3 cells, 600 s)
            ' and profile 2 from the P1 boxes (2 cells, 900 s), as the checks below show.
            f.nudADCPNumeroCapas.Value = 3
            f.nudADCPIntervaloPromedio.Value = 600
            f.nudADCPNumeroCapasP1.Value = 2
            f.nudADCPIntervaloPromedioP1.Value = 900
            par.Preguntar("hola", OK)
            Dim inicio As Date = Now
            Assert.Equal(OK, par.Preguntar("START", OK))
            Assert.True(Esperar(Function() f.mvarADCPStartBarrido))
            Assert.True(f.rbtnADCP_START.Checked)
            ' START schedules the first sweep about 30 s ahead and the second about 100 s ahead,
            ' with 3 s of slack.
            Assert.InRange(f.mvarADCPclockBarrido1, inicio.AddSeconds(30), inicio.AddSeconds(33))
            Assert.InRange(f.mvarADCPclockBarrido2, inicio.AddSeconds(100), inicio.AddSeconds(103))

            ' Each profile's time is brought to now instead of waiting 30 s and 100 s for it.
            For Each perfil As Integer In {1, 2}
                Dim celdas As Integer = If(perfil = 1, 3, 2)
                par.Vaciar()
                If perfil = 1 Then f.mvarADCPclockBarrido1 = Now Else f.mvarADCPclockBarrido2 = Now
                ' A sweep is one $PNORI line, one $PNORS line and one $PNORC line per cell, so
                ' profile 1 needs 3 + 2 = 5 lines; the trailing CRLF check keeps a half-sent last
                ' line from being counted.
                Assert.True(Esperar(Function() par.Recibido.EndsWith(vbCrLf) AndAlso Lineas(par.Recibido).Length = celdas + 2, 5000))
                Dim tramas As String() = Lineas(par.Recibido)
                ' Field 4 of the header is the cell count of the profile just sent.
                Assert.StartsWith("$PNORI,4,Signature55200071,3," & celdas & ",", tramas(0))
                Assert.StartsWith("$PNORS,", tramas(1))
                For celda As Integer = 1 To celdas
                    ' Field 3 of each $PNORC line is its cell number, counted from 1.
                    Assert.Equal(celda.ToString(), Split(tramas(celda + 1), ",")(3))
                    Assert.StartsWith("$PNORC,", tramas(celda + 1))
                Next
            Next
            ' Each profile is rescheduled its own interval ahead of the moment it ran, hence the 5
            ' s window below the full interval.
            Assert.InRange(f.mvarADCPclockBarrido1, Now.AddSeconds(595), Now.AddSeconds(600))
            Assert.InRange(f.mvarADCPclockBarrido2, Now.AddSeconds(895), Now.AddSeconds(900))
            f.mvarADCPStartBarrido = False
        End Using
    End Sub

    <Fact>
    Public Sub SAVE_ALL_guarda_la_configuracion_y_el_siguiente_arranque_la_recupera_entera()
        Dim guardado As String
        Using par As New ParSerie(42), f As frmPrincipal = ADCPEnMarcha(par)
            ' Every saved control gets a value other than its default.
            For Each nombre As String In f.Controles_ADCP()
                ' Find searches nested containers; a name with no match would make (0) throw
                ' IndexOutOfRangeException.
                Dim control As Control = f.Controls.Find(nombre, True)(0)
                ' Numeric boxes go to their Maximum and check boxes are flipped; other control
                ' types keep their value.
                If TypeOf control Is NumericUpDown Then CType(control, NumericUpDown).Value = CType(control, NumericUpDown).Maximum
                If TypeOf control Is CheckBox Then CType(control, CheckBox).Checked = Not CType(control, CheckBox).Checked
            Next
            f.cmbADCPEstadoReposo.Text = "Cerrado"
            f.txtADCPNombredelfichero.Text = "PERFIL.deploy"
            f.txtADCPNombredelficheroP1.Text = "SOMERO.deploy"
            ' The snapshot comes from the form's own extraction method, so the comparison after
            ' reloading uses the same format.
            guardado = CStr(Llamar(f, "Extraer_LosValores_DeLosControles_DelFormulario", New Object() {f.Controles_ADCP()}))

            par.Preguntar("hola", OK)
            Assert.Equal(OK, par.Preguntar("SAVE,ALL", OK))
        End Using
        Assert.True(File.Exists(Path.Combine(Carpeta, "config_adcp.txt")))

        Using par As New ParSerie(43), f As frmPrincipal = ADCPEnMarcha(par)
            Llamar(f, "ADCP_LeerConfiguracion")
            ' The reloaded form must yield exactly the string captured before saving.
            Assert.Equal(guardado, Llamar(f, "Extraer_LosValores_DeLosControles_DelFormulario", New Object() {f.Controles_ADCP()}))
            Assert.Equal("SOMERO.deploy", f.txtADCPNombredelficheroP1.Text)
            par.Preguntar("hola", OK)
            ' GETPLAN1 now reports the restored P1 values, the P1 file name among them in quotes.
            Assert.Equal("65535,1,0,0,10,99.9,1,65535,255,0.00,""SOMERO.deploy"",1,55,0" & vbCrLf & OK, par.Preguntar("GETPLAN1", OK))
        End Using
    End Sub

    <Fact>
    Public Sub Los_botones_ponen_el_reloj_y_el_temporizador_de_reposo_duerme_al_ADCP()
        Using par As New ParSerie(44), f As frmPrincipal = ADCPEnMarcha(par)
            par.Preguntar("hola", OK)
            Pulsar(f.btnADCPMenos5min)
            ' The minus-5-minutes button sets the ADCP clock five minutes behind UTC; 3 s of slack
            ' covers the round trip.
            Assert.InRange(Reloj(par.Preguntar("GETCLOCKSTR", OK)), Date.UtcNow.AddMinutes(-5).AddSeconds(-3), Date.UtcNow.AddMinutes(-5))
            Pulsar(f.btnADCPHoraUTC)
            Assert.InRange(Reloj(par.Preguntar("GETCLOCKSTR", OK)), Date.UtcNow.AddSeconds(-3), Date.UtcNow)

            ' A quiet spell (300 ms here instead of 5 minutes) puts it back to sleep; the next line
            ' gets the wake-up banner again.
            Assert.True(f.tmrADCPdormido.Enabled)
            ' Shortening the interval lets the sleep timer fire within the 3 s the wait below
            ' allows.
            f.tmrADCPdormido.Interval = 300
            Assert.True(Esperar(Function() f.rbtnADCP_DORMIDO.Checked, 3000))
            Assert.True(f.rbtnADCP_COMANDO.Checked)
            Assert.Contains("COMMAND MODE" & vbCrLf & OK, par.Preguntar("GETCLOCKSTR", OK))
        End Using
    End Sub

    <Fact>
    Public Sub Cada_trama_del_barrido_lleva_su_checksum_NMEA_y_punto_decimal_con_cultura_de_coma()
        ' The test thread's culture is saved so the Finally can restore it even if the wait fails.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Using par As New ParSerie(45), f As frmPrincipal = ADCPEnMarcha(par)
            Try
                ' Spanish culture writes decimals with a comma; the frames must still carry 1.25
                ' and 2.75 with a point.
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
                f.nudADCPNumeroCapas.Value = 4
                f.nudADCPBlankingDistance.Value = 1.25D
                f.nudADCPTamanyoCapa.Value = 2.75D
                Llamar(f, "ADCP_GenerarBarrido", CByte(1))
                ' Profile 1 with 4 cells gives 4 + 2 = 6 lines.
                Assert.True(Esperar(Function() Lineas(par.Recibido).Length = 6 AndAlso par.Recibido.EndsWith(vbCrLf), 5000))
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = cultura
            End Try
            Dim tramas As String() = Lineas(par.Recibido)
            Assert.Equal("$PNORI,4,Signature55200071,3,4,1.25,2.75,0*" & SumaNMEA(tramas(0)), tramas(0))
            For Each trama As String In tramas
                Assert.Equal(SumaNMEA(trama), trama.Substring(trama.IndexOf("*"c) + 1))
            Next
            ' The split counts include the text after the last comma, checksum and all: 14 fields
            ' in $PNORS and 19 in each $PNORC line.
            Assert.Equal(14, Split(tramas(1), ",").Length)
            Assert.All(tramas.Skip(2), Sub(t) Assert.Equal(19, Split(t, ",").Length))
        End Using
    End Sub

    <Fact>
    Public Sub Fuera_del_modo_comando_GETCLOCKSTR_da_CONFIRM_luego_ERROR_y_otro_comando_lo_reinicia()
        Using par As New ParSerie(46), f As frmPrincipal = ADCPEnMarcha(par)
            par.Preguntar("hola", OK)
            par.Preguntar("START", OK)
            ' After START, the first GETCLOCKSTR is answered CONFIRM and its repeats ERROR.
            Assert.Equal("CONFIRM" & vbCrLf & OK, par.Preguntar("GETCLOCKSTR", OK))
            Assert.Equal("ERROR" & vbCrLf & OK, par.Preguntar("GETCLOCKSTR", OK))
            Assert.Equal("ERROR" & vbCrLf & OK, par.Preguntar("GETCLOCKSTR", OK))
            ' Another command, here INQ, is answered normally and resets that sequence, so the
            ' next GETCLOCKSTR gets CONFIRM again.
            Assert.Equal("0005" & vbCrLf & OK, par.Preguntar("INQ", OK))
            Assert.Equal("CONFIRM" & vbCrLf & OK, par.Preguntar("GETCLOCKSTR", OK))
            f.mvarADCPStartBarrido = False
        End Using
    End Sub

    <Fact>
    Public Sub Cada_SET_deja_sus_valores_en_las_cajas_y_el_GET_los_devuelve()
        Using par As New ParSerie(47), f As frmPrincipal = ADCPEnMarcha(par)
            par.Preguntar("hola", OK)
            Dim plan As String = "600,1,0,0,10,35.6,1,30,4,0.00,""PERFIL.deploy"",1,"
            Dim avg As String = "20,1.25,0.75,""BEAM"",-6.0,60,0.000,5.00,3,60,3,0,0,""BROAD"",0,0,0,0.50,"
            Dim tmavg As String = "1,1,1,30,1,1,1,""ENU"",1,1,2,0,0,0"
            ' The same fields go to the unsuffixed and to the "1" commands; only the last plan and
            ' average fields differ, and each GET must echo its SET unchanged.
            For Each uno As String In {"", "1"}
                Dim finPlan As String = If(uno = "", "75,0", "55,0")
                Dim finAvg As String = If(uno = "", "1.50,1", "150.00,1")
                Assert.Equal(OK, par.Preguntar("SETPLAN" & uno & "," & plan & finPlan, OK))
                Assert.Equal(plan & finPlan & vbCrLf & OK, par.Preguntar("GETPLAN" & uno, OK))
                Assert.Equal(OK, par.Preguntar("SETAVG" & uno & "," & avg & finAvg, OK))
                Assert.Equal(avg & finAvg & vbCrLf & OK, par.Preguntar("GETAVG" & uno, OK))
                Assert.Equal(OK, par.Preguntar("SETTMAVG" & uno & "," & tmavg, OK))
                Assert.Equal(tmavg & vbCrLf & OK, par.Preguntar("GETTMAVG" & uno, OK))
            Next
            ' The "1" pass fills the P1 boxes: the quoted file name from SETPLAN1 and the cell
            ' count 20 from the first SETAVG1 field.
            Assert.Equal("PERFIL.deploy", f.txtADCPNombredelficheroP1.Text)
            Assert.Equal(20D, f.nudADCPNumeroCapasP1.Value)

            ' GETALTERNATE answers what is left of the sampling interval: 600 - 50 - 120 - 90.
            Assert.Equal(OK, par.Preguntar("SETALTERNATE,1,50,120,90,30", OK))
            Assert.Equal("1,50,120,90,340" & vbCrLf & OK, par.Preguntar("GETALTERNATE", OK))
            ' The last SETALTERNATE field, 30, lands in the P1 idle box rather than in the reply.
            Assert.Equal(30D, f.nudADCPidleP1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub Con_255_celdas_cada_perfil_sale_entero_y_programa_su_siguiente_barrido()
        Using par As New ParSerie(48), f As frmPrincipal = ADCPEnMarcha(par)
            f.nudADCPNumeroCapas.Value = 255
            f.nudADCPNumeroCapasP1.Value = 255
            f.nudADCPIntervaloPromedio.Value = 600
            f.nudADCPIntervaloPromedioP1.Value = 900
            For Each perfil As Byte In {1, 2}
                par.Vaciar()
                Llamar(f, "ADCP_GenerarBarrido", perfil)
                ' 255 cells make 257 lines; 10 s are allowed for the larger sweep.
                Assert.True(Esperar(Function() Lineas(par.Recibido).Length = 257 AndAlso par.Recibido.EndsWith(vbCrLf), 10000))
                Assert.Equal("255", Split(Lineas(par.Recibido).Last(), ",")(3))
            Next
            Assert.InRange(f.mvarADCPclockBarrido1, Now.AddSeconds(590), Now.AddSeconds(600))
            Assert.InRange(f.mvarADCPclockBarrido2, Now.AddSeconds(890), Now.AddSeconds(900))
        End Using
    End Sub

End Class
