' Stand-in for the framework's serial port, compiled into the program off Windows, where Mono's
' SerialPort raises neither DataReceived nor ErrorReceived and cannot open a pseudo-terminal.
' It opens PortName as a device file and reads it on a thread of its own, raising DataReceived as
' bytes arrive. Open makes the device raw, with no echo and reads that end after a tenth of a
' second of silence. The other line settings are kept but not applied; only DataBits is used: with
' 7 data bits a byte with its top bit set is no character of the line, so it is dropped and raises
' ErrorReceived.

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal eventType As SerialData)
            Me.EventType = eventType
        End Sub

        Public ReadOnly Property EventType As SerialData
    End Class

    Public Class SerialErrorReceivedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal eventType As SerialError)
            Me.EventType = eventType
        End Sub

        Public ReadOnly Property EventType As SerialError
    End Class

    Public Class SerialPort
        Inherits ComponentModel.Component

        Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Public Event ErrorReceived(ByVal sender As Object, ByVal e As SerialErrorReceivedEventArgs)

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property DataBits As Integer = 8
        Public Property StopBits As StopBits = StopBits.One
        Public Property NewLine As String = vbLf

        Private input As FileStream
        Private output As FileStream
        Private reader As Threading.Thread
        Private running As Boolean
        Private ReadOnly received As New List(Of Byte)

        Public Sub New(ByVal container As ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' The framework's own list of the machine's serial devices.
        ''' </summary>
        Public Shared Function GetPortNames() As String()
            Dim framework As Type = GetType(Parity).Assembly.GetType("System.IO.Ports.SerialPort")
            Return CType(framework.GetMethod("GetPortNames").Invoke(Nothing, Nothing), String())
        End Function

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return reader IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Using stty As Process = Process.Start(New ProcessStartInfo("stty", "-F """ & PortName & """ raw -echo min 0 time 1") With {.UseShellExecute = False})
                stty.WaitForExit()
                If stty.ExitCode <> 0 Then Throw New IOException("The line settings of " & PortName & " could not be set.")
            End Using
            input = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            Try
                output = New FileStream(PortName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Catch
                input.Dispose()
                Throw
            End Try
            DiscardInBuffer()
            running = True
            reader = New Threading.Thread(AddressOf Receive) With {.IsBackground = True}
            reader.Start()
        End Sub

        ''' <summary>
        ''' Waits for the reader to stop, so that no byte sent after Close is taken by it. Open sets the
        ''' device's reads to end after a short silence, which lets the reader see this.
        ''' </summary>
        Public Sub Close()
            If Not IsOpen Then Return
            running = False
            reader.Join()
            reader = Nothing
            input.Dispose()
            output.Dispose()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub DiscardInBuffer()
            SyncLock received
                received.Clear()
            End SyncLock
        End Sub

        Public Sub Write(ByVal value As String)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(value)
            output.Write(bytes, 0, bytes.Length)
            output.Flush()
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock received
                    Return received.Count
                End SyncLock
            End Get
        End Property

        Public Function ReadExisting() As String
            SyncLock received
                ReadExisting = Text.Encoding.ASCII.GetString(received.ToArray())
                received.Clear()
            End SyncLock
        End Function

        Private Sub Receive()
            Dim buffer(255) As Byte
            Dim count As Integer
            Dim kept As Integer
            Do While running
                Try
                    count = input.Read(buffer, 0, buffer.Length)
                Catch ex As IOException
                    Exit Do
                End Try
                kept = 0
                For i As Integer = 0 To count - 1
                    If DataBits = 7 AndAlso buffer(i) > 127 Then
                        RaiseEvent ErrorReceived(Me, New SerialErrorReceivedEventArgs(SerialError.Frame))
                    Else
                        SyncLock received
                            received.Add(buffer(i))
                        End SyncLock
                        kept += 1
                    End If
                Next
                If kept > 0 Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs(SerialData.Chars))
            Loop
        End Sub

    End Class

End Namespace
