'Stand-in for the MSComm control (MSCommLib), a Windows COM control that can't be had here.
'It carries bytes over a serial device opened as a file: the device that the environment
'variable MSCOMM_PORT names, else "COM" & CommPort. Only the members that Main uses are here.
Imports System.IO
Imports System.Threading

Namespace Global.MSCommLib

    Public Enum OnCommConstants
        comEvReceive = 1
    End Enum

    Public Enum CommEventConstants
        comEventOverrun = 2
        comEventRxOver = 3
    End Enum

    Public Interface MSComm
        Property CommPort As Integer
        Property Settings As String
        Property RThreshold As Integer
        Property InputLen As Integer
        Property PortOpen As Boolean
        ReadOnly Property CommEvent As Integer
        ReadOnly Property Input As String
        WriteOnly Property Output As String
        Event OnComm()
    End Interface

    Public Class MSCommClass
        Implements MSComm

        Public Event OnComm() Implements MSComm.OnComm

        Private ReadOnly owner As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly received As New System.Text.StringBuilder
        Private reader As FileStream
        Private writer As FileStream
        ''' <summary>
        ''' This stub only ever sets lastEvent to comEvReceive, while the real control also reports
        ''' errors such as overrun and receive buffer overflow through OnComm and CommEvent.
        ''' </summary>
        Private lastEvent As Integer

        Public Property CommPort As Integer Implements MSComm.CommPort
        ''' <summary>
        ''' Settings is only stored in this stub, while the real MSComm control applies the baud
        ''' rate, parity, data and stop bits it names to the port.
        ''' </summary>
        Public Property Settings As String Implements MSComm.Settings
        Public Property RThreshold As Integer Implements MSComm.RThreshold
        Public Property InputLen As Integer Implements MSComm.InputLen

        Public ReadOnly Property CommEvent As Integer Implements MSComm.CommEvent
            Get
                Return lastEvent
            End Get
        End Property

        Public Property PortOpen As Boolean Implements MSComm.PortOpen
            Get
                Return writer IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                ' Opening an already open port is ignored here, while the real control raises a
                ' "port already open" error.
                If value = PortOpen Then Return
                If value Then
                    Dim device As String = Environment.GetEnvironmentVariable("MSCOMM_PORT")
                    If String.IsNullOrEmpty(device) Then device = "COM" & CommPort
                    reader = New FileStream(device, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
                    writer = New FileStream(device, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
                    Dim t As New Thread(AddressOf ReadLoop)
                    t.IsBackground = True
                    t.Start(reader)
                Else
                    writer.Close()
                    reader.Close()
                    writer = Nothing
                    reader = Nothing
                End If
            End Set
        End Property

        Public ReadOnly Property Input As String Implements MSComm.Input
            Get
                SyncLock received
                    Dim n As Integer = received.Length
                    If InputLen > 0 AndAlso InputLen < n Then n = InputLen
                    Dim s As String = received.ToString(0, n)
                    received.Remove(0, n)
                    Return s
                End SyncLock
            End Get
        End Property

        Public WriteOnly Property Output As String Implements MSComm.Output
            Set(ByVal value As String)
                Dim data(value.Length - 1) As Byte
                For i As Integer = 0 To value.Length - 1
                    data(i) = CByte(Asc(value(i)))
                Next
                writer.Write(data, 0, data.Length)
                writer.Flush()
            End Set
        End Property

        Private Sub ReadLoop(ByVal stream As Object)
            Dim fs As FileStream = CType(stream, FileStream)
            Dim buf(255) As Byte
            Try
                Do
                    Dim n As Integer = fs.Read(buf, 0, buf.Length)
                    If n <= 0 OrElse fs IsNot reader Then Exit Do
                    SyncLock received
                        For i As Integer = 0 To n - 1
                            received.Append(Chr(buf(i)))
                        Next
                    End SyncLock
                    owner.Post(AddressOf Receive, Nothing)
                Loop
            Catch ex As ObjectDisposedException
            Catch ex As IOException
            End Try
        End Sub

        Private Sub Receive(ByVal state As Object)
            If RThreshold > 0 AndAlso received.Length >= RThreshold Then
                lastEvent = OnCommConstants.comEvReceive
                RaiseEvent OnComm()
            End If
        End Sub
    End Class

End Namespace
