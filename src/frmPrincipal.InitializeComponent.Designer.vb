Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabADCP = New System.Windows.Forms.TabPage()
        Me.btnADCPHoraUTC = New System.Windows.Forms.Button()
        Me.btnADCPMenos5min = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.rbtnADCP_COMANDO = New System.Windows.Forms.RadioButton()
        Me.rbtnADCP_START = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbtnADCP_DORMIDO = New System.Windows.Forms.RadioButton()
        Me.rbtnADCP_DESPIERTO = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.tabADCPPlan = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtADCPNombredelfichero = New System.Windows.Forms.TextBox()
        Me.lblADCPSiguienteBarrido = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudADCPidle = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkADCPSalidaSerial = New System.Windows.Forms.CheckBox()
        Me.chkADCPMedidaRafaga = New System.Windows.Forms.CheckBox()
        Me.chkADCPHabilitarSalidaSerie = New System.Windows.Forms.CheckBox()
        Me.chkADCPSalidaArchivo = New System.Windows.Forms.CheckBox()
        Me.chkADCPTelemetriaPromediado = New System.Windows.Forms.CheckBox()
        Me.chkADCPModoMedia = New System.Windows.Forms.CheckBox()
        Me.nudADCPFormatoDatos = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPDatosMediosTelemetria = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPNumeroCapas = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloDeMedia = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloProfundidad = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloRafaga = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloPromedio = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPBlankingDistance = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPTamanyoCapa = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPSalinidad = New System.Windows.Forms.NumericUpDown()
        Me.tabADCPPlan1 = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtADCPNombredelficheroP1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblADCPSiguienteBarrido1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudADCPidleP1 = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkADCPSalidaSerialP1 = New System.Windows.Forms.CheckBox()
        Me.chkADCPMedidaRafagaP1 = New System.Windows.Forms.CheckBox()
        Me.chkADCPHabilitarSalidaSerieP1 = New System.Windows.Forms.CheckBox()
        Me.chkADCPSalidaArchivoP1 = New System.Windows.Forms.CheckBox()
        Me.chkADCPTelemetriaPromediadoP1 = New System.Windows.Forms.CheckBox()
        Me.chkADCPModoMediaP1 = New System.Windows.Forms.CheckBox()
        Me.nudADCPFormatoDatosP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPDatosMediosTelemetriaP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPNumeroCapasP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloDeMediaP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloProfundidadP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloRafagaP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPIntervaloPromedioP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPBlankingDistanceP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPTamanyoCapaP1 = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPSalinidadP1 = New System.Windows.Forms.NumericUpDown()
        Me.tabADCPOpcionales = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudADCPLimiteTemporalBarrido = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPRetardoInicial = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPCalado = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPTidleConfig = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPMinMalfuncionamiento = New System.Windows.Forms.NumericUpDown()
        Me.nudADCPtsalidaReset = New System.Windows.Forms.NumericUpDown()
        Me.chkADCPTransmitirCorrelacion = New System.Windows.Forms.CheckBox()
        Me.chkADCPTransmitirAmplitud = New System.Windows.Forms.CheckBox()
        Me.chkADCPHabilitarConfigAlternativa = New System.Windows.Forms.CheckBox()
        Me.cmbADCPEstadoReposo = New System.Windows.Forms.ComboBox()
        Me.rtbADCPLog = New System.Windows.Forms.RichTextBox()
        Me.lblADCPClock = New System.Windows.Forms.Label()
        Me.btnADCPStart = New System.Windows.Forms.Button()
        Me.cmbADCPConfiguracion = New System.Windows.Forms.ComboBox()
        Me.cmbADCPPuertos = New System.Windows.Forms.ComboBox()
        Me.tabCTD = New System.Windows.Forms.TabPage()
        Me.chkSimularFalloCTDsInductivos = New System.Windows.Forms.CheckBox()
        Me.btnRevisionDatos = New System.Windows.Forms.Button()
        Me.btnBorrarLog = New System.Windows.Forms.Button()
        Me.nudCTDRetardoBytesRespuesta = New System.Windows.Forms.NumericUpDown()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.btnCTDInicioManual = New System.Windows.Forms.Button()
        Me.chkCTDFCL = New System.Windows.Forms.CheckBox()
        Me.chkCTDSetEnablePrompt = New System.Windows.Forms.CheckBox()
        Me.chkCTDSetEnableEco = New System.Windows.Forms.CheckBox()
        Me.Line3 = New DevComponents.DotNetBar.Controls.Line()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkForzarError = New System.Windows.Forms.CheckBox()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.trbError = New System.Windows.Forms.TrackBar()
        Me.lblCTDerror = New DevComponents.DotNetBar.LabelX()
        Me.chkCTDEncendido = New System.Windows.Forms.CheckBox()
        Me.nudCTDsampleNumber = New System.Windows.Forms.NumericUpDown()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.dtpCTDSiguienteTomaDeMuestras = New System.Windows.Forms.DateTimePicker()
        Me.dtpCTDStartDateTime = New System.Windows.Forms.DateTimePicker()
        Me.chkCTDSetEnableFullPwrTx = New System.Windows.Forms.CheckBox()
        Me.chkCTDStartLater = New System.Windows.Forms.CheckBox()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDSampleIntervalInductivo = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDTxSampleNum = New System.Windows.Forms.CheckBox()
        Me.chkCTDOutputSV = New System.Windows.Forms.CheckBox()
        Me.chkCTDOutputSal = New System.Windows.Forms.CheckBox()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDOxUnits = New System.Windows.Forms.NumericUpDown()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDPresUnit = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDOutputPres = New System.Windows.Forms.CheckBox()
        Me.nudCTDTempUnit = New System.Windows.Forms.NumericUpDown()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDCondUnits = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDOutputCond = New System.Windows.Forms.CheckBox()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.chkCTDOutputTemp = New System.Windows.Forms.CheckBox()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDOutputFormat = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDpumpControl = New System.Windows.Forms.CheckBox()
        Me.lblCTDactual = New System.Windows.Forms.Label()
        Me.btnCTDsave = New System.Windows.Forms.Button()
        Me.Line2 = New DevComponents.DotNetBar.Controls.Line()
        Me.lblCTDSiguienteBarrido = New DevComponents.DotNetBar.LabelX()
        Me.lblCTDSampleIntervalInductivo = New DevComponents.DotNetBar.LabelX()
        Me.Line1 = New DevComponents.DotNetBar.Controls.Line()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnCTDStart = New System.Windows.Forms.Button()
        Me.cmbCTDvelocidad = New System.Windows.Forms.ComboBox()
        Me.cmbCTDpuertos = New System.Windows.Forms.ComboBox()
        Me.rtbxCTDlog = New System.Windows.Forms.RichTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.nudCTDidActual = New System.Windows.Forms.NumericUpDown()
        Me.lblCTDClock = New System.Windows.Forms.Label()
        Me.cmbCTDactual = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nudNumCTDsTotal = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDOutputOx = New System.Windows.Forms.CheckBox()
        Me.tabCTDserial = New System.Windows.Forms.TabPage()
        Me.chkCTDserialVerLogEnCTDinductivo = New System.Windows.Forms.CheckBox()
        Me.rtbxCTDSerialLog = New System.Windows.Forms.RichTextBox()
        Me.chkCTDserialDespierto = New System.Windows.Forms.CheckBox()
        Me.chkCTDserialTxSampleNum = New System.Windows.Forms.CheckBox()
        Me.chkCTDserialOutputSV = New System.Windows.Forms.CheckBox()
        Me.chkCTDSerialEncendido = New System.Windows.Forms.CheckBox()
        Me.nudCTDserialSampleNumber = New System.Windows.Forms.NumericUpDown()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.dtpCTDSerialSiguienteTomaDeMuestras = New System.Windows.Forms.DateTimePicker()
        Me.dtpCTDserialStartDateTime = New System.Windows.Forms.DateTimePicker()
        Me.chkCTDserialStartLater = New System.Windows.Forms.CheckBox()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDserialSampleInterval = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDserialOutputSal = New System.Windows.Forms.CheckBox()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDserialOxUnits = New System.Windows.Forms.NumericUpDown()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDserialPresUnit = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDserialOutputPres = New System.Windows.Forms.CheckBox()
        Me.nudCTDserialTempUnit = New System.Windows.Forms.NumericUpDown()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDserialCondUnits = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDserialOutputCond = New System.Windows.Forms.CheckBox()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.chkCTDserialOutputTemp = New System.Windows.Forms.CheckBox()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.nudCTDserialOutputFormat = New System.Windows.Forms.NumericUpDown()
        Me.chkCTDserialPumpControl = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.Line4 = New DevComponents.DotNetBar.Controls.Line()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnCTDSerialStart = New System.Windows.Forms.Button()
        Me.cmbCTDSerialVelocidad = New System.Windows.Forms.ComboBox()
        Me.cmbCTDSerialPuertos = New System.Windows.Forms.ComboBox()
        Me.lblCTDSerialClock = New System.Windows.Forms.Label()
        Me.chkCTDserialOutputOx = New System.Windows.Forms.CheckBox()
        Me.lnkRefrescarPuertos = New System.Windows.Forms.LinkLabel()
        Me.SerialADCP = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.SerialCTD = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrADCPdormido = New System.Windows.Forms.Timer(Me.components)
        Me.SerialCTDserial = New System.IO.Ports.SerialPort(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabADCP.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.tabADCPPlan.SuspendLayout()
        CType(Me.nudADCPidle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPFormatoDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPDatosMediosTelemetria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPNumeroCapas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloDeMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloProfundidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloRafaga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloPromedio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPBlankingDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPTamanyoCapa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPSalinidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabADCPPlan1.SuspendLayout()
        CType(Me.nudADCPidleP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPFormatoDatosP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPDatosMediosTelemetriaP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPNumeroCapasP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloDeMediaP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloProfundidadP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloRafagaP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPIntervaloPromedioP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPBlankingDistanceP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPTamanyoCapaP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPSalinidadP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabADCPOpcionales.SuspendLayout()
        CType(Me.nudADCPLimiteTemporalBarrido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPRetardoInicial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPCalado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPTidleConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPMinMalfuncionamiento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudADCPtsalidaReset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCTD.SuspendLayout()
        CType(Me.nudCTDRetardoBytesRespuesta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.trbError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDsampleNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDSampleIntervalInductivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDOxUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDPresUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDTempUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDCondUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDOutputFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDidActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNumCTDsTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCTDserial.SuspendLayout()
        CType(Me.nudCTDserialSampleNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDserialSampleInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDserialOxUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDserialPresUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDserialTempUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDserialCondUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCTDserialOutputFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabADCP)
        Me.TabControl1.Controls.Add(Me.tabCTD)
        Me.TabControl1.Controls.Add(Me.tabCTDserial)
        Me.TabControl1.Location = New System.Drawing.Point(12, 51)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1391, 678)
        Me.TabControl1.TabIndex = 0
        '
        'tabADCP
        '
        Me.tabADCP.Controls.Add(Me.btnADCPHoraUTC)
        Me.tabADCP.Controls.Add(Me.btnADCPMenos5min)
        Me.tabADCP.Controls.Add(Me.Panel3)
        Me.tabADCP.Controls.Add(Me.Panel2)
        Me.tabADCP.Controls.Add(Me.TabControl3)
        Me.tabADCP.Controls.Add(Me.rtbADCPLog)
        Me.tabADCP.Controls.Add(Me.lblADCPClock)
        Me.tabADCP.Controls.Add(Me.btnADCPStart)
        Me.tabADCP.Controls.Add(Me.cmbADCPConfiguracion)
        Me.tabADCP.Controls.Add(Me.cmbADCPPuertos)
        Me.tabADCP.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabADCP.Location = New System.Drawing.Point(4, 22)
        Me.tabADCP.Name = "tabADCP"
        Me.tabADCP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabADCP.Size = New System.Drawing.Size(1383, 652)
        Me.tabADCP.TabIndex = 0
        Me.tabADCP.Text = "    ADCP   "
        Me.tabADCP.UseVisualStyleBackColor = True
        '
        'btnADCPHoraUTC
        '
        Me.btnADCPHoraUTC.Location = New System.Drawing.Point(219, 3)
        Me.btnADCPHoraUTC.Name = "btnADCPHoraUTC"
        Me.btnADCPHoraUTC.Size = New System.Drawing.Size(84, 28)
        Me.btnADCPHoraUTC.TabIndex = 179
        Me.btnADCPHoraUTC.Text = "Hora UTC"
        Me.ToolTip1.SetToolTip(Me.btnADCPHoraUTC, "Ajuste de hora UTC")
        Me.btnADCPHoraUTC.UseVisualStyleBackColor = True
        '
        'btnADCPMenos5min
        '
        Me.btnADCPMenos5min.Location = New System.Drawing.Point(309, 3)
        Me.btnADCPMenos5min.Name = "btnADCPMenos5min"
        Me.btnADCPMenos5min.Size = New System.Drawing.Size(61, 28)
        Me.btnADCPMenos5min.TabIndex = 178
        Me.btnADCPMenos5min.Text = "-5 min"
        Me.ToolTip1.SetToolTip(Me.btnADCPMenos5min, "Para pruebas de ajuste de tiempo desde la MMB03. ")
        Me.btnADCPMenos5min.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.rbtnADCP_COMANDO)
        Me.Panel3.Controls.Add(Me.rbtnADCP_START)
        Me.Panel3.Location = New System.Drawing.Point(380, 64)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(436, 41)
        Me.Panel3.TabIndex = 177
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(72, 10)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(56, 18)
        Me.Label37.TabIndex = 32
        Me.Label37.Text = "Modo:"
        '
        'rbtnADCP_COMANDO
        '
        Me.rbtnADCP_COMANDO.AutoSize = True
        Me.rbtnADCP_COMANDO.BackColor = System.Drawing.Color.Transparent
        Me.rbtnADCP_COMANDO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnADCP_COMANDO.Checked = True
        Me.rbtnADCP_COMANDO.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnADCP_COMANDO.ForeColor = System.Drawing.Color.Black
        Me.rbtnADCP_COMANDO.Location = New System.Drawing.Point(292, 7)
        Me.rbtnADCP_COMANDO.Name = "rbtnADCP_COMANDO"
        Me.rbtnADCP_COMANDO.Size = New System.Drawing.Size(112, 25)
        Me.rbtnADCP_COMANDO.TabIndex = 175
        Me.rbtnADCP_COMANDO.TabStop = True
        Me.rbtnADCP_COMANDO.Text = "Comando:"
        Me.rbtnADCP_COMANDO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnADCP_COMANDO.UseVisualStyleBackColor = False
        '
        'rbtnADCP_START
        '
        Me.rbtnADCP_START.AutoSize = True
        Me.rbtnADCP_START.BackColor = System.Drawing.Color.Transparent
        Me.rbtnADCP_START.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnADCP_START.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnADCP_START.ForeColor = System.Drawing.Color.Black
        Me.rbtnADCP_START.Location = New System.Drawing.Point(181, 7)
        Me.rbtnADCP_START.Name = "rbtnADCP_START"
        Me.rbtnADCP_START.Size = New System.Drawing.Size(79, 25)
        Me.rbtnADCP_START.TabIndex = 174
        Me.rbtnADCP_START.Text = "START:"
        Me.rbtnADCP_START.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnADCP_START.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rbtnADCP_DORMIDO)
        Me.Panel2.Controls.Add(Me.rbtnADCP_DESPIERTO)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Location = New System.Drawing.Point(380, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 41)
        Me.Panel2.TabIndex = 176
        '
        'rbtnADCP_DORMIDO
        '
        Me.rbtnADCP_DORMIDO.AutoSize = True
        Me.rbtnADCP_DORMIDO.BackColor = System.Drawing.Color.Transparent
        Me.rbtnADCP_DORMIDO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnADCP_DORMIDO.Checked = True
        Me.rbtnADCP_DORMIDO.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnADCP_DORMIDO.ForeColor = System.Drawing.Color.Black
        Me.rbtnADCP_DORMIDO.Location = New System.Drawing.Point(305, 9)
        Me.rbtnADCP_DORMIDO.Name = "rbtnADCP_DORMIDO"
        Me.rbtnADCP_DORMIDO.Size = New System.Drawing.Size(98, 25)
        Me.rbtnADCP_DORMIDO.TabIndex = 173
        Me.rbtnADCP_DORMIDO.TabStop = True
        Me.rbtnADCP_DORMIDO.Text = "Dormido:"
        Me.rbtnADCP_DORMIDO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnADCP_DORMIDO.UseVisualStyleBackColor = False
        '
        'rbtnADCP_DESPIERTO
        '
        Me.rbtnADCP_DESPIERTO.AutoSize = True
        Me.rbtnADCP_DESPIERTO.BackColor = System.Drawing.Color.Transparent
        Me.rbtnADCP_DESPIERTO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnADCP_DESPIERTO.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnADCP_DESPIERTO.ForeColor = System.Drawing.Color.Black
        Me.rbtnADCP_DESPIERTO.Location = New System.Drawing.Point(153, 9)
        Me.rbtnADCP_DESPIERTO.Name = "rbtnADCP_DESPIERTO"
        Me.rbtnADCP_DESPIERTO.Size = New System.Drawing.Size(106, 25)
        Me.rbtnADCP_DESPIERTO.TabIndex = 172
        Me.rbtnADCP_DESPIERTO.Text = "Despierto:"
        Me.rbtnADCP_DESPIERTO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnADCP_DESPIERTO.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(15, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(115, 18)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "El equipo está:"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.tabADCPPlan)
        Me.TabControl3.Controls.Add(Me.tabADCPPlan1)
        Me.TabControl3.Controls.Add(Me.tabADCPOpcionales)
        Me.TabControl3.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl3.ForeColor = System.Drawing.Color.Black
        Me.TabControl3.Location = New System.Drawing.Point(15, 35)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(359, 506)
        Me.TabControl3.TabIndex = 169
        '
        'tabADCPPlan
        '
        Me.tabADCPPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tabADCPPlan.Controls.Add(Me.Label1)
        Me.tabADCPPlan.Controls.Add(Me.Label31)
        Me.tabADCPPlan.Controls.Add(Me.Label2)
        Me.tabADCPPlan.Controls.Add(Me.txtADCPNombredelfichero)
        Me.tabADCPPlan.Controls.Add(Me.lblADCPSiguienteBarrido)
        Me.tabADCPPlan.Controls.Add(Me.Label3)
        Me.tabADCPPlan.Controls.Add(Me.Label5)
        Me.tabADCPPlan.Controls.Add(Me.Label4)
        Me.tabADCPPlan.Controls.Add(Me.Label6)
        Me.tabADCPPlan.Controls.Add(Me.Label7)
        Me.tabADCPPlan.Controls.Add(Me.Label8)
        Me.tabADCPPlan.Controls.Add(Me.Label9)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPidle)
        Me.tabADCPPlan.Controls.Add(Me.Label10)
        Me.tabADCPPlan.Controls.Add(Me.Label11)
        Me.tabADCPPlan.Controls.Add(Me.chkADCPSalidaSerial)
        Me.tabADCPPlan.Controls.Add(Me.chkADCPMedidaRafaga)
        Me.tabADCPPlan.Controls.Add(Me.chkADCPHabilitarSalidaSerie)
        Me.tabADCPPlan.Controls.Add(Me.chkADCPSalidaArchivo)
        Me.tabADCPPlan.Controls.Add(Me.chkADCPTelemetriaPromediado)
        Me.tabADCPPlan.Controls.Add(Me.chkADCPModoMedia)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPFormatoDatos)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPDatosMediosTelemetria)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPNumeroCapas)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPIntervaloDeMedia)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPIntervaloProfundidad)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPIntervaloRafaga)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPIntervaloPromedio)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPBlankingDistance)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPTamanyoCapa)
        Me.tabADCPPlan.Controls.Add(Me.nudADCPSalinidad)
        Me.tabADCPPlan.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabADCPPlan.ForeColor = System.Drawing.Color.Black
        Me.tabADCPPlan.Location = New System.Drawing.Point(4, 29)
        Me.tabADCPPlan.Name = "tabADCPPlan"
        Me.tabADCPPlan.Padding = New System.Windows.Forms.Padding(3)
        Me.tabADCPPlan.Size = New System.Drawing.Size(351, 473)
        Me.tabADCPPlan.TabIndex = 22
        Me.tabADCPPlan.Text = "Plan 75"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 215)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 20)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Formato de datos"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 422)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 20)
        Me.Label31.TabIndex = 116
        Me.Label31.Text = "IDLE"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(209, 20)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Datos medios de telemetría"
        '
        'txtADCPNombredelfichero
        '
        Me.txtADCPNombredelfichero.Location = New System.Drawing.Point(6, 390)
        Me.txtADCPNombredelfichero.Name = "txtADCPNombredelfichero"
        Me.txtADCPNombredelfichero.Size = New System.Drawing.Size(310, 26)
        Me.txtADCPNombredelfichero.TabIndex = 153
        '
        'lblADCPSiguienteBarrido
        '
        Me.lblADCPSiguienteBarrido.AutoSize = True
        Me.lblADCPSiguienteBarrido.Location = New System.Drawing.Point(8, 447)
        Me.lblADCPSiguienteBarrido.Name = "lblADCPSiguienteBarrido"
        Me.lblADCPSiguienteBarrido.Size = New System.Drawing.Size(136, 20)
        Me.lblADCPSiguienteBarrido.TabIndex = 138
        Me.lblADCPSiguienteBarrido.Text = "Siguiente barrido:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 169)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 20)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Intervalo de media (s)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 369)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 20)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "Nombre del fichero:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(164, 20)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Blanking distance (m)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(161, 20)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Tamaño de capa (m)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "Nº de capas"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(222, 20)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "Intervalo de profundidad (m)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(174, 20)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Intervalo de ráfaga (s)"
        '
        'nudADCPidle
        '
        Me.nudADCPidle.BackColor = System.Drawing.Color.White
        Me.nudADCPidle.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPidle.ForeColor = System.Drawing.Color.Black
        Me.nudADCPidle.Location = New System.Drawing.Point(54, 419)
        Me.nudADCPidle.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudADCPidle.Name = "nudADCPidle"
        Me.nudADCPidle.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPidle.TabIndex = 115
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(243, 20)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "Intervalo medición promedio (s)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 20)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Salinidad (ppt)"
        '
        'chkADCPSalidaSerial
        '
        Me.chkADCPSalidaSerial.AutoSize = True
        Me.chkADCPSalidaSerial.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPSalidaSerial.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPSalidaSerial.ForeColor = System.Drawing.Color.Black
        Me.chkADCPSalidaSerial.Location = New System.Drawing.Point(7, 302)
        Me.chkADCPSalidaSerial.Name = "chkADCPSalidaSerial"
        Me.chkADCPSalidaSerial.Size = New System.Drawing.Size(109, 23)
        Me.chkADCPSalidaSerial.TabIndex = 42
        Me.chkADCPSalidaSerial.Text = "Salida serial"
        Me.chkADCPSalidaSerial.UseVisualStyleBackColor = False
        '
        'chkADCPMedidaRafaga
        '
        Me.chkADCPMedidaRafaga.AutoSize = True
        Me.chkADCPMedidaRafaga.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPMedidaRafaga.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPMedidaRafaga.ForeColor = System.Drawing.Color.Black
        Me.chkADCPMedidaRafaga.Location = New System.Drawing.Point(7, 281)
        Me.chkADCPMedidaRafaga.Name = "chkADCPMedidaRafaga"
        Me.chkADCPMedidaRafaga.Size = New System.Drawing.Size(157, 23)
        Me.chkADCPMedidaRafaga.TabIndex = 43
        Me.chkADCPMedidaRafaga.Text = "Medida de ráfaga"
        Me.chkADCPMedidaRafaga.UseVisualStyleBackColor = False
        '
        'chkADCPHabilitarSalidaSerie
        '
        Me.chkADCPHabilitarSalidaSerie.AutoSize = True
        Me.chkADCPHabilitarSalidaSerie.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPHabilitarSalidaSerie.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPHabilitarSalidaSerie.ForeColor = System.Drawing.Color.Black
        Me.chkADCPHabilitarSalidaSerie.Location = New System.Drawing.Point(7, 260)
        Me.chkADCPHabilitarSalidaSerie.Name = "chkADCPHabilitarSalidaSerie"
        Me.chkADCPHabilitarSalidaSerie.Size = New System.Drawing.Size(187, 23)
        Me.chkADCPHabilitarSalidaSerie.TabIndex = 44
        Me.chkADCPHabilitarSalidaSerie.Text = "Habilitar salida en serie"
        Me.chkADCPHabilitarSalidaSerie.UseVisualStyleBackColor = False
        '
        'chkADCPSalidaArchivo
        '
        Me.chkADCPSalidaArchivo.AutoSize = True
        Me.chkADCPSalidaArchivo.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPSalidaArchivo.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPSalidaArchivo.ForeColor = System.Drawing.Color.Black
        Me.chkADCPSalidaArchivo.Location = New System.Drawing.Point(7, 344)
        Me.chkADCPSalidaArchivo.Name = "chkADCPSalidaArchivo"
        Me.chkADCPSalidaArchivo.Size = New System.Drawing.Size(210, 23)
        Me.chkADCPSalidaArchivo.TabIndex = 45
        Me.chkADCPSalidaArchivo.Text = "Habilitar salida de archivo"
        Me.chkADCPSalidaArchivo.UseVisualStyleBackColor = False
        '
        'chkADCPTelemetriaPromediado
        '
        Me.chkADCPTelemetriaPromediado.AutoSize = True
        Me.chkADCPTelemetriaPromediado.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPTelemetriaPromediado.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPTelemetriaPromediado.ForeColor = System.Drawing.Color.Black
        Me.chkADCPTelemetriaPromediado.Location = New System.Drawing.Point(7, 323)
        Me.chkADCPTelemetriaPromediado.Name = "chkADCPTelemetriaPromediado"
        Me.chkADCPTelemetriaPromediado.Size = New System.Drawing.Size(256, 23)
        Me.chkADCPTelemetriaPromediado.TabIndex = 46
        Me.chkADCPTelemetriaPromediado.Text = "Telemetría en modo promediado"
        Me.chkADCPTelemetriaPromediado.UseVisualStyleBackColor = False
        '
        'chkADCPModoMedia
        '
        Me.chkADCPModoMedia.AutoSize = True
        Me.chkADCPModoMedia.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPModoMedia.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPModoMedia.ForeColor = System.Drawing.Color.Black
        Me.chkADCPModoMedia.Location = New System.Drawing.Point(7, 239)
        Me.chkADCPModoMedia.Name = "chkADCPModoMedia"
        Me.chkADCPModoMedia.Size = New System.Drawing.Size(118, 23)
        Me.chkADCPModoMedia.TabIndex = 47
        Me.chkADCPModoMedia.Text = "Modo media"
        Me.chkADCPModoMedia.UseVisualStyleBackColor = False
        '
        'nudADCPFormatoDatos
        '
        Me.nudADCPFormatoDatos.BackColor = System.Drawing.Color.White
        Me.nudADCPFormatoDatos.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPFormatoDatos.ForeColor = System.Drawing.Color.Black
        Me.nudADCPFormatoDatos.Location = New System.Drawing.Point(255, 217)
        Me.nudADCPFormatoDatos.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPFormatoDatos.Name = "nudADCPFormatoDatos"
        Me.nudADCPFormatoDatos.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPFormatoDatos.TabIndex = 32
        '
        'nudADCPDatosMediosTelemetria
        '
        Me.nudADCPDatosMediosTelemetria.BackColor = System.Drawing.Color.White
        Me.nudADCPDatosMediosTelemetria.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPDatosMediosTelemetria.ForeColor = System.Drawing.Color.Black
        Me.nudADCPDatosMediosTelemetria.Location = New System.Drawing.Point(255, 194)
        Me.nudADCPDatosMediosTelemetria.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPDatosMediosTelemetria.Name = "nudADCPDatosMediosTelemetria"
        Me.nudADCPDatosMediosTelemetria.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPDatosMediosTelemetria.TabIndex = 33
        '
        'nudADCPNumeroCapas
        '
        Me.nudADCPNumeroCapas.BackColor = System.Drawing.Color.White
        Me.nudADCPNumeroCapas.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPNumeroCapas.ForeColor = System.Drawing.Color.Black
        Me.nudADCPNumeroCapas.Location = New System.Drawing.Point(255, 102)
        Me.nudADCPNumeroCapas.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPNumeroCapas.Name = "nudADCPNumeroCapas"
        Me.nudADCPNumeroCapas.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPNumeroCapas.TabIndex = 34
        '
        'nudADCPIntervaloDeMedia
        '
        Me.nudADCPIntervaloDeMedia.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloDeMedia.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloDeMedia.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloDeMedia.Location = New System.Drawing.Point(255, 171)
        Me.nudADCPIntervaloDeMedia.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPIntervaloDeMedia.Name = "nudADCPIntervaloDeMedia"
        Me.nudADCPIntervaloDeMedia.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloDeMedia.TabIndex = 35
        '
        'nudADCPIntervaloProfundidad
        '
        Me.nudADCPIntervaloProfundidad.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloProfundidad.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloProfundidad.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloProfundidad.Location = New System.Drawing.Point(255, 79)
        Me.nudADCPIntervaloProfundidad.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPIntervaloProfundidad.Name = "nudADCPIntervaloProfundidad"
        Me.nudADCPIntervaloProfundidad.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloProfundidad.TabIndex = 36
        '
        'nudADCPIntervaloRafaga
        '
        Me.nudADCPIntervaloRafaga.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloRafaga.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloRafaga.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloRafaga.Location = New System.Drawing.Point(255, 56)
        Me.nudADCPIntervaloRafaga.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudADCPIntervaloRafaga.Name = "nudADCPIntervaloRafaga"
        Me.nudADCPIntervaloRafaga.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloRafaga.TabIndex = 37
        '
        'nudADCPIntervaloPromedio
        '
        Me.nudADCPIntervaloPromedio.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloPromedio.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloPromedio.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloPromedio.Location = New System.Drawing.Point(255, 33)
        Me.nudADCPIntervaloPromedio.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudADCPIntervaloPromedio.Name = "nudADCPIntervaloPromedio"
        Me.nudADCPIntervaloPromedio.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloPromedio.TabIndex = 38
        '
        'nudADCPBlankingDistance
        '
        Me.nudADCPBlankingDistance.BackColor = System.Drawing.Color.White
        Me.nudADCPBlankingDistance.DecimalPlaces = 2
        Me.nudADCPBlankingDistance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPBlankingDistance.ForeColor = System.Drawing.Color.Black
        Me.nudADCPBlankingDistance.Location = New System.Drawing.Point(255, 148)
        Me.nudADCPBlankingDistance.Maximum = New Decimal(New Integer() {650, 0, 0, 0})
        Me.nudADCPBlankingDistance.Name = "nudADCPBlankingDistance"
        Me.nudADCPBlankingDistance.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPBlankingDistance.TabIndex = 39
        '
        'nudADCPTamanyoCapa
        '
        Me.nudADCPTamanyoCapa.BackColor = System.Drawing.Color.White
        Me.nudADCPTamanyoCapa.DecimalPlaces = 2
        Me.nudADCPTamanyoCapa.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPTamanyoCapa.ForeColor = System.Drawing.Color.Black
        Me.nudADCPTamanyoCapa.Location = New System.Drawing.Point(255, 125)
        Me.nudADCPTamanyoCapa.Maximum = New Decimal(New Integer() {650, 0, 0, 0})
        Me.nudADCPTamanyoCapa.Name = "nudADCPTamanyoCapa"
        Me.nudADCPTamanyoCapa.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPTamanyoCapa.TabIndex = 40
        '
        'nudADCPSalinidad
        '
        Me.nudADCPSalinidad.BackColor = System.Drawing.Color.White
        Me.nudADCPSalinidad.DecimalPlaces = 1
        Me.nudADCPSalinidad.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPSalinidad.ForeColor = System.Drawing.Color.Black
        Me.nudADCPSalinidad.Location = New System.Drawing.Point(255, 10)
        Me.nudADCPSalinidad.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.nudADCPSalinidad.Name = "nudADCPSalinidad"
        Me.nudADCPSalinidad.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPSalinidad.TabIndex = 41
        '
        'tabADCPPlan1
        '
        Me.tabADCPPlan1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tabADCPPlan1.Controls.Add(Me.Label32)
        Me.tabADCPPlan1.Controls.Add(Me.Label12)
        Me.tabADCPPlan1.Controls.Add(Me.txtADCPNombredelficheroP1)
        Me.tabADCPPlan1.Controls.Add(Me.Label30)
        Me.tabADCPPlan1.Controls.Add(Me.lblADCPSiguienteBarrido1)
        Me.tabADCPPlan1.Controls.Add(Me.Label13)
        Me.tabADCPPlan1.Controls.Add(Me.Label14)
        Me.tabADCPPlan1.Controls.Add(Me.Label15)
        Me.tabADCPPlan1.Controls.Add(Me.Label16)
        Me.tabADCPPlan1.Controls.Add(Me.Label17)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPidleP1)
        Me.tabADCPPlan1.Controls.Add(Me.Label18)
        Me.tabADCPPlan1.Controls.Add(Me.Label19)
        Me.tabADCPPlan1.Controls.Add(Me.Label20)
        Me.tabADCPPlan1.Controls.Add(Me.Label21)
        Me.tabADCPPlan1.Controls.Add(Me.chkADCPSalidaSerialP1)
        Me.tabADCPPlan1.Controls.Add(Me.chkADCPMedidaRafagaP1)
        Me.tabADCPPlan1.Controls.Add(Me.chkADCPHabilitarSalidaSerieP1)
        Me.tabADCPPlan1.Controls.Add(Me.chkADCPSalidaArchivoP1)
        Me.tabADCPPlan1.Controls.Add(Me.chkADCPTelemetriaPromediadoP1)
        Me.tabADCPPlan1.Controls.Add(Me.chkADCPModoMediaP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPFormatoDatosP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPDatosMediosTelemetriaP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPNumeroCapasP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPIntervaloDeMediaP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPIntervaloProfundidadP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPIntervaloRafagaP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPIntervaloPromedioP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPBlankingDistanceP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPTamanyoCapaP1)
        Me.tabADCPPlan1.Controls.Add(Me.nudADCPSalinidadP1)
        Me.tabADCPPlan1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabADCPPlan1.ForeColor = System.Drawing.Color.Black
        Me.tabADCPPlan1.Location = New System.Drawing.Point(4, 29)
        Me.tabADCPPlan1.Name = "tabADCPPlan1"
        Me.tabADCPPlan1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabADCPPlan1.Size = New System.Drawing.Size(351, 473)
        Me.tabADCPPlan1.TabIndex = 23
        Me.tabADCPPlan1.Text = "Plan 55"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(11, 427)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 20)
        Me.Label32.TabIndex = 116
        Me.Label32.Text = "IDLE"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(138, 20)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Formato de datos"
        '
        'txtADCPNombredelficheroP1
        '
        Me.txtADCPNombredelficheroP1.Location = New System.Drawing.Point(10, 394)
        Me.txtADCPNombredelficheroP1.Name = "txtADCPNombredelficheroP1"
        Me.txtADCPNombredelficheroP1.Size = New System.Drawing.Size(317, 26)
        Me.txtADCPNombredelficheroP1.TabIndex = 153
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 372)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(151, 20)
        Me.Label30.TabIndex = 151
        Me.Label30.Text = "Nombre del fichero"
        '
        'lblADCPSiguienteBarrido1
        '
        Me.lblADCPSiguienteBarrido1.AutoSize = True
        Me.lblADCPSiguienteBarrido1.Location = New System.Drawing.Point(8, 450)
        Me.lblADCPSiguienteBarrido1.Name = "lblADCPSiguienteBarrido1"
        Me.lblADCPSiguienteBarrido1.Size = New System.Drawing.Size(136, 20)
        Me.lblADCPSiguienteBarrido1.TabIndex = 138
        Me.lblADCPSiguienteBarrido1.Text = "Siguiente barrido:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 193)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(209, 20)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Datos medios de telemetría"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 170)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 20)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Intervalo de media (s)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 147)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(164, 20)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Blanking distance (m)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 124)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(161, 20)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Tamaño de capa (m)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Nº de capas"
        '
        'nudADCPidleP1
        '
        Me.nudADCPidleP1.BackColor = System.Drawing.Color.White
        Me.nudADCPidleP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPidleP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPidleP1.Location = New System.Drawing.Point(57, 424)
        Me.nudADCPidleP1.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudADCPidleP1.Name = "nudADCPidleP1"
        Me.nudADCPidleP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPidleP1.TabIndex = 115
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(222, 20)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Intervalo de profundidad (m)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 55)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(174, 20)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "Intervalo de ráfaga (s)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(243, 20)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "Intervalo medición promedio (s)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 20)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "Salinidad (ppt)"
        '
        'chkADCPSalidaSerialP1
        '
        Me.chkADCPSalidaSerialP1.AutoSize = True
        Me.chkADCPSalidaSerialP1.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPSalidaSerialP1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADCPSalidaSerialP1.ForeColor = System.Drawing.Color.Black
        Me.chkADCPSalidaSerialP1.Location = New System.Drawing.Point(6, 303)
        Me.chkADCPSalidaSerialP1.Name = "chkADCPSalidaSerialP1"
        Me.chkADCPSalidaSerialP1.Size = New System.Drawing.Size(112, 24)
        Me.chkADCPSalidaSerialP1.TabIndex = 31
        Me.chkADCPSalidaSerialP1.Text = "Salida serial"
        Me.chkADCPSalidaSerialP1.UseVisualStyleBackColor = False
        '
        'chkADCPMedidaRafagaP1
        '
        Me.chkADCPMedidaRafagaP1.AutoSize = True
        Me.chkADCPMedidaRafagaP1.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPMedidaRafagaP1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADCPMedidaRafagaP1.ForeColor = System.Drawing.Color.Black
        Me.chkADCPMedidaRafagaP1.Location = New System.Drawing.Point(6, 282)
        Me.chkADCPMedidaRafagaP1.Name = "chkADCPMedidaRafagaP1"
        Me.chkADCPMedidaRafagaP1.Size = New System.Drawing.Size(164, 24)
        Me.chkADCPMedidaRafagaP1.TabIndex = 31
        Me.chkADCPMedidaRafagaP1.Text = "Medida de ráfaga"
        Me.chkADCPMedidaRafagaP1.UseVisualStyleBackColor = False
        '
        'chkADCPHabilitarSalidaSerieP1
        '
        Me.chkADCPHabilitarSalidaSerieP1.AutoSize = True
        Me.chkADCPHabilitarSalidaSerieP1.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPHabilitarSalidaSerieP1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADCPHabilitarSalidaSerieP1.ForeColor = System.Drawing.Color.Black
        Me.chkADCPHabilitarSalidaSerieP1.Location = New System.Drawing.Point(6, 261)
        Me.chkADCPHabilitarSalidaSerieP1.Name = "chkADCPHabilitarSalidaSerieP1"
        Me.chkADCPHabilitarSalidaSerieP1.Size = New System.Drawing.Size(194, 24)
        Me.chkADCPHabilitarSalidaSerieP1.TabIndex = 31
        Me.chkADCPHabilitarSalidaSerieP1.Text = "Habilitar salida en serie"
        Me.chkADCPHabilitarSalidaSerieP1.UseVisualStyleBackColor = False
        '
        'chkADCPSalidaArchivoP1
        '
        Me.chkADCPSalidaArchivoP1.AutoSize = True
        Me.chkADCPSalidaArchivoP1.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPSalidaArchivoP1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADCPSalidaArchivoP1.ForeColor = System.Drawing.Color.Black
        Me.chkADCPSalidaArchivoP1.Location = New System.Drawing.Point(6, 345)
        Me.chkADCPSalidaArchivoP1.Name = "chkADCPSalidaArchivoP1"
        Me.chkADCPSalidaArchivoP1.Size = New System.Drawing.Size(218, 24)
        Me.chkADCPSalidaArchivoP1.TabIndex = 31
        Me.chkADCPSalidaArchivoP1.Text = "Habilitar salida de archivo"
        Me.chkADCPSalidaArchivoP1.UseVisualStyleBackColor = False
        '
        'chkADCPTelemetriaPromediadoP1
        '
        Me.chkADCPTelemetriaPromediadoP1.AutoSize = True
        Me.chkADCPTelemetriaPromediadoP1.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPTelemetriaPromediadoP1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADCPTelemetriaPromediadoP1.ForeColor = System.Drawing.Color.Black
        Me.chkADCPTelemetriaPromediadoP1.Location = New System.Drawing.Point(6, 324)
        Me.chkADCPTelemetriaPromediadoP1.Name = "chkADCPTelemetriaPromediadoP1"
        Me.chkADCPTelemetriaPromediadoP1.Size = New System.Drawing.Size(267, 24)
        Me.chkADCPTelemetriaPromediadoP1.TabIndex = 31
        Me.chkADCPTelemetriaPromediadoP1.Text = "Telemetría en modo promediado"
        Me.chkADCPTelemetriaPromediadoP1.UseVisualStyleBackColor = False
        '
        'chkADCPModoMediaP1
        '
        Me.chkADCPModoMediaP1.AutoSize = True
        Me.chkADCPModoMediaP1.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPModoMediaP1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADCPModoMediaP1.ForeColor = System.Drawing.Color.Black
        Me.chkADCPModoMediaP1.Location = New System.Drawing.Point(6, 240)
        Me.chkADCPModoMediaP1.Name = "chkADCPModoMediaP1"
        Me.chkADCPModoMediaP1.Size = New System.Drawing.Size(123, 24)
        Me.chkADCPModoMediaP1.TabIndex = 31
        Me.chkADCPModoMediaP1.Text = "Modo media"
        Me.chkADCPModoMediaP1.UseVisualStyleBackColor = False
        '
        'nudADCPFormatoDatosP1
        '
        Me.nudADCPFormatoDatosP1.BackColor = System.Drawing.Color.White
        Me.nudADCPFormatoDatosP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPFormatoDatosP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPFormatoDatosP1.Location = New System.Drawing.Point(255, 217)
        Me.nudADCPFormatoDatosP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPFormatoDatosP1.Name = "nudADCPFormatoDatosP1"
        Me.nudADCPFormatoDatosP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPFormatoDatosP1.TabIndex = 29
        '
        'nudADCPDatosMediosTelemetriaP1
        '
        Me.nudADCPDatosMediosTelemetriaP1.BackColor = System.Drawing.Color.White
        Me.nudADCPDatosMediosTelemetriaP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPDatosMediosTelemetriaP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPDatosMediosTelemetriaP1.Location = New System.Drawing.Point(255, 194)
        Me.nudADCPDatosMediosTelemetriaP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPDatosMediosTelemetriaP1.Name = "nudADCPDatosMediosTelemetriaP1"
        Me.nudADCPDatosMediosTelemetriaP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPDatosMediosTelemetriaP1.TabIndex = 29
        '
        'nudADCPNumeroCapasP1
        '
        Me.nudADCPNumeroCapasP1.BackColor = System.Drawing.Color.White
        Me.nudADCPNumeroCapasP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPNumeroCapasP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPNumeroCapasP1.Location = New System.Drawing.Point(255, 102)
        Me.nudADCPNumeroCapasP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPNumeroCapasP1.Name = "nudADCPNumeroCapasP1"
        Me.nudADCPNumeroCapasP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPNumeroCapasP1.TabIndex = 29
        '
        'nudADCPIntervaloDeMediaP1
        '
        Me.nudADCPIntervaloDeMediaP1.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloDeMediaP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloDeMediaP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloDeMediaP1.Location = New System.Drawing.Point(255, 171)
        Me.nudADCPIntervaloDeMediaP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPIntervaloDeMediaP1.Name = "nudADCPIntervaloDeMediaP1"
        Me.nudADCPIntervaloDeMediaP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloDeMediaP1.TabIndex = 29
        '
        'nudADCPIntervaloProfundidadP1
        '
        Me.nudADCPIntervaloProfundidadP1.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloProfundidadP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloProfundidadP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloProfundidadP1.Location = New System.Drawing.Point(255, 79)
        Me.nudADCPIntervaloProfundidadP1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPIntervaloProfundidadP1.Name = "nudADCPIntervaloProfundidadP1"
        Me.nudADCPIntervaloProfundidadP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloProfundidadP1.TabIndex = 29
        '
        'nudADCPIntervaloRafagaP1
        '
        Me.nudADCPIntervaloRafagaP1.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloRafagaP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloRafagaP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloRafagaP1.Location = New System.Drawing.Point(255, 56)
        Me.nudADCPIntervaloRafagaP1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudADCPIntervaloRafagaP1.Name = "nudADCPIntervaloRafagaP1"
        Me.nudADCPIntervaloRafagaP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloRafagaP1.TabIndex = 29
        '
        'nudADCPIntervaloPromedioP1
        '
        Me.nudADCPIntervaloPromedioP1.BackColor = System.Drawing.Color.White
        Me.nudADCPIntervaloPromedioP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPIntervaloPromedioP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPIntervaloPromedioP1.Location = New System.Drawing.Point(255, 33)
        Me.nudADCPIntervaloPromedioP1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudADCPIntervaloPromedioP1.Name = "nudADCPIntervaloPromedioP1"
        Me.nudADCPIntervaloPromedioP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPIntervaloPromedioP1.TabIndex = 29
        '
        'nudADCPBlankingDistanceP1
        '
        Me.nudADCPBlankingDistanceP1.BackColor = System.Drawing.Color.White
        Me.nudADCPBlankingDistanceP1.DecimalPlaces = 2
        Me.nudADCPBlankingDistanceP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPBlankingDistanceP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPBlankingDistanceP1.Location = New System.Drawing.Point(255, 148)
        Me.nudADCPBlankingDistanceP1.Maximum = New Decimal(New Integer() {650, 0, 0, 0})
        Me.nudADCPBlankingDistanceP1.Name = "nudADCPBlankingDistanceP1"
        Me.nudADCPBlankingDistanceP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPBlankingDistanceP1.TabIndex = 29
        '
        'nudADCPTamanyoCapaP1
        '
        Me.nudADCPTamanyoCapaP1.BackColor = System.Drawing.Color.White
        Me.nudADCPTamanyoCapaP1.DecimalPlaces = 2
        Me.nudADCPTamanyoCapaP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPTamanyoCapaP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPTamanyoCapaP1.Location = New System.Drawing.Point(255, 125)
        Me.nudADCPTamanyoCapaP1.Maximum = New Decimal(New Integer() {650, 0, 0, 0})
        Me.nudADCPTamanyoCapaP1.Name = "nudADCPTamanyoCapaP1"
        Me.nudADCPTamanyoCapaP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPTamanyoCapaP1.TabIndex = 29
        '
        'nudADCPSalinidadP1
        '
        Me.nudADCPSalinidadP1.BackColor = System.Drawing.Color.White
        Me.nudADCPSalinidadP1.DecimalPlaces = 1
        Me.nudADCPSalinidadP1.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPSalinidadP1.ForeColor = System.Drawing.Color.Black
        Me.nudADCPSalinidadP1.Location = New System.Drawing.Point(255, 10)
        Me.nudADCPSalinidadP1.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.nudADCPSalinidadP1.Name = "nudADCPSalinidadP1"
        Me.nudADCPSalinidadP1.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPSalinidadP1.TabIndex = 29
        '
        'tabADCPOpcionales
        '
        Me.tabADCPOpcionales.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tabADCPOpcionales.Controls.Add(Me.Label22)
        Me.tabADCPOpcionales.Controls.Add(Me.Label23)
        Me.tabADCPOpcionales.Controls.Add(Me.Label24)
        Me.tabADCPOpcionales.Controls.Add(Me.Label25)
        Me.tabADCPOpcionales.Controls.Add(Me.Label26)
        Me.tabADCPOpcionales.Controls.Add(Me.Label27)
        Me.tabADCPOpcionales.Controls.Add(Me.Label28)
        Me.tabADCPOpcionales.Controls.Add(Me.nudADCPLimiteTemporalBarrido)
        Me.tabADCPOpcionales.Controls.Add(Me.nudADCPRetardoInicial)
        Me.tabADCPOpcionales.Controls.Add(Me.nudADCPCalado)
        Me.tabADCPOpcionales.Controls.Add(Me.nudADCPTidleConfig)
        Me.tabADCPOpcionales.Controls.Add(Me.nudADCPMinMalfuncionamiento)
        Me.tabADCPOpcionales.Controls.Add(Me.nudADCPtsalidaReset)
        Me.tabADCPOpcionales.Controls.Add(Me.chkADCPTransmitirCorrelacion)
        Me.tabADCPOpcionales.Controls.Add(Me.chkADCPTransmitirAmplitud)
        Me.tabADCPOpcionales.Controls.Add(Me.chkADCPHabilitarConfigAlternativa)
        Me.tabADCPOpcionales.Controls.Add(Me.cmbADCPEstadoReposo)
        Me.tabADCPOpcionales.ForeColor = System.Drawing.Color.Black
        Me.tabADCPOpcionales.Location = New System.Drawing.Point(4, 29)
        Me.tabADCPOpcionales.Name = "tabADCPOpcionales"
        Me.tabADCPOpcionales.Padding = New System.Windows.Forms.Padding(3)
        Me.tabADCPOpcionales.Size = New System.Drawing.Size(351, 473)
        Me.tabADCPOpcionales.TabIndex = 24
        Me.tabADCPOpcionales.Text = "Opcionales"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 167)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(164, 20)
        Me.Label22.TabIndex = 116
        Me.Label22.Text = "Blanking distance (m)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 143)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(161, 20)
        Me.Label23.TabIndex = 121
        Me.Label23.Text = "Tamaño de capa (m)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 119)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 20)
        Me.Label24.TabIndex = 117
        Me.Label24.Text = "Nº de capas"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 95)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(222, 20)
        Me.Label25.TabIndex = 122
        Me.Label25.Text = "Intervalo de profundidad (m)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 71)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(174, 20)
        Me.Label26.TabIndex = 118
        Me.Label26.Text = "Intervalo de ráfaga (s)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 47)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(243, 20)
        Me.Label27.TabIndex = 123
        Me.Label27.Text = "Intervalo medición promedio (s)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(177, 20)
        Me.Label28.TabIndex = 119
        Me.Label28.Text = "Estado de reposo reset"
        '
        'nudADCPLimiteTemporalBarrido
        '
        Me.nudADCPLimiteTemporalBarrido.BackColor = System.Drawing.Color.White
        Me.nudADCPLimiteTemporalBarrido.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPLimiteTemporalBarrido.ForeColor = System.Drawing.Color.Black
        Me.nudADCPLimiteTemporalBarrido.Location = New System.Drawing.Point(278, 170)
        Me.nudADCPLimiteTemporalBarrido.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudADCPLimiteTemporalBarrido.Name = "nudADCPLimiteTemporalBarrido"
        Me.nudADCPLimiteTemporalBarrido.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPLimiteTemporalBarrido.TabIndex = 115
        '
        'nudADCPRetardoInicial
        '
        Me.nudADCPRetardoInicial.BackColor = System.Drawing.Color.White
        Me.nudADCPRetardoInicial.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPRetardoInicial.ForeColor = System.Drawing.Color.Black
        Me.nudADCPRetardoInicial.Location = New System.Drawing.Point(278, 70)
        Me.nudADCPRetardoInicial.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPRetardoInicial.Name = "nudADCPRetardoInicial"
        Me.nudADCPRetardoInicial.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPRetardoInicial.TabIndex = 111
        '
        'nudADCPCalado
        '
        Me.nudADCPCalado.BackColor = System.Drawing.Color.White
        Me.nudADCPCalado.DecimalPlaces = 2
        Me.nudADCPCalado.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPCalado.ForeColor = System.Drawing.Color.Black
        Me.nudADCPCalado.Location = New System.Drawing.Point(278, 145)
        Me.nudADCPCalado.Maximum = New Decimal(New Integer() {650, 0, 0, 0})
        Me.nudADCPCalado.Name = "nudADCPCalado"
        Me.nudADCPCalado.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPCalado.TabIndex = 106
        '
        'nudADCPTidleConfig
        '
        Me.nudADCPTidleConfig.BackColor = System.Drawing.Color.White
        Me.nudADCPTidleConfig.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPTidleConfig.ForeColor = System.Drawing.Color.Black
        Me.nudADCPTidleConfig.Location = New System.Drawing.Point(278, 120)
        Me.nudADCPTidleConfig.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPTidleConfig.Name = "nudADCPTidleConfig"
        Me.nudADCPTidleConfig.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPTidleConfig.TabIndex = 110
        '
        'nudADCPMinMalfuncionamiento
        '
        Me.nudADCPMinMalfuncionamiento.BackColor = System.Drawing.Color.White
        Me.nudADCPMinMalfuncionamiento.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPMinMalfuncionamiento.ForeColor = System.Drawing.Color.Black
        Me.nudADCPMinMalfuncionamiento.Location = New System.Drawing.Point(278, 95)
        Me.nudADCPMinMalfuncionamiento.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudADCPMinMalfuncionamiento.Name = "nudADCPMinMalfuncionamiento"
        Me.nudADCPMinMalfuncionamiento.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPMinMalfuncionamiento.TabIndex = 109
        '
        'nudADCPtsalidaReset
        '
        Me.nudADCPtsalidaReset.BackColor = System.Drawing.Color.White
        Me.nudADCPtsalidaReset.DecimalPlaces = 1
        Me.nudADCPtsalidaReset.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudADCPtsalidaReset.ForeColor = System.Drawing.Color.Black
        Me.nudADCPtsalidaReset.Location = New System.Drawing.Point(278, 45)
        Me.nudADCPtsalidaReset.Maximum = New Decimal(New Integer() {200, 0, 0, 65536})
        Me.nudADCPtsalidaReset.Name = "nudADCPtsalidaReset"
        Me.nudADCPtsalidaReset.Size = New System.Drawing.Size(61, 23)
        Me.nudADCPtsalidaReset.TabIndex = 108
        '
        'chkADCPTransmitirCorrelacion
        '
        Me.chkADCPTransmitirCorrelacion.AutoSize = True
        Me.chkADCPTransmitirCorrelacion.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPTransmitirCorrelacion.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPTransmitirCorrelacion.ForeColor = System.Drawing.Color.Black
        Me.chkADCPTransmitirCorrelacion.Location = New System.Drawing.Point(11, 244)
        Me.chkADCPTransmitirCorrelacion.Name = "chkADCPTransmitirCorrelacion"
        Me.chkADCPTransmitirCorrelacion.Size = New System.Drawing.Size(171, 23)
        Me.chkADCPTransmitirCorrelacion.TabIndex = 112
        Me.chkADCPTransmitirCorrelacion.Text = "Transmitir correlacion"
        Me.chkADCPTransmitirCorrelacion.UseVisualStyleBackColor = False
        '
        'chkADCPTransmitirAmplitud
        '
        Me.chkADCPTransmitirAmplitud.AutoSize = True
        Me.chkADCPTransmitirAmplitud.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPTransmitirAmplitud.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPTransmitirAmplitud.ForeColor = System.Drawing.Color.Black
        Me.chkADCPTransmitirAmplitud.Location = New System.Drawing.Point(11, 221)
        Me.chkADCPTransmitirAmplitud.Name = "chkADCPTransmitirAmplitud"
        Me.chkADCPTransmitirAmplitud.Size = New System.Drawing.Size(156, 23)
        Me.chkADCPTransmitirAmplitud.TabIndex = 113
        Me.chkADCPTransmitirAmplitud.Text = "Transmitir amplitud"
        Me.chkADCPTransmitirAmplitud.UseVisualStyleBackColor = False
        '
        'chkADCPHabilitarConfigAlternativa
        '
        Me.chkADCPHabilitarConfigAlternativa.AutoSize = True
        Me.chkADCPHabilitarConfigAlternativa.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPHabilitarConfigAlternativa.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkADCPHabilitarConfigAlternativa.ForeColor = System.Drawing.Color.Black
        Me.chkADCPHabilitarConfigAlternativa.Location = New System.Drawing.Point(11, 198)
        Me.chkADCPHabilitarConfigAlternativa.Name = "chkADCPHabilitarConfigAlternativa"
        Me.chkADCPHabilitarConfigAlternativa.Size = New System.Drawing.Size(333, 23)
        Me.chkADCPHabilitarConfigAlternativa.TabIndex = 114
        Me.chkADCPHabilitarConfigAlternativa.Text = "Habilitar modo de configuración alternativo"
        Me.chkADCPHabilitarConfigAlternativa.UseVisualStyleBackColor = False
        '
        'cmbADCPEstadoReposo
        '
        Me.cmbADCPEstadoReposo.BackColor = System.Drawing.Color.White
        Me.cmbADCPEstadoReposo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbADCPEstadoReposo.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbADCPEstadoReposo.ForeColor = System.Drawing.Color.Black
        Me.cmbADCPEstadoReposo.FormattingEnabled = True
        Me.cmbADCPEstadoReposo.Items.AddRange(New Object() {"Desactivada", "Abierto", "Cerrado"})
        Me.cmbADCPEstadoReposo.Location = New System.Drawing.Point(218, 16)
        Me.cmbADCPEstadoReposo.Name = "cmbADCPEstadoReposo"
        Me.cmbADCPEstadoReposo.Size = New System.Drawing.Size(122, 27)
        Me.cmbADCPEstadoReposo.TabIndex = 107
        '
        'rtbADCPLog
        '
        Me.rtbADCPLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbADCPLog.Location = New System.Drawing.Point(380, 113)
        Me.rtbADCPLog.Name = "rtbADCPLog"
        Me.rtbADCPLog.Size = New System.Drawing.Size(997, 533)
        Me.rtbADCPLog.TabIndex = 139
        Me.rtbADCPLog.Text = ""
        '
        'lblADCPClock
        '
        Me.lblADCPClock.AutoSize = True
        Me.lblADCPClock.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblADCPClock.Location = New System.Drawing.Point(25, 9)
        Me.lblADCPClock.Name = "lblADCPClock"
        Me.lblADCPClock.Size = New System.Drawing.Size(126, 18)
        Me.lblADCPClock.TabIndex = 138
        Me.lblADCPClock.Text = "00:00 01/01/2020"
        '
        'btnADCPStart
        '
        Me.btnADCPStart.Location = New System.Drawing.Point(1110, 19)
        Me.btnADCPStart.Name = "btnADCPStart"
        Me.btnADCPStart.Size = New System.Drawing.Size(108, 28)
        Me.btnADCPStart.TabIndex = 137
        Me.btnADCPStart.Text = "START"
        Me.btnADCPStart.UseVisualStyleBackColor = True
        '
        'cmbADCPConfiguracion
        '
        Me.cmbADCPConfiguracion.BackColor = System.Drawing.Color.White
        Me.cmbADCPConfiguracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbADCPConfiguracion.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbADCPConfiguracion.ForeColor = System.Drawing.Color.Black
        Me.cmbADCPConfiguracion.FormattingEnabled = True
        Me.cmbADCPConfiguracion.Items.AddRange(New Object() {"4800", "9600", "14400", "19200", "38400", "56000", "115200"})
        Me.cmbADCPConfiguracion.Location = New System.Drawing.Point(996, 21)
        Me.cmbADCPConfiguracion.Name = "cmbADCPConfiguracion"
        Me.cmbADCPConfiguracion.Size = New System.Drawing.Size(108, 25)
        Me.cmbADCPConfiguracion.TabIndex = 136
        '
        'cmbADCPPuertos
        '
        Me.cmbADCPPuertos.BackColor = System.Drawing.Color.White
        Me.cmbADCPPuertos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbADCPPuertos.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbADCPPuertos.ForeColor = System.Drawing.Color.Black
        Me.cmbADCPPuertos.FormattingEnabled = True
        Me.cmbADCPPuertos.Location = New System.Drawing.Point(868, 21)
        Me.cmbADCPPuertos.Name = "cmbADCPPuertos"
        Me.cmbADCPPuertos.Size = New System.Drawing.Size(122, 25)
        Me.cmbADCPPuertos.TabIndex = 135
        '
        'tabCTD
        '
        Me.tabCTD.Controls.Add(Me.chkSimularFalloCTDsInductivos)
        Me.tabCTD.Controls.Add(Me.btnRevisionDatos)
        Me.tabCTD.Controls.Add(Me.btnBorrarLog)
        Me.tabCTD.Controls.Add(Me.nudCTDRetardoBytesRespuesta)
        Me.tabCTD.Controls.Add(Me.LabelX14)
        Me.tabCTD.Controls.Add(Me.btnCTDInicioManual)
        Me.tabCTD.Controls.Add(Me.chkCTDFCL)
        Me.tabCTD.Controls.Add(Me.chkCTDSetEnablePrompt)
        Me.tabCTD.Controls.Add(Me.chkCTDSetEnableEco)
        Me.tabCTD.Controls.Add(Me.Line3)
        Me.tabCTD.Controls.Add(Me.Panel1)
        Me.tabCTD.Controls.Add(Me.chkCTDEncendido)
        Me.tabCTD.Controls.Add(Me.nudCTDsampleNumber)
        Me.tabCTD.Controls.Add(Me.LabelX13)
        Me.tabCTD.Controls.Add(Me.dtpCTDSiguienteTomaDeMuestras)
        Me.tabCTD.Controls.Add(Me.dtpCTDStartDateTime)
        Me.tabCTD.Controls.Add(Me.chkCTDSetEnableFullPwrTx)
        Me.tabCTD.Controls.Add(Me.chkCTDStartLater)
        Me.tabCTD.Controls.Add(Me.LabelX11)
        Me.tabCTD.Controls.Add(Me.LabelX10)
        Me.tabCTD.Controls.Add(Me.nudCTDSampleIntervalInductivo)
        Me.tabCTD.Controls.Add(Me.chkCTDTxSampleNum)
        Me.tabCTD.Controls.Add(Me.chkCTDOutputSV)
        Me.tabCTD.Controls.Add(Me.chkCTDOutputSal)
        Me.tabCTD.Controls.Add(Me.LabelX8)
        Me.tabCTD.Controls.Add(Me.LabelX9)
        Me.tabCTD.Controls.Add(Me.nudCTDOxUnits)
        Me.tabCTD.Controls.Add(Me.LabelX6)
        Me.tabCTD.Controls.Add(Me.LabelX7)
        Me.tabCTD.Controls.Add(Me.nudCTDPresUnit)
        Me.tabCTD.Controls.Add(Me.chkCTDOutputPres)
        Me.tabCTD.Controls.Add(Me.nudCTDTempUnit)
        Me.tabCTD.Controls.Add(Me.LabelX4)
        Me.tabCTD.Controls.Add(Me.LabelX5)
        Me.tabCTD.Controls.Add(Me.nudCTDCondUnits)
        Me.tabCTD.Controls.Add(Me.chkCTDOutputCond)
        Me.tabCTD.Controls.Add(Me.LabelX3)
        Me.tabCTD.Controls.Add(Me.LabelX2)
        Me.tabCTD.Controls.Add(Me.chkCTDOutputTemp)
        Me.tabCTD.Controls.Add(Me.LabelX1)
        Me.tabCTD.Controls.Add(Me.nudCTDOutputFormat)
        Me.tabCTD.Controls.Add(Me.chkCTDpumpControl)
        Me.tabCTD.Controls.Add(Me.lblCTDactual)
        Me.tabCTD.Controls.Add(Me.btnCTDsave)
        Me.tabCTD.Controls.Add(Me.Line2)
        Me.tabCTD.Controls.Add(Me.lblCTDSiguienteBarrido)
        Me.tabCTD.Controls.Add(Me.lblCTDSampleIntervalInductivo)
        Me.tabCTD.Controls.Add(Me.Line1)
        Me.tabCTD.Controls.Add(Me.Label38)
        Me.tabCTD.Controls.Add(Me.Label36)
        Me.tabCTD.Controls.Add(Me.btnCTDStart)
        Me.tabCTD.Controls.Add(Me.cmbCTDvelocidad)
        Me.tabCTD.Controls.Add(Me.cmbCTDpuertos)
        Me.tabCTD.Controls.Add(Me.rtbxCTDlog)
        Me.tabCTD.Controls.Add(Me.Label35)
        Me.tabCTD.Controls.Add(Me.nudCTDidActual)
        Me.tabCTD.Controls.Add(Me.lblCTDClock)
        Me.tabCTD.Controls.Add(Me.cmbCTDactual)
        Me.tabCTD.Controls.Add(Me.Label34)
        Me.tabCTD.Controls.Add(Me.Label33)
        Me.tabCTD.Controls.Add(Me.nudNumCTDsTotal)
        Me.tabCTD.Controls.Add(Me.chkCTDOutputOx)
        Me.tabCTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.tabCTD.Location = New System.Drawing.Point(4, 22)
        Me.tabCTD.Name = "tabCTD"
        Me.tabCTD.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCTD.Size = New System.Drawing.Size(1383, 652)
        Me.tabCTD.TabIndex = 1
        Me.tabCTD.Text = "   CTD Inductivos   "
        Me.tabCTD.UseVisualStyleBackColor = True
        '
        'chkSimularFalloCTDsInductivos
        '
        Me.chkSimularFalloCTDsInductivos.AutoSize = True
        Me.chkSimularFalloCTDsInductivos.BackColor = System.Drawing.Color.Transparent
        Me.chkSimularFalloCTDsInductivos.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSimularFalloCTDsInductivos.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSimularFalloCTDsInductivos.ForeColor = System.Drawing.Color.Black
        Me.chkSimularFalloCTDsInductivos.Location = New System.Drawing.Point(777, 12)
        Me.chkSimularFalloCTDsInductivos.Name = "chkSimularFalloCTDsInductivos"
        Me.chkSimularFalloCTDsInductivos.Size = New System.Drawing.Size(402, 22)
        Me.chkSimularFalloCTDsInductivos.TabIndex = 204
        Me.chkSimularFalloCTDsInductivos.Text = "Simular fallo CTDs (El modem seguirá funcionando)"
        Me.chkSimularFalloCTDsInductivos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSimularFalloCTDsInductivos.UseVisualStyleBackColor = False
        '
        'btnRevisionDatos
        '
        Me.btnRevisionDatos.Location = New System.Drawing.Point(513, 672)
        Me.btnRevisionDatos.Name = "btnRevisionDatos"
        Me.btnRevisionDatos.Size = New System.Drawing.Size(89, 32)
        Me.btnRevisionDatos.TabIndex = 202
        Me.btnRevisionDatos.Text = "Revisión"
        Me.btnRevisionDatos.UseVisualStyleBackColor = True
        '
        'btnBorrarLog
        '
        Me.btnBorrarLog.Location = New System.Drawing.Point(633, 672)
        Me.btnBorrarLog.Name = "btnBorrarLog"
        Me.btnBorrarLog.Size = New System.Drawing.Size(133, 32)
        Me.btnBorrarLog.TabIndex = 201
        Me.btnBorrarLog.Text = "Borrar log"
        Me.btnBorrarLog.UseVisualStyleBackColor = True
        '
        'nudCTDRetardoBytesRespuesta
        '
        Me.nudCTDRetardoBytesRespuesta.BackColor = System.Drawing.Color.White
        Me.nudCTDRetardoBytesRespuesta.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDRetardoBytesRespuesta.ForeColor = System.Drawing.Color.Black
        Me.nudCTDRetardoBytesRespuesta.Location = New System.Drawing.Point(292, 678)
        Me.nudCTDRetardoBytesRespuesta.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudCTDRetardoBytesRespuesta.Name = "nudCTDRetardoBytesRespuesta"
        Me.nudCTDRetardoBytesRespuesta.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDRetardoBytesRespuesta.TabIndex = 200
        Me.nudCTDRetardoBytesRespuesta.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'LabelX14
        '
        Me.LabelX14.AutoSize = True
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX14.ForeColor = System.Drawing.Color.Black
        Me.LabelX14.Location = New System.Drawing.Point(6, 678)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(280, 19)
        Me.LabelX14.TabIndex = 199
        Me.LabelX14.Text = "Retardo entre bytes en las respuestas (ms)"
        '
        'btnCTDInicioManual
        '
        Me.btnCTDInicioManual.Location = New System.Drawing.Point(650, 117)
        Me.btnCTDInicioManual.Name = "btnCTDInicioManual"
        Me.btnCTDInicioManual.Size = New System.Drawing.Size(111, 25)
        Me.btnCTDInicioManual.TabIndex = 198
        Me.btnCTDInicioManual.Text = "Inicio manual"
        Me.btnCTDInicioManual.UseVisualStyleBackColor = True
        '
        'chkCTDFCL
        '
        Me.chkCTDFCL.AutoSize = True
        Me.chkCTDFCL.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDFCL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDFCL.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDFCL.ForeColor = System.Drawing.Color.Black
        Me.chkCTDFCL.Location = New System.Drawing.Point(398, 119)
        Me.chkCTDFCL.Name = "chkCTDFCL"
        Me.chkCTDFCL.Size = New System.Drawing.Size(56, 23)
        Me.chkCTDFCL.TabIndex = 197
        Me.chkCTDFCL.Text = "FCL:"
        Me.chkCTDFCL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDFCL.UseVisualStyleBackColor = False
        '
        'chkCTDSetEnablePrompt
        '
        Me.chkCTDSetEnablePrompt.AutoSize = True
        Me.chkCTDSetEnablePrompt.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDSetEnablePrompt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDSetEnablePrompt.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDSetEnablePrompt.ForeColor = System.Drawing.Color.Black
        Me.chkCTDSetEnablePrompt.Location = New System.Drawing.Point(195, 119)
        Me.chkCTDSetEnablePrompt.Name = "chkCTDSetEnablePrompt"
        Me.chkCTDSetEnablePrompt.Size = New System.Drawing.Size(171, 23)
        Me.chkCTDSetEnablePrompt.TabIndex = 197
        Me.chkCTDSetEnablePrompt.Text = "SetEnablePrompt=0 :"
        Me.chkCTDSetEnablePrompt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDSetEnablePrompt.UseVisualStyleBackColor = False
        '
        'chkCTDSetEnableEco
        '
        Me.chkCTDSetEnableEco.AutoSize = True
        Me.chkCTDSetEnableEco.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDSetEnableEco.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDSetEnableEco.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDSetEnableEco.ForeColor = System.Drawing.Color.Black
        Me.chkCTDSetEnableEco.Location = New System.Drawing.Point(16, 119)
        Me.chkCTDSetEnableEco.Name = "chkCTDSetEnableEco"
        Me.chkCTDSetEnableEco.Size = New System.Drawing.Size(148, 23)
        Me.chkCTDSetEnableEco.TabIndex = 197
        Me.chkCTDSetEnableEco.Text = "SetEnableEco=0 :"
        Me.chkCTDSetEnableEco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDSetEnableEco.UseVisualStyleBackColor = False
        '
        'Line3
        '
        Me.Line3.Location = New System.Drawing.Point(22, 148)
        Me.Line3.Name = "Line3"
        Me.Line3.Size = New System.Drawing.Size(749, 9)
        Me.Line3.TabIndex = 196
        Me.Line3.Text = "Line3"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.Controls.Add(Me.chkForzarError)
        Me.Panel1.Controls.Add(Me.LabelX12)
        Me.Panel1.Controls.Add(Me.trbError)
        Me.Panel1.Controls.Add(Me.lblCTDerror)
        Me.Panel1.Location = New System.Drawing.Point(446, 506)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 139)
        Me.Panel1.TabIndex = 195
        '
        'chkForzarError
        '
        Me.chkForzarError.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkForzarError.Location = New System.Drawing.Point(8, 7)
        Me.chkForzarError.Name = "chkForzarError"
        Me.chkForzarError.Size = New System.Drawing.Size(309, 49)
        Me.chkForzarError.TabIndex = 191
        Me.chkForzarError.Text = "Forzar error: Porcentaje de error indica la probabilidad con la que puede haber e" & _
    "rror."
        Me.chkForzarError.UseVisualStyleBackColor = True
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX12.ForeColor = System.Drawing.Color.Black
        Me.LabelX12.Location = New System.Drawing.Point(10, 62)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(159, 19)
        Me.LabelX12.TabIndex = 187
        Me.LabelX12.Text = "Porcentaje de error (%):"
        '
        'trbError
        '
        Me.trbError.LargeChange = 10
        Me.trbError.Location = New System.Drawing.Point(10, 87)
        Me.trbError.Maximum = 100
        Me.trbError.Name = "trbError"
        Me.trbError.Size = New System.Drawing.Size(283, 45)
        Me.trbError.SmallChange = 10
        Me.trbError.TabIndex = 186
        Me.trbError.TickFrequency = 10
        '
        'lblCTDerror
        '
        Me.lblCTDerror.AutoSize = True
        '
        '
        '
        Me.lblCTDerror.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCTDerror.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCTDerror.ForeColor = System.Drawing.Color.Black
        Me.lblCTDerror.Location = New System.Drawing.Point(187, 62)
        Me.lblCTDerror.Name = "lblCTDerror"
        Me.lblCTDerror.Size = New System.Drawing.Size(10, 19)
        Me.lblCTDerror.TabIndex = 188
        Me.lblCTDerror.Text = "0"
        '
        'chkCTDEncendido
        '
        Me.chkCTDEncendido.AutoSize = True
        Me.chkCTDEncendido.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDEncendido.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDEncendido.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCTDEncendido.ForeColor = System.Drawing.Color.Red
        Me.chkCTDEncendido.Location = New System.Drawing.Point(577, 413)
        Me.chkCTDEncendido.Name = "chkCTDEncendido"
        Me.chkCTDEncendido.Size = New System.Drawing.Size(150, 27)
        Me.chkCTDEncendido.TabIndex = 192
        Me.chkCTDEncendido.Text = "· ENCENDIDO"
        Me.chkCTDEncendido.UseVisualStyleBackColor = False
        '
        'nudCTDsampleNumber
        '
        Me.nudCTDsampleNumber.BackColor = System.Drawing.Color.White
        Me.nudCTDsampleNumber.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDsampleNumber.ForeColor = System.Drawing.Color.Black
        Me.nudCTDsampleNumber.Location = New System.Drawing.Point(650, 334)
        Me.nudCTDsampleNumber.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudCTDsampleNumber.Name = "nudCTDsampleNumber"
        Me.nudCTDsampleNumber.Size = New System.Drawing.Size(111, 23)
        Me.nudCTDsampleNumber.TabIndex = 190
        Me.nudCTDsampleNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.Black
        Me.LabelX13.Location = New System.Drawing.Point(531, 334)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(113, 19)
        Me.LabelX13.TabIndex = 189
        Me.LabelX13.Text = "Sample Number:"
        '
        'dtpCTDSiguienteTomaDeMuestras
        '
        Me.dtpCTDSiguienteTomaDeMuestras.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpCTDSiguienteTomaDeMuestras.Enabled = False
        Me.dtpCTDSiguienteTomaDeMuestras.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCTDSiguienteTomaDeMuestras.Location = New System.Drawing.Point(588, 282)
        Me.dtpCTDSiguienteTomaDeMuestras.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpCTDSiguienteTomaDeMuestras.Name = "dtpCTDSiguienteTomaDeMuestras"
        Me.dtpCTDSiguienteTomaDeMuestras.Size = New System.Drawing.Size(173, 24)
        Me.dtpCTDSiguienteTomaDeMuestras.TabIndex = 185
        Me.dtpCTDSiguienteTomaDeMuestras.Value = New Date(1999, 1, 1, 0, 0, 0, 0)
        '
        'dtpCTDStartDateTime
        '
        Me.dtpCTDStartDateTime.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpCTDStartDateTime.Enabled = False
        Me.dtpCTDStartDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCTDStartDateTime.Location = New System.Drawing.Point(588, 219)
        Me.dtpCTDStartDateTime.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpCTDStartDateTime.Name = "dtpCTDStartDateTime"
        Me.dtpCTDStartDateTime.Size = New System.Drawing.Size(173, 24)
        Me.dtpCTDStartDateTime.TabIndex = 184
        Me.dtpCTDStartDateTime.Value = New Date(1999, 1, 1, 0, 0, 0, 0)
        '
        'chkCTDSetEnableFullPwrTx
        '
        Me.chkCTDSetEnableFullPwrTx.AutoSize = True
        Me.chkCTDSetEnableFullPwrTx.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDSetEnableFullPwrTx.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDSetEnableFullPwrTx.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDSetEnableFullPwrTx.ForeColor = System.Drawing.Color.Black
        Me.chkCTDSetEnableFullPwrTx.Location = New System.Drawing.Point(567, 467)
        Me.chkCTDSetEnableFullPwrTx.Name = "chkCTDSetEnableFullPwrTx"
        Me.chkCTDSetEnableFullPwrTx.Size = New System.Drawing.Size(160, 23)
        Me.chkCTDSetEnableFullPwrTx.TabIndex = 182
        Me.chkCTDSetEnableFullPwrTx.Text = "SetEnableFullPwrTx:"
        Me.chkCTDSetEnableFullPwrTx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDSetEnableFullPwrTx.UseVisualStyleBackColor = False
        '
        'chkCTDStartLater
        '
        Me.chkCTDStartLater.AutoSize = True
        Me.chkCTDStartLater.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDStartLater.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDStartLater.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDStartLater.ForeColor = System.Drawing.Color.Black
        Me.chkCTDStartLater.Location = New System.Drawing.Point(494, 245)
        Me.chkCTDStartLater.Name = "chkCTDStartLater"
        Me.chkCTDStartLater.Size = New System.Drawing.Size(108, 23)
        Me.chkCTDStartLater.TabIndex = 182
        Me.chkCTDStartLater.Text = "START LATER:"
        Me.chkCTDStartLater.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDStartLater.UseVisualStyleBackColor = False
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Location = New System.Drawing.Point(470, 219)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(112, 19)
        Me.LabelX11.TabIndex = 180
        Me.LabelX11.Text = "START DATE TIME:"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX10.ForeColor = System.Drawing.Color.Blue
        Me.LabelX10.Location = New System.Drawing.Point(478, 174)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(93, 19)
        Me.LabelX10.TabIndex = 179
        Me.LabelX10.Text = "Fecha sensor:"
        '
        'nudCTDSampleIntervalInductivo
        '
        Me.nudCTDSampleIntervalInductivo.BackColor = System.Drawing.Color.White
        Me.nudCTDSampleIntervalInductivo.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDSampleIntervalInductivo.ForeColor = System.Drawing.Color.Black
        Me.nudCTDSampleIntervalInductivo.Location = New System.Drawing.Point(237, 250)
        Me.nudCTDSampleIntervalInductivo.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudCTDSampleIntervalInductivo.Name = "nudCTDSampleIntervalInductivo"
        Me.nudCTDSampleIntervalInductivo.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDSampleIntervalInductivo.TabIndex = 152
        '
        'chkCTDTxSampleNum
        '
        Me.chkCTDTxSampleNum.AutoSize = True
        Me.chkCTDTxSampleNum.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDTxSampleNum.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDTxSampleNum.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDTxSampleNum.ForeColor = System.Drawing.Color.Black
        Me.chkCTDTxSampleNum.Location = New System.Drawing.Point(119, 576)
        Me.chkCTDTxSampleNum.Name = "chkCTDTxSampleNum"
        Me.chkCTDTxSampleNum.Size = New System.Drawing.Size(132, 23)
        Me.chkCTDTxSampleNum.TabIndex = 178
        Me.chkCTDTxSampleNum.Text = "Tx Sample Num"
        Me.chkCTDTxSampleNum.UseVisualStyleBackColor = False
        '
        'chkCTDOutputSV
        '
        Me.chkCTDOutputSV.AutoSize = True
        Me.chkCTDOutputSV.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDOutputSV.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDOutputSV.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDOutputSV.ForeColor = System.Drawing.Color.Black
        Me.chkCTDOutputSV.Location = New System.Drawing.Point(153, 547)
        Me.chkCTDOutputSV.Name = "chkCTDOutputSV"
        Me.chkCTDOutputSV.Size = New System.Drawing.Size(98, 23)
        Me.chkCTDOutputSV.TabIndex = 177
        Me.chkCTDOutputSV.Text = "Output SV"
        Me.chkCTDOutputSV.UseVisualStyleBackColor = False
        '
        'chkCTDOutputSal
        '
        Me.chkCTDOutputSal.AutoSize = True
        Me.chkCTDOutputSal.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDOutputSal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDOutputSal.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDOutputSal.ForeColor = System.Drawing.Color.Black
        Me.chkCTDOutputSal.Location = New System.Drawing.Point(149, 518)
        Me.chkCTDOutputSal.Name = "chkCTDOutputSal"
        Me.chkCTDOutputSal.Size = New System.Drawing.Size(102, 23)
        Me.chkCTDOutputSal.TabIndex = 176
        Me.chkCTDOutputSal.Text = "Output Sal"
        Me.chkCTDOutputSal.UseVisualStyleBackColor = False
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Location = New System.Drawing.Point(314, 488)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(121, 19)
        Me.LabelX8.TabIndex = 175
        Me.LabelX8.Text = "(0=ml/L.; 1=mg/L.)"
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.Location = New System.Drawing.Point(175, 489)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(54, 19)
        Me.LabelX9.TabIndex = 173
        Me.LabelX9.Text = "Ox Units"
        '
        'nudCTDOxUnits
        '
        Me.nudCTDOxUnits.BackColor = System.Drawing.Color.White
        Me.nudCTDOxUnits.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDOxUnits.ForeColor = System.Drawing.Color.Black
        Me.nudCTDOxUnits.Location = New System.Drawing.Point(238, 488)
        Me.nudCTDOxUnits.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCTDOxUnits.Name = "nudCTDOxUnits"
        Me.nudCTDOxUnits.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDOxUnits.TabIndex = 174
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(313, 437)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(200, 19)
        Me.LabelX6.TabIndex = 171
        Me.LabelX6.Text = "(0= decibars.; 1= psi (gauge).)"
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(165, 438)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(62, 19)
        Me.LabelX7.TabIndex = 169
        Me.LabelX7.Text = "Pres Units"
        '
        'nudCTDPresUnit
        '
        Me.nudCTDPresUnit.BackColor = System.Drawing.Color.White
        Me.nudCTDPresUnit.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDPresUnit.ForeColor = System.Drawing.Color.Black
        Me.nudCTDPresUnit.Location = New System.Drawing.Point(237, 437)
        Me.nudCTDPresUnit.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCTDPresUnit.Name = "nudCTDPresUnit"
        Me.nudCTDPresUnit.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDPresUnit.TabIndex = 170
        '
        'chkCTDOutputPres
        '
        Me.chkCTDOutputPres.AutoSize = True
        Me.chkCTDOutputPres.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDOutputPres.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDOutputPres.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDOutputPres.ForeColor = System.Drawing.Color.Black
        Me.chkCTDOutputPres.Location = New System.Drawing.Point(144, 416)
        Me.chkCTDOutputPres.Name = "chkCTDOutputPres"
        Me.chkCTDOutputPres.Size = New System.Drawing.Size(108, 23)
        Me.chkCTDOutputPres.TabIndex = 168
        Me.chkCTDOutputPres.Text = "Output Pres"
        Me.chkCTDOutputPres.UseVisualStyleBackColor = False
        '
        'nudCTDTempUnit
        '
        Me.nudCTDTempUnit.BackColor = System.Drawing.Color.White
        Me.nudCTDTempUnit.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDTempUnit.ForeColor = System.Drawing.Color.Black
        Me.nudCTDTempUnit.Location = New System.Drawing.Point(237, 337)
        Me.nudCTDTempUnit.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCTDTempUnit.Name = "nudCTDTempUnit"
        Me.nudCTDTempUnit.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDTempUnit.TabIndex = 162
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(315, 387)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(201, 19)
        Me.LabelX4.TabIndex = 167
        Me.LabelX4.Text = "(0=S/m.; 1=mS/cm.; 2=µS/cm.)"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(160, 387)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(74, 19)
        Me.LabelX5.TabIndex = 165
        Me.LabelX5.Text = "Cond Units"
        '
        'nudCTDCondUnits
        '
        Me.nudCTDCondUnits.BackColor = System.Drawing.Color.White
        Me.nudCTDCondUnits.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDCondUnits.ForeColor = System.Drawing.Color.Black
        Me.nudCTDCondUnits.Location = New System.Drawing.Point(239, 386)
        Me.nudCTDCondUnits.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudCTDCondUnits.Name = "nudCTDCondUnits"
        Me.nudCTDCondUnits.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDCondUnits.TabIndex = 166
        '
        'chkCTDOutputCond
        '
        Me.chkCTDOutputCond.AutoSize = True
        Me.chkCTDOutputCond.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDOutputCond.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDOutputCond.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDOutputCond.ForeColor = System.Drawing.Color.Black
        Me.chkCTDOutputCond.Location = New System.Drawing.Point(132, 365)
        Me.chkCTDOutputCond.Name = "chkCTDOutputCond"
        Me.chkCTDOutputCond.Size = New System.Drawing.Size(121, 23)
        Me.chkCTDOutputCond.TabIndex = 164
        Me.chkCTDOutputCond.Text = "Output Cond"
        Me.chkCTDOutputCond.UseVisualStyleBackColor = False
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(313, 338)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(94, 19)
        Me.LabelX3.TabIndex = 163
        Me.LabelX3.Text = "(0 = ºC;  1= ºF)"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(158, 338)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(73, 19)
        Me.LabelX2.TabIndex = 161
        Me.LabelX2.Text = "Temp Units"
        '
        'chkCTDOutputTemp
        '
        Me.chkCTDOutputTemp.AutoSize = True
        Me.chkCTDOutputTemp.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDOutputTemp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDOutputTemp.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDOutputTemp.ForeColor = System.Drawing.Color.Black
        Me.chkCTDOutputTemp.Location = New System.Drawing.Point(132, 316)
        Me.chkCTDOutputTemp.Name = "chkCTDOutputTemp"
        Me.chkCTDOutputTemp.Size = New System.Drawing.Size(119, 23)
        Me.chkCTDOutputTemp.TabIndex = 160
        Me.chkCTDOutputTemp.Text = "Output Temp"
        Me.chkCTDOutputTemp.UseVisualStyleBackColor = False
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(132, 285)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(99, 19)
        Me.LabelX1.TabIndex = 158
        Me.LabelX1.Text = "Output Format"
        '
        'nudCTDOutputFormat
        '
        Me.nudCTDOutputFormat.BackColor = System.Drawing.Color.White
        Me.nudCTDOutputFormat.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDOutputFormat.ForeColor = System.Drawing.Color.Black
        Me.nudCTDOutputFormat.Location = New System.Drawing.Point(237, 285)
        Me.nudCTDOutputFormat.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudCTDOutputFormat.Name = "nudCTDOutputFormat"
        Me.nudCTDOutputFormat.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDOutputFormat.TabIndex = 159
        '
        'chkCTDpumpControl
        '
        Me.chkCTDpumpControl.AutoSize = True
        Me.chkCTDpumpControl.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDpumpControl.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDpumpControl.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDpumpControl.ForeColor = System.Drawing.Color.Black
        Me.chkCTDpumpControl.Location = New System.Drawing.Point(25, 221)
        Me.chkCTDpumpControl.Name = "chkCTDpumpControl"
        Me.chkCTDpumpControl.Size = New System.Drawing.Size(226, 23)
        Me.chkCTDpumpControl.TabIndex = 157
        Me.chkCTDpumpControl.Text = "Adaptative Pumping Control"
        Me.chkCTDpumpControl.UseVisualStyleBackColor = False
        '
        'lblCTDactual
        '
        Me.lblCTDactual.AutoSize = True
        Me.lblCTDactual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCTDactual.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCTDactual.ForeColor = System.Drawing.Color.Green
        Me.lblCTDactual.Location = New System.Drawing.Point(25, 171)
        Me.lblCTDactual.Name = "lblCTDactual"
        Me.lblCTDactual.Size = New System.Drawing.Size(139, 26)
        Me.lblCTDactual.TabIndex = 155
        Me.lblCTDactual.Text = "CTD ACTUAL"
        '
        'btnCTDsave
        '
        Me.btnCTDsave.Location = New System.Drawing.Point(617, 65)
        Me.btnCTDsave.Name = "btnCTDsave"
        Me.btnCTDsave.Size = New System.Drawing.Size(144, 25)
        Me.btnCTDsave.TabIndex = 154
        Me.btnCTDsave.Text = "REFRESH - SAVE"
        Me.btnCTDsave.UseVisualStyleBackColor = True
        '
        'Line2
        '
        Me.Line2.Location = New System.Drawing.Point(22, 97)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(749, 9)
        Me.Line2.TabIndex = 153
        Me.Line2.Text = "Line2"
        '
        'lblCTDSiguienteBarrido
        '
        Me.lblCTDSiguienteBarrido.AutoSize = True
        '
        '
        '
        Me.lblCTDSiguienteBarrido.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCTDSiguienteBarrido.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCTDSiguienteBarrido.ForeColor = System.Drawing.Color.Black
        Me.lblCTDSiguienteBarrido.Location = New System.Drawing.Point(392, 283)
        Me.lblCTDSiguienteBarrido.Name = "lblCTDSiguienteBarrido"
        Me.lblCTDSiguienteBarrido.Size = New System.Drawing.Size(190, 19)
        Me.lblCTDSiguienteBarrido.TabIndex = 151
        Me.lblCTDSiguienteBarrido.Text = "Siguiente toma de muestras:"
        '
        'lblCTDSampleIntervalInductivo
        '
        Me.lblCTDSampleIntervalInductivo.AutoSize = True
        '
        '
        '
        Me.lblCTDSampleIntervalInductivo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCTDSampleIntervalInductivo.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCTDSampleIntervalInductivo.ForeColor = System.Drawing.Color.Black
        Me.lblCTDSampleIntervalInductivo.Location = New System.Drawing.Point(26, 250)
        Me.lblCTDSampleIntervalInductivo.Name = "lblCTDSampleIntervalInductivo"
        Me.lblCTDSampleIntervalInductivo.Size = New System.Drawing.Size(209, 19)
        Me.lblCTDSampleIntervalInductivo.TabIndex = 151
        Me.lblCTDSampleIntervalInductivo.Text = "Intervalo muestreo inductivo (s)"
        '
        'Line1
        '
        Me.Line1.Location = New System.Drawing.Point(24, 46)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(747, 9)
        Me.Line1.TabIndex = 150
        Me.Line1.Text = "Line1"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(245, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(71, 18)
        Me.Label38.TabIndex = 149
        Me.Label38.Text = "Baudrate:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(21, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 18)
        Me.Label36.TabIndex = 148
        Me.Label36.Text = "Puerto"
        '
        'btnCTDStart
        '
        Me.btnCTDStart.Location = New System.Drawing.Point(491, 13)
        Me.btnCTDStart.Name = "btnCTDStart"
        Me.btnCTDStart.Size = New System.Drawing.Size(108, 25)
        Me.btnCTDStart.TabIndex = 147
        Me.btnCTDStart.Text = "START"
        Me.btnCTDStart.UseVisualStyleBackColor = True
        '
        'cmbCTDvelocidad
        '
        Me.cmbCTDvelocidad.BackColor = System.Drawing.Color.White
        Me.cmbCTDvelocidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTDvelocidad.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCTDvelocidad.ForeColor = System.Drawing.Color.Black
        Me.cmbCTDvelocidad.FormattingEnabled = True
        Me.cmbCTDvelocidad.Items.AddRange(New Object() {"4800", "9600", "14400", "19200", "38400", "56000", "115200"})
        Me.cmbCTDvelocidad.Location = New System.Drawing.Point(322, 12)
        Me.cmbCTDvelocidad.Name = "cmbCTDvelocidad"
        Me.cmbCTDvelocidad.Size = New System.Drawing.Size(132, 25)
        Me.cmbCTDvelocidad.TabIndex = 146
        '
        'cmbCTDpuertos
        '
        Me.cmbCTDpuertos.BackColor = System.Drawing.Color.White
        Me.cmbCTDpuertos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTDpuertos.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCTDpuertos.ForeColor = System.Drawing.Color.Black
        Me.cmbCTDpuertos.FormattingEnabled = True
        Me.cmbCTDpuertos.Location = New System.Drawing.Point(79, 12)
        Me.cmbCTDpuertos.Name = "cmbCTDpuertos"
        Me.cmbCTDpuertos.Size = New System.Drawing.Size(122, 25)
        Me.cmbCTDpuertos.TabIndex = 145
        '
        'rtbxCTDlog
        '
        Me.rtbxCTDlog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbxCTDlog.Location = New System.Drawing.Point(777, 46)
        Me.rtbxCTDlog.Name = "rtbxCTDlog"
        Me.rtbxCTDlog.Size = New System.Drawing.Size(592, 597)
        Me.rtbxCTDlog.TabIndex = 144
        Me.rtbxCTDlog.Text = ""
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(478, 68)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 18)
        Me.Label35.TabIndex = 141
        Me.Label35.Text = "Id CTD"
        '
        'nudCTDidActual
        '
        Me.nudCTDidActual.BackColor = System.Drawing.Color.White
        Me.nudCTDidActual.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDidActual.ForeColor = System.Drawing.Color.Black
        Me.nudCTDidActual.Location = New System.Drawing.Point(538, 66)
        Me.nudCTDidActual.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudCTDidActual.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudCTDidActual.Name = "nudCTDidActual"
        Me.nudCTDidActual.Size = New System.Drawing.Size(61, 23)
        Me.nudCTDidActual.TabIndex = 140
        Me.nudCTDidActual.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'lblCTDClock
        '
        Me.lblCTDClock.AutoSize = True
        Me.lblCTDClock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCTDClock.ForeColor = System.Drawing.Color.Blue
        Me.lblCTDClock.Location = New System.Drawing.Point(587, 175)
        Me.lblCTDClock.Name = "lblCTDClock"
        Me.lblCTDClock.Size = New System.Drawing.Size(142, 20)
        Me.lblCTDClock.TabIndex = 139
        Me.lblCTDClock.Text = "01/01/2020 00:00:00"
        '
        'cmbCTDactual
        '
        Me.cmbCTDactual.FormattingEnabled = True
        Me.cmbCTDactual.Location = New System.Drawing.Point(340, 64)
        Me.cmbCTDactual.Name = "cmbCTDactual"
        Me.cmbCTDactual.Size = New System.Drawing.Size(104, 26)
        Me.cmbCTDactual.TabIndex = 57
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(234, 68)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(100, 18)
        Me.Label34.TabIndex = 56
        Me.Label34.Text = "CTD Actual nº"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(25, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(119, 18)
        Me.Label33.TabIndex = 55
        Me.Label33.Text = "Nº Sensores Ind."
        '
        'nudNumCTDsTotal
        '
        Me.nudNumCTDsTotal.BackColor = System.Drawing.Color.White
        Me.nudNumCTDsTotal.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudNumCTDsTotal.ForeColor = System.Drawing.Color.Black
        Me.nudNumCTDsTotal.Location = New System.Drawing.Point(149, 66)
        Me.nudNumCTDsTotal.Name = "nudNumCTDsTotal"
        Me.nudNumCTDsTotal.Size = New System.Drawing.Size(56, 23)
        Me.nudNumCTDsTotal.TabIndex = 54
        '
        'chkCTDOutputOx
        '
        Me.chkCTDOutputOx.AutoSize = True
        Me.chkCTDOutputOx.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDOutputOx.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDOutputOx.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDOutputOx.ForeColor = System.Drawing.Color.Black
        Me.chkCTDOutputOx.Location = New System.Drawing.Point(151, 467)
        Me.chkCTDOutputOx.Name = "chkCTDOutputOx"
        Me.chkCTDOutputOx.Size = New System.Drawing.Size(101, 23)
        Me.chkCTDOutputOx.TabIndex = 172
        Me.chkCTDOutputOx.Text = "Output Ox"
        Me.chkCTDOutputOx.UseVisualStyleBackColor = False
        '
        'tabCTDserial
        '
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialVerLogEnCTDinductivo)
        Me.tabCTDserial.Controls.Add(Me.rtbxCTDSerialLog)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialDespierto)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialTxSampleNum)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialOutputSV)
        Me.tabCTDserial.Controls.Add(Me.chkCTDSerialEncendido)
        Me.tabCTDserial.Controls.Add(Me.nudCTDserialSampleNumber)
        Me.tabCTDserial.Controls.Add(Me.LabelX16)
        Me.tabCTDserial.Controls.Add(Me.dtpCTDSerialSiguienteTomaDeMuestras)
        Me.tabCTDserial.Controls.Add(Me.dtpCTDserialStartDateTime)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialStartLater)
        Me.tabCTDserial.Controls.Add(Me.LabelX17)
        Me.tabCTDserial.Controls.Add(Me.LabelX18)
        Me.tabCTDserial.Controls.Add(Me.nudCTDserialSampleInterval)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialOutputSal)
        Me.tabCTDserial.Controls.Add(Me.LabelX19)
        Me.tabCTDserial.Controls.Add(Me.LabelX20)
        Me.tabCTDserial.Controls.Add(Me.nudCTDserialOxUnits)
        Me.tabCTDserial.Controls.Add(Me.LabelX21)
        Me.tabCTDserial.Controls.Add(Me.LabelX22)
        Me.tabCTDserial.Controls.Add(Me.nudCTDserialPresUnit)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialOutputPres)
        Me.tabCTDserial.Controls.Add(Me.nudCTDserialTempUnit)
        Me.tabCTDserial.Controls.Add(Me.LabelX23)
        Me.tabCTDserial.Controls.Add(Me.LabelX24)
        Me.tabCTDserial.Controls.Add(Me.nudCTDserialCondUnits)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialOutputCond)
        Me.tabCTDserial.Controls.Add(Me.LabelX25)
        Me.tabCTDserial.Controls.Add(Me.LabelX26)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialOutputTemp)
        Me.tabCTDserial.Controls.Add(Me.LabelX27)
        Me.tabCTDserial.Controls.Add(Me.nudCTDserialOutputFormat)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialPumpControl)
        Me.tabCTDserial.Controls.Add(Me.Label39)
        Me.tabCTDserial.Controls.Add(Me.LabelX28)
        Me.tabCTDserial.Controls.Add(Me.LabelX29)
        Me.tabCTDserial.Controls.Add(Me.Line4)
        Me.tabCTDserial.Controls.Add(Me.Label40)
        Me.tabCTDserial.Controls.Add(Me.Label41)
        Me.tabCTDserial.Controls.Add(Me.btnCTDSerialStart)
        Me.tabCTDserial.Controls.Add(Me.cmbCTDSerialVelocidad)
        Me.tabCTDserial.Controls.Add(Me.cmbCTDSerialPuertos)
        Me.tabCTDserial.Controls.Add(Me.lblCTDSerialClock)
        Me.tabCTDserial.Controls.Add(Me.chkCTDserialOutputOx)
        Me.tabCTDserial.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.tabCTDserial.Location = New System.Drawing.Point(4, 22)
        Me.tabCTDserial.Name = "tabCTDserial"
        Me.tabCTDserial.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCTDserial.Size = New System.Drawing.Size(1383, 652)
        Me.tabCTDserial.TabIndex = 2
        Me.tabCTDserial.Text = "   CTD Serial   "
        Me.tabCTDserial.UseVisualStyleBackColor = True
        '
        'chkCTDserialVerLogEnCTDinductivo
        '
        Me.chkCTDserialVerLogEnCTDinductivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCTDserialVerLogEnCTDinductivo.AutoSize = True
        Me.chkCTDserialVerLogEnCTDinductivo.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialVerLogEnCTDinductivo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialVerLogEnCTDinductivo.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialVerLogEnCTDinductivo.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialVerLogEnCTDinductivo.Location = New System.Drawing.Point(527, 617)
        Me.chkCTDserialVerLogEnCTDinductivo.Name = "chkCTDserialVerLogEnCTDinductivo"
        Me.chkCTDserialVerLogEnCTDinductivo.Size = New System.Drawing.Size(239, 23)
        Me.chkCTDserialVerLogEnCTDinductivo.TabIndex = 241
        Me.chkCTDserialVerLogEnCTDinductivo.Text = "Visualizar en Log CTD Inductivo"
        Me.chkCTDserialVerLogEnCTDinductivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDserialVerLogEnCTDinductivo.UseVisualStyleBackColor = False
        '
        'rtbxCTDSerialLog
        '
        Me.rtbxCTDSerialLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbxCTDSerialLog.Location = New System.Drawing.Point(780, 11)
        Me.rtbxCTDSerialLog.Name = "rtbxCTDSerialLog"
        Me.rtbxCTDSerialLog.Size = New System.Drawing.Size(592, 629)
        Me.rtbxCTDSerialLog.TabIndex = 240
        Me.rtbxCTDSerialLog.Text = ""
        '
        'chkCTDserialDespierto
        '
        Me.chkCTDserialDespierto.AutoSize = True
        Me.chkCTDserialDespierto.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialDespierto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialDespierto.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialDespierto.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialDespierto.Location = New System.Drawing.Point(255, 75)
        Me.chkCTDserialDespierto.Name = "chkCTDserialDespierto"
        Me.chkCTDserialDespierto.Size = New System.Drawing.Size(100, 23)
        Me.chkCTDserialDespierto.TabIndex = 239
        Me.chkCTDserialDespierto.Text = "Despierto: "
        Me.chkCTDserialDespierto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDserialDespierto.UseVisualStyleBackColor = False
        '
        'chkCTDserialTxSampleNum
        '
        Me.chkCTDserialTxSampleNum.AutoSize = True
        Me.chkCTDserialTxSampleNum.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialTxSampleNum.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialTxSampleNum.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialTxSampleNum.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialTxSampleNum.Location = New System.Drawing.Point(115, 523)
        Me.chkCTDserialTxSampleNum.Name = "chkCTDserialTxSampleNum"
        Me.chkCTDserialTxSampleNum.Size = New System.Drawing.Size(132, 23)
        Me.chkCTDserialTxSampleNum.TabIndex = 238
        Me.chkCTDserialTxSampleNum.Text = "Tx Sample Num"
        Me.chkCTDserialTxSampleNum.UseVisualStyleBackColor = False
        '
        'chkCTDserialOutputSV
        '
        Me.chkCTDserialOutputSV.AutoSize = True
        Me.chkCTDserialOutputSV.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialOutputSV.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialOutputSV.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialOutputSV.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialOutputSV.Location = New System.Drawing.Point(149, 494)
        Me.chkCTDserialOutputSV.Name = "chkCTDserialOutputSV"
        Me.chkCTDserialOutputSV.Size = New System.Drawing.Size(98, 23)
        Me.chkCTDserialOutputSV.TabIndex = 237
        Me.chkCTDserialOutputSV.Text = "Output SV"
        Me.chkCTDserialOutputSV.UseVisualStyleBackColor = False
        '
        'chkCTDSerialEncendido
        '
        Me.chkCTDSerialEncendido.AutoSize = True
        Me.chkCTDSerialEncendido.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDSerialEncendido.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDSerialEncendido.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCTDSerialEncendido.ForeColor = System.Drawing.Color.Red
        Me.chkCTDSerialEncendido.Location = New System.Drawing.Point(573, 360)
        Me.chkCTDSerialEncendido.Name = "chkCTDSerialEncendido"
        Me.chkCTDSerialEncendido.Size = New System.Drawing.Size(150, 27)
        Me.chkCTDSerialEncendido.TabIndex = 235
        Me.chkCTDSerialEncendido.Text = "· ENCENDIDO"
        Me.chkCTDSerialEncendido.UseVisualStyleBackColor = False
        '
        'nudCTDserialSampleNumber
        '
        Me.nudCTDserialSampleNumber.BackColor = System.Drawing.Color.White
        Me.nudCTDserialSampleNumber.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDserialSampleNumber.ForeColor = System.Drawing.Color.Black
        Me.nudCTDserialSampleNumber.Location = New System.Drawing.Point(646, 281)
        Me.nudCTDserialSampleNumber.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudCTDserialSampleNumber.Name = "nudCTDserialSampleNumber"
        Me.nudCTDserialSampleNumber.Size = New System.Drawing.Size(111, 23)
        Me.nudCTDserialSampleNumber.TabIndex = 234
        Me.nudCTDserialSampleNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX16
        '
        Me.LabelX16.AutoSize = True
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX16.ForeColor = System.Drawing.Color.Black
        Me.LabelX16.Location = New System.Drawing.Point(527, 281)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(113, 19)
        Me.LabelX16.TabIndex = 233
        Me.LabelX16.Text = "Sample Number:"
        '
        'dtpCTDSerialSiguienteTomaDeMuestras
        '
        Me.dtpCTDSerialSiguienteTomaDeMuestras.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpCTDSerialSiguienteTomaDeMuestras.Enabled = False
        Me.dtpCTDSerialSiguienteTomaDeMuestras.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCTDSerialSiguienteTomaDeMuestras.Location = New System.Drawing.Point(584, 229)
        Me.dtpCTDSerialSiguienteTomaDeMuestras.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpCTDSerialSiguienteTomaDeMuestras.Name = "dtpCTDSerialSiguienteTomaDeMuestras"
        Me.dtpCTDSerialSiguienteTomaDeMuestras.Size = New System.Drawing.Size(173, 24)
        Me.dtpCTDSerialSiguienteTomaDeMuestras.TabIndex = 232
        Me.dtpCTDSerialSiguienteTomaDeMuestras.Value = New Date(1999, 1, 1, 0, 0, 0, 0)
        '
        'dtpCTDserialStartDateTime
        '
        Me.dtpCTDserialStartDateTime.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dtpCTDserialStartDateTime.Enabled = False
        Me.dtpCTDserialStartDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCTDserialStartDateTime.Location = New System.Drawing.Point(584, 166)
        Me.dtpCTDserialStartDateTime.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpCTDserialStartDateTime.Name = "dtpCTDserialStartDateTime"
        Me.dtpCTDserialStartDateTime.Size = New System.Drawing.Size(173, 24)
        Me.dtpCTDserialStartDateTime.TabIndex = 231
        Me.dtpCTDserialStartDateTime.Value = New Date(1999, 1, 1, 0, 0, 0, 0)
        '
        'chkCTDserialStartLater
        '
        Me.chkCTDserialStartLater.AutoSize = True
        Me.chkCTDserialStartLater.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialStartLater.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialStartLater.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialStartLater.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialStartLater.Location = New System.Drawing.Point(490, 192)
        Me.chkCTDserialStartLater.Name = "chkCTDserialStartLater"
        Me.chkCTDserialStartLater.Size = New System.Drawing.Size(108, 23)
        Me.chkCTDserialStartLater.TabIndex = 229
        Me.chkCTDserialStartLater.Text = "START LATER:"
        Me.chkCTDserialStartLater.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCTDserialStartLater.UseVisualStyleBackColor = False
        '
        'LabelX17
        '
        Me.LabelX17.AutoSize = True
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Location = New System.Drawing.Point(466, 166)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(112, 19)
        Me.LabelX17.TabIndex = 228
        Me.LabelX17.Text = "START DATE TIME:"
        '
        'LabelX18
        '
        Me.LabelX18.AutoSize = True
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX18.ForeColor = System.Drawing.Color.Blue
        Me.LabelX18.Location = New System.Drawing.Point(474, 121)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(93, 19)
        Me.LabelX18.TabIndex = 227
        Me.LabelX18.Text = "Fecha sensor:"
        '
        'nudCTDserialSampleInterval
        '
        Me.nudCTDserialSampleInterval.BackColor = System.Drawing.Color.White
        Me.nudCTDserialSampleInterval.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDserialSampleInterval.ForeColor = System.Drawing.Color.Black
        Me.nudCTDserialSampleInterval.Location = New System.Drawing.Point(233, 197)
        Me.nudCTDserialSampleInterval.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudCTDserialSampleInterval.Name = "nudCTDserialSampleInterval"
        Me.nudCTDserialSampleInterval.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDserialSampleInterval.TabIndex = 205
        '
        'chkCTDserialOutputSal
        '
        Me.chkCTDserialOutputSal.AutoSize = True
        Me.chkCTDserialOutputSal.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialOutputSal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialOutputSal.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialOutputSal.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialOutputSal.Location = New System.Drawing.Point(145, 465)
        Me.chkCTDserialOutputSal.Name = "chkCTDserialOutputSal"
        Me.chkCTDserialOutputSal.Size = New System.Drawing.Size(102, 23)
        Me.chkCTDserialOutputSal.TabIndex = 226
        Me.chkCTDserialOutputSal.Text = "Output Sal"
        Me.chkCTDserialOutputSal.UseVisualStyleBackColor = False
        '
        'LabelX19
        '
        Me.LabelX19.AutoSize = True
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX19.ForeColor = System.Drawing.Color.Black
        Me.LabelX19.Location = New System.Drawing.Point(310, 435)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(121, 19)
        Me.LabelX19.TabIndex = 225
        Me.LabelX19.Text = "(0=ml/L.; 1=mg/L.)"
        '
        'LabelX20
        '
        Me.LabelX20.AutoSize = True
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX20.ForeColor = System.Drawing.Color.Black
        Me.LabelX20.Location = New System.Drawing.Point(171, 436)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(54, 19)
        Me.LabelX20.TabIndex = 223
        Me.LabelX20.Text = "Ox Units"
        '
        'nudCTDserialOxUnits
        '
        Me.nudCTDserialOxUnits.BackColor = System.Drawing.Color.White
        Me.nudCTDserialOxUnits.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDserialOxUnits.ForeColor = System.Drawing.Color.Black
        Me.nudCTDserialOxUnits.Location = New System.Drawing.Point(234, 435)
        Me.nudCTDserialOxUnits.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCTDserialOxUnits.Name = "nudCTDserialOxUnits"
        Me.nudCTDserialOxUnits.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDserialOxUnits.TabIndex = 224
        '
        'LabelX21
        '
        Me.LabelX21.AutoSize = True
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX21.ForeColor = System.Drawing.Color.Black
        Me.LabelX21.Location = New System.Drawing.Point(309, 384)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(200, 19)
        Me.LabelX21.TabIndex = 221
        Me.LabelX21.Text = "(0= decibars.; 1= psi (gauge).)"
        '
        'LabelX22
        '
        Me.LabelX22.AutoSize = True
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX22.ForeColor = System.Drawing.Color.Black
        Me.LabelX22.Location = New System.Drawing.Point(161, 385)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(62, 19)
        Me.LabelX22.TabIndex = 219
        Me.LabelX22.Text = "Pres Units"
        '
        'nudCTDserialPresUnit
        '
        Me.nudCTDserialPresUnit.BackColor = System.Drawing.Color.White
        Me.nudCTDserialPresUnit.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDserialPresUnit.ForeColor = System.Drawing.Color.Black
        Me.nudCTDserialPresUnit.Location = New System.Drawing.Point(233, 384)
        Me.nudCTDserialPresUnit.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCTDserialPresUnit.Name = "nudCTDserialPresUnit"
        Me.nudCTDserialPresUnit.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDserialPresUnit.TabIndex = 220
        '
        'chkCTDserialOutputPres
        '
        Me.chkCTDserialOutputPres.AutoSize = True
        Me.chkCTDserialOutputPres.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialOutputPres.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialOutputPres.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialOutputPres.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialOutputPres.Location = New System.Drawing.Point(140, 363)
        Me.chkCTDserialOutputPres.Name = "chkCTDserialOutputPres"
        Me.chkCTDserialOutputPres.Size = New System.Drawing.Size(108, 23)
        Me.chkCTDserialOutputPres.TabIndex = 218
        Me.chkCTDserialOutputPres.Text = "Output Pres"
        Me.chkCTDserialOutputPres.UseVisualStyleBackColor = False
        '
        'nudCTDserialTempUnit
        '
        Me.nudCTDserialTempUnit.BackColor = System.Drawing.Color.White
        Me.nudCTDserialTempUnit.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDserialTempUnit.ForeColor = System.Drawing.Color.Black
        Me.nudCTDserialTempUnit.Location = New System.Drawing.Point(233, 284)
        Me.nudCTDserialTempUnit.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCTDserialTempUnit.Name = "nudCTDserialTempUnit"
        Me.nudCTDserialTempUnit.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDserialTempUnit.TabIndex = 212
        '
        'LabelX23
        '
        Me.LabelX23.AutoSize = True
        '
        '
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX23.ForeColor = System.Drawing.Color.Black
        Me.LabelX23.Location = New System.Drawing.Point(311, 334)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(201, 19)
        Me.LabelX23.TabIndex = 217
        Me.LabelX23.Text = "(0=S/m.; 1=mS/cm.; 2=µS/cm.)"
        '
        'LabelX24
        '
        Me.LabelX24.AutoSize = True
        '
        '
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX24.ForeColor = System.Drawing.Color.Black
        Me.LabelX24.Location = New System.Drawing.Point(156, 334)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(74, 19)
        Me.LabelX24.TabIndex = 215
        Me.LabelX24.Text = "Cond Units"
        '
        'nudCTDserialCondUnits
        '
        Me.nudCTDserialCondUnits.BackColor = System.Drawing.Color.White
        Me.nudCTDserialCondUnits.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDserialCondUnits.ForeColor = System.Drawing.Color.Black
        Me.nudCTDserialCondUnits.Location = New System.Drawing.Point(235, 333)
        Me.nudCTDserialCondUnits.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudCTDserialCondUnits.Name = "nudCTDserialCondUnits"
        Me.nudCTDserialCondUnits.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDserialCondUnits.TabIndex = 216
        '
        'chkCTDserialOutputCond
        '
        Me.chkCTDserialOutputCond.AutoSize = True
        Me.chkCTDserialOutputCond.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialOutputCond.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialOutputCond.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialOutputCond.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialOutputCond.Location = New System.Drawing.Point(128, 312)
        Me.chkCTDserialOutputCond.Name = "chkCTDserialOutputCond"
        Me.chkCTDserialOutputCond.Size = New System.Drawing.Size(121, 23)
        Me.chkCTDserialOutputCond.TabIndex = 214
        Me.chkCTDserialOutputCond.Text = "Output Cond"
        Me.chkCTDserialOutputCond.UseVisualStyleBackColor = False
        '
        'LabelX25
        '
        Me.LabelX25.AutoSize = True
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX25.ForeColor = System.Drawing.Color.Black
        Me.LabelX25.Location = New System.Drawing.Point(309, 285)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(94, 19)
        Me.LabelX25.TabIndex = 213
        Me.LabelX25.Text = "(0 = ºC;  1= ºF)"
        '
        'LabelX26
        '
        Me.LabelX26.AutoSize = True
        '
        '
        '
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX26.ForeColor = System.Drawing.Color.Black
        Me.LabelX26.Location = New System.Drawing.Point(154, 285)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(73, 19)
        Me.LabelX26.TabIndex = 211
        Me.LabelX26.Text = "Temp Units"
        '
        'chkCTDserialOutputTemp
        '
        Me.chkCTDserialOutputTemp.AutoSize = True
        Me.chkCTDserialOutputTemp.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialOutputTemp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialOutputTemp.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialOutputTemp.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialOutputTemp.Location = New System.Drawing.Point(128, 263)
        Me.chkCTDserialOutputTemp.Name = "chkCTDserialOutputTemp"
        Me.chkCTDserialOutputTemp.Size = New System.Drawing.Size(119, 23)
        Me.chkCTDserialOutputTemp.TabIndex = 210
        Me.chkCTDserialOutputTemp.Text = "Output Temp"
        Me.chkCTDserialOutputTemp.UseVisualStyleBackColor = False
        '
        'LabelX27
        '
        Me.LabelX27.AutoSize = True
        '
        '
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX27.ForeColor = System.Drawing.Color.Black
        Me.LabelX27.Location = New System.Drawing.Point(128, 232)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(99, 19)
        Me.LabelX27.TabIndex = 208
        Me.LabelX27.Text = "Output Format"
        '
        'nudCTDserialOutputFormat
        '
        Me.nudCTDserialOutputFormat.BackColor = System.Drawing.Color.White
        Me.nudCTDserialOutputFormat.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCTDserialOutputFormat.ForeColor = System.Drawing.Color.Black
        Me.nudCTDserialOutputFormat.Location = New System.Drawing.Point(233, 232)
        Me.nudCTDserialOutputFormat.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudCTDserialOutputFormat.Name = "nudCTDserialOutputFormat"
        Me.nudCTDserialOutputFormat.Size = New System.Drawing.Size(70, 23)
        Me.nudCTDserialOutputFormat.TabIndex = 209
        '
        'chkCTDserialPumpControl
        '
        Me.chkCTDserialPumpControl.AutoSize = True
        Me.chkCTDserialPumpControl.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialPumpControl.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialPumpControl.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialPumpControl.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialPumpControl.Location = New System.Drawing.Point(21, 168)
        Me.chkCTDserialPumpControl.Name = "chkCTDserialPumpControl"
        Me.chkCTDserialPumpControl.Size = New System.Drawing.Size(226, 23)
        Me.chkCTDserialPumpControl.TabIndex = 207
        Me.chkCTDserialPumpControl.Text = "Adaptative Pumping Control"
        Me.chkCTDserialPumpControl.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Green
        Me.Label39.Location = New System.Drawing.Point(21, 118)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(130, 26)
        Me.Label39.TabIndex = 206
        Me.Label39.Text = "CTD SERIAL"
        '
        'LabelX28
        '
        Me.LabelX28.AutoSize = True
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX28.ForeColor = System.Drawing.Color.Black
        Me.LabelX28.Location = New System.Drawing.Point(388, 230)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(190, 19)
        Me.LabelX28.TabIndex = 204
        Me.LabelX28.Text = "Siguiente toma de muestras:"
        '
        'LabelX29
        '
        Me.LabelX29.AutoSize = True
        '
        '
        '
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.Font = New System.Drawing.Font("Century Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX29.ForeColor = System.Drawing.Color.Black
        Me.LabelX29.Location = New System.Drawing.Point(22, 197)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(209, 19)
        Me.LabelX29.TabIndex = 203
        Me.LabelX29.Text = "Intervalo muestreo inductivo (s)"
        '
        'Line4
        '
        Me.Line4.Location = New System.Drawing.Point(21, 47)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(747, 9)
        Me.Line4.TabIndex = 202
        Me.Line4.Text = "Line4"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(242, 17)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 18)
        Me.Label40.TabIndex = 201
        Me.Label40.Text = "Baudrate:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(18, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(52, 18)
        Me.Label41.TabIndex = 200
        Me.Label41.Text = "Puerto"
        '
        'btnCTDSerialStart
        '
        Me.btnCTDSerialStart.Location = New System.Drawing.Point(488, 14)
        Me.btnCTDSerialStart.Name = "btnCTDSerialStart"
        Me.btnCTDSerialStart.Size = New System.Drawing.Size(108, 25)
        Me.btnCTDSerialStart.TabIndex = 199
        Me.btnCTDSerialStart.Text = "START"
        Me.btnCTDSerialStart.UseVisualStyleBackColor = True
        '
        'cmbCTDSerialVelocidad
        '
        Me.cmbCTDSerialVelocidad.BackColor = System.Drawing.Color.White
        Me.cmbCTDSerialVelocidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTDSerialVelocidad.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCTDSerialVelocidad.ForeColor = System.Drawing.Color.Black
        Me.cmbCTDSerialVelocidad.FormattingEnabled = True
        Me.cmbCTDSerialVelocidad.Items.AddRange(New Object() {"4800", "9600", "14400", "19200", "38400", "56000", "115200"})
        Me.cmbCTDSerialVelocidad.Location = New System.Drawing.Point(319, 13)
        Me.cmbCTDSerialVelocidad.Name = "cmbCTDSerialVelocidad"
        Me.cmbCTDSerialVelocidad.Size = New System.Drawing.Size(132, 25)
        Me.cmbCTDSerialVelocidad.TabIndex = 198
        '
        'cmbCTDSerialPuertos
        '
        Me.cmbCTDSerialPuertos.BackColor = System.Drawing.Color.White
        Me.cmbCTDSerialPuertos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTDSerialPuertos.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCTDSerialPuertos.ForeColor = System.Drawing.Color.Black
        Me.cmbCTDSerialPuertos.FormattingEnabled = True
        Me.cmbCTDSerialPuertos.Location = New System.Drawing.Point(76, 13)
        Me.cmbCTDSerialPuertos.Name = "cmbCTDSerialPuertos"
        Me.cmbCTDSerialPuertos.Size = New System.Drawing.Size(122, 25)
        Me.cmbCTDSerialPuertos.TabIndex = 197
        '
        'lblCTDSerialClock
        '
        Me.lblCTDSerialClock.AutoSize = True
        Me.lblCTDSerialClock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCTDSerialClock.ForeColor = System.Drawing.Color.Blue
        Me.lblCTDSerialClock.Location = New System.Drawing.Point(583, 122)
        Me.lblCTDSerialClock.Name = "lblCTDSerialClock"
        Me.lblCTDSerialClock.Size = New System.Drawing.Size(142, 20)
        Me.lblCTDSerialClock.TabIndex = 196
        Me.lblCTDSerialClock.Text = "01/01/2020 00:00:00"
        '
        'chkCTDserialOutputOx
        '
        Me.chkCTDserialOutputOx.AutoSize = True
        Me.chkCTDserialOutputOx.BackColor = System.Drawing.Color.Transparent
        Me.chkCTDserialOutputOx.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCTDserialOutputOx.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.chkCTDserialOutputOx.ForeColor = System.Drawing.Color.Black
        Me.chkCTDserialOutputOx.Location = New System.Drawing.Point(147, 414)
        Me.chkCTDserialOutputOx.Name = "chkCTDserialOutputOx"
        Me.chkCTDserialOutputOx.Size = New System.Drawing.Size(101, 23)
        Me.chkCTDserialOutputOx.TabIndex = 222
        Me.chkCTDserialOutputOx.Text = "Output Ox"
        Me.chkCTDserialOutputOx.UseVisualStyleBackColor = False
        '
        'lnkRefrescarPuertos
        '
        Me.lnkRefrescarPuertos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkRefrescarPuertos.AutoSize = True
        Me.lnkRefrescarPuertos.BackColor = System.Drawing.Color.Transparent
        Me.lnkRefrescarPuertos.Font = New System.Drawing.Font("Century Gothic", 10.2!)
        Me.lnkRefrescarPuertos.ForeColor = System.Drawing.Color.Black
        Me.lnkRefrescarPuertos.Location = New System.Drawing.Point(12, 9)
        Me.lnkRefrescarPuertos.Name = "lnkRefrescarPuertos"
        Me.lnkRefrescarPuertos.Size = New System.Drawing.Size(172, 19)
        Me.lnkRefrescarPuertos.TabIndex = 137
        Me.lnkRefrescarPuertos.TabStop = True
        Me.lnkRefrescarPuertos.Text = "Actualizar puertos COM"
        '
        'tmrClock
        '
        Me.tmrClock.Interval = 1000
        '
        'tmrADCPdormido
        '
        Me.tmrADCPdormido.Interval = 300000
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.Logo_correo
        Me.PictureBox1.Location = New System.Drawing.Point(1133, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(266, 69)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 138
        Me.PictureBox1.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(1085, 51)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(37, 13)
        Me.Label42.TabIndex = 139
        Me.Label42.Text = "v0.0.5"
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1415, 741)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnkRefrescarPuertos)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simulador de sensores Tellelio"
        Me.TabControl1.ResumeLayout(False)
        Me.tabADCP.ResumeLayout(False)
        Me.tabADCP.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.tabADCPPlan.ResumeLayout(False)
        Me.tabADCPPlan.PerformLayout()
        CType(Me.nudADCPidle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPFormatoDatos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPDatosMediosTelemetria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPNumeroCapas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloDeMedia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloProfundidad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloRafaga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloPromedio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPBlankingDistance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPTamanyoCapa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPSalinidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabADCPPlan1.ResumeLayout(False)
        Me.tabADCPPlan1.PerformLayout()
        CType(Me.nudADCPidleP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPFormatoDatosP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPDatosMediosTelemetriaP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPNumeroCapasP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloDeMediaP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloProfundidadP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloRafagaP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPIntervaloPromedioP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPBlankingDistanceP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPTamanyoCapaP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPSalinidadP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabADCPOpcionales.ResumeLayout(False)
        Me.tabADCPOpcionales.PerformLayout()
        CType(Me.nudADCPLimiteTemporalBarrido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPRetardoInicial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPCalado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPTidleConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPMinMalfuncionamiento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudADCPtsalidaReset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCTD.ResumeLayout(False)
        Me.tabCTD.PerformLayout()
        CType(Me.nudCTDRetardoBytesRespuesta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.trbError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDsampleNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDSampleIntervalInductivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDOxUnits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDPresUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDTempUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDCondUnits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDOutputFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDidActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNumCTDsTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCTDserial.ResumeLayout(False)
        Me.tabCTDserial.PerformLayout()
        CType(Me.nudCTDserialSampleNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDserialSampleInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDserialOxUnits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDserialPresUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDserialTempUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDserialCondUnits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCTDserialOutputFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
