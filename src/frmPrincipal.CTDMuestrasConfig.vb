Imports DevComponents.DotNetBar
Imports System.IO
Imports System.IO.Ports

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CTD_Guardar_Muestra_enSIM - Función para añadir una nueva muestra en el FICHERO SD de la 
    ''' CAJA NEGRA. Supone que ya está calculada la fecha de la nueva muestra.
    ''' </summary>
    ''' <param name="indice">Indice del arrao que apunta a los datos del CTD actual en ejecución.</param>
    Private Sub CTD_Guardar_Muestra_enSIM(indice As Integer)
        Try
            ' The counter goes up before the record is built and before anything can fail, so a
            ' sample whose file write fails below still uses up its number. The same value opens
            ' and closes the record.
            nudCTDsampleNumber.Value += 1

            'En el simulador solo pondremos los caracteres que realmente vemos en el display del CTD.
            'ej.- Temp: 0.000 deg C (999.9) = Temperature in deg C (degrees C)
            Dim fichero As String = ""

            'muestra 
            fichero = fichero & nudCTDsampleNumber.Value & vbTab

            'fecha...(fake)
            fichero = fichero & dtpCTDSiguienteTomaDeMuestras.Value.ToString("yyyy-MM-dd-HH-mm-ss") & vbTab

            'datos...
            'Temperatura in degrees C
            'Conductivity in Siemens per meter (S/m) - 10.0306 S/m equals 100.306 mmho/cm

            'Pressure Volts A/D Converter Pressure Sensor Strain Gauge
            'Pressure in decibars

            'Temperature
            '"-" needed for negative values
            'nnn.nn position not used for leading out zeros
            fichero = fichero & "204" & nudCTDidActual.Value.ToString.PadLeft(2, "0") & ","
            ' The record starts with "204" and the probe ID padded to two digits (ID 7 gives
            ' "20407"). Each reading then has a fixed number of decimals and is left-padded to a
            ' minimum width.
            fichero = fichero & FormatoNumero(GenAleatorio_Entre(-20, 50), 4, 10) & ","

            'Conductivity
            'n.nnnn (S/m)
            fichero = fichero & FormatoNumero(GenAleatorio_Entre(0, 100), 4, 9) & ","

            'Pressure Volts A/D Converter Pressure Sensor Strain Gauge (Volts)
            fichero = fichero & FormatoNumero(GenAleatorio_Entre(0, 655.35), 3, 9) & ","

            'Pressure Volts A/D Converter Temperature Reference (Volts)
            fichero = fichero & FormatoNumero(GenAleatorio_Entre(0, 65.535), 3, 7) & ","

            'Conductivity Frequency (f) (Hertz) =  F=10^((T*C)/(2*34.9)) --> F, en Hz para el sensor SBE4
            fichero = fichero & FormatoNumero(GenAleatorio_Entre(0, 100), 4, 9) & ","

            'Pressure in decibars
            fichero = fichero & FormatoNumero(GenAleatorio_Entre(1000, 2000), 3, 9) & ", "

            ' This timestamp uses the time the sample was due, read before that time is moved on
            ' by the sampling interval.
            fichero = fichero & Automatizar_Formato_Fecha(dtpCTDSiguienteTomaDeMuestras.Value, True) & ", "

            'Indice
            fichero = fichero & nudCTDsampleNumber.Value

            'Actualizamos el contador, indicando cuando tomará la siguiente muestra : GSINIC
            dtpCTDSiguienteTomaDeMuestras.Value = dtpCTDSiguienteTomaDeMuestras.Value.AddSeconds(nudCTDSampleIntervalInductivo.Value)

            'Guarda en el Array de Proximas Tomas de muestras
            mvarCTDProxMuestra(indice) = dtpCTDSiguienteTomaDeMuestras.Value
            ' The next sample time is also stored per probe index, so switching probes in the
            ' combo shows it again.
            mvarCTDComenzadoTomaMuestras(indice) = False

            'Y guarda en el Fichero
            Dim rutaFichero As String = My.Application.Info.DirectoryPath & "\" & "config_ctd_SD_" & nudCTDidActual.Value.ToString.PadLeft(2, "0") & ".txt"
            ' Opened in append mode, so each sample adds one line to a file named by the padded
            ' probe ID, e.g. config_ctd_SD_07.txt.
            Using outputFile As New StreamWriter(rutaFichero, True, System.Text.Encoding.UTF8)
                outputFile.WriteLine(fichero)
                outputFile.Close()
            End Using

            'Mostramos mensaje
            AppendTextoenColor(rtbxCTDlog, "Nueva muestra generada para CTD: " & nudCTDidActual.Value & ", nº muestra = " & nudCTDsampleNumber.Value, Color.Blue)

        Catch ex As Exception
            ' Any failure is only logged. The sample number has already been incremented.
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' ResultadoConError - Función para tabular y determinar si un resultados se
    ''' saldrá con error. Se usa el Control TrackBar, que nos muestra probabilidad
    ''' de error, en tanto por ciento.
    ''' </summary>
    ''' <returns>Boolean, para indicar resultado positivo o negativo del cálculo.</returns>
    Private Function ResultadoConError() As Boolean
        Try
            ' The forced-error checkbox overrides the percentage.
            If chkForzarError.Checked = True Then Return True

            'Generamos número aleatorio
            If Convert.ToInt32(GenAleatorio_Entre(0, 100)) < lblCTDerror.Text Then
                ' The label text is converted to a number for this comparison. Convert.ToInt32
                ' rounds halves to even.
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Non-numeric label text ends up here, so the result is "no error" and nothing is
            ' logged.
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Automatizar_Formato_Fecha - Función que permite configurar los formatos de fecha
    ''' lectura y aplicar otros espeíficos para cuando se guarda la información
    ''' en un formato específico.
    ''' </summary>
    ''' <param name="FechaIn">Variable tipo Date con la fecha a convertir.</param>
    Private Function Automatizar_Formato_Fecha(FechaIn As DateTime, Optional conComa As Boolean = False) As String
        Try
            'Configuramos parámetros de Zona (así nos aseguramos que siempre será el mismo localizador)
            Dim infoZona As System.Globalization.DateTimeFormatInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-US").DateTimeFormat

            'Para las cosas que graba.
            If conComa = False Then
                ' The en-US format info gives English month abbreviations whatever the machine
                ' culture is.
                Return FechaIn.ToString("dd MMM yyyy HH:mm:ss", infoZona)
            Else
                Return FechaIn.ToString("dd MMM yyyy, HH:mm:ss", infoZona)
            End If

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
            ' The fallback uses the current culture's default format, not the fixed pattern.
            Return FechaIn.ToString
        End Try
    End Function

    ''' <summary>
    ''' FormatoNumero -  Función que retorna una cadena del elemento a mostrar formateada,
    ''' con los digitos precisos y el número de digitos de la parte enteras.
    ''' </summary>
    ''' <param name="Valor">Variable numerica de tipo Double</param>
    ''' <param name="Decimales">Contiene el número de decimales máximo a mostar. Tipo Entero</param>
    ''' <param name="PadIzq">Nos indica el número de digitos totales a mostrar lo que nos permite redondear el número de la parte entera.</param>
    ''' <returns></returns>
    Private Function FormatoNumero(Valor As Double, Decimales As Integer, Optional PadIzq As Integer = 0) As String
        Try
            ' No grouping and no parentheses mean the only comma can be a culture's decimal
            ' separator, which is then replaced with a point. Example: 3.5, 4 decimals, width 10
            ' gives "    3.5000". PadLeft never truncates, so wider values widen the field.
            Return FormatNumber(Valor, Decimales, TriState.True, TriState.False, TriState.False).ToString.PadLeft(PadIzq, " ").Replace(",", ".")

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
            ' Zero is returned as the string "0" by implicit conversion.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Generar_Errores_Artificiales - Se introduce en un elemento de tipo cadena y variable.
    ''' Su función es generar un error en dicho elemento. Indicará el número de carácteres
    ''' que ha sido alterado.
    ''' </summary>
    ''' <param name="respuesta">Variable por referencia de la cadena de caracteres a modificar</param>
    ''' <returns>Retorna un entero que será el nº de carácteres alterados.</returns>
    Private Function Generar_Errores_Artificiales(ByRef respuesta As String) As Integer
        Try
            ' Mid positions start at 1, and this upper bound is one less than the frame length, so
            ' the final character lies outside the range handed to the random generator.
            Dim LongTrama As Integer = respuesta.Length - 1

            'Realizamos el cálculo de carácteres a potencialmente cambiar.
            Dim PorcentajeError As Integer = lblCTDerror.Text
            ' The division gives a Double, and assigning it to Integer rounds halves to even.
            ' Example: an 11-character frame at 15% gives 10 * 15 / 100 = 1.5, which becomes 2. An
            ' empty frame gives -0.15, which becomes 0, so nothing is altered.
            Dim numBytesCadenas As Integer = (LongTrama * PorcentajeError) / 100

            Dim posAleatorio As Integer = 0
            For i As Integer = 0 To numBytesCadenas - 1
                ' A position can be drawn more than once, so the returned count is the number of
                ' replacements, not of distinct characters.
                posAleatorio = Convert.ToInt32(GenAleatorio_Entre(1, LongTrama))
                ' Exactly one character is replaced, by a random character code, so the frame
                ' length stays the same.
                respuesta = Mid(respuesta, 1, posAleatorio - 1) & Convert.ToChar(Convert.ToInt32(GenAleatorio_Entre(1, 254))) & Mid(respuesta, posAleatorio + 1, LongTrama)
            Next

            'Retornamos el valor de caracteres alterados
            Return numBytesCadenas

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' CTD_EnviarTramaSerial - Función para enviar una trama completa de datos de 
    ''' forma serial a través del puerto RS232. 
    ''' Esta función supone que los datos ya están preparados en la trama de envío
    ''' y que el índice debe de ser el siguiente para mostrar.
    ''' </summary>
    ''' <param name="trama">Elemento tipo string con la trama o cadena de caracteres a enviar</param>
    Private Sub CTD_EnviarTramaSerial(trama As String)
        ' The frame is logged before it is sent, so it appears in the log even if the port write
        ' fails.
        Try
            'Enviamos los datos
            AppendTextoenColor(rtbxCTDlog, trama, Color.DarkBlue)

            'Introducimos retardos en el envío de la info (de forma predeterminada es de 10ms)
            For index As Integer = 0 To trama.Length - 1
                ' Characters are written one at a time, with the delay after each one, the last
                ' included.
                SerialCTD.Write(trama.Substring(index, 1))
                Mi_Sleep(nudCTDRetardoBytesRespuesta.Value)
            Next

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' Waits the given milliseconds while the form keeps handling its messages, so the window
    ''' still paints between the bytes of a reply.
    ''' </summary>
    Private Sub Mi_Sleep(ByVal milisegundos As Integer)
        Dim reloj As Stopwatch = Stopwatch.StartNew()
        Do While reloj.ElapsedMilliseconds < milisegundos
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        Loop
    End Sub

    ''' <summary>
    ''' NudNumCTDsTotal_ValueChanged - Control del cambio del número total de CTDs.
    ''' </summary>
    ''' <param name="sender">Objeto que ha ejecutado la orden de evento</param>
    ''' <param name="e">Parametros de eventos para el objeto que ha ejecutado la llamada a la función</param>
    Private Sub NudNumCTDsTotal_ValueChanged(sender As Object, e As EventArgs) Handles nudNumCTDsTotal.ValueChanged
        ' Clearing the items drops the selection and raises SelectedIndexChanged with -1, which
        ' that handler ignores.
        Try
            'Introducimos en el SelectItem el lsitado de todos los posibles.
            Dim isIndex As Integer = cmbCTDactual.SelectedIndex

            'Añadimos el listado de posibles elementos
            cmbCTDactual.Items.Clear()

            ' Builds the items "CTD 1" to "CTD n". A total of 0 leaves the combo empty.
            Dim limite As Decimal = nudNumCTDsTotal.Value
            Dim contador As Decimal = 1
            Do Until contador > limite
                cmbCTDactual.Items.Add("CTD " & contador)
                contador += 1
            Loop

            'Seleccionamos el último listado que lo tuviere.
            If isIndex > -1 And isIndex <= cmbCTDactual.Items.Count - 1 Then cmbCTDactual.SelectedIndex = isIndex

            'Comprobamos que exista un registro para ese CTD
            ReDim Preserve mvarCTDProxMuestra(System.Convert.ToInt32(nudNumCTDsTotal.Value - 1))
            ReDim Preserve mvarCTDComenzadoTomaMuestras(System.Convert.ToInt32(nudNumCTDsTotal.Value - 1))
            ReDim Preserve mvarCTDStartDateTime(System.Convert.ToInt32(nudNumCTDsTotal.Value - 1))
            ReDim Preserve mvarCTDStartLater(System.Convert.ToInt32(nudNumCTDsTotal.Value - 1))
            ReDim Preserve mvarCTDEncendido(System.Convert.ToInt32(nudNumCTDsTotal.Value - 1))

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' btnGuardarConfig_Click - Evento de pulsar el botón de Guardar configuración.
    ''' Prepara la configuración para el envío a fichero.
    ''' </summary>
    ''' <param name="sender">Objeto que ha ejecutado la orden de evento</param>
    ''' <param name="e">Parametros de eventos para el objeto que ha ejecutado la llamada a la función</param>
    Private Sub BtnGuardarConfig_Click(sender As Object, e As EventArgs) Handles btnCTDsave.Click
        ' mvarInfoCTD is sized to the probe total first, so any combo index is a valid slot.
        Try
            'Comprobamos que exista un registro para ese CTD
            ReDim Preserve mvarInfoCTD(System.Convert.ToInt32(nudNumCTDsTotal.Value - 1))

            'Identificador del CTD actual
            Dim isId As Integer = nudCTDidActual.Value
            Dim isIndex As Integer = cmbCTDactual.SelectedIndex

            'Controlamos el índice
            If isIndex = -1 Then
                AppendTextoenColor(rtbxCTDlog, "No hay seleccionado ningún CTD como actual. No se puede continuar.", Color.Red)
                Exit Sub
            End If

            'Guardamos la información poniendo el primer número de serie
            If InStr(mvarInfoCTD(isIndex), ";") > 0 Then
                ' Only the ID before ";" is replaced. The "#"-separated settings after it are
                ' kept.
                mvarInfoCTD(isIndex) = isId & ";" & Split(mvarInfoCTD(isIndex), ";")(1)
            Else
                ' A new slot gets an ID and empty settings, so selecting it loads the default
                ' values.
                mvarInfoCTD(isIndex) = isId & ";"
            End If

            'Guardamos el Fichero
            CTD_GuardarFicheroConfig()

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' Seleccionar_CTDactual_xID - Función que dado un ID CTD, lo busca en el Array
    ''' de CTDs creados y lo muestra por la interface.
    ''' </summary>
    ''' <param name="CTDid">Variable tipo entero con el IDentificador a buscar.</param>
    Private Sub Seleccionar_CTDactual_xID(CTDid As Integer)
        Try
            Dim existeCTD As Boolean = False
            ' The loop does not stop at a match. If IDs repeat, the last one is selected. A
            ' non-numeric ID makes CInt throw and ends the search in the catch.
            For i As Integer = 0 To mvarInfoCTD.Length - 1
                If InStr(mvarInfoCTD(i), ";") > 0 Then
                    If CInt(Split(mvarInfoCTD(i), ";")(0)) = CTDid Then
                        cmbCTDactual.SelectedIndex = i
                        existeCTD = True
                    End If
                End If
            Next

            If Not existeCTD Then AppendTextoenColor(rtbxCTDlog, "Ese ID CTD no está establecido en la configuración.", Color.Red)

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' CmbCTDactua_SelectedIndexChanged - Cambio de CTD a mostrar en pantalla.
    ''' Gestión de los cambios de los valores a mostrar en pantalla.
    ''' </summary>
    ''' <param name="sender">Objeto que ha ejecutado la orden de evento</param>
    ''' <param name="e">Parametros de eventos para el objeto que ha ejecutado la llamada a la función</param>
    Private Sub CmbCTDactual_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCTDactual.SelectedIndexChanged
        Try
            'Identificador del CTD actual
            Dim isIndex As Integer = cmbCTDactual.SelectedIndex

            'Guardamos la información poniendo el primer número de serie
            If IsNothing(mvarInfoCTD) Then Exit Sub
            ' A -1 index, raised while the combo is being rebuilt, lands here.
            If isIndex < 0 Or isIndex > mvarInfoCTD.Length - 1 Then Exit Sub
            Dim cadenaCTD As String = mvarInfoCTD(isIndex)
            If InStr(cadenaCTD, ";") > 0 Then
                ' Each entry has the form "ID;settings". The ID text is converted implicitly to
                ' the control's Decimal value.
                nudCTDidActual.Value = Split(cadenaCTD, ";")(0)
                lblCTDactual.Text = "ACTUAL:   " & cmbCTDactual.Text & "   -   ID: " & nudCTDidActual.Value

                Dim miniCadena As String = Split(cadenaCTD, ";")(1)
                ' There are 16 fields, in the same order that
                ' CTD_Actualizar_Configuracion_CTD_Actual writes them. Booleans are stored as
                ' "True" and "False".
                Dim nmInCadena As String() = Split(miniCadena, "#")

                If miniCadena <> "" Then
                    'Tenemos config guardada, la recuperamos.
                    Try
                        ' If a field is missing or out of a control's range, the fields already
                        ' assigned keep their new values. The rest keep their old ones, and
                        ' nothing is logged.
                        chkCTDpumpControl.Checked = nmInCadena(0)
                        nudCTDSampleIntervalInductivo.Value = nmInCadena(1)
                        nudCTDOutputFormat.Value = nmInCadena(2)
                        chkCTDOutputTemp.Checked = nmInCadena(3)
                        nudCTDTempUnit.Value = nmInCadena(4)
                        chkCTDOutputCond.Checked = nmInCadena(5)
                        nudCTDCondUnits.Value = nmInCadena(6)
                        chkCTDOutputPres.Checked = nmInCadena(7)
                        nudCTDPresUnit.Value = nmInCadena(8)
                        chkCTDOutputOx.Checked = nmInCadena(9)
                        nudCTDOxUnits.Value = nmInCadena(10)
                        chkCTDOutputSal.Checked = nmInCadena(11)
                        chkCTDOutputSV.Checked = nmInCadena(12)
                        chkCTDTxSampleNum.Checked = nmInCadena(13)
                        nudCTDsampleNumber.Value = nmInCadena(14)
                        chkCTDSetEnableFullPwrTx.Checked = nmInCadena(15)
                    Catch ex As Exception
                    End Try
                Else
                    'Está vacia.
                    chkCTDpumpControl.Checked = False
                    nudCTDSampleIntervalInductivo.Value = 0
                    nudCTDOutputFormat.Value = 0
                    chkCTDOutputTemp.Checked = False
                    nudCTDTempUnit.Value = 0
                    chkCTDOutputCond.Checked = False
                    nudCTDCondUnits.Value = 0
                    chkCTDOutputPres.Checked = False
                    nudCTDPresUnit.Value = 0
                    chkCTDOutputOx.Checked = False
                    nudCTDOxUnits.Value = 0
                    chkCTDOutputSal.Checked = False
                    chkCTDOutputSV.Checked = False
                    chkCTDTxSampleNum.Checked = False
                    nudCTDsampleNumber.Value = 0
                    chkCTDSetEnableFullPwrTx.Checked = False
                End If

                'Traemos el contenido que hayan en los Arrays.
                Try
                    ' Day and month are both 01, so this default reads the same in any culture.
                    ' CTD_Calcular_Primer_Barrido treats a year of 1999 or earlier as "no start
                    ' date set".
                    dtpCTDStartDateTime.Value = mvarCTDStartDateTime(isIndex)
                Catch ex As Exception
                    dtpCTDStartDateTime.Value = "01/01/1999 00:00:00"
                End Try

                Try
                    chkCTDStartLater.Checked = mvarCTDStartLater(isIndex)
                Catch ex As Exception
                    chkCTDStartLater.Checked = False
                End Try

                Try
                    chkCTDEncendido.Checked = mvarCTDEncendido(isIndex)
                Catch ex As Exception
                    chkCTDEncendido.Checked = False
                End Try

                'Hacemos el cambio de color del checkbox de encendido.
                If chkCTDEncendido.Checked = True Then
                    chkCTDEncendido.ForeColor = Color.ForestGreen
                Else
                    chkCTDEncendido.ForeColor = Color.Red
                End If

                'Ahora nos traemos el resto de información
                Try
                    dtpCTDSiguienteTomaDeMuestras.Value = mvarCTDProxMuestra(isIndex)
                Catch ex As Exception
                    dtpCTDSiguienteTomaDeMuestras.Value = "01/01/1999 00:00:00"
                End Try

            Else
                'No tiene ni siquiera el identificador.
                lblCTDactual.Text = "ACTUAL:   " & cmbCTDactual.Text
                ' If the control's Minimum is above -1, this throws and the resets below are
                ' skipped.
                nudCTDidActual.Value = -1

                chkCTDpumpControl.Checked = False
                nudCTDSampleIntervalInductivo.Value = 0
                nudCTDOutputFormat.Value = 0
                chkCTDOutputTemp.Checked = False
                nudCTDTempUnit.Value = 0
                chkCTDOutputCond.Checked = False
                nudCTDCondUnits.Value = 0
                chkCTDOutputPres.Checked = False
                nudCTDPresUnit.Value = 0
                chkCTDOutputOx.Checked = False
                nudCTDOxUnits.Value = 0
                chkCTDOutputSal.Checked = False
                chkCTDOutputSV.Checked = False
                chkCTDTxSampleNum.Checked = False
                nudCTDsampleNumber.Value = 0
                chkCTDSetEnableFullPwrTx.Checked = False


                'Ponemos el CTD como no encendido. Hay que ponerlo en el interface
                Try
                    dtpCTDSiguienteTomaDeMuestras.Value = "01/01/1999 00:00:00"
                    dtpCTDStartDateTime.Value = "01/01/1999 00:00:00"
                    chkCTDStartLater.Checked = False
                    chkCTDEncendido.Checked = False
                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' CTD_Calcular_Primer_Barrido - Calcula y programa la primera toma de muestras del CTD actual.
    ''' </summary>
    Private Sub CTD_Calcular_Primer_Barrido()
        Try
            ' Scheduling needs all three: a start date later than the 1999 default, "start later"
            ' checked, and an interval over 5. Otherwise nothing changes and nothing is logged.
            If dtpCTDStartDateTime.Value.Year > 1999 Then
                If chkCTDStartLater.Checked = True Then
                    If nudCTDSampleIntervalInductivo.Value > 5 Then
                        'Sabemos que esiste primera fecha y intervalo de lectura. Entonces nos encargamos
                        'de calcular cuando será la primera muestra luego.
                        Dim indice As Integer = cmbCTDactual.SelectedIndex

                        'Encendido
                        chkCTDEncendido.Checked = True
                        chkCTDEncendido.ForeColor = Color.ForestGreen
                        ' The checkbox is already checked before this line. With no probe
                        ' selected, the index is -1, this throws, and only the on-screen state
                        ' changes.
                        mvarCTDEncendido(indice) = True

                        'Fecha de comienzo
                        dtpCTDSiguienteTomaDeMuestras.Value = dtpCTDStartDateTime.Value
                        mvarCTDProxMuestra(indice) = dtpCTDStartDateTime.Value
                        mvarCTDComenzadoTomaMuestras(indice) = False
                    End If
                End If
            End If
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & ex.Message, Color.Red)
        End Try
    End Sub

#Region "Gestión de ficheros de Configuración del CTD"

    ''' <summary>
    ''' CTD_LeerConfiguracion - Carga la configuración de los CTDs si hubiese.
    ''' </summary>
    Private Sub CTD_LeerConfiguracion()
        Try
            Dim rutaFichero As String = My.Application.Info.DirectoryPath & "\" & "config_ctd.txt"
            If Not File.Exists(rutaFichero) Then
                AppendTextoenColor(rtbxCTDlog, "No existen configuraciones previas", Color.Red)
                Exit Sub
            End If

            'Leemos el fichero.
            CTD_Leer_Fichero_Configuracion(rutaFichero)

        Catch ex As Exception
            ' Failures here only reset the cursor and are not logged.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' CTD_Leer_Fichero_Configuracion - Leer la configuración de los puertos.
    ''' </summary>
    ''' <param name="Ruta">Cadena de texto con la ruta</param>
    Private Sub CTD_Leer_Fichero_Configuracion(Ruta As String)
        Try
            'Leemos el fichero
            mvarInfoCTD = System.IO.File.ReadAllLines(Ruta, System.Text.Encoding.UTF8)
            Cursor = Cursors.WaitCursor

            'Añadimos el Número de ELEMENTOS al control de NumCTDs
            nudNumCTDsTotal.Value = mvarInfoCTD.Length
            If cmbCTDactual.Items.Count > 1 Then cmbCTDactual.SelectedIndex = 1
            cmbCTDactual.SelectedIndex = 0
            'Actualizamos los valores conocidos.

            Cursor = Cursors.Default
            AppendTextoenColor(rtbxCTDlog, "-- Configuración recuperada correctamente desde fichero.", Color.Red)

        Catch ex As Exception
            Cursor = Cursors.Default
            AppendTextoenColor(rtbxCTDlog, "Ha ocurrido un error leyendo el fichero de configuración: " & ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' CTD_GuardarFicheroConfig - Guardar configuración en Fichero.
    ''' </summary>
    Private Sub CTD_GuardarFicheroConfig()
        Try
            ' Null slots become empty lines, so reading the file back keeps the probe count and
            ' positions.
            For indice As Integer = 0 To mvarInfoCTD.Length - 1
                'Introducimos un valor vacio.
                If IsNothing(mvarInfoCTD(indice)) Then mvarInfoCTD(indice) = ""
            Next

            'Pasamos un grupo de líneas al fichero.
            Dim respuesta As String = ""

            ' An empty array throws here and is caught below.
            respuesta = mvarInfoCTD(0)
            For indice As Integer = 1 To mvarInfoCTD.Length - 1
                respuesta &= vbCrLf & mvarInfoCTD(indice)
            Next

            'Guardamos en el fichero.
            Dim rutaFichero As String = My.Application.Info.DirectoryPath & "\" & "config_ctd.txt"
            Using outputFile As New StreamWriter(rutaFichero, False, System.Text.Encoding.UTF8)
                ' WriteLine adds a final line break. ReadAllLines does not return it as an extra
                ' empty line, so the count survives a save and reload.
                outputFile.WriteLine(respuesta)
                outputFile.Close()

                'Veriicamos que se ha guardado el cambio.
                If File.Exists(rutaFichero) Then
                    Cursor = Cursors.Default
                    AppendTextoenColor(rtbxCTDlog, "Config. guardada en memoria de forma correcta.", Color.DarkGreen)
                Else
                    Cursor = Cursors.Default
                    AppendTextoenColor(rtbxCTDlog, "CONFIGURACIÓN GUARDADA EN MEMORIA ERROR.", Color.Red)
                End If
            End Using

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al guardar configuración : " & Err.Description, Color.Red)
        End Try

    End Sub

    ''' <summary>
    ''' Actualizar_Configuracion_CTD_Actual - Para actualizar el array de contiene las
    ''' información de configuración de un CTD.
    ''' Se supone que ya está introducido en el Array el identificador.
    ''' </summary>
    Private Sub CTD_Actualizar_Configuracion_CTD_Actual()
        ' Serializes the screen into "ID;f0#f1#…#f15". The field order must match the parsing in
        ' CmbCTDactual_SelectedIndexChanged. With no probe selected, the index is -1 and the
        ' assignment throws.
        Try
            'Identificador del CTD actual
            Dim isIndex As Integer = cmbCTDactual.SelectedIndex

            'Guardamos la información poniendo el primer número de serie
            mvarInfoCTD(isIndex) = nudCTDidActual.Value &
                ";" & chkCTDpumpControl.Checked & "#" &
                nudCTDSampleIntervalInductivo.Value & "#" &
                nudCTDOutputFormat.Value & "#" &
                chkCTDOutputTemp.Checked & "#" &
                nudCTDTempUnit.Value & "#" &
                chkCTDOutputCond.Checked & "#" &
                nudCTDCondUnits.Value & "#" &
                chkCTDOutputPres.Checked & "#" &
                nudCTDPresUnit.Value & "#" &
                chkCTDOutputOx.Checked & "#" &
                nudCTDOxUnits.Value & "#" &
                chkCTDOutputSal.Checked & "#" &
                chkCTDOutputSV.Checked & "#" &
                chkCTDTxSampleNum.Checked & "#" &
                nudCTDsampleNumber.Value & "#" &
                chkCTDSetEnableFullPwrTx.Checked

            'Guardamos el Fichero
            CTD_GuardarFicheroConfig()

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error : " & ex.Message, Color.Red)
        End Try
    End Sub

#End Region

    Private Sub TrbError_Scroll(sender As Object, e As EventArgs) Handles trbError.Scroll
        Try
            ' The label holds the percentage as text. ResultadoConError and
            ' Generar_Errores_Artificiales parse it back.
            lblCTDerror.Text = trbError.Value
        Catch ex As Exception
        End Try
    End Sub
End Class
