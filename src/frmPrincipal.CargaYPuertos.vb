' Simulates serial instruments (an ADCP, an inductive CTD and a serial CTD) from one form,
' covering startup, saved ports, timestamped logging and ADCP frame reception. At load, the form
' fills the three port lists, starts each simulated clock from UTC, reads each module's
' configuration and reopens the ports saved in My.Settings.Puertos. All three ports share that one
' setting, so Guardar_Puerto_Config and Leer_Puerto_Config must agree on its layout. ADCP bytes
' arrive on a serial worker thread and build up in tramaADCP until whole lines exist. Those lines
' are then logged through AppendTextoenColor, which marshals to the UI thread, and handed to a new
' thread for processing.
Imports System.IO.Ports
Imports System.IO
Imports System.Text

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "VARIABLES GLOBALES"

    Public mvarADCPStartBarrido As Boolean = False

    '--almacena trozos de trama que se va recibiendo por serial
    Dim tramaADCP As String = ""
    Private mvarPASO As Integer = 0


    Public mvarActualizandoFechaADCP As Boolean = False

    '--almacena trozos de trama que se va recibiendo por serial
    Dim tramaCTD As String = ""

    'Estados para respuesta remota (la nuestra)
    Dim trmExecuted As String = "<Executed/>"
    Dim trmExecuting As String = "<Executing/>"
    Dim trmRemoteReply As String = "<RemoteReply>"

    Dim aleatorio As New System.Random

    'SERIAL

    '--almacena trozos de trama que se va recibiendo por serial
    Dim tramaCTDs As String = ""

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Carga inicial configuración - Guardar/Leer valores - CLOCK"
    ''' <summary>
    ''' Runs the startup steps in order. Port lists are filled before Cargar_Puertos_Actuales so
    ''' saved ports can be matched against them. Any exception is swallowed, leaving the form open
    ''' but partly initialised.
    ''' </summary>
    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Both checks end the whole process with End when they fail, so nothing below runs.
            If ModSeguridad.HayInternet = False Then
                MsgBox("Se requiere conexión a internet", MsgBoxStyle.Information, "Error")
                End
            End If

            If ModSeguridad.ProteccionXVersionHTTP() = False Then
                MsgBox("Missing files", MsgBoxStyle.Critical, "Error")
                End

            End If
            cmbADCPPuertos.Items.Clear()
            cmbADCPPuertos.Items.AddRange(SerialPort.GetPortNames)

            cmbCTDpuertos.Items.Clear()
            cmbCTDpuertos.Items.AddRange(SerialPort.GetPortNames)

            cmbCTDSerialPuertos.Items.Clear()
            cmbCTDSerialPuertos.Items.AddRange(SerialPort.GetPortNames)

            '--- La fecha y hora inicial general para todos los modulos es la del CPU
            Dim fechaahora As Date = Now().ToUniversalTime()

            ' Building each clock from its parts drops the fractional second, so all three clocks
            ' start on the same whole UTC second and then tick independently.
            mvarADCPclock = New DateTime(fechaahora.Year, fechaahora.Month, fechaahora.Day, fechaahora.Hour, fechaahora.Minute, fechaahora.Second)
            mvarCTDclock = New DateTime(fechaahora.Year, fechaahora.Month, fechaahora.Day, fechaahora.Hour, fechaahora.Minute, fechaahora.Second)
            mvarCTDserialclock = New DateTime(fechaahora.Year, fechaahora.Month, fechaahora.Day, fechaahora.Hour, fechaahora.Minute, fechaahora.Second)

            ADCP_LeerConfiguracion()
            CTD_LeerConfiguracion()
            CTDserial_LeerConfiguracion()


            ' The clock timer is enabled only after the configurations are read, so the first tick
            ' already sees them.
            tmrClock.Enabled = True

            '--CTD Serial - Retardo bytes respuesta
            nudCTDRetardoBytesRespuesta.Value = My.Settings.RetardoRespuesta
            ' The form is not yet visible here, so the ValueChanged handler skips saving the value
            ' that was just loaded.
            Cargar_Puertos_Actuales()


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores each saved port and speed into its combos, then presses that module's start button
    ''' in code. A port is restored only if it is still among the enumerated ports; otherwise both
    ''' combos are cleared and that module stays stopped.
    ''' </summary>
    Private Sub Cargar_Puertos_Actuales()
        Try
            Dim Puerto_ADCP As String = Leer_Puerto_Config(cmbADCPPuertos.Name)
            Dim Puerto_CTD As String = Leer_Puerto_Config(cmbCTDpuertos.Name)
            Dim Puerto_CTDSerial As String = Leer_Puerto_Config(cmbCTDSerialPuertos.Name)


            ' An entry without ";" (empty or malformed) leaves the module unconfigured.
            If InStr(Puerto_ADCP, ";") > 0 Then
                '--Puerto_ADCP -> COM11;9600
                Dim Datos_ADCP() As String = Split(Puerto_ADCP, ";")
                Dim IndicePuerto_ADCP As Integer = cmbADCPPuertos.FindStringExact(Datos_ADCP(0))
                If IndicePuerto_ADCP > -1 Then
                    cmbADCPPuertos.Text = Datos_ADCP(0)
                    cmbADCPConfiguracion.Text = Datos_ADCP(1)
                Else
                    cmbADCPPuertos.Text = ""
                    cmbADCPConfiguracion.Text = ""
                End If
            Else
                cmbADCPPuertos.Text = ""
                cmbADCPConfiguracion.Text = ""
            End If

            If InStr(Puerto_CTD, ";") > 0 Then
                '--Puerto_CTD -> COM1;115200
                Dim Datos_CTD() As String = Split(Puerto_CTD, ";")
                Dim IndicePuerto_CTD As Integer = cmbCTDpuertos.FindStringExact(Datos_CTD(0))
                If IndicePuerto_CTD > -1 Then
                    cmbCTDpuertos.Text = Datos_CTD(0)
                    cmbCTDvelocidad.Text = Datos_CTD(1)
                Else
                    cmbCTDpuertos.Text = ""
                    cmbCTDvelocidad.Text = ""
                End If
            Else
                cmbCTDpuertos.Text = ""
                cmbCTDvelocidad.Text = ""
            End If

            If InStr(Puerto_CTDSerial, ";") > 0 Then
                '--Puerto_CTDSerial -> COM1;115200
                Dim Datos_CTD() As String = Split(Puerto_CTDSerial, ";")
                Dim IndicePuerto_CTD As Integer = cmbCTDSerialPuertos.FindStringExact(Datos_CTD(0))
                If IndicePuerto_CTD > -1 Then
                    cmbCTDSerialPuertos.Text = Datos_CTD(0)
                    cmbCTDSerialVelocidad.Text = Datos_CTD(1)
                Else
                    cmbCTDSerialPuertos.Text = ""
                    cmbCTDSerialVelocidad.Text = ""
                End If
            Else
                cmbCTDSerialPuertos.Text = ""
                cmbCTDSerialVelocidad.Text = ""
            End If

            ' Each auto-start has its own Try, so one port failing to open does not stop the
            ' others from starting.
            Try
                If cmbADCPPuertos.Text <> "" Then
                    btnStartADCP_Click(Nothing, Nothing)
                End If

            Catch ex As Exception
            End Try

            Try
                If cmbCTDpuertos.Text <> "" Then
                    btnCTDstart_Click(Nothing, Nothing)
                End If

            Catch ex As Exception
            End Try


            Try
                If cmbCTDSerialPuertos.Text <> "" Then
                    btnCTDSerialStart_Click(Nothing, Nothing)
                End If

            Catch ex As Exception
            End Try


        Catch ex As Exception

            MsgBox("Error de conexión: " & ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Gurda en memoria el puerto seleccionado en el combo indicado en el "comboIn"
    ''' </summary>
    ''' <param name="comboIn"></param>
    ''' <remarks></remarks>
    Private Sub Guardar_Puerto_Config(ByVal comboIn As ComboBox, ByVal cmbVelocidad As ComboBox)
        ' Reads all three current entries first so the rebuilt setting keeps the two slots not
        ' being saved. For example, with "COM11;9600:COM1;115200:COM5;9600", saving the CTD combo
        ' as COM3 at 57600 gives "COM11;9600:COM3;57600:COM5;9600".
        Try
            Dim Puerto_ADCP As String = Leer_Puerto_Config(cmbADCPPuertos.Name)
            Dim Puerto_CTD As String = Leer_Puerto_Config(cmbCTDpuertos.Name)
            Dim Puerto_CTDSerial As String = Leer_Puerto_Config(cmbCTDSerialPuertos.Name)


            ' Slots are separated by ":" in the fixed order ADCP, CTD, serial CTD, and each slot
            ' is "port;speed". An empty slot still keeps its ":" separators, so positions never
            ' shift.
            Select Case comboIn.Name
                Case cmbADCPPuertos.Name
                    '--formato de salida del string -> COM11:9600
                    My.Settings.Puertos = comboIn.SelectedItem & ";" & cmbVelocidad.SelectedItem & ":" & Puerto_CTD & ":" & Puerto_CTDSerial

                Case cmbCTDpuertos.Name
                    '--formato de salida del string -> COM1:115200:COM5
                    My.Settings.Puertos = Puerto_ADCP & ":" & comboIn.SelectedItem & ";" & cmbVelocidad.SelectedItem & ":" & Puerto_CTDSerial

                Case cmbCTDSerialPuertos.Name
                    '--formato de salida del string -> COM1:115200:COM5
                    My.Settings.Puertos = Puerto_ADCP & ":" & Puerto_CTD & ":" & comboIn.SelectedItem & ";" & cmbVelocidad.SelectedItem

            End Select

            My.Settings.Save()

        Catch ex As Exception
            MsgBox("Error al guardar puertos: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the "port;speed" slot for the named combo, by position in My.Settings.Puertos split
    ''' on ":". A missing slot or an unknown name gives "".
    ''' </summary>
    Private Function Leer_Puerto_Config(ByVal comboIn_Name As String) As String
        Try
            Dim arrayPuertos() As String = Split(My.Settings.Puertos, ":")

            Select Case comboIn_Name
                Case cmbADCPPuertos.Name
                    If arrayPuertos.Length > 0 Then
                        Return arrayPuertos(0)
                    End If

                Case cmbCTDpuertos.Name
                    If arrayPuertos.Length > 1 Then
                        Return arrayPuertos(1)
                    End If

                Case cmbCTDSerialPuertos.Name
                    If arrayPuertos.Length > 2 Then
                        Return arrayPuertos(2)
                    End If

            End Select
            Return ""
        Catch ex As Exception
            MsgBox("Error de conexión: " & ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try

    End Function

#End Region
    Private Sub nudCTDRetardoBytesRespuesta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCTDRetardoBytesRespuesta.ValueChanged
        Try
            ' Skips saving while the form is still loading, when the value is being set from the
            ' settings themselves.
            If Me.Visible = False Then
                Exit Sub
            End If
            My.Settings.RetardoRespuesta = nudCTDRetardoBytesRespuesta.Value
            My.Settings.Save()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Re-enumerates the ports for all three modules while keeping each current choice if that port
    ''' still exists. Open ports are not touched.
    ''' </summary>
    Private Sub lnkRefrescarPuertos_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefrescarPuertos.LinkClicked
        Try

            Dim puertoInActual As String = cmbADCPPuertos.Text
            cmbADCPPuertos.Items.Clear()
            cmbADCPPuertos.Items.AddRange(SerialPort.GetPortNames)
            If cmbADCPPuertos.FindStringExact(puertoInActual) > -1 Then
                '--Seleccionar de nuevo la puerta ya seleccinada
                cmbADCPPuertos.Text = puertoInActual
            End If

            puertoInActual = cmbCTDpuertos.Text
            cmbCTDpuertos.Items.Clear()
            cmbCTDpuertos.Items.AddRange(SerialPort.GetPortNames)
            If cmbCTDpuertos.FindStringExact(puertoInActual) > -1 Then
                '--Seleccionar de nuevo la puerta ya seleccinada
                cmbCTDpuertos.Text = puertoInActual
            End If


            puertoInActual = cmbCTDSerialPuertos.Text
            cmbCTDSerialPuertos.Items.Clear()
            cmbCTDSerialPuertos.Items.AddRange(SerialPort.GetPortNames)
            If cmbCTDSerialPuertos.FindStringExact(puertoInActual) > -1 Then
                '--Seleccionar de nuevo la puerta ya seleccinada
                cmbCTDSerialPuertos.Text = puertoInActual
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "Recepción de datos serial - Proceso de datos"
    ''' <summary>
    ''' Lets AppendTextoenColor queue itself onto the UI thread when called from a serial worker
    ''' thread.
    ''' </summary>
    Private Delegate Sub Delegate_AppendTextoenColor(ByVal control As RichTextBox, ByVal texto As String, ByVal color As Color)
    ''' <summary>
    ''' Appends a timestamped, coloured line to a log box and also writes it to
    ''' control_procesos_global.txt beside the executable. If that fails, details go to
    ''' log_error.txt instead and the caller never sees an exception.
    ''' </summary>
    Public Sub AppendTextoenColor(ByVal control As RichTextBox, ByVal texto As String, ByVal color As Color)
        Try
            '--Saca la consola del log serial del CTDserial
            Try
                ' When the checkbox is ticked, serial CTD log lines go to the inductive CTD box.
                ' Because the swap happens before marshalling, the re-invoked call already holds
                ' rtbxCTDlog and does not swap again.
                If control.Name = "rtbxCTDSerialLog" And chkCTDserialVerLogEnCTDinductivo.Checked = True Then
                    control = rtbxCTDlog
                End If
            Catch ex As Exception
            End Try

            ' BeginInvoke does not wait, so a worker thread can go on reading serial data while
            ' the UI draws the text.
            If InvokeRequired Then
                Dim d As New Delegate_AppendTextoenColor(AddressOf AppendTextoenColor)
                BeginInvoke(d, New Object() {control, texto, color})
            Else
                ' The timestamp goes into the same text, so the box and the file get identical
                ' lines.
                texto = vbNewLine & Format(Now, "dd-MM-yy HH:mm:ss  :") & texto
                Dim largo As Integer
                largo = control.TextLength
                control.AppendText(texto)
                ' Selecting from the old text length colours only the newly appended span, leaving
                ' earlier lines' colours as they were.
                control.SelectionStart = largo
                control.SelectionLength = texto.Length
                control.SelectionColor = color
                control.ScrollToCaret()
                control.Refresh()

                Dim rutaControlProceso As String = My.Application.Info.DirectoryPath & "\control_procesos_global.txt"
                Using sw As New StreamWriter(rutaControlProceso, True, Encoding.UTF8)
                    sw.WriteLine(texto) 'añadir texto de entrada
                    sw.Close()
                End Using

            End If
        Catch ex As Exception
            Try
                Dim rutaControlProceso As String = My.Application.Info.DirectoryPath & "\log_error.txt"
                Dim textoError As String = Now().ToString & "   " & control.Name & " " & chkCTDserialVerLogEnCTDinductivo.Checked & " TextoIn: " & texto & "   Error en appendtextoenColor: " & Err.Description
                Using sw As New StreamWriter(rutaControlProceso, True, Encoding.UTF8)
                    sw.WriteLine(textoError)
                    sw.Close()
                End Using
            Catch ex2 As Exception

            End Try


        End Try
    End Sub

    ''' <summary>
    ''' On each tick, every simulated clock moves one second forward and updates its label, then
    ''' both CTD modules get a chance to take samples. The ADCP clock is advanced by passing its
    ''' next value to Actualizar_Fecha_ADCP_enForm rather than assigning it here.
    ''' </summary>
    Private Sub tmrClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        Try
            Actualizar_Fecha_ADCP_enForm(mvarADCPclock.AddSeconds(1))

            mvarCTDclock = mvarCTDclock.AddSeconds(1)
            lblCTDClock.Text = Format(mvarCTDclock, "dd-MM-yyyy HH:mm:ss")
            lblCTDClock.Refresh()

            mvarCTDserialclock = mvarCTDserialclock.AddSeconds(1)
            lblCTDSerialClock.Text = Format(mvarCTDserialclock, "dd-MM-yyyy HH:mm:ss")
            lblCTDSerialClock.Refresh()

            CTDserial_Realizar_Recogida_Muestras()
            CTD_Realizar_Recogida_Muestras()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The button caption acts as the running state: "START" opens the port and "STOP" closes it.
    ''' Cargar_Puertos_Actuales also calls this handler with Nothing arguments to auto-start.
    ''' </summary>
    Private Sub btnStartADCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADCPStart.Click
        Try
            If btnADCPStart.Text = "START" Then
                ' Both combos need a selected list item, since their SelectedItem values set the
                ' port and speed below.
                If cmbADCPPuertos.SelectedIndex = -1 Then
                    MsgBox("Seleccione un puerto de comunicaciones válido", MsgBoxStyle.Information, "Error")
                    Exit Sub
                End If
                If cmbADCPConfiguracion.SelectedIndex = -1 Then
                    MsgBox("Seleccione la velocidad en las comunicaciones", MsgBoxStyle.Information, "Error")
                    Exit Sub
                End If

                ' The port is closed before reconfiguring because SerialPort does not allow
                ' changing PortName while open.
                If SerialADCP.IsOpen Then
                    SerialADCP.Close()
                End If

                SerialADCP.BaudRate = CInt(cmbADCPConfiguracion.SelectedItem)
                SerialADCP.PortName = CStr(cmbADCPPuertos.SelectedItem)
                SerialADCP.ReadTimeout = 500
                SerialADCP.WriteTimeout = 500
                ' DataReceived is raised once at least two bytes are waiting.
                SerialADCP.ReceivedBytesThreshold = 2
                SerialADCP.Open()

                ' Saved only after Open, which throws if the port cannot be opened, so a failing
                ' port is never stored as the one to reopen.
                Guardar_Puerto_Config(cmbADCPPuertos, cmbADCPConfiguracion)

                If SerialADCP.IsOpen Then
                    btnADCPStart.Text = "STOP"
                    AppendTextoenColor(rtbADCPLog, "-- INICIADO EL SIMULADOR DEL ADCP --", Color.Red)
                End If
            Else
                SerialADCP.Close()
                btnADCPStart.Text = "START"
                AppendTextoenColor(rtbADCPLog, "-- PAUSADO EL SIMULADOR DEL ADCP --", Color.Red)
            End If
        Catch ex As Exception
            AppendTextoenColor(rtbADCPLog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' This event runs on a serial worker thread. Chunks build up in tramaADCP until a CRLF
    ''' arrives, and then the buffer is passed on. Bytes after its last CRLF begin the next frame.
    ''' </summary>
    Private Sub SerialADCP_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialADCP.DataReceived
        ' Also runs when a frame-processing call fails, logging the error to the ADCP box.
        Try
            tramaADCP &= SerialADCP.ReadExisting()
            If tramaADCP.Contains(vbCrLf) Then
                ADCP_IniciarThread_Procesar(tramaADCP)
            End If
        Catch ex As Exception
            AppendTextoenColor(rtbADCPLog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' Cuts the buffered text at its last CRLF, logs the complete part and starts a new STA thread
    ''' with that part as its start argument. For example, "A\r\nB\r\nC" has its last CRLF at index
    ''' 4, so "A\r\nB\r\n" (length 6) is processed and "C" stays buffered.
    ''' </summary>
    Private Sub ADCP_IniciarThread_Procesar(ByVal trama As String)
        Try
            ' The frame ends at the last CRLF. What follows stays in the shared buffer, so it and
            ' the bytes arriving next make the next frame.
            Dim tramaProcesar As String = trama.Substring(0, trama.LastIndexOf(vbCrLf) + 2)
            tramaADCP = trama.Substring(tramaProcesar.Length)
            AppendTextoenColor(rtbADCPLog, tramaProcesar, Color.Green)

            ' Each frame gets its own thread, so slow processing does not hold up the serial event
            ' thread.
            Dim hiloProceso As New System.Threading.Thread(AddressOf ADCP_Procesar_Trama)
            hiloProceso.SetApartmentState(System.Threading.ApartmentState.STA)
            hiloProceso.Start(tramaProcesar)
        Catch ex As Exception
            AppendTextoenColor(rtbADCPLog, "Error al inicial el proceso: " & Err.Description, Color.Red)
        End Try
    End Sub

#End Region


End Class
