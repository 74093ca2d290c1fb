<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAux
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.tabADCPPlan = New System.Windows.Forms.TabPage()
        Me.tabADCPPlan1 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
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
        Me.TabControl3.SuspendLayout()
        Me.tabADCPPlan1.SuspendLayout()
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
        Me.SuspendLayout()
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.tabADCPPlan)
        Me.TabControl3.Controls.Add(Me.tabADCPPlan1)
        Me.TabControl3.Controls.Add(Me.tabADCPOpcionales)
        Me.TabControl3.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl3.ForeColor = System.Drawing.Color.Black
        Me.TabControl3.Location = New System.Drawing.Point(70, 90)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(470, 608)
        Me.TabControl3.TabIndex = 106
        '
        'tabADCPPlan
        '
        Me.tabADCPPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tabADCPPlan.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabADCPPlan.ForeColor = System.Drawing.Color.Black
        Me.tabADCPPlan.Location = New System.Drawing.Point(4, 29)
        Me.tabADCPPlan.Name = "tabADCPPlan"
        Me.tabADCPPlan.Padding = New System.Windows.Forms.Padding(3)
        Me.tabADCPPlan.Size = New System.Drawing.Size(462, 575)
        Me.tabADCPPlan.TabIndex = 22
        Me.tabADCPPlan.Text = "Plan 75"
        '
        'tabADCPPlan1
        '
        Me.tabADCPPlan1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tabADCPPlan1.Controls.Add(Me.Label11)
        Me.tabADCPPlan1.Controls.Add(Me.Label12)
        Me.tabADCPPlan1.Controls.Add(Me.Label13)
        Me.tabADCPPlan1.Controls.Add(Me.Label14)
        Me.tabADCPPlan1.Controls.Add(Me.Label15)
        Me.tabADCPPlan1.Controls.Add(Me.Label16)
        Me.tabADCPPlan1.Controls.Add(Me.Label17)
        Me.tabADCPPlan1.Controls.Add(Me.Label18)
        Me.tabADCPPlan1.Controls.Add(Me.Label19)
        Me.tabADCPPlan1.Controls.Add(Me.Label20)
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
        Me.tabADCPPlan1.Size = New System.Drawing.Size(346, 416)
        Me.tabADCPPlan1.TabIndex = 23
        Me.tabADCPPlan1.Text = "Plan 55"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 233)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 20)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Formato de datos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 210)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(209, 20)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Datos medios de telemetría"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 187)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 20)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Intervalo de media (s)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 164)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(164, 20)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Blanking distance (m)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 141)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(161, 20)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Tamaño de capa (m)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 118)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 20)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Nº de capas"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(222, 20)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Intervalo de profundidad (m)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(174, 20)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Intervalo de ráfaga (s)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(243, 20)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Intervalo medición promedio (s)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(113, 20)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Salinidad (ppt)"
        '
        'chkADCPSalidaSerialP1
        '
        Me.chkADCPSalidaSerialP1.AutoSize = True
        Me.chkADCPSalidaSerialP1.BackColor = System.Drawing.Color.Transparent
        Me.chkADCPSalidaSerialP1.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkADCPSalidaSerialP1.ForeColor = System.Drawing.Color.Black
        Me.chkADCPSalidaSerialP1.Location = New System.Drawing.Point(6, 320)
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
        Me.chkADCPMedidaRafagaP1.Location = New System.Drawing.Point(6, 299)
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
        Me.chkADCPHabilitarSalidaSerieP1.Location = New System.Drawing.Point(6, 278)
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
        Me.chkADCPSalidaArchivoP1.Location = New System.Drawing.Point(6, 362)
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
        Me.chkADCPTelemetriaPromediadoP1.Location = New System.Drawing.Point(6, 341)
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
        Me.chkADCPModoMediaP1.Location = New System.Drawing.Point(6, 257)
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
        Me.nudADCPFormatoDatosP1.Location = New System.Drawing.Point(255, 234)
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
        Me.nudADCPDatosMediosTelemetriaP1.Location = New System.Drawing.Point(255, 211)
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
        Me.nudADCPNumeroCapasP1.Location = New System.Drawing.Point(255, 119)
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
        Me.nudADCPIntervaloDeMediaP1.Location = New System.Drawing.Point(255, 188)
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
        Me.nudADCPIntervaloProfundidadP1.Location = New System.Drawing.Point(255, 96)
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
        Me.nudADCPIntervaloRafagaP1.Location = New System.Drawing.Point(255, 73)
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
        Me.nudADCPIntervaloPromedioP1.Location = New System.Drawing.Point(255, 50)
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
        Me.nudADCPBlankingDistanceP1.Location = New System.Drawing.Point(255, 165)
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
        Me.nudADCPTamanyoCapaP1.Location = New System.Drawing.Point(255, 142)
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
        Me.nudADCPSalinidadP1.Location = New System.Drawing.Point(255, 27)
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
        Me.tabADCPOpcionales.Size = New System.Drawing.Size(346, 416)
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
        'frmAux
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 741)
        Me.Controls.Add(Me.TabControl3)
        Me.Name = "frmAux"
        Me.Text = "frmAux"
        Me.TabControl3.ResumeLayout(False)
        Me.tabADCPPlan1.ResumeLayout(False)
        Me.tabADCPPlan1.PerformLayout()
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents tabADCPPlan As System.Windows.Forms.TabPage
    Friend WithEvents tabADCPPlan1 As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkADCPSalidaSerialP1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkADCPMedidaRafagaP1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkADCPHabilitarSalidaSerieP1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkADCPSalidaArchivoP1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkADCPTelemetriaPromediadoP1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkADCPModoMediaP1 As System.Windows.Forms.CheckBox
    Friend WithEvents nudADCPFormatoDatosP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPDatosMediosTelemetriaP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPNumeroCapasP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPIntervaloDeMediaP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPIntervaloProfundidadP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPIntervaloRafagaP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPIntervaloPromedioP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPBlankingDistanceP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPTamanyoCapaP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPSalinidadP1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabADCPOpcionales As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents nudADCPLimiteTemporalBarrido As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPRetardoInicial As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPCalado As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPTidleConfig As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPMinMalfuncionamiento As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudADCPtsalidaReset As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkADCPTransmitirCorrelacion As System.Windows.Forms.CheckBox
    Friend WithEvents chkADCPTransmitirAmplitud As System.Windows.Forms.CheckBox
    Friend WithEvents chkADCPHabilitarConfigAlternativa As System.Windows.Forms.CheckBox
    Friend WithEvents cmbADCPEstadoReposo As System.Windows.Forms.ComboBox
End Class
