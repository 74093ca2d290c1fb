' Part of the main form's declarations: public date, flag and text fields hold clock and status
' values for an ADCP, a set of CTDs and an inductive serial CTD, next to designer-managed control
' fields. The file declares no behaviour; other parts of the partial class read and write this
' state.
Imports System.Security.Permissions
Imports System.IO.Ports
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports DevComponents.DotNetBar


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Variables y constantes"

    'ADCP
    Public mvarADCPclock As Date
    ''' <summary>
    ''' Date fields hold Date.MinValue until assigned.
    ''' </summary>
    Public mvarADCPclockBarrido1 As Date
    Public mvarADCPclockBarrido2 As Date
    Public mvarADCPfechaUltimaTrama As Date

    'CTD
    Public mvarCTDclock As Date
    ''' <summary>
    ''' These arrays have no bounds here, so each stays Nothing until it is ReDimmed or assigned,
    ''' and indexing one before that throws NullReferenceException.
    ''' </summary>
    Public mvarCTDProxMuestra() As Date
    Public mvarCTDComenzadoTomaMuestras() As Boolean
    Public mvarCTDStartDateTime() As Date
    Public mvarCTDStartLater() As Boolean
    Public mvarCTDEncendido() As Boolean
    Public mvarInfoCTD() As String

    'CTDs Inductivos / serial
    Public mvarCTDserialclock As Date

    ''' <summary>
    ''' These hold one value each, not an array, mirroring the CTD array fields above for the serial
    ''' CTD.
    ''' </summary>
    Public mvarCTDSerialProxMuestra As Date
    Public mvarCTDSerialComenzadoTomaMuestras As Boolean
    Public mvarCTDSerialStartDateTime As Date
    Public mvarCTDSerialStartLater As Boolean
    Public mvarCTDSerialEncendido As Boolean
    Public mvarInfoCTDserial As String

#End Region


#Region "windows form designer"

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers, and assigning a new control to the
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents chkCTDserialOutputOx As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTDserialTxSampleNum As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTDserialOutputSV As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTDserialDespierto As System.Windows.Forms.CheckBox
    Friend WithEvents chkCTDserialVerLogEnCTDinductivo As System.Windows.Forms.CheckBox
    Friend WithEvents rtbxCTDSerialLog As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, so a handler that updates controls such
    ''' as rtbxCTDSerialLog must marshal through Invoke.
    ''' </summary>
    Friend WithEvents SerialCTDserial As System.IO.Ports.SerialPort
    Friend WithEvents nudCTDRetardoBytesRespuesta As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnBorrarLog As System.Windows.Forms.Button
    Friend WithEvents btnRevisionDatos As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label42 As System.Windows.Forms.Label

    Friend WithEvents chkSimularFalloCTDsInductivos As CheckBox
    Friend WithEvents btnADCPMenos5min As Button
    Friend WithEvents btnADCPHoraUTC As Button
    Friend WithEvents ToolTip1 As ToolTip

#End Region
End Class
