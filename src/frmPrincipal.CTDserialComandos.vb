' Acts as a simulated serial CTD instrument. A block of text from the COM port is split into
' command lines, and each line is matched by case-insensitive substring against command keywords.
' Matching handlers update the form controls and mvar fields, then echo the command and a reply
' back through CTDserial_EnviarTramaSerial. Status, settings and sample counts are read back from
' those same controls, and stored samples come from config_ctd_SD_serial.txt in the application
' folder, one tab-separated record per line. Calls from other threads are first moved onto the UI
' thread, because every handler touches controls.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Text
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "************ CTD Serial ***********"
    'PROCESAR TRAMAS DESDE EL PUERTO COM
    Private Delegate Sub Delegate_CTDserial_Procesar_Trama(ByVal tramaIn As String)
    ''' <summary>
    ''' Handles each line of one received block in order. The keyword blocks below are separate If
    ''' statements, so one line can match several of them, and each matching block sends its own
    ''' reply.
    ''' </summary>
    Private Sub CTDserial_Procesar_Trama(tramaIn As String)
        Try
            ' When called off the UI thread, the method re-runs itself synchronously on the UI
            ' thread with the same text, and this outer call does nothing else.
            If Me.InvokeRequired Then
                Dim d As New Delegate_CTDserial_Procesar_Trama(AddressOf CTDserial_Procesar_Trama)
                Me.Invoke(d, New Object() {tramaIn})
            Else

                'GENERAR ERROR ALEATORIO?
                Dim errorArtificial As Boolean = False

                'SEPARAR GRUPO DE TRAMAS RECIBIDAS
                Dim tramaSplited() As String = Split(tramaIn, vbCrLf)
                'RESPUESTA QUE SE FORMA PARA CADA TRAMA
                Dim respuesta As String = ""
                ' procesado records whether any block handled the current line. It is reset for
                ' each line and decides, at the end of the loop, whether the line is logged as
                ' unprocessed.
                Dim procesado As Boolean = False

                'BUCLE INTERCAMBIO TRAMAS CON CTD
                For i As Int16 = 0 To tramaSplited.Length - 1
                    procesado = False
                    'LAS TRAMAS VACÍA SE PROCUSA SOLO SI ES LA PRIMERA PARA ACTIVARLO
                    If tramaSplited(i).Length = 0 Then
                        ' Splitting on CRLF turns a block that starts with CRLF, or an empty
                        ' block, into an empty first element. That element is treated as a
                        ' wake-up: the reply is just trmExecuted and the awake checkbox is set.
                        ' Empty elements elsewhere, such as the one after a trailing CRLF, are
                        ' skipped without a reply.
                        If i = 0 Then
                            'ACTIVARLO
                            CTDserial_EnviarTramaSerial(trmExecuted + vbCrLf)
                            chkCTDserialDespierto.Checked = True
                            procesado = True
                        End If
                        ' Continue For also skips the unprocessed-command log, so skipped empty
                        ' lines never appear there.
                        Continue For
                    End If

                    ' The flag is cleared for each line. When it is set, the blocks below send
                    ' FAILED or IM RECEIVE errors instead of their normal reply.
                    errorArtificial = False

                    ' "DATETIME" alone would also match StartDateTime lines, so the inner tests
                    ' tell the three commands apart: a plain DateTime line must not contain
                    ' "START".
                    If InStr(UCase(tramaSplited(i)), "STARTDATETIME") > 0 Or InStr(UCase(tramaSplited(i)), "STARTLATER") > 0 Or InStr(UCase(tramaSplited(i)), "DATETIME") > 0 Then
                        If Not errorArtificial Then
                            'SINCRONIZAR RELOJ
                            If InStr(UCase(tramaSplited(i)), "DATETIME") > 0 And InStr(UCase(tramaSplited(i)), "START") = 0 Then
                                ' The text after the first "=" is read as fixed-width digits in
                                ' MMddyyyyHHmmss order: month at 0-1, day at 2-3, year at 4-7,
                                ' hour at 8-9, minute at 10-11 and second at 12-13. The substrings
                                ' are converted implicitly to the Integer arguments. A line
                                ' without "=", a value shorter than 14 characters or an impossible
                                ' date throws, and the Catch then ends the whole batch.
                                Dim clock As String = Split(tramaSplited(i), "=")(1)
                                mvarCTDserialclock = New DateTime(clock.Substring(4, 4), clock.Substring(0, 2), clock.Substring(2, 2), clock.Substring(8, 2), clock.Substring(10, 2), clock.Substring(12, 2))
                                lblCTDSerialClock.Text = Format(mvarCTDserialclock, "dd-MM-yyyy HH:mm:ss")
                                ' The reply echoes the command and then trmExecuted, each followed
                                ' by CRLF.
                                CTDserial_EnviarTramaSerial(tramaSplited(i) + vbCrLf + trmExecuted + vbCrLf)
                                procesado = True
                            End If

                            'START DATE TIME
                            If InStr(UCase(tramaSplited(i)), "STARTDATETIME") > 0 Then
                                Dim startDateTime As String = Split(tramaSplited(i), "=")(1)
                                ' Uses the same MMddyyyyHHmmss layout as the clock. The picker is
                                ' set first and its value is copied to mvarCTDSerialStartDateTime,
                                ' so both hold the start time before the first-sample calculation
                                ' runs.
                                dtpCTDserialStartDateTime.Value = New DateTime(startDateTime.Substring(4, 4), startDateTime.Substring(0, 2), startDateTime.Substring(2, 2), startDateTime.Substring(8, 2), startDateTime.Substring(10, 2), startDateTime.Substring(12, 2))
                                mvarCTDSerialStartDateTime = dtpCTDserialStartDateTime.Value
                                'CALCULAR EL PRIMER BARRIDO
                                CTDserial_Calcular_Primer_Barrido()
                                Dim newDate As String = Automatizar_Formato_Fecha(dtpCTDserialStartDateTime.Value, False)
                                ' Besides the echo, the reply carries a start dateTime line with
                                ' the start time formatted by Automatizar_Formato_Fecha.
                                CTDserial_EnviarTramaSerial(tramaSplited(i) + vbCrLf + "<start dateTime = " + newDate + "/>" + vbCrLf + trmExecuted + vbCrLf)
                                procesado = True
                            End If

                            'START LATER
                            If InStr(UCase(tramaSplited(i)), "STARTLATER") > 0 Then
                                ' StartLater takes no value and only flags the delayed start. The
                                ' time in its reply is whatever the picker already holds, for
                                ' example from an earlier StartDateTime.
                                chkCTDserialStartLater.Checked = True
                                mvarCTDSerialStartLater = True
                                'CALCULAR EL PRIMER BARRIDO
                                CTDserial_Calcular_Primer_Barrido()
                                Dim newDate As String = Automatizar_Formato_Fecha(dtpCTDserialStartDateTime.Value, False)
                                ' The reply comment states the start time and the current sample
                                ' interval in seconds, both read from the controls.
                                CTDserial_EnviarTramaSerial(tramaSplited(i) & vbCrLf & "<!--start logging at = " & newDate & ", sample interval = " & nudCTDserialSampleInterval.Value & " seconds-->" & vbCrLf & trmExecuted & vbCrLf)
                                procesado = True
                            End If
                        Else
                            ' On the error path the command is not applied. Two separate writes
                            ' send the FAILED error and a bare Executed line.
                            CTDserial_EnviarTramaSerial("ERROR type='FAILED' msg='No reply from remote device'/" + vbCrLf)
                            CTDserial_EnviarTramaSerial("Executed/" + vbCrLf)
                        End If
                    End If

                    ' Handles settings commands of the form KEY=value: each matching key below
                    ' copies the value after "=" into its control. Because the tests are
                    ' substrings, a line that contains several keys sets each of them.
                    If InStr(UCase(tramaSplited(i)), "SAMPLEINTERVAL") > 0 Or
                    InStr(UCase(tramaSplited(i)), "ADAPTIVEPUMPCONTROL") > 0 Or
                    InStr(UCase(tramaSplited(i)), "OUTPUTFORMAT") > 0 Or
                    InStr(UCase(tramaSplited(i)), "OUTPUTTEMP") > 0 Or
                    InStr(UCase(tramaSplited(i)), "SETTEMPUNITS") > 0 Or
                    InStr(UCase(tramaSplited(i)), "OUTPUTCOND") > 0 Or
                    InStr(UCase(tramaSplited(i)), "SETCONDUNITS") > 0 Or
                    InStr(UCase(tramaSplited(i)), "OUTPUTPRESS") > 0 Or
                    InStr(UCase(tramaSplited(i)), "SETPRESSUNITS") > 0 Or
                    InStr(UCase(tramaSplited(i)), "OUTPUTOX") > 0 Or
                    InStr(UCase(tramaSplited(i)), "SETOXUNITS") > 0 Or
                    InStr(UCase(tramaSplited(i)), "OUTPUTSAL") > 0 Or
                    InStr(UCase(tramaSplited(i)), "OUTPUTSV") > 0 Or
                    InStr(UCase(tramaSplited(i)), "TXSAMPLENUM") > 0 Then
                        If Not errorArtificial Then
                            If InStr(UCase(tramaSplited(i)), "SAMPLEINTERVAL") > 0 Then
                                ' Assigning the string to a NumericUpDown converts it implicitly.
                                ' A non-numeric value, or one outside the control's
                                ' Minimum/Maximum, throws and ends the batch. The first-sample
                                ' calculation is rerun after the interval changes.
                                nudCTDserialSampleInterval.Value = Split(tramaSplited(i), "=")(1)
                                CTDserial_Calcular_Primer_Barrido()
                                procesado = True
                            End If
                            ' A flag setting becomes True only for exactly "Y" after the "="; "y",
                            ' "N" or any other text gives False.
                            If InStr(UCase(tramaSplited(i)), "ADAPTIVEPUMPCONTROL") > 0 Then chkCTDserialPumpControl.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "OUTPUTFORMAT") > 0 Then nudCTDserialOutputFormat.Value = Split(tramaSplited(i), "=")(1) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "OUTPUTTEMP") > 0 Then chkCTDserialOutputTemp.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "SETTEMPUNITS") > 0 Then nudCTDserialTempUnit.Value = Split(tramaSplited(i), "=")(1) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "OUTPUTCOND") > 0 Then chkCTDserialOutputCond.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "SETCONDUNITS") > 0 Then nudCTDserialCondUnits.Value = Split(tramaSplited(i), "=")(1) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "OUTPUTPRESS") > 0 Then chkCTDserialOutputPres.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "SETPRESSUNITS") > 0 Then nudCTDserialPresUnit.Value = Split(tramaSplited(i), "=")(1) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "OUTPUTOX") > 0 Then chkCTDserialOutputOx.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "SETOXUNITS") > 0 Then nudCTDserialOxUnits.Value = Split(tramaSplited(i), "=")(1) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "OUTPUTSAL") > 0 Then chkCTDserialOutputSal.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "OUTPUTSV") > 0 Then chkCTDserialOutputSV.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            If InStr(UCase(tramaSplited(i)), "TXSAMPLENUM") > 0 Then chkCTDserialTxSampleNum.Checked = IIf(Split(tramaSplited(i), "=")(1) = "Y", True, False) : procesado = True
                            ' Settings commands are acknowledged by echoing the line plus an empty
                            ' line, with no trmExecuted.
                            CTDserial_EnviarTramaSerial(tramaSplited(i) + vbCrLf + vbCrLf)
                        Else
                            CTDserial_EnviarTramaSerial("ERROR type='FAILED' msg='No reply from remote device'/" + vbCrLf + "Executed/" + vbCrLf)
                        End If
                        ' Runs for every settings line, including the error path, so the current
                        ' configuration is refreshed from the controls after each one.
                        CTDserial_Actualizar_Configuracion_CTD_Actual()
                    End If

                    'DS?
                    If InStr(UCase(tramaSplited(i)), "DS") > 0 And tramaSplited(i).Length = 2 Then
                        ' DS is recognised only when the line is exactly those two letters, in any
                        ' case.
                        respuesta = tramaSplited(i) + vbCrLf
                        ' The header date is the simulated clock last set by DateTime, not the PC
                        ' clock.
                        respuesta += "SBE37SMP-ODO-RS232 v6.1.2  SERIAL NO. 55555  " + Automatizar_Formato_Fecha(mvarCTDserialclock, False) + vbCrLf
                        ' Both voltages are random values between 8 and 15 on every request, so
                        ' repeated status replies differ.
                        respuesta += "vMain = " + FormatoNumero(GenAleatorio_Entre(8, 15), 2, 5) + ", Vlith = " + FormatoNumero(GenAleatorio_Entre(8, 15), 2, 5) + vbCrLf
                        ' The sample counter is clamped at zero because the control can hold -1.
                        ' Free space is 399457 minus that count; for example, 120 samples give
                        ' free = 399337.
                        respuesta &= "samplenumber = " & Math.Max(0D, nudCTDserialSampleNumber.Value) & ", free = " & 399457D - Math.Max(0D, nudCTDserialSampleNumber.Value) & vbCrLf
                        ' When powered on, StartLater takes priority over the started flag and
                        ' reports the time held in dtpCTDSerialSiguienteTomaDeMuestras. Powered on
                        ' with neither flag gives no status line. Powered off reports a stop
                        ' command.
                        If chkCTDSerialEncendido.Checked Then
                            If chkCTDserialStartLater.Checked Then
                                respuesta += "not logging, waiting to start at " + Automatizar_Formato_Fecha(dtpCTDSerialSiguienteTomaDeMuestras.Value, False) + vbCrLf
                            ElseIf mvarCTDSerialComenzadoTomaMuestras Then
                                respuesta += "logging data" + vbCrLf
                            End If
                        Else
                            respuesta += "not logging, stop command" + vbCrLf
                        End If
                        respuesta &= "sample interval = " & nudCTDserialSampleInterval.Value & " seconds" & vbCrLf
                        ' Units come from the control values: 0 selects the first option and any
                        ' other value the second. Conductivity is the exception, where 0, 1 and
                        ' anything else give S/m, mS/cm and µS/cm.
                        respuesta = respuesta & "data format = " & IIf(nudCTDserialOutputFormat.Value = 0, "Raw", "converted engineering") & vbCrLf
                        respuesta = respuesta & "output temperature, " & IIf(nudCTDserialTempUnit.Value = 0, "Celsius", "Fahrenheit") & vbCrLf
                        respuesta = respuesta & "output conductivity, " & IIf(nudCTDserialCondUnits.Value = 0, "S/m", IIf(nudCTDserialCondUnits.Value = 1, "mS/cm", "µS/cm")) & vbCrLf
                        respuesta = respuesta & "output pressure, " & IIf(nudCTDserialPresUnit.Value = 0, "Decibar", "Psi") & vbCrLf
                        respuesta = respuesta & "output oxygen, " & IIf(nudCTDserialOxUnits.Value = 0, "ml/L", "mg/L") & vbCrLf
                        ' The lines from here to nTau are fixed text, except for the random
                        ' minimum conductivity frequency between 3000 and 3400.
                        respuesta += "output salinity, PSU" + vbCrLf
                        respuesta += "output sound velocity, m/s" + vbCrLf
                        respuesta += "transmit real time data = no" + vbCrLf
                        respuesta += "sync mode = no" + vbCrLf
                        respuesta += "minimum conductivity frequency = " + FormatoNumero(GenAleatorio_Entre(3000, 3400), 2, 0) + vbCrLf
                        respuesta += "adaptive pump control enabled" + vbCrLf
                        respuesta += "nTau = 7.0" + vbCrLf
                        respuesta += trmExecuted + vbCrLf
                        If errorArtificial = False Then
                            CTDserial_EnviarTramaSerial(respuesta)
                        Else
                            ' On the error path the finished reply is passed to
                            ' Generar_Errores_Artificiales. The count it returns is reported in an
                            ' IM RECEIVE error, appended after trmRemoteReply and followed by
                            ' another trmExecuted.
                            Dim faltantes As Integer = Generar_Errores_Artificiales(respuesta)
                            respuesta += trmRemoteReply + vbCrLf
                            respuesta &= "<ERROR type='IM RECEIVE' msg='" & faltantes & " invalid characters received'/>" & vbCrLf
                            respuesta += trmExecuted + vbCrLf
                            CTDserial_EnviarTramaSerial(respuesta)
                        End If
                        procesado = True
                    End If

                    'STOP
                    If InStr(UCase(tramaSplited(i)), "STOP") > 0 Then
                        ' Any line containing STOP anywhere matches, not only a bare STOP.
                        ' Stopping powers off and clears the start-later state. It also sets the
                        ' picker, next-sample and start fields to one fixed past placeholder date,
                        ' then refreshes the configuration before replying.
                        If Not errorArtificial Then
                            chkCTDSerialEncendido.Checked = False
                            chkCTDSerialEncendido.ForeColor = Color.Red
                            chkCTDserialStartLater.Checked = False
                            dtpCTDserialStartDateTime.Value = CDate("01/01/1999 00:00:00")
                            mvarCTDSerialProxMuestra = CDate("01/01/1999 00:00:00")
                            mvarCTDSerialStartDateTime = CDate("01/01/1999 00:00:00")
                            mvarCTDSerialStartLater = False
                            mvarCTDSerialEncendido = False
                            CTDserial_Actualizar_Configuracion_CTD_Actual()
                            CTDserial_EnviarTramaSerial(tramaSplited(i) + vbCrLf + "<!--logging stopped-->" + vbCrLf + trmExecuted + vbCrLf)
                        Else
                            CTDserial_EnviarTramaSerial("ERROR type='FAILED' msg='No reply from remote device'/" + vbCrLf + trmExecuted + vbCrLf)
                        End If
                        procesado = True
                    End If

                    'AUN HAY MUESTRAS SIN DESCARGAR EN LA SD?
                    If InStr(UCase(tramaSplited(i)), "SL") > 0 And tramaSplited(i).Length = 2 And nudCTDserialSampleNumber.Value > 0 Then
                        ' SL needs exactly two letters and at least one recorded sample. With the
                        ' counter at zero or below, the line falls through to the unprocessed log.
                        Dim archivoCTDserialSD As String = My.Application.Info.DirectoryPath + "\config_ctd_SD_serial.txt"
                        If IO.File.Exists(archivoCTDserialSD) Then
                            Dim listaMuestrasCTDSerialSD() As String = System.IO.File.ReadAllLines(archivoCTDserialSD, System.Text.Encoding.UTF8)
                            ' The reply sends the third tab-separated field of the file's last
                            ' line. An empty file, or a last line with fewer than three fields,
                            ' throws and ends the batch.
                            Dim muestra As String = listaMuestrasCTDSerialSD(listaMuestrasCTDSerialSD.Length - 1)
                            respuesta = tramaSplited(i) + vbCrLf
                            respuesta += Split(muestra, vbTab)(2) + vbCrLf
                            respuesta += trmExecuted + vbCrLf
                            If Not errorArtificial Then
                                CTDserial_EnviarTramaSerial(respuesta)
                            Else
                                Dim faltantes As Integer = Generar_Errores_Artificiales(respuesta)
                                respuesta += trmRemoteReply + vbCrLf
                                respuesta &= "<ERROR type='IM RECEIVE' msg='" & faltantes & " invalid characters received'/>" & vbCrLf
                                respuesta += trmExecuted + vbCrLf
                                CTDserial_EnviarTramaSerial(respuesta)
                            End If
                            procesado = True
                        Else
                            ' A missing file is only logged here. procesado stays False, so the
                            ' line is also reported as unprocessed in rtbxCTDlog.
                            AppendTextoenColor(rtbxCTDSerialLog, "No hay ninguna trama en la tarjeta SD del CTD serial.", Color.Red)
                        End If
                    End If

                    'DESCARGAR MUESTRAS ANTERIORES
                    If tramaSplited(i).Length = 15 Then
                        ' DD commands are exactly 15 characters: "DD", a six-digit first sample
                        ' number at 2-7, one separator at 8 that is never checked, and a six-digit
                        ' last sample number at 9-14. For example, "DD000010,000020" requests
                        ' samples 10 to 20.
                        If nudCTDserialSampleNumber.Value > -1 Then
                            If UCase(tramaSplited(i).Substring(0, 2)) = "DD" Then
                                'SOLO SE PUEDE MOSTRAR MUESTRAS ANTERIORES SI NO ESTAMOS ADQUIRIENDO
                                If chkCTDSerialEncendido.Checked Then
                                    AppendTextoenColor(rtbxCTDSerialLog, "Los CTD deben estar parados para solicitar muestras anteriores.", Color.Red)
                                    ' Exit For abandons this line and every later line of the
                                    ' batch, and none of them is logged as unprocessed.
                                    Exit For
                                Else
                                    If Not chkCTDSerialEncendido.Checked Then
                                        Dim archivoCTDserialSD As String = My.Application.Info.DirectoryPath + "\config_ctd_SD_serial.txt"
                                        If IO.File.Exists(archivoCTDserialSD) Then
                                            ' The conversion is implicit, so non-digit characters
                                            ' in either number field throw and end the batch.
                                            Dim minMu As Integer = tramaSplited(i).Substring(2, 6)
                                            Dim maxMu As Integer = tramaSplited(i).Substring(9, 6)
                                            ' The range must be strictly ascending and end at or
                                            ' below the recorded sample count, otherwise nothing
                                            ' is sent and the line is logged as unprocessed. With
                                            ' 15 samples recorded, "DD000010,000020" is rejected
                                            ' because 20 exceeds 15.
                                            If minMu < maxMu And maxMu <= nudCTDserialSampleNumber.Value Then
                                                respuesta = tramaSplited(i) + vbCrLf
                                                respuesta &= "start sample number = " & minMu & vbCrLf
                                                Dim listaMuestrasCTDSerialSD() As String = System.IO.File.ReadAllLines(archivoCTDserialSD, System.Text.Encoding.UTF8)
                                                Dim tiempoInicioMuestras As New DateTime
                                                Dim partesFecha As String() = {}
                                                ' Every non-empty file line is scanned: field 0 is
                                                ' the sample number, field 1 the date and field 2
                                                ' the data. Matching records are sent in file order,
                                                ' not sorted by number.
                                                For h As Integer = 0 To listaMuestrasCTDSerialSD.Length - 1
                                                    If listaMuestrasCTDSerialSD(h) <> "" Then
                                                        If CInt(Split(listaMuestrasCTDSerialSD(h), vbTab)(0)) >= minMu And CInt(Split(listaMuestrasCTDSerialSD(h), vbTab)(0)) <= maxMu Then
                                                            'START TIME
                                                            If Split(listaMuestrasCTDSerialSD(h), vbTab)(0) = minMu Then
                                                                ' Only the record whose number equals the first
                                                                ' requested one adds the start time line. If that
                                                                ' number is absent from the file, the reply has no
                                                                ' start time.
                                                                partesFecha = Split(Split(listaMuestrasCTDSerialSD(h), vbTab)(1), "-")
                                                                ' The date field holds year, month, day, hour,
                                                                ' minute and second, separated by hyphens, in that
                                                                ' order.
                                                                tiempoInicioMuestras = New DateTime(partesFecha(0), partesFecha(1), partesFecha(2), partesFecha(3), partesFecha(4), partesFecha(5))
                                                                respuesta += "start time = " + Automatizar_Formato_Fecha(tiempoInicioMuestras, False) + vbCrLf + vbCrLf
                                                            End If
                                                            'DATOS
                                                            Dim datosMuestra As String = Split(listaMuestrasCTDSerialSD(h), vbTab)(2)
                                                            ' The data is cut just before its last comma, which
                                                            ' drops the final field. For "a,b,c" the last comma
                                                            ' is at position 4, so Mid keeps 3 characters,
                                                            ' "a,b". Data with no comma gives a length of -1,
                                                            ' which Mid rejects with an exception that ends the
                                                            ' batch.
                                                            Dim largoDatos As Integer = InStrRev(datosMuestra, ",") - 1
                                                            datosMuestra = Mid(datosMuestra, 1, largoDatos)
                                                            respuesta += datosMuestra + vbCrLf
                                                        End If
                                                    End If
                                                Next
                                                respuesta += trmExecuted + vbCrLf
                                                If Not errorArtificial Then
                                                    CTDserial_EnviarTramaSerial(respuesta)
                                                Else
                                                    Dim faltantes As Integer = Generar_Errores_Artificiales(respuesta)
                                                    respuesta += trmRemoteReply + vbCrLf
                                                    respuesta &= "<ERROR type='IM RECEIVE' msg='" & faltantes & " invalid characters received'/>" & vbCrLf
                                                    respuesta += trmExecuted + vbCrLf
                                                    CTDserial_EnviarTramaSerial(respuesta)
                                                End If
                                                procesado = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Unhandled lines go to rtbxCTDlog, while the handlers above write their
                    ' messages to rtbxCTDSerialLog.
                    If Not procesado Then AppendTextoenColor(rtbxCTDlog, "==> NO SE HA PODIDO PROCESAR EL COMANDO (CTD SERIAL): " + tramaSplited(i), Color.DarkViolet)
                Next
            End If

        Catch ex As Exception
            ' The Catch wraps the whole loop, so an exception on one line drops every remaining
            ' line of the batch without replies.
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " + Err.Description, Color.Red)
        End Try
    End Sub


#End Region

End Class
