' Stand-in for System.IO.Ports.SerialPort, compiled into the program only where the build is not on
' Windows: Mono's port throws on ReceivedBytesThreshold, fails to open a pseudo-terminal and never
' raises DataReceived. A small working replacement with only what XISCKER_Observer uses: Open opens
' the device file that PortName names, a background thread reads what arrives into a buffer and
' raises DataReceived from that thread once ReceivedBytesThreshold bytes wait.
Namespace Global.System.IO.Ports

    Public Delegate Sub SerialDataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

    Public Class SerialDataReceivedEventArgs
        Inherits System.EventArgs
    End Class

    Public Class SerialPort
        Inherits System.ComponentModel.Component

        Public Event DataReceived As SerialDataReceivedEventHandler
        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property ReceivedBytesThreshold As Integer = 1

        Private Input As System.IO.FileStream
        Private Output As System.IO.FileStream
        Private ReadOnly Buffer As New System.Collections.Generic.Queue(Of Byte)

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Output IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock Buffer
                    Return Buffer.Count
                End SyncLock
            End Get
        End Property

        Public Sub Open()
            ' Reading and writing get a stream each, so a write never waits for a blocked read.
            Input = New System.IO.FileStream(PortName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite, 1)
            Output = New System.IO.FileStream(PortName, System.IO.FileMode.Open, System.IO.FileAccess.Write, System.IO.FileShare.ReadWrite, 1)
            SyncLock Buffer
                Buffer.Clear()
            End SyncLock
            Dim Reader As New System.Threading.Thread(AddressOf ReadLoop)
            Reader.IsBackground = True
            Reader.Start(Input)
        End Sub

        Public Sub Close()
            If Output Is Nothing Then Exit Sub
            Output.Close()
            Output = Nothing
            Input.Close()
        End Sub

        Public Function Read(ByVal Bytes() As Byte, ByVal Offset As Integer, ByVal Count As Integer) As Integer
            SyncLock Buffer
                Count = System.Math.Min(Count, Buffer.Count)
                For k As Integer = 0 To Count - 1
                    Bytes(Offset + k) = Buffer.Dequeue()
                Next
            End SyncLock
            Return Count
        End Function

        Public Sub Write(ByVal Bytes() As Byte, ByVal Offset As Integer, ByVal Count As Integer)
            Output.Write(Bytes, Offset, Count)
            Output.Flush()
        End Sub

        Private Sub ReadLoop(ByVal State As Object)
            Dim Stream As System.IO.FileStream = State
            Dim Chunk(255) As Byte
            Try
                Do
                    Dim Count As Integer = Stream.Read(Chunk, 0, Chunk.Length)
                    ' The port was closed, or the device went away: the thread ends quietly.
                    If Count <= 0 OrElse Stream IsNot Input OrElse Not IsOpen Then Exit Do
                    SyncLock Buffer
                        For k As Integer = 0 To Count - 1
                            Buffer.Enqueue(Chunk(k))
                        Next
                    End SyncLock
                    If BytesToRead >= ReceivedBytesThreshold Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs())
                Loop
            Catch ex As System.Exception
            End Try
        End Sub
    End Class
End Namespace
