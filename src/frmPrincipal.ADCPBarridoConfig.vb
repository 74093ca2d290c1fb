Imports System.Text
Imports System.Threading
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.IO


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Funciones simulación ADCP"

#Region "Variables de uso general"

#End Region

#Region "Genenerador trama"
    '*********************************************************************************************************'
    'Funciones para generar el barrito
    Private Sub ADCP_IniciarThread_Barrido()
        ' The first profile fires about 30 s after start and the second about 100 s after. After
        ' that, each uses its own interval control.
        Try

            'Agregamos un pequeño retardo unos segundos para que los datos se inicialicen con el tiempo.
            Thread.Sleep(1500)

            'Recogemos la fecha de adquisición y le sumamos el intervalo de adquisición
            mvarADCPclockBarrido1 = Now.AddSeconds(30)
            mvarADCPclockBarrido2 = Now.AddSeconds(100)

            'Mostramos la fecha de la siguiente adquisción
            lblADCPSiguienteBarrido.Text = "Siguiente barrido: " & Format(mvarADCPclockBarrido1, "dd-MM-yy HH:mm:ss")
            lblADCPSiguienteBarrido1.Text = "Siguiente barrido: " & Format(mvarADCPclockBarrido2, "dd-MM-yy HH:mm:ss")

            'Ejecutamos el bucle que se encargara de las adquisiciones
            mvarADCPStartBarrido = True

            ' The loop needs its own thread because it sleeps. ADCP_GenerarBarrido passes its work
            ' back to the UI thread. It is a background thread, so closing the window ends the
            ' program.
            Dim tProceso As Thread
            tProceso = New Thread(AddressOf ADCP_IniciarBarrido)
            tProceso.SetApartmentState(ApartmentState.STA)
            tProceso.IsBackground = True
            tProceso.Start()

        Catch ex As Exception
            AppendTextoenColor(rtbADCPLog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' Polls once a second until mvarADCPStartBarrido is set to False, which is the only way this
    ''' loop ends. Each profile fires once Now passes its own clock, so both can fire in the same
    ''' pass, profile 1 first.
    ''' </summary>
    Private Sub ADCP_IniciarBarrido()
        While mvarADCPStartBarrido
            'Comprobamos si ha llegado la hora de hacer la adquisición
            '-------------------------------------------------------------------------------------------
            If Now > mvarADCPclockBarrido1 Then
                'Ejecutamos la primera rafaga
                '----------------------------------------------------------------------------------------
                ADCP_GenerarBarrido(1)
            End If
            If Now > mvarADCPclockBarrido2 Then
                'Ejecutamos la segunda rafaga
                '----------------------------------------------------------------------------------------
                ADCP_GenerarBarrido(2)
            End If

            'Generamos el intervalo de tiempo entre isteraciones
            Thread.Sleep(1000)
        End While
    End Sub

    Private Delegate Sub Delegate_ADCP_GenerarBarrido(ByVal numbarrido As Byte)
    Private Sub ADCP_GenerarBarrido(ByVal numbarrido As Byte)
        Try
            ' The burst reads the NumericUpDown controls and writes labels, so it must run on the
            ' UI thread. Invoke blocks the polling thread until the burst ends, so two bursts
            ' never overlap.
            If Me.InvokeRequired Then
                Dim d As New Delegate_ADCP_GenerarBarrido(AddressOf ADCP_GenerarBarrido)
                Me.Invoke(d, New Object() {numbarrido})
            Else
                ''''''''''''''''''''''
                'GRABAMOS EL PRIMER PERFIL DE ROPA'
                ''''''''''''''''''''''
                If numbarrido = 1 Then

                    '''''''''''''''''''''''''''''''''''''''''''''''''
                    'Creamos la trama identificativa de la rafaga
                    ' las rafagan que siguen son de la C a la C 
                    'El numero despues de las C empieza a contar en 1
                    '$PNORI,3,Signature55200071,3,30,0.50,5.00,1,0.50,5.00,60.00,1.00*6F
                    '''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim traminicial As String = ""
                    ' Values are read from the profile 1 controls. The decimal comma is replaced
                    ' so the frame always uses a point, for example 0,50 becomes "0.50".
                    traminicial = "$PNORI,4,Signature55200071,3," & nudADCPNumeroCapas.Value & "," & nudADCPBlankingDistance.Value.ToString.Replace(",", ".") & "," & nudADCPTamanyoCapa.Value.ToString.Replace(",", ".") & ",0"
                    ' The checksum covers everything built so far, so only the line ending may be
                    ' appended after it.
                    traminicial = traminicial & Calcular_ChecksumNMEA(traminicial)
                    'Enviamos la trama por el puerto serie
                    ADCP_EnviarTramaSerial(traminicial & vbNewLine)

                    ''''''''''''''''''''''''
                    'Creamos la trama inicial
                    '''''''''''''''''''''''
                    Dim tramaBarrido1 As String = ""
                    ' The timestamp comes from mvarADCPclock, not Now. The commas inside the
                    ' format pattern are literal, so this produces a date field, a time field and
                    ' a trailing comma.
                    tramaBarrido1 = "$PNORS," & Format(mvarADCPclock, "MMddyy,HHmmss,") & "00000000,14C90402," & Format(GenAleatorio_Entre(22, 26), "#0.0").ToString.Replace(",", ".") & "," & Format(GenAleatorio_Entre(1430, 1440), "###0.0").ToString.Replace(",", ".") & ",59.7,17.0,91.0,0.362," & Format(GenAleatorio_Entre(10, 30), "#0.00").ToString.Replace(",", ".") & ",0,0"
                    tramaBarrido1 = tramaBarrido1 & Calcular_ChecksumNMEA(tramaBarrido1)

                    'Enviamos la trama por el puerto serie
                    ADCP_EnviarTramaSerial(tramaBarrido1 & vbNewLine)

                    ''''''''''''''''''''''
                    'Generamos los profiles del barrido
                    ''''''''''''''''''''''
                    Dim tramaBarrido2 As String = ""
                    'rafagas del perfil de ROPA
                    For i As Integer = 1 To CInt(nudADCPNumeroCapas.Value)
                        ' Each value is rounded to an integer and padded to two digits, for
                        ' example 7 becomes "07".
                        Dim Rafaga1 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga2 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga3 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga4 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga5 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga6 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        ' Random integers from -36 to 33 become -0.36..0.33, for example -12
                        ' becomes "-0.12".
                        Dim roll As String = Format(GenAleatorio_Entre(-36, 33) / 100, "#0.00").ToString.Replace(",", ".")
                        ' The cell number i starts at 1. The empty fields written as ",," and the
                        ' comma before the checksum keep the field positions fixed.
                        tramaBarrido2 = "$PNORC," & Format(mvarADCPclock, "MMddyy,HHmmss,") & i & ",-32.77,-32.77," & roll & ",," & Format(GenAleatorio_Entre(0, 50), "#0.00").ToString.Replace(",", ".") & "," & Format(GenAleatorio_Entre(0, 359.9D), "##0.0").ToString.Replace(",", ".") & ",C," & Rafaga1 & "," & Rafaga2 & "," & Rafaga3 & ",," & Rafaga4 & "," & Rafaga5 & "," & Rafaga6 & ","
                        tramaBarrido2 = tramaBarrido2 & Calcular_ChecksumNMEA(tramaBarrido2)
                        'Enviamos la trama por el puerto serie
                        ADCP_EnviarTramaSerial(tramaBarrido2 & vbNewLine)
                    Next

                    'Ponemos la fecha de la siguiente adquisición
                    mvarADCPclockBarrido1 = Now.AddSeconds(nudADCPIntervaloPromedio.Value)
                    ' The next time is counted from Now after the burst has been sent, not from
                    ' the previous due time. Bursts therefore drift by the send time plus up to
                    ' the 1 s polling delay.
                    lblADCPSiguienteBarrido.Text = "Siguiente barrido: " & Format(mvarADCPclockBarrido1, "dd-MM-yy HH:mm:ss")

                    ''''''''''''''''''''''
                    'BARRIDO CON PERFIL POCO PROFUNDO
                ElseIf numbarrido = 2 Then
                    '''''''''''''''''''''''''''''''''''''''''''''''''
                    'Creamos la trama identificativa de la rafaga
                    ' las rafagas que siguen son de la C a la C
                    'El numero despues de las C empieza a contar en 1
                    '$PNORI,3,Signature55200071,3,30,0.50,5.00,1,0.50,5.00,60.00,1.00*6F
                    '''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim traminicialb2 As String = ""
                    ' Same frame sequence as profile 1, but reading the P1 controls. Any change to
                    ' one branch has to be repeated in the other.
                    traminicialb2 = "$PNORI,4,Signature55200071,3," & nudADCPNumeroCapasP1.Value & "," & nudADCPBlankingDistanceP1.Value.ToString.Replace(",", ".") & "," & nudADCPTamanyoCapaP1.Value.ToString.Replace(",", ".") & ",0"
                    traminicialb2 = traminicialb2 & Calcular_ChecksumNMEA(traminicialb2)
                    'Enviamos la trama por el puerto serie
                    ADCP_EnviarTramaSerial(traminicialb2 & vbNewLine)

                    ''''''''''''''''''''''''
                    'Creamos la trama inicial
                    '''''''''''''''''''''''
                    Dim tramaBarrido1b2 As String = ""
                    tramaBarrido1b2 = "$PNORS," & Format(mvarADCPclock, "MMddyy,HHmmss,") & "00000000,14C90402," & Format(GenAleatorio_Entre(22, 26), "#0.0").ToString.Replace(",", ".") & "," & Format(GenAleatorio_Entre(1430, 1440), "###0.0").ToString.Replace(",", ".") & ",59.7,17.0,91.0,0.362," & Format(GenAleatorio_Entre(10, 30), "#0.00").ToString.Replace(",", ".") & ",0,0"
                    tramaBarrido1b2 = tramaBarrido1b2 & Calcular_ChecksumNMEA(tramaBarrido1b2)

                    'Enviamos la trama por el puerto serie
                    ADCP_EnviarTramaSerial(tramaBarrido1b2 & vbNewLine)

                    ''''''''''''''''''''''
                    'Generamos los profiles del barrido
                    ''''''''''''''''''''''
                    Dim tramaBarrido2b2 As String = ""
                    'rafagas del perfil poco profundo
                    For i As Integer = 1 To CInt(nudADCPNumeroCapasP1.Value)
                        Dim Rafaga1 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga2 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga3 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga4 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga5 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim Rafaga6 As String = Format(CInt(GenAleatorio_Entre(0, 99)), "00")
                        Dim roll As String = Format(GenAleatorio_Entre(-36, 33) / 100, "#0.00").ToString.Replace(",", ".")
                        tramaBarrido2b2 = "$PNORC," & Format(mvarADCPclock, "MMddyy,HHmmss,") & i & ",-32.77,-32.77," & roll & ",," & Format(GenAleatorio_Entre(0, 50), "#0.00").ToString.Replace(",", ".") & "," & Format(GenAleatorio_Entre(0, 359.9D), "##0.0").ToString.Replace(",", ".") & ",C," & Rafaga1 & "," & Rafaga2 & "," & Rafaga3 & ",," & Rafaga4 & "," & Rafaga5 & "," & Rafaga6 & ","
                        tramaBarrido2b2 = tramaBarrido2b2 & Calcular_ChecksumNMEA(tramaBarrido2b2)
                        'Enviamos la trama por el puerto serie
                        ADCP_EnviarTramaSerial(tramaBarrido2b2 & vbNewLine)
                    Next

                    'Ponemos la fecha de la siguiente adquisición
                    mvarADCPclockBarrido2 = Now.AddSeconds(nudADCPIntervaloPromedioP1.Value)
                    ' The profile 2 schedule is counted from Now after the burst, just as for
                    ' profile 1.
                    lblADCPSiguienteBarrido1.Text = "Siguiente barrido: " & Format(mvarADCPclockBarrido2, "dd-MM-yy HH:mm:ss")
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Every frame is logged before it is written. A write error is logged and not rethrown, so the
    ''' rest of the burst is still sent.
    ''' </summary>
    Private Sub ADCP_EnviarTramaSerial(ByVal trama As String)
        Try
            AppendTextoenColor(rtbADCPLog, trama, Color.DarkBlue)
            SerialADCP.Write(trama)
        Catch ex As Exception
            AppendTextoenColor(rtbADCPLog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub

#End Region

#Region "Configuración"

    ''' <summary>
    ''' A missing file is not an error; the controls keep their current values.
    ''' </summary>
    Private Sub ADCP_LeerConfiguracion()
        Try

            Dim ArchivoConfiguracion As String

            ' The path must match the one used in ADCP_GuardarFicheroConfig.
            ArchivoConfiguracion = My.Application.Info.DirectoryPath & "\config_adcp.txt"

            'Comprobamos si existe el archivo de co9nfiguracion
            If Not File.Exists(ArchivoConfiguracion) Then
                AppendTextoenColor(rtbADCPLog, "No existen configuraciones previas.", Color.Red)
                Exit Sub
            End If

            'Leemos los datos del archivo de configuracion
            ADCP_Leer_Fichero_Configuracion(ArchivoConfiguracion)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ADCP_Leer_Fichero_Configuracion(ByVal Ruta As String)
        Try
            Dim cDatosFichero As String
            'Leemos el fichero
            Dim objReader As New System.IO.StreamReader(Ruta)
            cDatosFichero = objReader.ReadLine
            objReader.Close()

            Me.Cursor = Cursors.WaitCursor

            'Obtenemos la lista de controles
            Controles_ADCP()

            'Rellenamos los datos de la configuración y comprobamos el resultado
            If Rellenar_LosControles_Desde_CadenaDatos_V2(cDatosFichero) Then
                Me.Cursor = Cursors.Default
                AppendTextoenColor(rtbADCPLog, "-- Configuración recuperada correctamente desde fichero.", Color.Red)
            Else
                Me.Cursor = Cursors.Default
                AppendTextoenColor(rtbADCPLog, "Puede que no se haya completado toda la configuración.", Color.Red)
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            AppendTextoenColor(rtbADCPLog, "Ha ocurrido un error leyendo el fichero de configuración.", Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' Expects entries of the form name{#}value joined by }#{, for example
    ''' "nudADCPNumeroCapas{#}30}#{chkADCPModoMedia{#}True". An entry with an unknown name, no {#}
    ''' or an invalid value is skipped without notice. The result is False only for an empty string
    ''' or a failure outside the loop, so True does not mean every entry was applied.
    ''' </summary>
    Private Function Rellenar_LosControles_Desde_CadenaDatos_V2(ByVal CadenaDatos As String) As Boolean
        Dim NombreElemento As String
        Dim NombreValor As String
        Dim Contador As Integer
        Dim array_elementos As String()
        Dim array_datos As String()
        Dim elemento As Control

        Rellenar_LosControles_Desde_CadenaDatos_V2 = False

        Try
            If CadenaDatos = "" Then
                Rellenar_LosControles_Desde_CadenaDatos_V2 = False
                Exit Function
            End If

            array_elementos = Split(CadenaDatos, "}#{")

            NombreElemento = ""
            NombreValor = ""

            array_datos = New String() {}
            elemento = Nothing

            For Contador = 0 To array_elementos.Length - 1
                Try

                    array_datos = Split(array_elementos(Contador), "{#}")

                    NombreElemento = array_datos(0)
                    NombreValor = array_datos(1)

                    ' Find searches nested containers. Indexing (0) throws when no control has
                    ' that name, and the inner catch skips that entry.
                    elemento = Me.Controls.Find(NombreElemento, True)(0)

                    If TypeOf elemento Is ComboBox Or TypeOf elemento Is TextBox Or TypeOf elemento Is Label Or TypeOf elemento Is MaskedTextBox Then
                        'Es una caja de texto multilinea
                        ' Numeric values pass through CorreccionDecimal before being shown.
                        If IsNumeric(NombreValor) Then
                            elemento.Text = CorreccionDecimal(NombreValor)
                        Else
                            elemento.Text = NombreValor
                        End If
                    ElseIf TypeOf elemento Is ComboBox Then
                        'Es un combo list
                        Dim elemento2 As ComboBox = CType(elemento, ComboBox)

                        Try
                            elemento2.SelectedIndex = -1
                        Catch ex As Exception
                            elemento2.Text = ""
                        End Try
                        elemento2.Text = NombreValor
                    ElseIf TypeOf elemento Is NumericUpDown Then
                        'Es un combo numérico
                        Dim elemento2 As NumericUpDown = CType(elemento, NumericUpDown)

                        ' Setting Value outside Minimum..Maximum throws. The inner catch then
                        ' skips the entry and the control keeps its previous value.
                        If Not IsNumeric(NombreValor) Then
                            elemento2.Value = Math.Max(0, elemento2.Minimum)
                        Else
                            elemento2.Value = CDec(CorreccionDecimal(NombreValor))
                        End If
                    ElseIf TypeOf elemento Is CheckBox Then
                        'Es una casilla de verificación
                        Dim elemento2 As CheckBox = CType(elemento, CheckBox)

                        ' Accepts the "True"/"False" text written by CStr on save. Any other text
                        ' throws, and the entry is skipped.
                        elemento2.Checked = CBool(NombreValor)
                    ElseIf TypeOf elemento Is RadioButton Then
                        'Es un botón de opción
                        Dim elemento2 As RadioButton = CType(elemento, RadioButton)

                        elemento2.Checked = CBool(NombreValor)
                    End If
                Catch ex As Exception

                End Try
            Next
            Rellenar_LosControles_Desde_CadenaDatos_V2 = True
        Catch ex As Exception
            Rellenar_LosControles_Desde_CadenaDatos_V2 = False
        End Try
    End Function

    Private Sub ADCP_GuardarFicheroConfig()
        'Guardamos el valor del parámetro en el fichero de configuración
        '-------------------------------------------------------------------------------------------------'
        Try
            'Generamos los controles del simulador
            Dim ListaControles(-1) As String
            ListaControles = Controles_ADCP()
            Dim CadenaParaFichero As String
            CadenaParaFichero = Extraer_LosValores_DeLosControles_DelFormulario(ListaControles)

            'Escribimos el fichero
            Dim RutaFichero As String
            RutaFichero = My.Application.Info.DirectoryPath & "\config_adcp.txt"


            ' False overwrites the whole file on each save.
            Using writer As New StreamWriter(RutaFichero, False, System.Text.Encoding.UTF8) '----------
                writer.WriteLine(CadenaParaFichero)
                writer.Close()

                'Comprobamos que ha grabado el fichero
                If File.Exists(RutaFichero) Then
                    Me.Cursor = Cursors.Default
                    AppendTextoenColor(rtbADCPLog, "CONFIGURACIÓN GUARDADA EN MEMORIA DE FORMA CORRECTA.", Color.DarkGreen)
                Else
                    Me.Cursor = Cursors.Default
                    AppendTextoenColor(rtbADCPLog, "CONFIGURACIÓN GUARDADA EN MEMORIA ERROR.", Color.Red)
                End If
            End Using

        Catch ex As Exception
            AppendTextoenColor(rtbADCPLog, "Error al guardar configuración : " & Err.Description, Color.Red)
        End Try

    End Sub

    ''' <summary>
    ''' This list decides which controls are saved and restored; a control left out is not
    ''' persisted. The keys are the control names, so renaming a control in the designer leaves its
    ''' old entry in the file unmatched, and that entry is skipped on load.
    ''' </summary>
    Public Function Controles_ADCP() As String()
        'Nos devuelve los controles usados por el ADCP para simular el comportamiento
        '--------------------------------------------------------------------------------------------'
        Try
            Controles_ADCP = New String() {nudADCPtsalidaReset.Name, cmbADCPEstadoReposo.Name, nudADCPRetardoInicial.Name, nudADCPMinMalfuncionamiento.Name, chkADCPTransmitirAmplitud.Name, chkADCPTransmitirCorrelacion.Name,
                                           nudADCPIntervaloPromedio.Name, chkADCPModoMedia.Name, nudADCPSalinidad.Name, chkADCPMedidaRafaga.Name, nudADCPIntervaloRafaga.Name, nudADCPIntervaloProfundidad.Name, chkADCPSalidaSerial.Name,
                                           nudADCPNumeroCapas.Name, nudADCPTamanyoCapa.Name, nudADCPIntervaloDeMedia.Name, nudADCPBlankingDistance.Name, chkADCPTelemetriaPromediado.Name, nudADCPDatosMediosTelemetria.Name, chkADCPSalidaArchivo.Name, chkADCPHabilitarSalidaSerie.Name, nudADCPFormatoDatos.Name,
                                           nudADCPIntervaloPromedioP1.Name, chkADCPModoMediaP1.Name, nudADCPSalinidadP1.Name, chkADCPMedidaRafagaP1.Name, nudADCPIntervaloRafagaP1.Name, nudADCPIntervaloProfundidadP1.Name, chkADCPSalidaSerialP1.Name,
                                           nudADCPNumeroCapasP1.Name, nudADCPTamanyoCapaP1.Name, nudADCPBlankingDistanceP1.Name, nudADCPIntervaloDeMediaP1.Name, chkADCPTelemetriaPromediadoP1.Name, nudADCPDatosMediosTelemetriaP1.Name, chkADCPSalidaArchivoP1.Name, chkADCPHabilitarSalidaSerieP1.Name, nudADCPFormatoDatosP1.Name,
                                           chkADCPHabilitarConfigAlternativa.Name, nudADCPTidleConfig.Name, nudADCPCalado.Name, nudADCPLimiteTemporalBarrido.Name, nudADCPidle.Name, nudADCPidleP1.Name, txtADCPNombredelfichero.Name, txtADCPNombredelficheroP1.Name}

        Catch ex As Exception
            Controles_ADCP = New String() {""}
        End Try
    End Function

    ''' <summary>
    ''' Builds name{#}value}#{ for each listed control, in the format that
    ''' Rellenar_LosControles_Desde_CadenaDatos_V2 reads back. A name that is not found is left out.
    ''' </summary>
    Private Function Extraer_LosValores_DeLosControles_DelFormulario(ByVal Lista() As String) As String
        'Extrae los valores de los controles
        '-------------------------------------------------------------------------------------------------------------'
        Dim CadenaSalida As String
        Dim Valor As String
        Dim contador As Integer
        Dim elemento As Control

        Try
            CadenaSalida = ""
            Valor = ""
            elemento = Nothing

            For contador = 0 To Lista.Length - 1
                Try

                    elemento = Me.Controls.Find(Lista(contador), True)(0)

                    If TypeOf elemento Is ComboBox Or TypeOf elemento Is TextBox Or TypeOf elemento Is Label Then
                        'Es una caja de texto multilinea
                        Valor = elemento.Text
                    ElseIf TypeOf elemento Is MaskedTextBox Then
                        'Es una caja de texto con máscara
                        Valor = elemento.Text
                    ElseIf TypeOf elemento Is NumericUpDown Then
                        'Es una caja numérica
                        Valor = CStr(CType(elemento, NumericUpDown).Value)
                    ElseIf TypeOf elemento Is CheckBox Then
                        'Es un item de comprobación
                        Valor = CStr(CType(elemento, CheckBox).Checked)
                    ElseIf TypeOf elemento Is RadioButton Then
                        'Es un item de botón
                        Valor = CStr(CType(elemento, RadioButton).Checked)
                    End If

                    'Insertamos el nombre y el valor del elemento seguido del separador de datos
                    CadenaSalida = CadenaSalida & elemento.Name & "{#}" & Valor & "}#{"
                Catch ex As Exception

                End Try
            Next

            'Quitamos los 3 últimos caracteres
            CadenaSalida = Mid(CadenaSalida, 1, CadenaSalida.Length - 3)

            'Devolvemos la cadena con datos
            Extraer_LosValores_DeLosControles_DelFormulario = CadenaSalida


        Catch ex As Exception
            Extraer_LosValores_DeLosControles_DelFormulario = ""
        End Try

    End Function

#End Region

#Region "Botones"

    ''' <summary>
    ''' Only moves COMANDO back to DORMIDO; any other state is left as it is.
    ''' </summary>
    Private Sub tmrADCPdormido_Tick(sender As Object, e As EventArgs) Handles tmrADCPdormido.Tick
        If rbtnADCP_COMANDO.Checked = True Then
            rbtnADCP_DORMIDO.Checked = True
        End If
    End Sub


#End Region

#End Region

#Region "CTD"

    Private Sub btnCTDstart_Click(sender As Object, e As EventArgs) Handles btnCTDStart.Click
        Try


            ' The button text doubles as the running state, so it must stay exactly "START" or
            ' "STOP".
            If btnCTDStart.Text = "START" Then

                If cmbCTDpuertos.SelectedIndex = -1 Then
                    MsgBox("Seleccione un puerto de comunicaciones válido", MsgBoxStyle.Information, "Error")
                    Exit Sub
                End If

                If cmbCTDvelocidad.SelectedIndex = -1 Then
                    MsgBox("Seleccione la velocidad en las comunicaciones", MsgBoxStyle.Information, "Error")
                    Exit Sub
                End If

                ' PortName cannot be changed while the port is open, so the port is closed first.
                If SerialCTD.IsOpen Then
                    SerialCTD.Close()
                End If

                ' The selected items must be numeric text for CInt to succeed.
                SerialCTD.BaudRate = CInt(cmbCTDvelocidad.SelectedItem)
                SerialCTD.PortName = CStr(cmbCTDpuertos.SelectedItem)
                SerialCTD.ReadTimeout = 500
                SerialCTD.WriteTimeout = 500
                ' DataReceived is raised once at least 2 bytes are waiting.
                SerialCTD.ReceivedBytesThreshold = 2

                SerialCTD.Open()

                ' Only reached when Open succeeds. If Open throws, nothing is saved and the button
                ' stays on START.
                Guardar_Puerto_Config(cmbCTDpuertos, cmbCTDvelocidad)

                If SerialCTD.IsOpen Then
                    btnCTDStart.Text = "STOP"
                    AppendTextoenColor(rtbxCTDlog, "-- INICIADO EL SIMULADOR DEL CTD --", Color.Red)
                End If


            Else
                'Cerramos el puerto serie

                SerialCTD.Close()

                'Cambiamos el botón principal
                btnCTDStart.Text = "START"

                'Mostramos en el log que se ha cerrado
                AppendTextoenColor(rtbxCTDlog, "-- PAUSADO EL SIMULADOR DEL CTD --", Color.Red)

            End If



        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub

#Region "DataEvent"


    ''' <summary>
    ''' Runs on a SerialPort worker thread, not the UI thread. Text accumulates in tramaCTD until a
    ''' CR LF arrives; a line ended only by LF does not trigger processing. Bytes after the last
    ''' CR LF begin the next frame.
    ''' </summary>
    Private Sub SerialCTD_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialCTD.DataReceived
        Try


            tramaCTD &= SerialCTD.ReadExisting

            If (tramaCTD.Contains(vbNewLine)) Then
                CTD_IniciarThread_Procesar(tramaCTD)
            End If

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & Err.Description, Color.Red)

        End Try
    End Sub

    Private Sub CTD_IniciarThread_Procesar(ByVal trama As String)
        Try
            Dim tramaProcesar As String = trama.Substring(0, trama.LastIndexOf(vbNewLine) + 2)

            ' The buffer keeps only what follows the last CR LF before the thread starts. Each
            ' complete frame gets its own thread, so two frames can be processed at the same time,
            ' in no guaranteed order.
            tramaCTD = trama.Substring(tramaProcesar.Length)
            AppendTextoenColor(rtbxCTDlog, tramaProcesar, Color.Green)

            Dim hiloProceso As Thread
            hiloProceso = New Thread(AddressOf CTD_Procesar_Trama)
            hiloProceso.SetApartmentState(ApartmentState.STA)
            hiloProceso.Start(tramaProcesar)

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub


#End Region

#End Region

End Class
