''' <summary>
''' The serial link to the testing machine, over System.IO.Ports.SerialPort.
''' </summary>
Public Class Rs232
    Public Enum DataParity
        Parity_None = IO.Ports.Parity.None
    End Enum

    Public Enum DataStopBit
        StopBit_1 = IO.Ports.StopBits.One
    End Enum

    Private puerto As IO.Ports.SerialPort
    Public Timeout As Integer
    Public InputStream() As Byte

    Public Sub Open(ByVal port As Integer, ByVal baudRate As Integer, ByVal dataBits As Integer,
                    ByVal parity As DataParity, ByVal stopBit As DataStopBit, ByVal bufferSize As Integer)
        puerto = New IO.Ports.SerialPort("COM" & port, baudRate, parity, dataBits, stopBit)
        puerto.ReadBufferSize = bufferSize
        puerto.Open()
    End Sub

    Public Sub Close()
        puerto.Close()
    End Sub

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return puerto IsNot Nothing AndAlso puerto.IsOpen
        End Get
    End Property

    Public Sub Write(ByVal texto As String)
        puerto.Write(texto)
    End Sub

    ''' <summary>
    ''' Reads up to count bytes into InputStream, waiting at most Timeout ms. Returns -1 when none
    ''' came.
    ''' </summary>
    Public Function Read(ByVal count As Integer) As Integer
        Dim datos(count - 1) As Byte
        puerto.ReadTimeout = Timeout
        Try
            Read = puerto.Read(datos, 0, count)
        Catch ex As TimeoutException
            Return -1
        End Try
        ReDim Preserve datos(Read - 1)
        InputStream = datos
    End Function
End Class
