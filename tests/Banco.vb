Imports System.Diagnostics
Imports System.Reflection
Imports System.Text
Imports System.Threading

' The tests share the program's folder, My.Settings and the display: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test bench: builds frmPrincipal behind the start check (handle created, Load not raised) and
''' joins its simulators to socat pseudo-terminal pairs, as the instrument's host would.
''' </summary>
Public Module Banco

    Private Const Miembros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>The program's folder (My.Application.Info.DirectoryPath), where it keeps its files.</summary>
    Public ReadOnly Carpeta As String = Path.GetDirectoryName(GetType(frmPrincipal).Assembly.Location)

    Public Function NuevoFormulario() As frmPrincipal
        Dim f As New frmPrincipal()
        Dim h As IntPtr = f.Handle
        Return f
    End Function

    ''' <summary>Deletes the files the program writes in its folder, so each test starts afresh.</summary>
    Public Sub BorrarFicheros()
        For Each fichero As String In Directory.GetFiles(Carpeta, "*.txt")
            File.Delete(fichero)
        Next
    End Sub

    ''' <summary>Calls a member of the form that the program itself calls (handlers, private steps).</summary>
    Public Function Llamar(f As frmPrincipal, metodo As String, ParamArray args() As Object) As Object
        Return GetType(frmPrincipal).GetMethod(metodo, Miembros).Invoke(f, args)
    End Function

    ''' <summary>Chooses a tab's port (from the refreshed port lists) and 9600, as a user does before START.</summary>
    Public Sub Elegir(f As frmPrincipal, puertos As ComboBox, velocidad As ComboBox, puerto As String)
        Llamar(f, "lnkRefrescarPuertos_LinkClicked", Nothing, Nothing)
        puertos.Text = puerto
        velocidad.Text = "9600"
    End Sub

    ''' <summary>Clicks a button of the hidden form: raises its Click event, which the form handles.</summary>
    Public Sub Pulsar(boton As Button)
        GetType(Button).GetMethod("OnClick", Miembros).Invoke(boton, {EventArgs.Empty})
    End Sub

    ''' <summary>Keeps the form's messages flowing while the given time passes.</summary>
    Public Sub Bombear(ms As Integer)
        Dim reloj As Stopwatch = Stopwatch.StartNew()
        Do While reloj.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Pumps the form's messages until the condition holds or the time runs out.</summary>
    Public Function Esperar(condicion As Func(Of Boolean), Optional ms As Integer = 10000) As Boolean
        Dim reloj As Stopwatch = Stopwatch.StartNew()
        Do Until condicion()
            If reloj.ElapsedMilliseconds > ms Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Closes the next message box the program opens and gives back its title and text; Nothing
    ''' when none opened within the time.
    ''' </summary>
    Public Function CerrarMensaje(accion As Action, Optional ms As Integer = 3000) As String
        Dim visto As String = Nothing
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
        Dim inicio As Stopwatch = Stopwatch.StartNew()
        AddHandler reloj.Tick,
            Sub()
                For Each ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not TypeOf ventana Is frmPrincipal Then
                        visto = ventana.Text & "|" & String.Join("|", ventana.GetType().GetFields(Miembros).Where(Function(c) c.FieldType Is GetType(String)).Select(Function(c) c.GetValue(ventana)))
                        ventana.Close()
                    End If
                Next
                If visto IsNot Nothing OrElse inicio.ElapsedMilliseconds > ms Then reloj.Stop()
            End Sub
        reloj.Start()
        accion()
        reloj.Stop()
        Return visto
    End Function

End Module

''' <summary>
''' A socat pair of pseudo-terminals: one end linked as /dev/ttySNN (so it shows in the port lists),
''' the other end held here as the instrument's host.
''' </summary>
Public Class ParSerie
    Implements IDisposable

    Public ReadOnly Puerto As String
    Private ReadOnly socat As Process
    Private ReadOnly anfitrion As FileStream
    Private ReadOnly llegado As New StringBuilder()

    Public Sub New(numero As Integer)
        Puerto = "/dev/ttyS" & numero
        Dim extremo As String = "/tmp/simulador-anfitrion-" & numero
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Puerto & " pty,raw,echo=0,link=" & extremo) With {.UseShellExecute = False})
        Dim reloj As Stopwatch = Stopwatch.StartNew()
        Do Until File.Exists(Puerto) AndAlso File.Exists(extremo)
            If reloj.ElapsedMilliseconds > 5000 Then Throw New TimeoutException("socat did not make " & Puerto)
            Thread.Sleep(20)
        Loop
        anfitrion = New FileStream(extremo, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim lector As New Thread(AddressOf Leer) With {.IsBackground = True}
        lector.Start()
    End Sub

    Private Sub Leer()
        Dim bloque(4095) As Byte
        Try
            Do
                Dim n As Integer = anfitrion.Read(bloque, 0, bloque.Length)
                If n <= 0 Then Exit Do
                SyncLock llegado
                    llegado.Append(Encoding.ASCII.GetString(bloque, 0, n))
                End SyncLock
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Everything the simulator has answered so far.</summary>
    Public ReadOnly Property Recibido As String
        Get
            SyncLock llegado
                Return llegado.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Vaciar()
        SyncLock llegado
            llegado.Clear()
        End SyncLock
    End Sub

    Public Sub Escribir(texto As String)
        Dim datos As Byte() = Encoding.ASCII.GetBytes(texto)
        anfitrion.Write(datos, 0, datos.Length)
        anfitrion.Flush()
    End Sub

    ''' <summary>Sends a command line and pumps the form's messages until the answer holds the text.</summary>
    Public Function Preguntar(linea As String, esperado As String, Optional ms As Integer = 10000) As String
        Vaciar()
        Escribir(linea & vbCrLf)
        Esperar(Function() Recibido.Contains(esperado), ms)
        Return Recibido
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            socat.Kill()
            socat.WaitForExit(2000)
        Catch ex As Exception
        End Try
        ' socat leaves its links behind when it is killed.
        File.Delete(Puerto)
        anfitrion.Dispose()
    End Sub

End Class
