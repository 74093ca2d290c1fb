' Manages the form's serial CTD sampling. It restores and saves a '#'-separated settings line,
' arms a first sampling time, and, when the checks on mvarCTDserialclock pass, appends a generated
' sample line to a text file and moves the next-sample time forward by the configured interval.
' Shared fields carry the state between these steps: mvarInfoCTDserial holds the settings line,
' mvarCTDSerialProxMuestra the next due time, and mvarCTDSerialComenzadoTomaMuestras marks a
' sample being taken. The expected order is to read the configuration, arm with
' CTDserial_Calcular_Primer_Barrido, and then call CTDserial_Realizar_Recogida_Muestras
' repeatedly. The remaining handlers clear a log, convert bytes to floats, set the ADCP clock, and
' close ports and dispose the form.
Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private Sub CTDserial_Guardar_Muestra_enSD()
        Try
            ' The counter is incremented before the line is built, so the stored number is the new
            ' one. If the increment goes past the control's Maximum, the exception skips
            ' everything below. No line is written and the schedule does not advance.
            nudCTDserialSampleNumber.Value += 1
            Dim Trama As String = ""
            Trama &= nudCTDserialSampleNumber.Value & vbTab
            ' The timestamp is the scheduled sample time from the picker, not the clock time at
            ' which the check fired.
            Trama &= dtpCTDSerialSiguienteTomaDeMuestras.Value.ToString("yyyy-MM-dd-HH-mm-ss") & vbTab
            ' Six comma-separated values follow, each produced by GenAleatorio_Entre within the
            ' bounds given and formatted by FormatoNumero. The sample number closes the line, so
            ' it appears at both ends.
            Trama &= FormatoNumero(GenAleatorio_Entre(-20D, 50D), 4, 10) & ","
            Trama &= FormatoNumero(GenAleatorio_Entre(0D, 100D), 4, 9) & ","
            Trama &= FormatoNumero(GenAleatorio_Entre(0D, 655.35D), 3, 9) & ","
            Trama &= FormatoNumero(GenAleatorio_Entre(0D, 65.535D), 3, 7) & ","
            Trama &= FormatoNumero(GenAleatorio_Entre(0D, 100D), 4, 9) & ","
            Trama &= FormatoNumero(GenAleatorio_Entre(1000D, 2000D), 3, 9) & ", "
            Trama &= Automatizar_Formato_Fecha(dtpCTDSerialSiguienteTomaDeMuestras.Value, True) & ", "
            Trama &= nudCTDserialSampleNumber.Value


            ' Moves the schedule forward by the interval in seconds. For example, a 10:00:00
            ' sample with an interval of 60 makes the next due time 10:01:00. The field copy is
            ' what CTDserial_Realizar_Recogida_Muestras compares against.
            dtpCTDSerialSiguienteTomaDeMuestras.Value = dtpCTDSerialSiguienteTomaDeMuestras.Value.AddSeconds(nudCTDserialSampleInterval.Value)
            mvarCTDSerialProxMuestra = dtpCTDSerialSiguienteTomaDeMuestras.Value

            ' Clears the in-progress flag that the caller set, so the next due time can fire.
            mvarCTDSerialComenzadoTomaMuestras = False

            Dim Ruta As String = My.Application.Info.DirectoryPath & "\" & "config_ctd_SD_serial.txt"
            ' Opens in append mode (True), so each sample adds one line to the same file.
            Using file As StreamWriter = New StreamWriter(Ruta, True, System.Text.Encoding.UTF8)
                file.WriteLine(Trama)
                file.Close()
            End Using

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub CTDserial_EnviarTramaSerial(ByVal trama As String)
        Try
            ' The frame is logged before the write, so it still shows in the log if Write throws.
            ' SerialPort.Write(String) sends the text without adding a newline.
            AppendTextoenColor(rtbxCTDSerialLog, trama, Color.DarkBlue)
            SerialCTDserial.Write(trama)
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub CTDserial_Calcular_Primer_Barrido()
        Try

            ' Arming happens only when all three checks pass: a start year after 1999, "start
            ' later" checked, and an interval above 5 seconds. With an interval of exactly 5,
            ' nothing changes.
            If dtpCTDserialStartDateTime.Value.Year > 1999 Then 'Chequear Fecha de Puesta en Marcha Mayor/Igual a 01/01/2000
                If chkCTDserialStartLater.Checked Then 'No hay que realizar ningún muestreo inicial
                    If nudCTDserialSampleInterval.Value > 5 Then 'Chequear Frecuencia Mayor a 5 Segundos
                        chkCTDSerialEncendido.Checked = True
                        chkCTDSerialEncendido.ForeColor = Color.ForestGreen
                        mvarCTDSerialEncendido = True
                        ' The first due time is the chosen start time itself. The picker and the
                        ' field are set to the same value so that display and scheduler agree.
                        dtpCTDSerialSiguienteTomaDeMuestras.Value = dtpCTDserialStartDateTime.Value
                        mvarCTDSerialProxMuestra = dtpCTDserialStartDateTime.Value
                        mvarCTDSerialComenzadoTomaMuestras = False
                    End If
                End If
            End If
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub CTDserial_LeerConfiguracion()

        Try

            Dim rutaFichero As String = My.Application.Info.DirectoryPath & "\" & "config_ctd_serial.txt"

            ' A missing file leaves the controls as they are and only logs a notice.
            If Not File.Exists(rutaFichero) Then
                AppendTextoenColor(rtbxCTDSerialLog, "-- No existen configuraciones previas.", Color.Red)
                Exit Sub
            End If

            CTDserial_Leer_Fichero_Configuracion(rutaFichero)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CTDserial_Leer_Fichero_Configuracion(ByVal Ruta As String)
        Try
            ' Only the first line is used. An empty file makes the index fail, and the outer Catch
            ' logs the error.
            mvarInfoCTDserial = File.ReadAllLines(Ruta, System.Text.Encoding.UTF8)(0)

            If IsNothing(mvarInfoCTDserial) Then Exit Sub

            If InStr(mvarInfoCTDserial, "#") > 0 Then
                ' The fields must come in the order CTDserial_Actualizar_Configuracion_CTD_Actual
                ' writes them: 15 values, index 0 to 14. Strings such as "True" or "30" are
                ' converted implicitly to Boolean or Decimal.
                Dim campos() As String = Split(mvarInfoCTDserial, "#")

                ' A bad or missing field throws here and is swallowed. Controls set before it keep
                ' their new values, and the rest keep their old ones.
                Try
                    chkCTDserialPumpControl.Checked = campos(0)
                    nudCTDserialSampleInterval.Value = campos(1)
                    nudCTDserialOutputFormat.Value = campos(2)
                    chkCTDserialOutputTemp.Checked = campos(3)
                    nudCTDserialTempUnit.Value = campos(4)
                    chkCTDserialOutputCond.Checked = campos(5)
                    nudCTDserialCondUnits.Value = campos(6)
                    chkCTDserialOutputPres.Checked = campos(7)
                    nudCTDserialPresUnit.Value = campos(8)
                    chkCTDserialOutputOx.Checked = campos(9)
                    nudCTDserialOxUnits.Value = campos(10)
                    chkCTDserialOutputSal.Checked = campos(11)
                    chkCTDserialOutputSV.Checked = campos(12)
                    chkCTDserialTxSampleNum.Checked = campos(13)
                    nudCTDserialSampleNumber.Value = campos(14)
                Catch ex As Exception

                End Try
            Else
                ' A line with no '#' resets every control to False or 0.
                chkCTDserialPumpControl.Checked = False
                nudCTDserialSampleInterval.Value = 0
                nudCTDserialOutputFormat.Value = 0
                chkCTDserialOutputTemp.Checked = False
                nudCTDserialTempUnit.Value = 0
                chkCTDserialOutputCond.Checked = False
                nudCTDserialCondUnits.Value = 0
                chkCTDserialOutputPres.Checked = False
                nudCTDserialPresUnit.Value = 0
                chkCTDserialOutputOx.Checked = False
                nudCTDserialOxUnits.Value = 0
                chkCTDserialOutputSal.Checked = False
                chkCTDserialOutputSV.Checked = False
                chkCTDserialTxSampleNum.Checked = False
                nudCTDserialSampleNumber.Value = 0
            End If
            ' This message is logged whenever the outer Catch is not reached, including after a
            ' field error swallowed above.
            AppendTextoenColor(rtbxCTDSerialLog, "-- Configuración recuperada correctamente desde fichero.", Color.Red)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            AppendTextoenColor(rtbxCTDSerialLog, "Ha ocurrido un error leyendo el fichero de configuración." & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub CTDserial_GuardarFicheroConfig()
        Try
            ' A Nothing value becomes an empty string, so the file still gets a blank line.
            If IsNothing(mvarInfoCTDserial) Then mvarInfoCTDserial = ""

            Dim Ruta As String = My.Application.Info.DirectoryPath & "\" & "config_ctd_serial.txt"

            ' False means overwrite, so the file only ever holds the latest settings line.
            Using escritor As StreamWriter = New StreamWriter(Ruta, False, System.Text.Encoding.UTF8)
                escritor.WriteLine(mvarInfoCTDserial)
                escritor.Close()

                If File.Exists(Ruta) = True Then
                    Me.Cursor = Cursors.Default
                    AppendTextoenColor(rtbxCTDSerialLog, "CONFIGURACIÓN GUARDADA EN MEMORIA DE FORMA CORRECTA (CTD SERIAL).", Color.DarkGreen)

                Else
                    Me.Cursor = Cursors.Default
                    AppendTextoenColor(rtbxCTDSerialLog, "CONFIGURACIÓN GUARDADA EN MEMORIA ERROR  (CTD SERIAL).", Color.Red)

                End If
            End Using
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al guardar configuración (CTD serial): " & Err.Description, Color.Red)
        End Try

    End Sub

    Private Sub CTDserial_Actualizar_Configuracion_CTD_Actual()
        Try

            ' Writes the 15 fields in the order CTDserial_Leer_Fichero_Configuracion reads them.
            ' It includes the sample counter, so numbering continues after a restart.
            mvarInfoCTDserial = chkCTDserialPumpControl.Checked & "#" & nudCTDserialSampleInterval.Value & "#" & nudCTDserialOutputFormat.Value & "#" & chkCTDserialOutputTemp.Checked & "#" & nudCTDserialTempUnit.Value & "#" & chkCTDserialOutputCond.Checked & "#" & nudCTDserialCondUnits.Value & "#" & chkCTDserialOutputPres.Checked & "#" & nudCTDserialPresUnit.Value & "#" & chkCTDserialOutputOx.Checked & "#" & nudCTDserialOxUnits.Value & "#" & chkCTDserialOutputSal.Checked & "#" & chkCTDserialOutputSV.Checked & "#" & chkCTDserialTxSampleNum.Checked & "#" & nudCTDserialSampleNumber.Value
            CTDserial_GuardarFicheroConfig()
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub CTDserial_Realizar_Recogida_Muestras()
        Try
            ' A sample can start only when the clock's seconds equal 9, so checks happen at most
            ' once a minute. For example, at 10:00:09 with a due time of 10:00:00, all conditions
            ' hold and a sample fires.
            If mvarCTDserialclock.Second = 9 Then
                If mvarCTDSerialComenzadoTomaMuestras = False Then
                    If mvarCTDSerialProxMuestra.Year > 1999 Then
                        If mvarCTDSerialProxMuestra < mvarCTDserialclock Then
                            ' The flag is set before the power check. If the switch is off, the
                            ' method exits with the flag still True, and no sample fires until
                            ' CTDserial_Calcular_Primer_Barrido clears it.
                            mvarCTDSerialComenzadoTomaMuestras = True
                            If chkCTDSerialEncendido.Checked = False Then Exit Sub
                            ' The sample is saved first so that the settings written next include
                            ' the incremented counter and the advanced values.
                            CTDserial_Guardar_Muestra_enSD()
                            CTDserial_Actualizar_Configuracion_CTD_Actual()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub BtnBorrarLog_Click(sender As Object, e As EventArgs) Handles btnBorrarLog.Click
        Try
            rtbxCTDlog.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnRevisionDatos_Click(sender As Object, e As EventArgs) Handles btnRevisionDatos.Click
        Try

            Dim Ruta As String = My.Application.Info.DirectoryPath & "\" & "RevisionDatos.txt"
            Dim RutaSalida As String = My.Application.Info.DirectoryPath & "\" & "RevisionDatosSalida.txt"
            Dim temp() As String = File.ReadAllLines(Ruta, System.Text.Encoding.UTF8)
            Dim res As Single = 0.0F
            Dim campos As String() = Nothing

            Dim txtSalida As String = ""

            ' Each line must hold at least four tab-separated fields. Each field is converted
            ' implicitly to a Byte, so a non-numeric value or one outside 0–255 throws. The
            ' message box then shows the error and no output file is written.
            For linea As Integer = 0 To temp.Length - 1
                campos = Split(temp(linea), vbTab)

                ' The four bytes are read as a single-precision float. For example, on a
                ' little-endian machine the bytes 0, 0, 128, 63 give 1.
                res = BitConverter.ToSingle(New Byte() {campos(0), campos(1), campos(2), campos(3)}, 0)

                txtSalida &= res.ToString & vbCrLf

            Next

            ' The output is written only after every line has converted, and it replaces any
            ' previous output file.
            File.WriteAllText(RutaSalida, txtSalida)

            MsgBox("Ok: " & RutaSalida)

        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmPrincipal_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
            ' Each port is closed in its own Try, so a failure on one does not stop the others
            ' from closing.
            Try
                If SerialADCP.IsOpen Then SerialADCP.Close()
            Catch ex As Exception
            End Try

            Try
                If SerialCTD.IsOpen Then SerialCTD.Close()
            Catch ex As Exception
            End Try

            Try
                If SerialCTDserial.IsOpen Then SerialCTDserial.Close()
            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnADCPHoraUTC_Click(sender As Object, e As EventArgs) Handles btnADCPHoraUTC.Click
        Try
            Dim ahoraUTC As DateTime = Now.ToUniversalTime
            ' The date is rebuilt from its parts to drop the fractional seconds from the current
            ' UTC time.
            mvarADCPclock = New Date(ahoraUTC.Year, ahoraUTC.Month, ahoraUTC.Day, ahoraUTC.Hour, ahoraUTC.Minute, ahoraUTC.Second)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnADCPMenos5min_Click(sender As Object, e As EventArgs) Handles btnADCPMenos5min.Click

        ' Five minutes are subtracted from local time before the conversion to UTC. The date is
        ' then rebuilt without fractional seconds.
        Dim horaUTC As DateTime = Now.AddMinutes(-5.0).ToUniversalTime
        mvarADCPclock = New Date(horaUTC.Year, horaUTC.Month, horaUTC.Day, horaUTC.Hour, horaUTC.Minute, horaUTC.Second)

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de components.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base Dispose runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
