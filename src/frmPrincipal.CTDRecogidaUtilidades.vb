' Simulates CTD instruments in two ways: a per-CTD sampling schedule driven by the simulated clock
' mvarCTDclock, and a serial-port simulator that answers text commands.
' CTD_Realizar_Recogida_Muestras checks each CTD's due time and saves a sample for it. The manual
' start button works out the next 20-minute boundary and sends the same start commands to both the
' internal and the serial command processors. On the serial side, the start button must open the
' port before DataReceived fills the shared buffer tramaCTDs. Complete CRLF-ended text is then cut
' off and processed on its own thread. Random-number, decimal-separator and NMEA checksum helpers
' are also here.
Imports System.Threading
Imports System.ComponentModel
Imports System.IO.Ports
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub CTD_Realizar_Recogida_Muestras()
        Try
            ' The body runs only on calls where the clock's seconds field is exactly 10; on any
            ' other call the method does nothing.
            If (mvarCTDclock.Second = 10) Then
                ' The loop runs nudNumCTDsTotal times with a Decimal counter, which also serves as
                ' an array index and combo index; when the total is 0 the loop does not run.
                For CTDcont As Decimal = 0 To nudNumCTDsTotal.Value - 1
                    ' A due CTD has not started yet, and its next-sample time is already past; the
                    ' year test skips unset times such as the DateTime default of year 1.
                    If ((mvarCTDComenzadoTomaMuestras(CTDcont) = False) AndAlso (mvarCTDProxMuestra(CTDcont).Year > 1999) AndAlso (mvarCTDProxMuestra(CTDcont) < mvarCTDclock)) Then
                        ' The flag is set before the info checks, so a CTD whose info is malformed
                        ' is still marked started and is not tried again.
                        mvarCTDComenzadoTomaMuestras(CTDcont) = True
                        If (InStr(mvarInfoCTD(CTDcont), ";") > 0) Then
                            If (IsNumeric(Split(mvarInfoCTD(CTDcont), ";")(0))) Then
                                ' Selecting the CTD in the combo comes before chkCTDEncendido is
                                ' read and before the sample is saved.
                                cmbCTDactual.SelectedIndex = CTDcont
                                If (chkCTDEncendido.Checked) Then
                                    CTD_Guardar_Muestra_enSIM(CTDcont)
                                    CTD_Actualizar_Configuracion_CTD_Actual()
                                Else
                                    ' The first CTD found switched off ends the loop; later CTDs
                                    ' that are due keep their flag unset and are checked on a
                                    ' later call.
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error : " + ex.Message, Color.Red)
        End Try
    End Sub

    Private Sub BtnCTDInicioManual_Click(sender As Object, e As EventArgs) Handles btnCTDInicioManual.Click
        Try
            Dim Fecha As String = ""

            ' The three ranges cover the whole hour, so Fecha is always set, in the form
            ' MMddyyyyHHmmss; at 14:07 the hour-and-after tail is "142000", the next :20 boundary.
            If (New DateTime(mvarCTDclock.Year, mvarCTDclock.Month, mvarCTDclock.Day, mvarCTDclock.Hour, 0, 0) <= mvarCTDclock) And (mvarCTDclock < New DateTime(mvarCTDclock.Year, mvarCTDclock.Month, mvarCTDclock.Day, mvarCTDclock.Hour, 20, 0)) Then
                Fecha = mvarCTDclock.Month.ToString.PadLeft(2, "0"c) + mvarCTDclock.Day.ToString.PadLeft(2, "0"c) + mvarCTDclock.Year.ToString.PadLeft(2, "0"c) + mvarCTDclock.Hour.ToString.PadLeft(2, "0"c) + "2000"
            ElseIf (New DateTime(mvarCTDclock.Year, mvarCTDclock.Month, mvarCTDclock.Day, mvarCTDclock.Hour, 20, 0) <= mvarCTDclock) And (mvarCTDclock < New DateTime(mvarCTDclock.Year, mvarCTDclock.Month, mvarCTDclock.Day, mvarCTDclock.Hour, 40, 0)) Then
                Fecha = mvarCTDclock.Month.ToString.PadLeft(2, "0"c) + mvarCTDclock.Day.ToString.PadLeft(2, "0"c) + mvarCTDclock.Year.ToString.PadLeft(2, "0"c) + mvarCTDclock.Hour.ToString.PadLeft(2, "0"c) + "4000"
            ElseIf (New DateTime(mvarCTDclock.Year, mvarCTDclock.Month, mvarCTDclock.Day, mvarCTDclock.Hour, 40, 0) <= mvarCTDclock) And (mvarCTDclock < New DateTime(mvarCTDclock.Year, mvarCTDclock.Month, mvarCTDclock.Day, mvarCTDclock.Hour, 0, 0).AddHours(1)) Then
                ' From :40 onward the start moves to the top of the next hour; AddHours carries
                ' over into the next day, so 23:50 gives hour "00" with the following day's date.
                Dim nuevaHora As DateTime = New DateTime(mvarCTDclock.Year, mvarCTDclock.Month, mvarCTDclock.Day, mvarCTDclock.Hour, 0, 0).AddHours(1)
                Fecha = nuevaHora.Month.ToString.PadLeft(2, "0"c) + nuevaHora.Day.ToString.PadLeft(2, "0"c) + nuevaHora.Year.ToString.PadLeft(2, "0"c) + nuevaHora.Hour.ToString.PadLeft(2, "0"c) + "0000"
            End If

            'Si se inicia ahora entonces enviamos la señal con simular fecha automaticamente
            CTD_Procesar_Trama("#G0:STARTDATETIME=" + Fecha + vbCrLf)
            ' The internal processor receives the commands with a "#G0:" prefix, while the serial
            ' processor gets them bare.
            CTD_Procesar_Trama("#G0:STARTLATER" + vbCrLf)
            '*******************SERIAL**************************************************************'
            CTDserial_Procesar_Trama("STARTDATETIME=" + Fecha + vbCrLf)
            CTDserial_Procesar_Trama("STARTLATER" + vbCrLf)

        Catch ex As Exception
            AppendTextoenColor(rtbxCTDlog, "Error : " + ex.Message, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' NextDouble is in [0,1), so the result lies in [ValorIni, ValorFin); with 10 and 20 and a
    ''' draw of 0.25 it is 12.5.
    ''' </summary>
    Public Function GenAleatorio_Entre(ByVal ValorIni As Decimal, ByVal ValorFin As Decimal) As Decimal
        Try
            Return ((aleatorio.NextDouble * (ValorFin - ValorIni)) + ValorIni)
        Catch ex As Exception
            Return 0
        End Try
    End Function

#Region "CALCULAR_CHECKSUM_NMEA"
    ''' <summary>
    ''' Any input without a "." is taken to use ","; whichever separator is found is replaced by the
    ''' current culture's, so "3.75" becomes "3,75" under a comma culture.
    ''' </summary>
    Public Function CorreccionDecimal(ByVal Entrada As String) As String
        'GPS se manda la Longitud en formato con punto como separador
        Try
            Dim simbDec As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim simbDecUsado As String
            If (InStr(Entrada, ".") > 0) Then
                simbDecUsado = "."
            Else
                simbDecUsado = ","
            End If

            If (simbDecUsado <> simbDec) Then
                Return Replace(Entrada, simbDecUsado, simbDec)
            Else
                Return Entrada
            End If
        Catch ex As Exception
            Return Entrada
        End Try
    End Function

    ''' <summary>
    ''' The checksum is the XOR of every character before the first "*", with "$" removed, given as
    ''' two uppercase hex digits; "$AB*" gives 0x41 Xor 0x42 = 3, so "*03".
    ''' </summary>
    Public Function Calcular_ChecksumNMEA(ByVal cadenaIn As String) As String
        Try
            Dim incS As String = Split(cadenaIn, "*")(0).Replace("$", "")
            Dim sum As UInt16 = 0
            Dim hexResult As String
            For Each c As Char In incS
                ' Convert.ToByte throws for characters above 255, and the catch then returns
                ' "*00".
                sum = sum Xor System.Convert.ToByte(c)
            Next
            hexResult = Hex(sum)
            If hexResult.Length = 1 Then
                Return "*0" + hexResult
            Else
                Return "*" + hexResult
            End If
        Catch ex As Exception
            Return "*00"
        End Try
    End Function

#End Region

#Region "SERIAL"
    Private Sub btnCTDSerialStart_Click(sender As Object, e As EventArgs) Handles btnCTDSerialStart.Click
        Try
            ' The button caption holds the state: "START" means closed, so open the port; any
            ' other text closes it.
            If btnCTDSerialStart.Text = "START" Then
                If (cmbCTDSerialPuertos.SelectedIndex = -1) Then
                    MsgBox("Seleccione un puerto de comunicaciones válido", MsgBoxStyle.Information, "Error")
                    Exit Sub
                End If
                If (cmbCTDSerialVelocidad.SelectedIndex = -1) Then
                    MsgBox("Seleccione la velocidad en las comunicaciones", MsgBoxStyle.Information, "Error")
                    Exit Sub
                End If

                ' The port is closed before PortName changes because SerialPort refuses a new name
                ' while it is open.
                If SerialCTDserial.IsOpen Then
                    SerialCTDserial.Close()
                End If

                SerialCTDserial.BaudRate = CInt(cmbCTDSerialVelocidad.SelectedItem)
                SerialCTDserial.PortName = CStr(cmbCTDSerialPuertos.SelectedItem)
                SerialCTDserial.ReadTimeout = 500
                SerialCTDserial.WriteTimeout = 500
                ' DataReceived is raised only once at least 2 bytes are waiting.
                SerialCTDserial.ReceivedBytesThreshold = 2

                ' If Open throws, the catch logs the error, the caption stays "START" and the
                ' configuration is not saved.
                SerialCTDserial.Open()

                'Guardamos la configuración elegida
                Guardar_Puerto_Config(cmbCTDSerialPuertos, cmbCTDSerialVelocidad)

                If SerialCTDserial.IsOpen Then
                    btnCTDSerialStart.Text = "STOP"
                    AppendTextoenColor(rtbxCTDSerialLog, "-- INICIADO EL SIMULADOR DEL CTD SERIAL --", Color.Red)
                End If
            Else
                SerialCTDserial.Close()
                btnCTDSerialStart.Text = "START"
                AppendTextoenColor(rtbxCTDSerialLog, "-- PAUSADO EL SIMULADOR DEL CTD SERIAL --", Color.Red)
            End If
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " + Err.Description, Color.Red)
        End Try
    End Sub

    Private Sub SerialCTDserial_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialCTDserial.DataReceived
        Try
            ' Data is accumulated until a CRLF arrives. The buffer is passed on then; anything
            ' after its last CRLF begins the next frame.
            tramaCTDs += SerialCTDserial.ReadExisting()
            If tramaCTDs.Contains(vbCrLf) Then
                CTDserial_IniciarThread_Procesar(tramaCTDs)
            End If
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " + Err.Description, Color.Red)
        End Try
    End Sub

    Private Sub CTDserial_IniciarThread_Procesar(ByVal trama As String)
        Try
            ' The +2 keeps the final CRLF; for "AB" & vbCrLf & "C" the frame is "AB" & vbCrLf and
            ' "C" stays buffered, and several commands can travel in one frame.
            Dim tramaProcesar As String = trama.Substring(0, trama.LastIndexOf(vbCrLf) + 2)
            ' Before the worker starts, the buffer keeps only what follows the last CRLF, so it
            ' begins the next frame. The copy in tramaProcesar is what gets processed.
            tramaCTDs = trama.Substring(tramaProcesar.Length)

            AppendTextoenColor(rtbxCTDSerialLog, tramaProcesar, Color.Green)

            Dim hiloProceso As Threading.Thread = New Threading.Thread(AddressOf CTDserial_Procesar_Trama)
            ' The apartment state must be set before Start; each frame gets its own new STA
            ' thread.
            hiloProceso.SetApartmentState(ApartmentState.STA)
            hiloProceso.Start(tramaProcesar)
        Catch ex As Exception
            AppendTextoenColor(rtbxCTDSerialLog, "Error al inicial el proceso: " + Err.Description, Color.Red)
        End Try
    End Sub
#End Region

End Class
