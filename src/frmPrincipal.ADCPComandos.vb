Imports System.IO
Imports System.IO.Ports
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmPrincipal
    Inherits Form


    Private Delegate Sub Delegate_ADCP_Procesar_Trama(tramaIn As String)
    ''' <summary>
    ''' Handles one received frame, which may hold several commands, one per line. Calls from other
    ''' threads are marshalled to the UI thread with Invoke, which blocks the caller until every
    ''' line is handled. Commands must be separated by CR LF: a command that ends in a lone CR or LF
    ''' keeps that character and fails the exact-match tests below.
    ''' </summary>
    Private Sub ADCP_Procesar_Trama(tramaIn As String)

        Try

            'PROTEGEMOS EL ACCESO CRUZADO DE HILOS
            If Me.InvokeRequired Then
                Dim d As New Delegate_ADCP_Procesar_Trama(AddressOf ADCP_Procesar_Trama)
                Me.Invoke(d, New Object() {tramaIn})
            Else

                Dim CmParts As String() = Split(tramaIn, vbNewLine)

                Dim tramaOut As String = ""
                Dim procesado As Boolean = False

                ' The Int16 counter means a frame of more than 32768 lines throws an overflow
                ' exception. The catch below handles it and drops the whole frame.
                For i As Int16 = 0 To CmParts.Length - 1 Step 1

                    ' Empty lines, such as the one after the final CR LF, get no reply and are not
                    ' logged as unprocessed.
                    If CmParts(i).Length <> 0 Then

                        procesado = False

                        'SI ESTAMOS EN MODO COMANDO EL ADCP RESPONDE QUE ESTÄ DESPIERTO
                        If rbtnADCP_COMANDO.Checked = True And rbtnADCP_DORMIDO.Checked Then
                            ADCP_EnviarTramaSerial("Signature55 - NORTEK AS." & vbNewLine &
                                                   "Version 2211_1 (May 23 2019 07:15:57)" & vbNewLine &
                                                   "COMMAND MODE" & vbNewLine &
                                                   "OK" & vbNewLine)

                            rbtnADCP_DESPIERTO.Checked = True

                            ' Starts the timer that puts the simulated instrument back to sleep
                            ' after a spell with no commands.
                            tmrADCPdormido.Enabled = True

                            procesado = True
                        Else

                            If CmParts(i) = "ID" Then
                                procesado = True
                                ADCP_EnviarTramaSerial("""Signature55"",200070" & vbNewLine &
                                                       "OK" & vbNewLine)

                            End If

                            If CmParts(i) = "INQ" Then
                                procesado = True
                                ADCP_EnviarTramaSerial("0005" & vbNewLine &
                                                       "OK" & vbNewLine)
                            End If


                            ' MC leaves the instrument in command mode and awake, so the wake-up
                            ' banner above is not sent again until something selects the sleeping
                            ' state.
                            If CmParts(i) = "MC" Then
                                rbtnADCP_COMANDO.Checked = True
                                rbtnADCP_DESPIERTO.Checked = True

                                ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                procesado = True

                            End If

                            ' Outside command mode the clock request follows a fixed sequence. The
                            ' first GETCLOCKSTR gets CONFIRM and every later one gets ERROR. Any
                            ' other command resets the sequence in the Else branch below. This
                            ' test uses Contains, so any line holding the text counts.
                            If Not rbtnADCP_COMANDO.Checked AndAlso CmParts(i).Contains("GETCLOCKSTR") Then


                                If mvarPASO = 0 Then
                                    mvarPASO = 1
                                    ADCP_EnviarTramaSerial("CONFIRM" & vbNewLine &
                                                           "OK" & vbNewLine)
                                Else
                                    If mvarPASO > 0 Then

                                        ADCP_EnviarTramaSerial("ERROR" & vbNewLine &
                                                           "OK" & vbNewLine)

                                    End If

                                End If


                                procesado = True
                            Else
                                ' Every line that does not take the branch above resets the
                                ' sequence, so the next GETCLOCKSTR outside command mode gets
                                ' CONFIRM again.
                                mvarPASO = 0

                                ' The sleep timer is stopped while a command is handled. Further
                                ' down it is re-armed only in command mode. Outside command mode
                                ' it stays off after any command.
                                tmrADCPdormido.Enabled = False


                                ' Outside command mode this exact text was already taken by the
                                ' branch above, so here the clock reply comes from the
                                ' command-mode side of the test.
                                If CmParts(i) = "GETCLOCKSTR" Then

                                    Dim bGenError As Boolean = GenAleatorio_Entre(0, 100) > 50

                                    If rbtnADCP_COMANDO.Checked Or bGenError Then

                                        ' The clock goes out as a quoted "yyyy-MM-dd HH:mm:ss"
                                        ' string. This is not the dd-MM-yyyy layout shown on the
                                        ' form.
                                        ADCP_EnviarTramaSerial("""" & Format(mvarADCPclock, "yyyy-MM-dd HH:mm:ss") & """" & vbNewLine &
                                                               "OK" & vbNewLine)
                                    Else
                                        ADCP_EnviarTramaSerial("ERROR" & vbNewLine &
                                                               "OK" & vbNewLine)

                                    End If

                                    procesado = True
                                End If

                                If CmParts(i).Contains("SETCLOCKSTR,TIME=") Then
                                    ' The fields are read at fixed 1-based columns. This assumes
                                    ' the command starts in column 1 and the time is quoted:
                                    ' TIME="yyyy-MM-dd HH:mm:ss" puts the quote at column 18, the
                                    ' year at 19-22, the month at 24-25, the day at 27-28, the
                                    ' hour at 30-31, the minute at 33-34 and the second at 36-37.
                                    ' The stored clock is one second ahead of the value sent, so a
                                    ' time ending in :59 is kept as :00 of the next minute. A
                                    ' shorter or unquoted string fails to convert and the catch
                                    ' drops the rest of the frame.
                                    Dim dnewFecha As Date = New Date(Mid(CmParts(i), 19, 4), Mid(CmParts(i), 24, 2), Mid(CmParts(i), 27, 2), Mid(CmParts(i), 30, 2), Mid(CmParts(i), 33, 2), CInt(Mid(CmParts(i), 36, 2))).AddSeconds(1)

                                    ' The clock timer is stopped while the new time is stored and
                                    ' started again afterwards.
                                    tmrClock.Enabled = False

                                    Actualizar_Fecha_ADCP_enForm(dnewFecha)

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    AppendTextoenColor(rtbADCPLog, "lblADCPClock.Text : " & lblADCPClock.Text, Color.DarkOrange)

                                    tmrClock.Enabled = True

                                    procesado = True
                                End If

                                If CmParts(i) = "GETPLAN" Then
                                    '(I) Sampling interval in seconds hb: Mode (0 = Normal, 1 = Average, 2 = Burst)
                                    '[nb (bursts only)] hb (bursts only): Model (1 = Middle RS232/422, 2 = Middle RS485, 3 = InterOcean S4,
                                    '4 = Seabird, 5 = Paros, 6 = NMEA math) Default 5
                                    '[nb (bursts only)]

                                    '50,0,0,10,0.00,0,0,0.0,0,0.00,"",0,75,0 <cr>
                                    '60,0,0,10,35.6,1,1,1.0,360,2.50,"TEST",1,1,1 <cr>
                                    tramaOut = nudADCPIntervaloPromedio.Value & "," & IIf(chkADCPModoMedia.Checked, "1", "0") & ",0,0,10," & Format(nudADCPSalinidad.Value, "#0.0").ToString.Replace(",", ".") & IIf(chkADCPMedidaRafaga.Checked, ",1,", ",0,") & nudADCPIntervaloRafaga.Value & "," & nudADCPIntervaloProfundidad.Value & ",0.00,""" & txtADCPNombredelfichero.Text & """," & IIf(chkADCPHabilitarSalidaSerie.Checked, "1", "0") & ",75,0"

                                    ' The reply fields are comma separated, so the decimal
                                    ' separator is forced to a dot whatever the PC culture. With a
                                    ' comma culture, salinity 35.6 would otherwise go out as
                                    ' "35,6" and split into two fields. The "#0.0" format always
                                    ' gives one decimal place.
                                    ADCP_EnviarTramaSerial(tramaOut & vbNewLine &
                                                           "OK" & vbNewLine)
                                    procesado = True
                                End If
                                If CmParts(i) = "GETAVG" Then
                                    '(I) Number of cells nb: Cell size in m tb: Blanking distance m (5-20m) s : Coordinate system (ENU/XYZ/BEAM) dm: If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.
                                    '(I) Speed of sound m/s
                                    '[(I) If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.]
                                    '[(I) Electric Field m/s]
                                    '[(I) Salinity ppt]
                                    '[(I) Number of pings] n: Number of pings

                                    tramaOut = nudADCPNumeroCapas.Value & "," & nudADCPTamanyoCapa.Value.ToString.Replace(",", ".") & "," & nudADCPBlankingDistance.Value.ToString.Replace(",", ".") & ",""BEAM"",-6.0," & nudADCPIntervaloDeMedia.Value & ",0.000,5.00,3," & nudADCPIntervaloDeMedia.Value & ",3,0,0,""BROAD"",0,0,0,0.50,1.50,1"

                                    ' Cell size and blanking distance are sent with a dot as the
                                    ' decimal separator, as in GETPLAN. The averaging interval
                                    ' appears twice in the reply.
                                    ADCP_EnviarTramaSerial(tramaOut & vbNewLine &
                                                           "OK" & vbNewLine)
                                    procesado = True
                                End If
                                If CmParts(i) = "GETTMAVG" Then
                                    '(Telemetia) Telemetry data average (0 none, 1 Average), number of ping, output rate, averaging interval seconds, telemetry (0 off, 1 normal format, 2 compact format), coordinate system (ENU/XYZ), Output all cells Output cell index (1... NN), Output file (0 off, 1 on), Serial output (0 off, 1 normal format, 2 compact format)

                                    tramaOut = IIf(chkADCPTelemetriaPromediado.Checked, "1", "0") & ",1,1," & nudADCPDatosMediosTelemetria.Value & ",1,1,1,""ENU""," & IIf(chkADCPSalidaArchivo.Checked, "1,", "0,") & IIf(chkADCPSalidaSerial.Checked, "1,", "0,") & nudADCPFormatoDatos.Value & ",0,0,0"


                                    ' The order here fixes the indexes that SETTMAVG reads back,
                                    ' shifted by one for the command name: flag at 1, averaged
                                    ' data at 4, file output at 9, serial output at 10, format at
                                    ' 11.
                                    ADCP_EnviarTramaSerial(tramaOut & vbNewLine &
                                                           "OK" & vbNewLine)
                                    procesado = True
                                End If

                                If CmParts(i) = "GETPLAN1" Then
                                    '(I) Sampling interval in seconds hb: Mode (0 = Normal, 1 = Average, 2 = Burst)
                                    '[nb (bursts only)] hb (bursts only): Model (1 = Middle RS232/422, 2 = Middle RS485, 3 = InterOcean S4,
                                    '4 = Seabird, 5 = Paros, 6 = NMEA math) Default 5
                                    '[nb (bursts only)]

                                    '50,0,0,10,0.00,0,0,0.0,0,0.00,"",0,75,0 <cr>
                                    '60,0,0,10,35.6,1,1,1.0,360,2.50,"TEST",1,1,1 <cr>
                                    tramaOut = nudADCPIntervaloPromedioP1.Value & "," & IIf(chkADCPModoMediaP1.Checked, "1", "0") & ",0,0,10," & Format(nudADCPSalinidadP1.Value, "#0.0").ToString.Replace(",", ".") & IIf(chkADCPMedidaRafagaP1.Checked, ",1,", ",0,") & nudADCPIntervaloRafagaP1.Value & "," & nudADCPIntervaloProfundidadP1.Value & ",0.00,""" & txtADCPNombredelficheroP1.Text & """," & IIf(chkADCPHabilitarSalidaSerieP1.Checked, "1", "0") & ",55,0"

                                    ADCP_EnviarTramaSerial(tramaOut & vbNewLine &
                                                           "OK" & vbNewLine)
                                    procesado = True
                                End If
                                If CmParts(i) = "GETAVG1" Then
                                    '(I) Number of cells nb: Cell size in m tb: Blanking distance m (5-20m) s : Coordinate system (ENU/XYZ/BEAM) dm: If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.
                                    '(I) Speed of sound m/s
                                    '[(I) If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.]
                                    '[(I) Electric Field m/s]
                                    '[(I) Salinity ppt]
                                    '[(I) Number of pings] n: Number of pings

                                    tramaOut = nudADCPNumeroCapasP1.Value & "," & nudADCPTamanyoCapaP1.Value.ToString.Replace(",", ".") & "," & nudADCPBlankingDistanceP1.Value.ToString.Replace(",", ".") & ",""BEAM"",-6.0," & nudADCPIntervaloDeMediaP1.Value & ",0.000,5.00,3," & nudADCPIntervaloDeMediaP1.Value & ",3,0,0,""BROAD"",0,0,0,0.50,150.00,1"

                                    ADCP_EnviarTramaSerial(tramaOut & vbNewLine &
                                                           "OK" & vbNewLine)
                                    procesado = True
                                End If
                                If CmParts(i) = "GETTMAVG1" Then
                                    '(Telemetia) Telemetry data average (0 none, 1 Average), number of ping, output rate, averaging interval seconds, telemetry (0 off, 1 normal format, 2 compact format), coordinate system (ENU/XYZ), Output all cells Output cell index (1... NN), Output file (0 off, 1 on), Serial output (0 off, 1 normal format, 2 compact format)

                                    tramaOut = IIf(chkADCPTelemetriaPromediadoP1.Checked, "1", "0") & ",1,1," & nudADCPDatosMediosTelemetriaP1.Value & ",1,1,1,""ENU""," & IIf(chkADCPSalidaArchivoP1.Checked, "1,", "0,") & IIf(chkADCPSalidaSerialP1.Checked, "1,", "0,") & nudADCPFormatoDatosP1.Value & ",0,0,0"


                                    ADCP_EnviarTramaSerial(tramaOut & vbNewLine &
                                                           "OK" & vbNewLine)
                                    procesado = True
                                End If

                                If CmParts(i) = "GETALTERNATE" Then
                                    ' The last field is whatever is left of the sampling interval
                                    ' after the two averaging intervals and the idle time. For
                                    ' example 600 - 120 - 60 - 120 = 300. It is negative when
                                    ' those three together exceed the sampling interval.
                                    tramaOut = IIf(chkADCPHabilitarConfigAlternativa.Checked, "1,", "0,") & nudADCPIntervaloDeMedia.Value & "," & nudADCPidle.Value & "," & nudADCPIntervaloDeMediaP1.Value & "," & (nudADCPIntervaloPromedio.Value - nudADCPIntervaloDeMedia.Value - nudADCPidle.Value - nudADCPIntervaloDeMediaP1.Value)


                                    ADCP_EnviarTramaSerial(tramaOut & vbNewLine &
                                                           "OK" & vbNewLine)
                                    procesado = True
                                End If

                                ' The trailing comma in the match keeps SETPLAN apart from
                                ' SETPLAN1, because "SETPLAN1," does not contain "SETPLAN,". The
                                ' same holds for the other SET commands with a "1" form.
                                If CmParts(i).Contains("SETPLAN,") Then
                                    '(I) Sampling interval in seconds hb: Mode (0 = Normal, 1 = Average, 2 = Burst)
                                    '[nb (bursts only)] hb (bursts only): Model (1 = Middle RS232/422, 2 = Middle RS485, 3 = InterOcean S4,
                                    '4 = Seabird, 5 = Paros, 6 = NMEA math) Default 5
                                    '[nb (bursts only)]

                                    '50,0,0,10,0.00,0,0,0.0,0,0.00,"",0,75,0 <cr>
                                    '60,0,0,10,35.6,1,1,1.0,360,2.50,"TEST",1,1,1 <cr>

                                    Dim CmParts2 As String() = Split(CmParts(i), ",")


                                    ' A short frame is only logged here and parsing goes on.
                                    ' Indexing past the end then throws, and the catch drops this
                                    ' line and every later line in the frame without an OK.
                                    If CmParts2.Length < 15 Then
                                        AppendTextoenColor(rtbADCPLog, "Trama SETPLAN con parámetros insuficientes: " & CmParts(i), Color.Red)
                                    End If

                                    With nudADCPIntervaloPromedio
                                        ' Index 0 is the command name, so the indexes match
                                        ' GETPLAN's reply shifted by one: interval 1, mode 2,
                                        ' salinity 6, burst flag 7, burst interval 8, depth
                                        ' interval 9, file name 11, serial flag 12. A file name
                                        ' that holds a comma shifts every later field.
                                        .Value = CmParts2(1)
                                    End With

                                    chkADCPModoMedia.Checked = IIf(CInt(CmParts2(2)) = 1, True, False)


                                    With nudADCPSalinidad
                                        .Value = CorreccionDecimal(CmParts2(6))
                                    End With

                                    chkADCPMedidaRafaga.Checked = IIf(CmParts2(7) = 1, True, False)

                                    With nudADCPIntervaloRafaga
                                        .Value = CmParts2(8)
                                    End With

                                    With nudADCPIntervaloProfundidad
                                        .Value = CmParts2(9)
                                    End With

                                    With txtADCPNombredelfichero
                                        ' The quotes around the file name are removed, so GETPLAN
                                        ' can add them back without doubling them.
                                        .Text = CmParts2(11).Replace("""", "")
                                    End With

                                    chkADCPHabilitarSalidaSerie.Checked = IIf(CInt(CmParts2(12)) = 1, True, False)

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If

                                If CmParts(i).Contains("SETPLAN1,") Then
                                    '(I) Sampling interval in seconds hb: Mode (0 = Normal, 1 = Average, 2 = Burst)
                                    '[nb (bursts only)] hb (bursts only): Model (1 = Middle RS232/422, 2 = Middle RS485, 3 = InterOcean S4,
                                    '4 = Seabird, 5 = Paros, 6 = NMEA math) Default 5
                                    '[nb (bursts only)]

                                    '50,0,0,10,0.00,0,0,0.0,0,0.00,"",0,75,0 <cr>
                                    '60,0,0,10,35.6,1,1,1.0,360,2.50,"TEST",1,1,1 <cr>

                                    Dim CmParts2 As String() = Split(CmParts(i), ",")

                                    ' As with SETPLAN, a short frame is only logged and the
                                    ' indexing that follows decides whether the line succeeds.
                                    If CmParts2.Length < 15 Then
                                        AppendTextoenColor(rtbADCPLog, "Trama SETPLAN1 con parámetros insuficientes: " & CmParts(i), Color.Red)
                                    End If


                                    With nudADCPIntervaloPromedioP1
                                        .Value = CmParts2(1)
                                    End With

                                    chkADCPModoMediaP1.Checked = IIf(CInt(CmParts2(2)) = 1, True, False)


                                    With nudADCPSalinidadP1
                                        .Value = CorreccionDecimal(CmParts2(6))
                                    End With

                                    chkADCPMedidaRafagaP1.Checked = IIf(CmParts2(7) = 1, True, False)

                                    With nudADCPIntervaloRafagaP1
                                        .Value = CmParts2(8)
                                    End With

                                    With nudADCPIntervaloProfundidadP1
                                        .Value = CmParts2(9)
                                    End With

                                    With txtADCPNombredelficheroP1
                                        .Text = CmParts2(11).Replace("""", "")
                                    End With

                                    chkADCPHabilitarSalidaSerieP1.Checked = IIf(CInt(CmParts2(12)) = 1, True, False)

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If

                                If CmParts(i).Contains("SETAVG,") Then
                                    '(I) Number of cells nb: Cell size in m tb: Blanking distance m (5-20m) s : Coordinate system (ENU/XYZ/BEAM) dm: If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.
                                    '(I) Speed of sound m/s
                                    '[(I) If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.]
                                    '[(I) Electric Field m/s]
                                    '[(I) Salinity ppt]
                                    '[(I) Number of pings] n: Number of pings

                                    ' Fields read, with the name at index 0: cells 1, cell size 2,
                                    ' blanking 3, averaging interval 6. This matches GETAVG's
                                    ' reply order.
                                    Dim CmParts2 As String() = Split(CmParts(i), ",")

                                    If CmParts2.Length < 21 Then
                                        AppendTextoenColor(rtbADCPLog, "Trama SETAVG con parámetros insuficientes: " & CmParts(i), Color.Red)
                                    End If

                                    With nudADCPNumeroCapas
                                        .Value = CmParts2(1)
                                    End With

                                    With nudADCPTamanyoCapa
                                        .Value = CorreccionDecimal(CmParts2(2))
                                    End With

                                    With nudADCPIntervaloDeMedia
                                        .Value = CorreccionDecimal(CmParts2(6))
                                    End With

                                    With nudADCPBlankingDistance
                                        .Value = CorreccionDecimal(CmParts2(3))
                                    End With

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If


                                If CmParts(i).Contains("SETAVG1,") Then
                                    '(I) Number of cells nb: Cell size in m tb: Blanking distance m (5-20m) s : Coordinate system (ENU/XYZ/BEAM) dm: If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.
                                    '(I) Speed of sound m/s
                                    '[(I) If you need to have an explanation of this parameter, please look it up in the command description. Since there can be many different version of the firmware in the Signature55 we strongly advice to check before use.]
                                    '[(I) Electric Field m/s]
                                    '[(I) Salinity ppt]
                                    '[(I) Number of pings] n: Number of pings

                                    Dim CmParts2 As String() = Split(CmParts(i), ",")

                                    ' A short frame is only logged. Indexing past the end throws,
                                    ' and the catch drops the rest of the frame.
                                    If CmParts2.Length < 21 Then
                                        AppendTextoenColor(rtbADCPLog, "Trama SETAVG1 con parámetros insuficientes: " & CmParts(i), Color.Red)
                                    End If

                                    With nudADCPNumeroCapasP1
                                        .Value = CmParts2(1)
                                    End With

                                    With nudADCPTamanyoCapaP1
                                        .Value = CorreccionDecimal(CmParts2(2))
                                    End With

                                    With nudADCPIntervaloDeMediaP1
                                        .Value = CorreccionDecimal(CmParts2(6))
                                    End With

                                    With nudADCPBlankingDistanceP1
                                        .Value = CorreccionDecimal(CmParts2(3))
                                    End With

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If

                                If CmParts(i).Contains("SETTMAVG,") Then

                                    Dim CmParts2 As String() = Split(CmParts(i), ",")

                                    ' Only indexes 1, 4, 9, 10 and 11 are read. The rest of the
                                    ' GETTMAVG layout is fixed in the reply and ignored here.
                                    If CmParts2.Length < 12 Then
                                        AppendTextoenColor(rtbADCPLog, "Trama SETTMAVG con parámetros insuficientes: " & CmParts(i), Color.Red)
                                    End If

                                    chkADCPTelemetriaPromediado.Checked = IIf(CInt(CmParts2(1)) = 1, True, False)

                                    With nudADCPDatosMediosTelemetria
                                        .Value = CmParts2(4)
                                    End With

                                    chkADCPSalidaArchivo.Checked = IIf(CInt(CmParts2(9)) = 1, True, False)

                                    chkADCPSalidaSerial.Checked = IIf(CInt(CmParts2(10)) = 1, True, False)

                                    With nudADCPFormatoDatos
                                        .Value = CmParts2(11)
                                    End With

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If


                                If CmParts(i).Contains("SETTMAVG1,") Then

                                    Dim CmParts2 As String() = Split(CmParts(i), ",")

                                    If CmParts2.Length < 12 Then
                                        AppendTextoenColor(rtbADCPLog, "Trama SETTMAVG1 con parámetros insuficientes: " & CmParts(i), Color.Red)
                                    End If

                                    chkADCPTelemetriaPromediadoP1.Checked = IIf(CInt(CmParts2(1)) = 1, True, False)

                                    With nudADCPDatosMediosTelemetriaP1
                                        .Value = CmParts2(4)
                                    End With

                                    chkADCPSalidaArchivoP1.Checked = IIf(CInt(CmParts2(9)) = 1, True, False)

                                    chkADCPSalidaSerialP1.Checked = IIf(CInt(CmParts2(10)) = 1, True, False)

                                    With nudADCPFormatoDatosP1
                                        .Value = CmParts2(11)
                                    End With

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If

                                If CmParts(i).Contains("SETALTERNATE,") Then

                                    Dim CmParts2 As String() = Split(CmParts(i), ",")

                                    ' Field 5 goes to the idle time after plan 1. GETALTERNATE
                                    ' does not echo this value but reports a remainder computed
                                    ' from the other settings.
                                    If CmParts2.Length < 6 Then
                                        AppendTextoenColor(rtbADCPLog, "Trama SETALTERNATE con parámetros insuficientes: " & CmParts(i), Color.Red)
                                    End If

                                    chkADCPHabilitarConfigAlternativa.Checked = IIf(CInt(CmParts2(1)) = 1, True, False)

                                    With nudADCPIntervaloDeMedia
                                        .Value = CmParts2(2)
                                    End With

                                    With nudADCPidle
                                        .Value = CmParts2(3)
                                    End With

                                    With nudADCPIntervaloDeMediaP1
                                        .Value = CmParts2(4)
                                    End With

                                    With nudADCPidleP1
                                        .Value = CmParts2(5)
                                    End With

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If

                                ' Contains also matches longer lines that carry this text.
                                If CmParts(i).Contains("SAVE,ALL") Then
                                    ADCP_GuardarFicheroConfig()

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)

                                    procesado = True
                                End If

                                If CmParts(i) = "START" Then


                                    tmrADCPdormido.Enabled = False

                                    ' The sweep flag is cleared before the sweep thread starts,
                                    ' and the OK goes out before the first sweep data.
                                    mvarADCPStartBarrido = False

                                    rbtnADCP_START.Checked = True

                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)
                                    ADCP_IniciarThread_Barrido()
                                    procesado = True
                                End If

                                If CmParts(i).Contains("LISTFILES") Then
                                    ' The base name is the text before the first dot. An empty
                                    ' name falls back to a fixed placeholder, so the four file
                                    ' names are never bare extensions. Each name goes out on its
                                    ' own line, and a final OK ends the list.
                                    Dim nametmp As String = Split(txtADCPNombredelfichero.Text, ".")(0)

                                    If nametmp = "" Then
                                        nametmp = "sinnombretodavia"
                                    End If

                                    ADCP_EnviarTramaSerial(nametmp & ".deploy" & vbNewLine)
                                    ADCP_EnviarTramaSerial(nametmp & ".ad2cp" & vbNewLine)
                                    ADCP_EnviarTramaSerial(nametmp & ".hdr" & vbNewLine)
                                    ADCP_EnviarTramaSerial(nametmp & ".cfg" & vbNewLine)
                                    ADCP_EnviarTramaSerial("OK" & vbNewLine)
                                    procesado = True
                                End If

                                ' In command mode the sleep timer is re-armed after every line, so
                                ' the instrument falls asleep only after a quiet spell.
                                If rbtnADCP_COMANDO.Checked Then
                                    tmrADCPdormido.Enabled = True
                                End If


                                ' Unhandled lines are logged in the CTD log box, not in the ADCP
                                ' log box.
                                If Not procesado Then
                                    AppendTextoenColor(rtbxCTDlog, "==> NO SE HA PODIDO PROCESAR EL COMANDO (ADCP): " & CmParts(i), Color.DarkViolet)
                                End If

                            End If
                        End If

                    End If

                Next


            End If

        Catch ex As Exception

            ' Any exception abandons the remaining lines of the frame. Lines handled before it
            ' have already been answered.
            AppendTextoenColor(rtbADCPLog, "Error al inicial el proceso: " & Err.Description, Color.Red)

        End Try

    End Sub

    Private Delegate Sub Delegate_Actualizar_Fecha_ADCP_enForm(fechaIn As Date)
    ''' <summary>
    ''' Stores the simulated instrument clock and shows it on the form. It runs on the UI thread,
    ''' using Invoke when called from another thread.
    ''' </summary>
    Private Sub Actualizar_Fecha_ADCP_enForm(fechaIn As Date)

        'PROTEGEMOS EL ACCESO CRUZADO DE HILOS
        Try
            If Me.InvokeRequired Then
                Dim d As New Delegate_Actualizar_Fecha_ADCP_enForm(AddressOf Actualizar_Fecha_ADCP_enForm)
                Me.Invoke(d, New Object() {fechaIn})
            Else

                ' If an update is already flagged as running, the new time is dropped and the
                ' clock keeps its old value.
                If mvarActualizandoFechaADCP Then
                    Exit Sub
                End If

                mvarADCPclock = fechaIn

                ' The label uses day-first order. GETCLOCKSTR replies use the year-first format
                ' built from mvarADCPclock.
                lblADCPClock.Text = Format(fechaIn, "dd-MM-yyyy HH:mm:ss")
                lblADCPClock.Refresh()

                mvarActualizandoFechaADCP = False

            End If

        Catch ex As Exception
            ' The flag is cleared on failure as well, so a failed update does not block later
            ' ones.
            mvarActualizandoFechaADCP = False
        End Try

    End Sub

End Class
