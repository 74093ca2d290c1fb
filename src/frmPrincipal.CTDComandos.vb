' Answers incoming text frames with canned instrument-style replies, acting as one or more
' simulated CTD units behind a modem. CTD_Procesar_Trama splits a frame into lines. Lines starting
' with !, #, $ or * address a unit by a two-character id, or the whole chain with G0; other lines
' are modem-level commands. Each recognised command updates form controls and the per-unit arrays
' indexed by cmbCTDactual.SelectedIndex, then sends its reply through CTD_EnviarTramaSerial,
' usually after a random pause via Mi_Sleep. One text buffer lives for the whole frame and
' collects replies, and ResultadoConError decides per command whether a simulated failure reply
' goes out instead.
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports System.Text
Partial Public Class frmPrincipal

    ''' <summary>
    ''' Has the same signature as CTD_Procesar_Trama, so the method can queue itself onto the thread
    ''' that owns the form.
    ''' </summary>
    Private Delegate Sub Delegate_CTD_Procesar_Trama(ByVal tramaIn As String)
    ''' <summary>
    ''' Handles every line of a frame in order. It has to run on the form's thread because nearly
    ''' every branch reads or writes controls. Any exception, such as a command too short for a
    ''' Substring call or a value with no "=", lands in the Catch and stops the remaining lines of
    ''' the frame.
    ''' </summary>
    Private Sub CTD_Procesar_Trama(ByVal tramaIn As String)

        Try

            ' Called from a thread other than the form's, Invoke blocks until this same method has
            ' run on the owning thread with the same frame, and the Else branch is skipped on this
            ' call.
            If Me.InvokeRequired Then

                Dim d As New Delegate_CTD_Procesar_Trama(AddressOf CTD_Procesar_Trama)
                Me.Invoke(d, New Object() {tramaIn})

            Else

                Dim isError As Boolean = False
                Dim arrComandos As String()
                ' Splitting on vbNewLine means a frame ending in a line break yields a trailing
                ' empty entry, which the empty-line check below skips silently.
                arrComandos = Split(tramaIn, vbNewLine)

                ' Shared by every command and every unit pass of this frame. DS appends to it, so
                ' a G0 status request collects one report per unit and sends them joined, once. SL
                ' and GETCD overwrite it. The unprefixed modem commands append to it and send
                ' whatever it holds.
                Dim trmSolicitudTemporalDS As String = ""

                ' Set by any branch that recognised and handled the command. If it is still False
                ' after all checks, the line is logged as unprocessed.
                Dim is_writeProcess As Boolean = False

                ' Commands run strictly in frame order, so a STARTDATETIME earlier in the frame is
                ' already stored when a later STARTLATER quotes the start time.
                For i As Int16 = 0 To arrComandos.Length - 1

                    ' Reset per command, not per unit pass, so a branch that sets it only on the
                    ' last pass of a chain still marks the whole command as handled.
                    is_writeProcess = False

                    Dim comando As String = arrComandos(i)

                    ' An empty first line, meaning a frame that starts with a line break, gets a
                    ' bare trmExecuted acknowledgement; empty lines elsewhere are ignored.
                    ' Continue For skips the unprocessed-command log, so empty lines are never
                    ' reported.
                    If comando.Length = 0 Then

                        If i = 0 Then
                            CTD_EnviarTramaSerial(Me.trmExecuted & vbNewLine)
                            is_writeProcess = True
                        End If

                        Continue For

                    End If

                    ' Drawn once per command, before the unit loop, so in a G0 chain every unit
                    ' shares the same success or failure outcome for that command.
                    isError = ResultadoConError()

                    ' The first character selects the path. These four prefixes mark a command for
                    ' an addressed unit; anything else falls through to the modem-level commands
                    ' in the Else branch.
                    If comando.Substring(0, 1) = "!" Or comando.Substring(0, 1) = "#" Or comando.Substring(0, 1) = "$" Or comando.Substring(0, 1) = "*" Then

                        ' With the simulated-failure box ticked, addressed commands are dropped
                        ' without any reply. is_writeProcess stays False, so each one is logged as
                        ' unprocessed.
                        If Not (chkSimularFalloCTDsInductivos.Checked) Then

                            ' Characters 1 and 2 carry the unit id, so "#05DS" gives "05". A
                            ' prefixed command shorter than three characters throws here and ends
                            ' the frame through the Catch.
                            Dim idCTD As String = comando.Substring(1, 2)
                            Dim numCTDs As Integer = 1
                            Dim es_cadena_de_CTDs As Boolean = False

                            ' "G0" addresses the whole chain, and the loop then runs once per
                            ' unit, up to nudNumCTDsTotal. Any other non-numeric id keeps numCTDs
                            ' at 1, fails the IsNumeric test below, and ends up logged as
                            ' unprocessed.
                            If Not IsNumeric(idCTD) Then
                                If comando.Substring(1, 2) = "G0" Then
                                    numCTDs = nudNumCTDsTotal.Value
                                    es_cadena_de_CTDs = True
                                End If
                            End If

                            ' In chain mode each pass handles one unit. Replies go out once for
                            ' the whole chain, so branches send either on the first pass (cicloctd
                            ' = 0) or on the last (cicloctd = numCTDs - 1). With a single unit
                            ' both conditions hold on the only pass.
                            For cicloctd As Integer = 0 To numCTDs - 1

                                ' Selecting the combo entry makes that unit current. idCTD is then
                                ' read back from nudCTDidActual, so it holds that unit's id as a
                                ' number rather than the two command characters.
                                If es_cadena_de_CTDs Then
                                    cmbCTDactual.SelectedIndex = cicloctd
                                    idCTD = nudCTDidActual.Value
                                End If

                                If (IsNumeric(idCTD)) Then

                                    If idCTD > -1 Then

                                        ' For a single addressed unit, the current selection is
                                        ' switched by id. The per-unit arrays below, indexed by
                                        ' cmbCTDactual.SelectedIndex, then receive this unit's
                                        ' values.
                                        If Not es_cadena_de_CTDs Then
                                            Seleccionar_CTDactual_xID(CInt(idCTD))
                                        End If

                                        ' Groups the three clock commands. "STARTDATETIME" also
                                        ' contains "DATETIME", so the inner clock-set branch also
                                        ' requires that "START" is absent; otherwise a start-time
                                        ' command would also reset the clock.
                                        If InStr(UCase(comando), "STARTDATETIME") > 0 Or InStr(UCase(comando), "STARTLATER") > 0 Or InStr(UCase(comando), "DATETIME") > 0 Then

                                            If Not isError Then

                                                If InStr(UCase(comando), "DATETIME") > 0 And InStr(UCase(comando), "START") = 0 Then

                                                    If cicloctd = 0 Then

                                                        ' The acknowledgement goes out on the first pass
                                                        ' only, before parsing. A chain therefore gets a
                                                        ' single reply, even though every pass parses the
                                                        ' value and sets mvarCTDclock.
                                                        CTD_EnviarTramaSerial(Me.trmExecuted & vbNewLine & Me.trmRemoteReply & vbNewLine & Me.trmExecuted & vbNewLine)

                                                    End If

                                                    Dim MyAuxFecha As String = Split(comando, "=")(1)
                                                    ' The text after "=" is read as MMDDYYYYhhmmss:
                                                    ' characters 0-1 month, 2-3 day, 4-7 year, 8-9 hour
                                                    ' (0 to 23), 10-11 minute, 12-13 second. A value
                                                    ' shorter than 14 characters, or an impossible date,
                                                    ' throws and ends the frame.
                                                    mvarCTDclock = New DateTime(MyAuxFecha.Substring(4, 4), MyAuxFecha.Substring(0, 2), MyAuxFecha.Substring(2, 2), MyAuxFecha.Substring(8, 2), MyAuxFecha.Substring(10, 2), MyAuxFecha.Substring(12, 2))

                                                    lblCTDClock.Text = Format(mvarCTDclock, "dd-MM-yyyy HH:mm:ss")

                                                    is_writeProcess = True

                                                End If

                                                If InStr(UCase(comando), "STARTDATETIME") > 0 Then

                                                    Dim MyAuxFecha As String = Split(comando, "=")(1)
                                                    ' Same fourteen-character MMDDYYYYhhmmss layout as
                                                    ' the clock command above.
                                                    Dim MyAuxStartDateTime As DateTime = New DateTime(MyAuxFecha.Substring(4, 4), MyAuxFecha.Substring(0, 2), MyAuxFecha.Substring(2, 2), MyAuxFecha.Substring(8, 2), MyAuxFecha.Substring(10, 2), MyAuxFecha.Substring(12, 2))

                                                    Dim str_MyAuxStartDateTime As String = Automatizar_Formato_Fecha(MyAuxStartDateTime, False)

                                                    ' The confirmation, quoting the start time and the
                                                    ' current sample interval, is sent once, on the last
                                                    ' unit of a chain. It follows a pause whose length
                                                    ' comes from GenAleatorio_Entre(4, 7) passed to
                                                    ' Mi_Sleep.
                                                    If cicloctd = numCTDs - 1 Then
                                                        Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                        CTD_EnviarTramaSerial(Me.trmRemoteReply & "<!--start logging at = " & str_MyAuxStartDateTime & ", sample interval = " & nudCTDSampleIntervalInductivo.Value & " seconds-->" & vbNewLine &
                                                            Me.trmExecuted & vbNewLine & Me.trmRemoteReply & vbNewLine & Me.trmExecuted & vbNewLine)
                                                    End If

                                                    ' The start time is stored both in the picker and in
                                                    ' mvarCTDStartDateTime for the selected unit. Only
                                                    ' then does CTD_Calcular_Primer_Barrido run, so it
                                                    ' runs after both hold the new value.
                                                    Me.dtpCTDStartDateTime.Value = MyAuxStartDateTime
                                                    Dim ctdid As Integer = cmbCTDactual.SelectedIndex
                                                    Me.mvarCTDStartDateTime(ctdid) = Me.dtpCTDStartDateTime.Value
                                                    CTD_Calcular_Primer_Barrido()

                                                    is_writeProcess = True

                                                End If

                                                ' STARTLATER carries no time of its own. The reply
                                                ' quotes whatever dtpCTDStartDateTime already holds,
                                                ' so a meaningful start time needs a STARTDATETIME
                                                ' earlier in this frame or a previous one.
                                                If InStr(UCase(comando), "STARTLATER") > 0 Then

                                                    Me.chkCTDStartLater.Checked = True
                                                    Dim ctdid As Integer = cmbCTDactual.SelectedIndex
                                                    ' Kept per unit, indexed by the combo position, so
                                                    ' in a chain every unit is flagged, not only the one
                                                    ' active at the end.
                                                    Me.mvarCTDStartLater(ctdid) = True

                                                    Dim str_MyStartdate As String = Automatizar_Formato_Fecha(dtpCTDStartDateTime.Value, False)

                                                    If cicloctd = numCTDs - 1 Then
                                                        Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                        CTD_EnviarTramaSerial(Me.trmRemoteReply & "<!--start logging at = " & str_MyStartdate & ", sample interval = " & nudCTDSampleIntervalInductivo.Value & " seconds-->" & vbNewLine &
                                                        Me.trmExecuted & vbNewLine & Me.trmRemoteReply & vbNewLine & Me.trmExecuted & vbNewLine)
                                                    End If


                                                    ' Runs on every pass, after the start-later flags
                                                    ' are set for the current unit.
                                                    CTD_Calcular_Primer_Barrido()

                                                    is_writeProcess = True

                                                End If

                                            Else
                                                ' On a simulated failure of any clock command, one
                                                ' failure reply and an Executed line go out on the
                                                ' last pass only; earlier passes of a chain send
                                                ' nothing.
                                                If cicloctd = numCTDs - 1 Then 'cuando llega al último CTD

                                                    Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                    CTD_EnviarTramaSerial("ERROR type='FAILED' msg='No reply from remote device'/" & vbNewLine)
                                                    CTD_EnviarTramaSerial("Executed/" & vbNewLine)

                                                    is_writeProcess = True
                                                End If

                                            End If

                                        End If

                                        ' InStr returns a position, so any match counts as True.
                                        ' The value after "=" is compared with 1: "1" ticks the
                                        ' box and anything else clears it. A command without "="
                                        ' throws on the index and ends the frame.
                                        If InStr(UCase(comando), "SETENABLEFULLPWRTX") Then

                                            If Not isError Then

                                                chkCTDSetEnableFullPwrTx.Checked = IIf(Split(comando, "=")(1) = 1, True, False)

                                                ' The Executed reply goes out once, from the last
                                                ' pass. The checkbox and the
                                                ' CTD_Actualizar_Configuracion_CTD_Actual call
                                                ' happen on every pass.
                                                If cicloctd = numCTDs - 1 Then
                                                    Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                    CTD_EnviarTramaSerial(Me.trmExecuted & vbNewLine)
                                                End If

                                                CTD_Actualizar_Configuracion_CTD_Actual()

                                                is_writeProcess = True

                                            Else

                                                ' Failure reply on the last pass only. The flag is
                                                ' set on every pass, so the command is never logged
                                                ' as unprocessed.
                                                If cicloctd = numCTDs - 1 Then
                                                    Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                    CTD_EnviarTramaSerial("<ERROR type='FAILED' msg='No reply from remote device'/>" & vbNewLine)
                                                End If

                                                is_writeProcess = True

                                            End If

                                        End If

                                        ' VB evaluates And before Or, so this reads as (TCC and
                                        ' length 6) or (T20CC and length 8). "#05TCC" has 6
                                        ' characters and "#05T20CC" has 8. InStr positions combine
                                        ' bitwise with the Boolean length tests, and any nonzero
                                        ' result counts as True.
                                        If (InStr(UCase(comando), "TCC") And comando.Length = 6 Or InStr(UCase(comando), "T20CC") And comando.Length = 8) Then

                                            ' The coupler test replies once per chain, from the
                                            ' last pass, after the random pause.
                                            If cicloctd = numCTDs - 1 Then 'cuando llega al último CTD

                                                Mi_Sleep(GenAleatorio_Entre(4, 7))

                                                If Not isError Then
                                                    ' The success reply reports status GOOD with an
                                                    ' impedance drawn by GenAleatorio_Entre(1533, 5900)
                                                    ' and rounded by CInt, so each test reports a
                                                    ' different value.
                                                    CTD_EnviarTramaSerial(Me.trmRemoteReply & Me.trmExecuting & "àE}rþ" & "<CableCouplerTest status='GOOD' Z='" & CInt(GenAleatorio_Entre(1533, 5900)) & "'/>" & vbNewLine &
                                                                          Me.trmExecuted & Me.trmRemoteReply & vbNewLine & Me.trmExecuted & vbNewLine)

                                                Else

                                                    CTD_EnviarTramaSerial("<ERROR type='FAILED' msg='No reply from remote device'/>" & vbNewLine)

                                                End If

                                            End If

                                            ' Set on every pass, including simulated failures, so
                                            ' a coupler test is never logged as unprocessed.
                                            is_writeProcess = True

                                        End If

                                        ' Configuration keywords matched as substrings anywhere in
                                        ' the command. Each keyword branch below that matches
                                        ' reads the same text after the first "=" as its value.
                                        If InStr(UCase(comando), "SAMPLEINTERVAL") > 0 Or
                                            InStr(UCase(comando), "ADAPTIVEPUMPCONTROL") > 0 Or
                                            InStr(UCase(comando), "OUTPUTFORMAT") > 0 Or
                                            InStr(UCase(comando), "OUTPUTTEMP") > 0 Or
                                            InStr(UCase(comando), "SETTEMPUNITS") > 0 Or
                                            InStr(UCase(comando), "OUTPUTCOND") > 0 Or
                                            InStr(UCase(comando), "SETCONDUNITS") > 0 Or
                                            InStr(UCase(comando), "OUTPUTPRESS") > 0 Or
                                            InStr(UCase(comando), "SETPRESSUNITS") > 0 Or
                                            InStr(UCase(comando), "OUTPUTOX") > 0 Or
                                            InStr(UCase(comando), "SETOXUNITS") > 0 Or
                                            InStr(UCase(comando), "OUTPUTSAL") > 0 Or
                                            InStr(UCase(comando), "OUTPUTSV") > 0 Or
                                            InStr(UCase(comando), "TXSAMPLENUM") > 0 Then

                                            If Not isError Then

                                                ' Numeric settings are converted with CDec from the
                                                ' text after "=". The interval change is followed by
                                                ' CTD_Calcular_Primer_Barrido, so that call runs
                                                ' with the new interval already in the control.
                                                If InStr(UCase(comando), "SAMPLEINTERVAL") > 0 Then
                                                    Me.nudCTDSampleIntervalInductivo.Value = CDec(Split(comando, "=")(1))
                                                    CTD_Calcular_Primer_Barrido()
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "ADAPTIVEPUMPCONTROL") > 0 Then
                                                    ' Yes/no settings are ticked only when the value
                                                    ' equals "Y"; any other text clears the box.
                                                    Me.chkCTDpumpControl.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "OUTPUTFORMAT") > 0 Then
                                                    Me.nudCTDOutputFormat.Value = CDec(Split(comando, "=")(1))
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "OUTPUTTEMP") > 0 Then
                                                    Me.chkCTDOutputTemp.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "SETTEMPUNITS") > 0 Then
                                                    Me.nudCTDTempUnit.Value = CDec(Split(comando, "=")(1))
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "OUTPUTCOND") > 0 Then
                                                    Me.chkCTDOutputCond.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "SETCONDUNITS") > 0 Then
                                                    Me.nudCTDCondUnits.Value = CDec(Split(comando, "=")(1))
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "OUTPUTPRESS") > 0 Then
                                                    Me.chkCTDOutputPres.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "SETPRESSUNITS") > 0 Then
                                                    Me.nudCTDPresUnit.Value = CDec(Split(comando, "=")(1))
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "OUTPUTOX") > 0 Then
                                                    Me.chkCTDOutputOx.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "SETOXUNITS") > 0 Then
                                                    Me.nudCTDOxUnits.Value = CDec(Split(comando, "=")(1))
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "OUTPUTSAL") > 0 Then
                                                    Me.chkCTDOutputSal.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "OUTPUTSV") > 0 Then
                                                    Me.chkCTDOutputSV.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                If InStr(UCase(comando), "TXSAMPLENUM") > 0 Then
                                                    Me.chkCTDTxSampleNum.Checked = IIf(Split(comando, "=")(1) = "Y", True, False)
                                                    is_writeProcess = True
                                                End If

                                                ' A single Executed reply covers the whole chain. It
                                                ' is sent from the last pass, and only if one of the
                                                ' keyword branches above actually ran.
                                                If (cicloctd = numCTDs - 1) And is_writeProcess Then 'cuando llega al último CTD
                                                    Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                    CTD_EnviarTramaSerial(Me.trmRemoteReply & vbNewLine &
                                                                          Me.trmExecuted & vbNewLine)
                                                End If

                                            Else
                                                ' Failure reply on the last pass. The flag is set on
                                                ' every pass, so the command is not reported as
                                                ' unprocessed.
                                                If cicloctd = numCTDs - 1 Then 'cuando llega al último CTD
                                                    Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                    CTD_EnviarTramaSerial("ERROR type='FAILED' msg='No reply from remote device'/" & vbNewLine &
                                                                          "Executed/" & vbNewLine)
                                                End If

                                                is_writeProcess = True
                                            End If

                                            ' Runs on every pass, for success and failure alike,
                                            ' after the controls have been updated.
                                            CTD_Actualizar_Configuracion_CTD_Actual()

                                        End If

                                        ' Matches the status request: prefix, two-digit id and
                                        ' "DS" make five characters, as in "#05DS". The report is
                                        ' appended to the frame-wide buffer, so in a chain each
                                        ' unit adds its own block and the whole text is sent once,
                                        ' at the end.
                                        If InStr(UCase(comando), "DS") > 0 And comando.Length = 5 Then

                                            trmSolicitudTemporalDS &= Me.trmRemoteReply

                                            ' The serial number ends in the current unit id padded
                                            ' to two digits. The header carries mvarCTDclock as
                                            ' formatted by Automatizar_Formato_Fecha.
                                            trmSolicitudTemporalDS &= "SBE37IMP-ODO v6.1.1  SERIAL NO. 204" & Me.nudCTDidActual.Value.ToString.PadLeft(2, "0") & "  " & Automatizar_Formato_Fecha(Me.mvarCTDclock, False) & vbNewLine

                                            ' Both voltages are random values between 8 and 15
                                            ' passed through FormatoNumero, so they differ on
                                            ' every report.
                                            trmSolicitudTemporalDS &= "vMain = " & FormatoNumero(GenAleatorio_Entre(8, 15), 2, 5) &
                                                                        ", " & "Vlith = " & FormatoNumero(GenAleatorio_Entre(8, 15), 2, 5) & vbNewLine

                                            ' Free space is a fixed capacity of 399457 minus the
                                            ' sample count, with negative counts treated as zero.
                                            ' A count of 1000 gives free = 398457; a count of -1
                                            ' gives samplenumber = 0, free = 399457.
                                            trmSolicitudTemporalDS &= "samplenumber = " & Math.Max(0, Me.nudCTDsampleNumber.Value) & ", free = " & 399457 - Math.Max(0, Me.nudCTDsampleNumber.Value) & vbNewLine

                                            ' Logging state is chosen in priority order. Stopped
                                            ' if the power box is clear; waiting if start-later is
                                            ' set; logging if the unit's started flag is set.
                                            ' Otherwise no status line is written.
                                            If Not Me.chkCTDEncendido.Checked Then
                                                trmSolicitudTemporalDS &= "not logging, stop command" & vbNewLine
                                            Else
                                                If Me.chkCTDStartLater.Checked Then
                                                    trmSolicitudTemporalDS &= "not logging, waiting to start at " & Automatizar_Formato_Fecha(Me.dtpCTDSiguienteTomaDeMuestras.Value, False) & vbNewLine
                                                Else
                                                    If Me.mvarCTDComenzadoTomaMuestras(cmbCTDactual.SelectedIndex) Then
                                                        trmSolicitudTemporalDS &= "logging data" & vbNewLine
                                                    End If
                                                End If
                                            End If

                                            trmSolicitudTemporalDS &= "sample interval = " & Me.nudCTDSampleIntervalInductivo.Value & " seconds" & vbNewLine

                                            ' Unit codes map 0 to the first label and any other
                                            ' value to the second. Conductivity has three labels:
                                            ' 0 S/m, 1 mS/cm, and anything else µS/cm.
                                            trmSolicitudTemporalDS &= "data format = " & IIf(Me.nudCTDOutputFormat.Value = 0, "Raw", "converted engineering") & vbNewLine

                                            trmSolicitudTemporalDS &= "output temperature, " & IIf(Me.nudCTDTempUnit.Value = 0, "Celsius", "Fahrenheit") & vbNewLine

                                            trmSolicitudTemporalDS &= "output conductivity, " & IIf(Me.nudCTDCondUnits.Value = 0, "S/m", IIf(Me.nudCTDCondUnits.Value = 1, "mS/cm", "µS/cm")) & vbNewLine


                                            trmSolicitudTemporalDS &= "output pressure, " & IIf(Me.nudCTDPresUnit.Value = 0, "Decibar", "Psi") & vbNewLine

                                            trmSolicitudTemporalDS &= "output oxygen, " & IIf(Me.nudCTDOxUnits.Value = 0, "ml/L", "mg/L") & vbNewLine

                                            trmSolicitudTemporalDS &= "output salinity, PSU" & vbNewLine

                                            trmSolicitudTemporalDS &= "output sound velocity, m/s" & vbNewLine

                                            ' The conductivity frequency is also random, drawn
                                            ' between 3000 and 3400 on each report.
                                            trmSolicitudTemporalDS &= "minimum conductivity frequency = " & FormatoNumero(GenAleatorio_Entre(3000, 3400), 2, 0) & vbNewLine

                                            trmSolicitudTemporalDS &= "adaptive pump control enabled" & vbNewLine

                                            trmSolicitudTemporalDS &= "nTau = 7.0" & vbNewLine

                                            trmSolicitudTemporalDS &= "RS232 baud rate = 9600" & vbNewLine

                                            trmSolicitudTemporalDS &= Me.trmExecuted & vbNewLine


                                            ' On a simulated failure, Generar_Errores_Artificiales
                                            ' is given the report. The count it returns is quoted
                                            ' in an IM RECEIVE error block appended after the
                                            ' report.
                                            If isError Then
                                                Dim cant_err As Integer = Generar_Errores_Artificiales(trmSolicitudTemporalDS)

                                                trmSolicitudTemporalDS &= Me.trmRemoteReply & vbNewLine
                                                trmSolicitudTemporalDS &= "<ERROR type='IM RECEIVE' msg='" & cant_err & " invalid characters received'/>" & vbNewLine
                                                trmSolicitudTemporalDS &= Me.trmExecuted & vbNewLine

                                            Else
                                                trmSolicitudTemporalDS &= Me.trmRemoteReply & vbNewLine

                                                ' Has no trailing line break, so the next unit's
                                                ' block in a chain begins with trmRemoteReply
                                                ' directly after this marker.
                                                trmSolicitudTemporalDS &= Me.trmExecuted

                                            End If

                                            ' Sent only from the last pass, when the buffer holds
                                            ' every unit's block; for a single unit that is its
                                            ' only pass.
                                            If (cicloctd = numCTDs - 1) Then 'cuando llega al último CTD
                                                Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                CTD_EnviarTramaSerial(trmSolicitudTemporalDS)
                                            End If

                                            is_writeProcess = True

                                        End If

                                        ' Any command containing "STOP" stops the unit. On success
                                        ' it clears the power and start-later boxes, colours the
                                        ' power box red, and resets the picker and the unit's
                                        ' next-sample and start times to a fixed sentinel value.
                                        ' The configuration update runs after that.
                                        If InStr(UCase(comando), "STOP") > 0 Then

                                            If Not isError Then

                                                ' Acknowledged on the first pass, so in a chain the
                                                ' reply goes out before any unit has been reset.
                                                If cicloctd = 0 Then

                                                    CTD_EnviarTramaSerial(Me.trmExecuting & vbNewLine & Me.trmExecuted & vbNewLine)

                                                End If

                                                Me.chkCTDEncendido.Checked = False
                                                Me.chkCTDEncendido.ForeColor = Color.Red
                                                Me.chkCTDStartLater.Checked = False
                                                dtpCTDStartDateTime.Value = "01/01/1999 00:00:00"
                                                Dim ctdid As Integer = cmbCTDactual.SelectedIndex
                                                Me.mvarCTDProxMuestra(ctdid) = "01/01/1999 00:00:00"

                                                Me.mvarCTDStartDateTime(ctdid) = "01/01/1999 00:00:00"
                                                Me.mvarCTDStartLater(ctdid) = False
                                                Me.mvarCTDEncendido(ctdid) = False

                                                CTD_Actualizar_Configuracion_CTD_Actual()

                                            Else

                                                ' The failure reply also goes out on the first pass,
                                                ' and no unit state is changed.
                                                If cicloctd = 0 Then

                                                    CTD_EnviarTramaSerial("ERROR type='FAILED' msg='No reply from remote device'/" & vbNewLine & Me.trmExecuted & vbNewLine)

                                                End If

                                            End If

                                            is_writeProcess = True

                                        End If

                                        ' Five-character last-sample request such as "#05SL",
                                        ' accepted while the sample count is zero or more. The
                                        ' reply comes from the file config_ctd_SD_NN.txt in the
                                        ' application folder, where NN is the current unit id
                                        ' padded to two digits.
                                        If InStr(UCase(comando), "SL") > 0 And comando.Length = 5 And nudCTDsampleNumber.Value > -1 Then

                                            Dim CTDSDfile As String = My.Application.Info.DirectoryPath & "\" & "config_ctd_SD_" & nudCTDidActual.Value.ToString.PadLeft(2, "0") & ".txt"

                                            ' Without the file nothing is sent. Unless another
                                            ' branch ran for this command, it is logged as
                                            ' unprocessed.
                                            If File.Exists(CTDSDfile) Then

                                                ' Overwrites the buffer instead of appending, so
                                                ' anything collected earlier in the frame is dropped
                                                ' from it.
                                                trmSolicitudTemporalDS = Me.trmRemoteReply

                                                Dim ArrSDctds() As String = File.ReadAllLines(CTDSDfile, System.Text.Encoding.UTF8)

                                                ' The file's last line is taken as the latest
                                                ' sample, and its third tab-separated field is
                                                ' returned. An empty file makes the index -1 and
                                                ' throws, ending the frame.
                                                Dim lastLine As String = ArrSDctds(ArrSDctds.Length - 1)

                                                Dim auxArrLine() As String = Split(lastLine, vbTab)

                                                trmSolicitudTemporalDS = trmSolicitudTemporalDS & auxArrLine(2) & vbNewLine

                                                trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                                                If Not isError Then

                                                    trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmRemoteReply & vbNewLine &
                                                        Me.trmExecuted & vbNewLine

                                                    ' On success the reply goes out on the first pass,
                                                    ' with no random pause. On failure it goes out on
                                                    ' the last pass, after the pause.
                                                    If cicloctd = 0 Then
                                                        CTD_EnviarTramaSerial(trmSolicitudTemporalDS)
                                                    End If

                                                    is_writeProcess = True

                                                Else
                                                    Dim cant_err As Integer = Generar_Errores_Artificiales(trmSolicitudTemporalDS)

                                                    trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmRemoteReply & vbNewLine
                                                    trmSolicitudTemporalDS = trmSolicitudTemporalDS & "<ERROR type='IM RECEIVE' msg='" & cant_err & " invalid characters received'/>" & vbNewLine
                                                    trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                                                    If cicloctd = numCTDs - 1 Then
                                                        Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                        CTD_EnviarTramaSerial(trmSolicitudTemporalDS)
                                                    End If

                                                    is_writeProcess = True

                                                End If

                                            End If

                                        End If

                                        ' Range download request: "#05DD000001,000010" is 18
                                        ' characters, with the start number in characters 5-10 and
                                        ' the end number in 12-17. Every numeric-id command
                                        ' reaches this test, so one shorter than five characters
                                        ' throws on Substring(3, 2) and ends the frame.
                                        If UCase(comando.Substring(3, 2)) = "DD" And comando.Length = 18 And nudCTDsampleNumber.Value > 0 Then

                                            ' Samples can only be requested while the units are
                                            ' stopped. Exit For leaves the unit loop, so the
                                            ' remaining units of a chain and the flag below are
                                            ' skipped, and the line is also logged as unprocessed.
                                            If Me.chkCTDEncendido.Checked Then
                                                AppendTextoenColor(rtbxCTDlog, "Los CTD deben estar parados para solicitar muestras anteriores.", Color.Red)
                                                Exit For
                                            Else

                                                Dim CTDSDfile As String = My.Application.Info.DirectoryPath & "\" & "config_ctd_SD_" & nudCTDidActual.Value.ToString.PadLeft(2, "0") & ".txt"

                                                If File.Exists(CTDSDfile) Then

                                                    ' CInt throws if either six-character number is not
                                                    ' numeric, which ends the frame.
                                                    Dim desde As Integer = CInt(comando.Substring(5, 6))
                                                    Dim hasta As Integer = CInt(comando.Substring(12, 6))

                                                    ' The range must be strictly ascending and end no
                                                    ' later than the current sample count. Otherwise
                                                    ' nothing is sent, though the command still counts
                                                    ' as processed.
                                                    If desde < hasta And hasta <= nudCTDsampleNumber.Value Then

                                                        trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmRemoteReply

                                                        trmSolicitudTemporalDS = trmSolicitudTemporalDS & "start sample number = " & desde & vbNewLine

                                                        Dim ArrSDctds() As String = File.ReadAllLines(CTDSDfile, System.Text.Encoding.UTF8)
                                                        Dim fechaMuestra As DateTime = Nothing


                                                        Dim aux_linea() As String = {}

                                                        ' Each non-empty line of the file is tab-separated.
                                                        ' Field 0 is the sample number; field 1 is the
                                                        ' timestamp as year, month, day, hour, minute and
                                                        ' second joined by hyphens. Only lines whose number
                                                        ' falls within the inclusive range are emitted, and
                                                        ' a non-numeric first field throws.
                                                        For j As Int32 = 0 To ArrSDctds.Length - 1

                                                            If ArrSDctds(j) <> "" Then

                                                                If CInt(Split(ArrSDctds(j), vbTab)(0)) >= desde And CInt(Split(ArrSDctds(j), vbTab)(0)) <= hasta Then

                                                                    ' The header start time comes from the line whose
                                                                    ' number equals the requested start. If no such line
                                                                    ' exists, no start-time line is written.
                                                                    If Split(ArrSDctds(j), vbTab)(0) = desde Then

                                                                        aux_linea = Split(Split(ArrSDctds(j), vbTab)(1), "-")
                                                                        fechaMuestra = New DateTime(aux_linea(0), aux_linea(1), aux_linea(2), aux_linea(3), aux_linea(4), aux_linea(5))

                                                                        trmSolicitudTemporalDS = trmSolicitudTemporalDS & "start time = " & Me.Automatizar_Formato_Fecha(fechaMuestra, False) & vbNewLine & vbNewLine
                                                                    End If

                                                                    ' The data columns lie between the first comma and
                                                                    ' the third comma from the end, as 1-based positions
                                                                    ' for Mid. For "x,A,B,C,D,E" the first comma is at
                                                                    ' 2, so start_array is 3. The last three commas are
                                                                    ' at 10, 8 and 6, so end_array is 6, and Mid returns
                                                                    ' "A,B,".
                                                                    Dim start_array As Integer = InStr(ArrSDctds(j), ",") + 1

                                                                    Dim end_array As Integer = InStrRev(ArrSDctds(j), ",", InStrRev(ArrSDctds(j), ",", InStrRev(ArrSDctds(j), ",") - 1) - 1)

                                                                    aux_linea = Split(Split(ArrSDctds(j), vbTab)(1), "-")
                                                                    fechaMuestra = New DateTime(aux_linea(0), aux_linea(1), aux_linea(2), aux_linea(3), aux_linea(4), aux_linea(5))

                                                                    Dim arr_cols As String() = Split(Mid(ArrSDctds(j), start_array, end_array - start_array + 1), ",")

                                                                    ' The first two columns swap places and the rest
                                                                    ' follow unchanged. "A,B," splits into "A", "B" and
                                                                    ' "", which gives "B,A,".
                                                                    Dim aux_linea_line As String = arr_cols(1) & "," & arr_cols(0)

                                                                    For col As Int32 = 2 To arr_cols.Length - 1
                                                                        aux_linea_line = aux_linea_line & "," & arr_cols(col)
                                                                    Next

                                                                    trmSolicitudTemporalDS = trmSolicitudTemporalDS & aux_linea_line & " "
                                                                    ' Each output line ends with the sample time and
                                                                    ' then the date taken from the file's timestamp
                                                                    ' field.
                                                                    trmSolicitudTemporalDS = trmSolicitudTemporalDS & fechaMuestra.ToString("HH:mm:ss") & ", "

                                                                    ' Units 6 and 7 report the date month first; all
                                                                    ' others report it day first. In chain mode idCTD is
                                                                    ' the number read from nudCTDidActual.
                                                                    If idCTD = 6 Or idCTD = 7 Then
                                                                        trmSolicitudTemporalDS = trmSolicitudTemporalDS & fechaMuestra.ToString("MM-dd-yyyy") & vbNewLine
                                                                    Else
                                                                        trmSolicitudTemporalDS = trmSolicitudTemporalDS & fechaMuestra.ToString("dd-MM-yyyy") & vbNewLine
                                                                    End If

                                                                End If

                                                            End If

                                                        Next

                                                        ' The buffer is appended, so in a chain each unit's
                                                        ' sample block collects until the last pass sends it
                                                        ' all. On success that send has no random pause.
                                                        trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                                                        If Not isError Then

                                                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmRemoteReply & vbNewLine &
                                                               Me.trmExecuted & vbNewLine

                                                            If cicloctd = numCTDs - 1 Then
                                                                CTD_EnviarTramaSerial(trmSolicitudTemporalDS)
                                                            End If

                                                        Else
                                                            Dim cant_err As Integer = Generar_Errores_Artificiales(trmSolicitudTemporalDS)

                                                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmRemoteReply & vbNewLine
                                                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & "<ERROR type='IM RECEIVE' msg='" & cant_err & " invalid characters received'/>" & vbNewLine
                                                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                                                            If cicloctd = numCTDs - 1 Then
                                                                Mi_Sleep(GenAleatorio_Entre(4, 7))
                                                                CTD_EnviarTramaSerial(trmSolicitudTemporalDS)
                                                            End If

                                                        End If

                                                    End If

                                                Else
                                                    ' A missing file only writes to the log.
                                                    ' is_writeProcess is still set below, so the command
                                                    ' is not reported as unprocessed.
                                                    AppendTextoenColor(rtbxCTDlog, "No hay muestras en la tarjeta SIM del CTD.", Color.Red)
                                                End If

                                            End If

                                            is_writeProcess = True

                                        End If
                                    End If

                                End If

                            Next

                        End If

                        '<ConfigurationData DeviceType='SBE90554 IMM' SerialNumber='70005114'>
                        '<Settings ConfigType='2' 
                        'DebugLevel='2' 
                        'BaudRate='9600' 
                        'HostID='Host ID not set' 
                        'GdataStr='GDATA' 
                        'HostPrompt='x' 
                        'ModemPrompt='IMM>'
                        'DeviceID='0'
                        'EnableHostFlagWakeup='0' 
                        'EnableHostFlagConfirm='0' 
                        'EnableHostFlagTerm='0' 
                        'EnableSerialIMMWakeup='1' 
                        'EnableHostPromptConfirm='1' 
                        'EnableHostServeOnPwrup='0' 
                        'EnableAutoIMFlag='1' 
                        'EnablePrompt='0' 
                        'EnableHostWakeupCR='1' 
                        'EnableHostWakeupBreak='0' 
                        'EnableEcho='0' 
                        'EnableSignalDetector='1' 
                        'EnableToneDetect='0' 
                        'EnableFullPwrTX='1' 
                        'EnableBackSpace='1' 
                        'EnableGDataToSample='0' 
                        'EnableStripHostEcho='0' 
                        'EnableBinaryData='1' 
                        'SerialType='1' 
                        'TermToHost='254' 
                        'TermFromHost='254' 
                        'SerialBreakLen='5' 
                        'MaxNumSamples='40' 
                        'GroupNumber='0' 
                        'THOST0='0' 
                        'THOST1='5' 
                        'THOST2='1000' 
                        'THOST3='12000' 
                        'THOST4='500' 
                        'THOST5='5' 
                        'TMODEM2='500' 
                        'TMODEM3='18000' 
                        'TMODEM4='100' 
                        '/>
                        '</ConfigurationData>
                        '<Executed/>
                    Else
                        'GETCD Command
                        If InStr(UCase(comando), "GETCD") Then

                            ' GETCD replaces the buffer with a fixed configuration block followed
                            ' by trmExecuted. It sends the block at once, whatever the simulated
                            ' failure result.
                            trmSolicitudTemporalDS = "<ConfigurationData DeviceType='SBE90554 IMM' SerialNumber='70005114'>" & vbNewLine &
                                            "<Settings ConfigType='2'" & vbNewLine &
                                            "DebugLevel='2'" & vbNewLine &
                                            "BaudRate='9600'" & vbNewLine &
                                            "HostID='Host ID not set'" & vbNewLine &
                                            "GdataStr='GDATA'" & vbNewLine &
                                            "HostPrompt='x'" & vbNewLine &
                                            "ModemPrompt='IMM>'" & vbNewLine &
                                            "DeviceID='0'" & vbNewLine &
                                            "EnableHostFlagWakeup='0'" & vbNewLine &
                                            "EnableHostFlagConfirm='0'" & vbNewLine &
                                            "EnableHostFlagTerm='0'" & vbNewLine &
                                            "EnableSerialIMMWakeup='1'" & vbNewLine &
                                            "EnableHostPromptConfirm='1'" & vbNewLine &
                                            "EnableHostServeOnPwrup='0'" & vbNewLine &
                                            "EnableAutoIMFlag='1'" & vbNewLine &
                                            "EnablePrompt='0'" & vbNewLine &
                                            "EnableHostWakeupCR='1'" & vbNewLine &
                                            "EnableHostWakeupBreak='0'" & vbNewLine &
                                            "EnableEcho='0'" & vbNewLine &
                                            "EnableSignalDetector='1'" & vbNewLine &
                                            "EnableToneDetect='0'" & vbNewLine &
                                            "EnableFullPwrTX='1'" & vbNewLine &
                                            "EnableBackSpace='1'" & vbNewLine &
                                            "EnableGDataToSample='0'" & vbNewLine &
                                            "EnableStripHostEcho='0'" & vbNewLine &
                                            "EnableBinaryData='1'" & vbNewLine &
                                            "SerialType='1'" & vbNewLine &
                                            "TermToHost='254'" & vbNewLine &
                                            "TermFromHost='254'" & vbNewLine &
                                            "SerialBreakLen='5'" & vbNewLine &
                                            "MaxNumSamples='40'" & vbNewLine &
                                            "GroupNumber='0'" & vbNewLine &
                                            "THOST0='0'" & vbNewLine &
                                            "THOST1='5'" & vbNewLine &
                                            "THOST2='1000'" & vbNewLine &
                                            "THOST3='12000'" & vbNewLine &
                                            "THOST4='500'" & vbNewLine &
                                            "THOST5='5'" & vbNewLine &
                                            "TMODEM2='500'" & vbNewLine &
                                            "TMODEM3='18000'" & vbNewLine &
                                            "TMODEM4='100'" & vbNewLine &
                                            "/>" & vbNewLine &
                                            "</ConfigurationData>" & vbNewLine &
                                            Me.trmExecuted & vbNewLine

                            CTD_EnviarTramaSerial(trmSolicitudTemporalDS)
                            is_writeProcess = True

                        End If

                        ' Unprefixed modem commands append trmExecuted to the frame-wide buffer
                        ' and send all of it. Text built by an earlier command in the same frame,
                        ' such as a GETCD block, goes out again ahead of the new acknowledgement.
                        ' This one ignores the failure result and changes no control.
                        If InStr(UCase(comando), "SETENABLEFULLPWRTX") > 0 Then

                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                            CTD_EnviarTramaSerial(trmSolicitudTemporalDS)

                            is_writeProcess = True

                        End If

                        If InStr(UCase(comando), "SETENABLEECHO") > 0 Then

                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                            ' On a simulated failure, Generar_Errores_Artificiales is called with
                            ' the buffer and its returned count is not used. The buffer is still
                            ' sent, and the echo checkbox is left as it was.
                            If isError Then

                                Generar_Errores_Artificiales(trmSolicitudTemporalDS)

                            Else
                                chkCTDSetEnableEco.Checked = True
                            End If

                            CTD_EnviarTramaSerial(trmSolicitudTemporalDS)

                            is_writeProcess = True

                        End If

                        If InStr(UCase(comando), "SETENABLEPROMPT") > 0 Then

                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                            ' Same pattern as the echo command: the checkbox is ticked only when
                            ' no simulated failure was drawn, and the buffer is sent either way.
                            If isError Then

                                Generar_Errores_Artificiales(trmSolicitudTemporalDS)

                            Else
                                chkCTDSetEnablePrompt.Checked = True
                            End If

                            CTD_EnviarTramaSerial(trmSolicitudTemporalDS)

                            is_writeProcess = True

                        End If

                        If InStr(UCase(comando), "FCL") > 0 Then

                            trmSolicitudTemporalDS = trmSolicitudTemporalDS & Me.trmExecuted & vbNewLine

                            ' Any command containing "FCL" takes this path. On success it ticks
                            ' chkCTDFCL, and the acknowledgement is sent whether or not a failure
                            ' was drawn.
                            If isError Then

                                Generar_Errores_Artificiales(trmSolicitudTemporalDS)

                            Else
                                chkCTDFCL.Checked = True
                            End If

                            CTD_EnviarTramaSerial(trmSolicitudTemporalDS)

                            is_writeProcess = True

                        End If
                    End If


                    ' The flag was reset at the start of this command, so it reflects only the
                    ' current line, and the line is logged exactly as it appeared in the frame.
                    If Not is_writeProcess Then
                        AppendTextoenColor(rtbxCTDlog, "==> NO SE HA PODIDO PROCESAR EL COMANDO (CTD): " & arrComandos(i), Color.DarkViolet)
                    End If


                Next

            End If

        Catch ex As Exception
            ' Once an exception reaches here, the lines after the failing one in the frame are not
            ' processed, and no reply is sent for the failing command.
            AppendTextoenColor(rtbxCTDlog, "Error al procesar la trama." & Err.Description, Color.Red)
        End Try

    End Sub

End Class
