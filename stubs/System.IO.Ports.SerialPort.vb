' STAND-IN for System.IO.Ports.SerialPort under Mono. Mono 6.8's own class cannot serve this
' program: setting ReceivedBytesThreshold throws NotImplementedException, Open() on a
' pseudo-terminal throws IOException ("Inappropriate ioctl for device") and DataReceived is never
' raised. Declared here as Global.System.IO.Ports.SerialPort, this class takes the place of Mono's
' one for the whole program, with only the members the form calls. It opens the named device
' (a tty or a pseudo-terminal) through libc in raw mode at the chosen speed, reads it on a
' background thread and raises DataReceived once ReceivedBytesThreshold bytes wait.
Imports System.Runtime.InteropServices

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits Global.System.EventArgs
    End Class

    Public Delegate Sub SerialDataReceivedEventHandler(sender As Object, e As SerialDataReceivedEventArgs)

    Public Class SerialPort
        Inherits Global.System.ComponentModel.Component

        Private Const O_RDWR As Integer = 2
        Private Const O_NOCTTY As Integer = &H100
        Private Const TCSANOW As Integer = 0
        Private Const POLLIN As Short = 1

        <StructLayout(LayoutKind.Sequential)>
        Private Structure PollFd
            Public fd As Integer
            Public events As Short
            Public revents As Short
        End Structure

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function open(ruta As String, flags As Integer) As Integer
        End Function
        <DllImport("libc", SetLastError:=True)>
        Private Shared Function close(fd As Integer) As Integer
        End Function
        <DllImport("libc", SetLastError:=True)>
        Private Shared Function read(fd As Integer, datos As Byte(), cuantos As IntPtr) As IntPtr
        End Function
        <DllImport("libc", SetLastError:=True)>
        Private Shared Function write(fd As Integer, datos As Byte(), cuantos As IntPtr) As IntPtr
        End Function
        <DllImport("libc", SetLastError:=True)>
        Private Shared Function poll(ByRef espera As PollFd, cuantos As UIntPtr, milisegundos As Integer) As Integer
        End Function
        <DllImport("libc")>
        Private Shared Function tcgetattr(fd As Integer, modo As Byte()) As Integer
        End Function
        <DllImport("libc")>
        Private Shared Function tcsetattr(fd As Integer, cuando As Integer, modo As Byte()) As Integer
        End Function
        <DllImport("libc")>
        Private Shared Sub cfmakeraw(modo As Byte())
        End Sub
        <DllImport("libc")>
        Private Shared Function cfsetspeed(modo As Byte(), velocidad As UInteger) As Integer
        End Function

        Private fd As Integer = -1
        Private hilo As Global.System.Threading.Thread
        Private ReadOnly recibido As New Global.System.Collections.Generic.List(Of Byte)

        Public Event DataReceived As SerialDataReceivedEventHandler

        ''' <summary>
        ''' Unlike .NET's SerialPort, whose BaudRate setter throws ArgumentOutOfRangeException for
        ''' zero or a negative value, this property takes any integer, which first reaches libc when
        ''' Open runs.
        ''' </summary>
        Public Property BaudRate As Integer = 9600
        Public Property PortName As String = "COM1"
        Public Property ReadTimeout As Integer = -1
        ''' <summary>
        ''' WriteTimeout is stored but nothing reads it: Write here loops until every byte goes out
        ''' or write fails, whereas .NET's SerialPort throws TimeoutException once a write outlasts
        ''' this many milliseconds.
        ''' </summary>
        Public Property WriteTimeout As Integer = -1
        ''' <summary>
        ''' This stub accepts zero or a negative threshold, which .NET's SerialPort rejects with
        ''' ArgumentOutOfRangeException; with such a value Leer finds the threshold reached after
        ''' every successful read.
        ''' </summary>
        Public Property ReceivedBytesThreshold As Integer = 1

        Public Sub New(container As Global.System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return fd >= 0
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim nuevo As Integer = open(PortName, O_RDWR Or O_NOCTTY)
            If nuevo < 0 Then Throw New Global.System.IO.IOException("Cannot open " & PortName & " (errno " & Marshal.GetLastWin32Error() & ")")
            Dim modo(255) As Byte
            If tcgetattr(nuevo, modo) = 0 Then
                cfmakeraw(modo)
                cfsetspeed(modo, CUInt(BaudRate))
                tcsetattr(nuevo, TCSANOW, modo)
            End If
            SyncLock recibido
                recibido.Clear()
            End SyncLock
            fd = nuevo
            hilo = New Global.System.Threading.Thread(AddressOf Leer) With {.IsBackground = True}
            hilo.Start(nuevo)
        End Sub

        Public Sub Close()
            Dim viejo As Integer = fd
            If viejo < 0 Then Exit Sub
            fd = -1
            ' The reader leaves its poll within 100 ms; the descriptor is closed after that, so it is
            ' never read once its number can be given to another file.
            If hilo IsNot Global.System.Threading.Thread.CurrentThread Then hilo.Join(500)
            close(viejo)
        End Sub

        Private Sub Leer(estado As Object)
            Dim mio As Integer = CInt(estado)
            Dim bloque(4095) As Byte
            Do While fd = mio
                Dim espera As New PollFd With {.fd = mio, .events = POLLIN}
                If poll(espera, New UIntPtr(1), 100) <= 0 Then Continue Do
                Dim leidos As Integer = CInt(read(mio, bloque, New IntPtr(bloque.Length)))
                If leidos <= 0 Then
                    ' No peer on a pseudo-terminal: wait for one.
                    Global.System.Threading.Thread.Sleep(100)
                    Continue Do
                End If
                Dim listo As Boolean
                SyncLock recibido
                    For i As Integer = 0 To leidos - 1
                        recibido.Add(bloque(i))
                    Next
                    listo = recibido.Count >= ReceivedBytesThreshold
                End SyncLock
                If listo AndAlso fd = mio Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs())
            Loop
        End Sub

        Public Function ReadExisting() As String
            SyncLock recibido
                Dim texto As String = Global.System.Text.Encoding.ASCII.GetString(recibido.ToArray())
                recibido.Clear()
                Return texto
            End SyncLock
        End Function

        Public Sub Write(texto As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim datos As Byte() = Global.System.Text.Encoding.ASCII.GetBytes(texto)
            Dim enviados As Integer = 0
            Do While enviados < datos.Length
                Dim resto(datos.Length - enviados - 1) As Byte
                Array.Copy(datos, enviados, resto, 0, resto.Length)
                Dim n As Integer = CInt(write(fd, resto, New IntPtr(resto.Length)))
                If n < 0 Then Throw New Global.System.IO.IOException("Cannot write to " & PortName & " (errno " & Marshal.GetLastWin32Error() & ")")
                enviados += n
            Loop
        End Sub

        ''' <summary>
        ''' The machine's serial devices, as Mono lists them.
        ''' </summary>
        Public Shared Function GetPortNames() As String()
            Dim puertos As New Global.System.Collections.Generic.List(Of String)
            For Each patron As String In {"ttyS*", "ttyUSB*", "ttyACM*"}
                puertos.AddRange(Global.System.IO.Directory.GetFiles("/dev", patron))
            Next
            Return puertos.ToArray()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
