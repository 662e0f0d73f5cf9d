' Stand-in for System.IO.Ports.SerialPort, compiled into the program only when not building on
' Windows. Mono's SerialPort never raises DataReceived and cannot open a pseudo-terminal, so this
' class takes its place inside the program and talks to the instrument stand-in (Instrument.vb).
' It holds only the members that the forms call.
Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Global.System.ComponentModel.Component

        Public Event DataReceived As SerialDataReceivedEventHandler
        Public Property PortName As String = "COM1"
        Private m_IsOpen As Boolean
        Private m_Buffer As String = ""
        Private ReadOnly m_Lock As New Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As Global.System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return m_IsOpen
            End Get
        End Property

        ''' <summary>
        ''' Only the port that instrument.txt names (COM3 by default) has an instrument behind it.
        ''' </summary>
        Public Sub Open()
            If String.Compare(PortName, Global.Q3000.Instrument.Setting("port", "COM3"), True) <> 0 Then
                Throw New IOException("The port '" & PortName & "' does not exist.")
            End If
            m_IsOpen = True
        End Sub

        Public Sub Close()
            m_IsOpen = False
            DiscardInBuffer()
        End Sub

        ''' <summary>
        ''' Sends a command to the instrument. A reply is buffered and DataReceived is raised on a
        ''' thread-pool thread, as the real port does.
        ''' </summary>
        Public Sub Write(ByVal text As String)
            If Not m_IsOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim reply As String = Global.Q3000.Instrument.Answer(text)
            If reply = "" Then Exit Sub
            SyncLock m_Lock
                m_Buffer &= reply
            End SyncLock
            Threading.ThreadPool.QueueUserWorkItem(Sub(state) RaiseEvent DataReceived(Me, Nothing))
        End Sub

        Public Function ReadExisting() As String
            If Not m_IsOpen Then Throw New InvalidOperationException("The port is closed.")
            SyncLock m_Lock
                ReadExisting = m_Buffer
                m_Buffer = ""
            End SyncLock
        End Function

        Public Sub DiscardInBuffer()
            SyncLock m_Lock
                m_Buffer = ""
            End SyncLock
        End Sub
    End Class

End Namespace
