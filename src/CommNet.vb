' Wraps a System.IO.Ports.SerialPort behind Short codes from Comm32Head, with Integer status
' returns. The settable properties convert between a code and the port's own value, often through
' a private enum whose member names carry the real number. They silently ignore values outside an
' accepted range. The constructor applies defaults through those setters, then callers use
' OpenComm, exchange ASCII strings with ReadComm and WriteComm, and finish with CloseComm.
' OpenComm, ReadComm and WriteComm return -1 on failure instead of throwing.
Imports System.IO.Ports
Imports System.ComponentModel
Public Class CommNet
    Implements IDisposable
    Private disposed As Boolean = False
#Region "构造与析构"
    'Dispose(ByVal Boolean)
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean) 'As Void

        ' Repeated Dispose calls return here, so the port is released at most once.
        If Me.disposed Then
            Return
        End If
        ' The port is released only on the explicit Dispose path (disposing True).
        If disposing Then
            Me.serialPort.Dispose()
        End If

        Me.disposed = True
    End Sub

    'Dispose()
    Overloads Sub Dispose() Implements IDisposable.Dispose 'As Void Implements System.IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


#Region "SerialPort"

    'BaudRate
    Private Enum BaudRateTabel As Short
        BPS_110 = 0
        BPS_300 = 1
        BPS_600 = 2
        BPS_1200 = 3
        BPS_2400 = 4
        BPS_4800 = 5
        BPS_9600 = 6
        BPS_14400 = 7
        BPS_19200 = 8
        BPS_38400 = 9
        BPS_56000 = 10
        BPS_57600 = 11
        BPS_115200 = 12
        BPS_128000 = 13
        BPS_256000 = 14
    End Enum

    Private Function getBaudRateNum(ByVal value As Short) As Integer
        ' Splits the enum member's name at its separator and parses the digits after it, e.g. code
        ' 6 gives BPS_9600, which gives 9600.
        Return Integer.Parse(System.Enum.GetName(GetType(BaudRateTabel), value).Split(New Char() {Chr(&H5F)})(1))
    End Function

    Private Function getBaudRateEnum(ByVal value As Integer) As BaudRateTabel
        ' Reverses getBaudRateNum by building the member name, e.g. 9600 gives BPS_9600, which is
        ' 6; a rate with no matching member makes Enum.Parse throw.
        Return System.Enum.Parse(GetType(BaudRateTabel), String.Format("BPS_{0}", value))
    End Function

    'DataBit
    Private Enum DataBitTabel As Short
        BIT_4 = 0
        BIT_5 = 1
        BIT_6 = 2
        BIT_7 = 3
        BIT_8 = 4
    End Enum

    Private Function getDataBitNum(ByVal value As Short) As Integer
        ' Same name-splitting as getBaudRateNum, e.g. code 4 gives BIT_8, which gives 8 data bits.
        Return Integer.Parse(System.Enum.GetName(GetType(DataBitTabel), value).Split(New Char() {Chr(&H5F)})(1))
    End Function

    Private Function getDataBitEnum(ByVal value As Integer) As DataBitTabel
        Return System.Enum.Parse(GetType(DataBitTabel), String.Format("BIT_{0}", value))
    End Function

    ''' <summary>
    ''' Created with the object and shared by every property, so settings made while closed are
    ''' applied when OpenComm opens it.
    ''' </summary>
    Private serialPort As System.IO.Ports.SerialPort = New System.IO.Ports.SerialPort()
    Property BaudRate() As Short
        Get
            Return getBaudRateEnum(Me.serialPort.BaudRate)
        End Get
        Set(ByVal value As Short)
            ' Codes outside 0 to 14 leave the current rate unchanged.
            If (0 <= value) And (value <= 14) Then
                Me.serialPort.BaudRate = getBaudRateNum(value)
            End If

        End Set
    End Property

    Property ByteSize() As Short
        Get
            ' Maps the port's bit count back to its code, e.g. 8 data bits gives BIT_8, which is 4
            ' (cbr8bit).
            Return getDataBitEnum(serialPort.DataBits)
        End Get
        Set(ByVal value As Short)
            ' Code 0 (four bits) is ignored too: the port takes 5 to 8 data bits.
            If (1 <= value) And (value <= 4) Then
                Me.serialPort.DataBits = getDataBitNum(value)
            End If
        End Set
    End Property

    ReadOnly Property CommHandle() As SerialPort
        Get
            Return Me.serialPort
        End Get
    End Property

    Property CommPort() As Short
        Get
            Return PortNameToNum(Me.serialPort.PortName)
        End Get
        Set(ByVal value As Short)
            ' Numbers outside 1 to 256 leave PortName unchanged.
            If (1 <= value) And (value <= 256) Then
                Me.serialPort.PortName = PortNumToName(value)
            End If
        End Set
    End Property

    Property FlowControls() As Short
        Get
            Dim rtn As Short = 0

            If Me.serialPort.DtrEnable Then
                rtn = rtn Or cfcDtrDsr
            End If

            If Me.serialPort.RtsEnable Then
                rtn = rtn Or cfcRtsCts
            End If

            ' Both XOnXOff and RequestToSendXOnXOff report the software flag, so a port set to the
            ' combined mode elsewhere still shows cfcXonXoff.
            If (Me.serialPort.Handshake = Handshake.XOnXOff) Or (Me.serialPort.Handshake = Handshake.RequestToSendXOnXOff) Then
                rtn = rtn Or cfcXonXoff
            End If

            Return rtn
        End Get
        Set(ByVal value As Short)
            If (0 <= value) And (value <= 7) Then
                ' DTR and RTS flags only raise those lines. Only the XON/XOFF bit changes
                ' Handshake, e.g. 5 sets DtrEnable, clears RtsEnable and selects XOnXOff.
                Me.serialPort.DtrEnable = (value And cfcDtrDsr) > 0
                Me.serialPort.RtsEnable = (value And cfcRtsCts) > 0

                Me.serialPort.Handshake = IIf((value And cfcXonXoff) > 0, Handshake.XOnXOff, Handshake.None)
            End If
        End Set
    End Property

    Property ReceiveNotifySize() As Short
        Get
            Return Me.serialPort.ReceivedBytesThreshold
        End Get
        Set(ByVal value As Short)
            ' The threshold cannot exceed the current read buffer size, so ReceiveBuffSize must be
            ' set first.
            If (0 <= value) And (value <= Me.serialPort.ReadBufferSize) Then
                ' Mono's setter throws NotImplementedException; the threshold only drives the
                ' DataReceived event, which nothing here uses.
                Try
                    Me.serialPort.ReceivedBytesThreshold = value
                Catch ex As NotImplementedException
                End Try
            End If
        End Set
    End Property

    Property Parity() As Short
        Get
            Return Me.serialPort.Parity
        End Get
        Set(ByVal value As Short)
            ' The codes match System.IO.Ports.Parity values, so they are assigned directly; Mark
            ' (3) and Space (4) are ignored here.
            If (0 <= value) And (value <= 2) Then
                Me.serialPort.Parity = value
            End If
        End Set
    End Property

    Property ReceiveBuffSize() As Short
        Get
            Return Me.serialPort.ReadBufferSize
        End Get
        Set(ByVal value As Short)
            ' Zero and negative sizes are ignored; as a Short the size can reach at most 32767.
            If value > 0 Then
                Me.serialPort.ReadBufferSize = value
            End If
        End Set
    End Property

    Property SendBuffSize() As Short
        Get
            Return Me.serialPort.WriteBufferSize
        End Get
        Set(ByVal value As Short)
            If value > 0 Then
                Me.serialPort.WriteBufferSize = value
            End If
        End Set
    End Property

    Property StopBits() As Short
        Get
            Dim rtn As Short = -1

            Select Case serialPort.StopBits
                Case System.IO.Ports.StopBits.None
                    rtn = -1
                    Exit Select
                Case System.IO.Ports.StopBits.One
                    rtn = cbr1bit
                    Exit Select
                Case System.IO.Ports.StopBits.OnePointFive
                    rtn = cbr15bit
                    Exit Select
                Case System.IO.Ports.StopBits.Two
                    rtn = cbr2bit
                    Exit Select
                Case Else
                    rtn = -1
            End Select
            If rtn >= 0 Then
                Return rtn
            End If
        End Get
        Set(ByVal value As Short)
            If (0 <= value) And (value <= 2) Then
                ' Codes 0, 1 and 2 select One, OnePointFive and Two stop bits, and the getter maps
                ' them back to the same codes.
                Select Case value
                    Case cbr1bit
                        serialPort.StopBits = System.IO.Ports.StopBits.One
                        Exit Select
                    Case cbr15bit
                        serialPort.StopBits = System.IO.Ports.StopBits.OnePointFive
                        Exit Select
                    Case cbr2bit
                        serialPort.StopBits = System.IO.Ports.StopBits.Two
                        Exit Select
                End Select
            End If
        End Set
    End Property

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return Me.serialPort.IsOpen
        End Get
    End Property

#Region "Utility Function"    
    Sub New()
        ' Defaults go through the property setters, so their range checks apply. ReceiveBuffSize
        ' (4096) is set before ReceiveNotifySize (3072) because that setter checks against the
        ' read buffer size.
        Me.CommPort = 1
        Me.BaudRate = cbr9600
        Me.ByteSize = cbr8bit
        Me.Parity = cbrNone
        Me.StopBits = cbr1bit
        Me.FlowControls = 0
        Me.ReceiveBuffSize = 4096
        Me.SendBuffSize = 4096
        Me.ReceiveNotifySize = 3072
    End Sub

    Public Sub CloseComm()
        If (Me.serialPort.IsOpen) Then
            ' Pending input and output are dropped before closing, and only when the port is open.
            Me.serialPort.DiscardInBuffer()
            Me.serialPort.DiscardOutBuffer()
            Me.serialPort.Close()
        End If
    End Sub

    Public Function OpenComm() As Integer
        ' Returns 0 on success. Any exception during open or buffer discard gives -1, and a port
        ' that did open is closed again.
        Try
            Me.serialPort.Open()
            Me.serialPort.DiscardInBuffer()
            Me.serialPort.DiscardOutBuffer()
        Catch ex As Exception
            If (Me.serialPort.IsOpen) Then
                Me.serialPort.Close()
            End If
            Return (-1)
        End Try


        Return 0
    End Function

    Public Function ReadComm(ByRef lpBuff As String, ByRef lSize As Integer) As Integer
        ' VB array bounds give lSize + 1 elements, and at most lSize of them are filled by Read.
        Dim data(lSize) As Byte
        Dim rlen As Integer
        Try
            ' Read waits according to ReadTimeout. A timeout or closed port throws, which turns
            ' into -1 here.
            rlen = Me.serialPort.Read(data, 0, lSize)
            If (rlen > 0) Then
                ReadComm = rlen
                ' The array is trimmed to the bytes read, e.g. lSize 10 with 3 bytes gives 3
                ' elements, so lpBuff gets 3 characters; lpBuff is left untouched when nothing is
                ' read or an error occurs.
                ReDim Preserve data(rlen - 1)
                lpBuff = System.Text.Encoding.ASCII.GetString(data)
            End If
        Catch ex As Exception
            rlen = (-1)
        End Try

        ' Returns the byte count read, or -1 on error.
        ReadComm = rlen
    End Function

    Public Sub SetReadTimeOut(ByVal lTime As Integer)
        If lTime = 0 Then
            ' Zero means wait without limit; -1 is SerialPort.InfiniteTimeout. Other values are
            ' passed through unchanged.
            Me.serialPort.ReadTimeout = (-1)
        Else
            Me.serialPort.ReadTimeout = lTime
        End If

    End Sub

    Public Sub SetWriteTimeOut(ByVal lTime As Integer)
        If lTime = 0 Then
            ' Same mapping as SetReadTimeOut: 0 gives an infinite write timeout.
            Me.serialPort.WriteTimeout = (-1)
        Else
            Me.serialPort.WriteTimeout = lTime
        End If

    End Sub

    Public Function WriteComm(ByRef lpBuff As String, ByRef lSize As Integer) As Integer
        Dim data(lSize) As Byte

        ' The whole string is encoded as ASCII, so characters outside ASCII are sent as '?'.
        data = System.Text.Encoding.ASCII.GetBytes(lpBuff)

        Try
            ' Only the first lSize encoded bytes are sent. An lSize larger than the encoded
            ' string, a timeout, or a closed port throws, which turns into -1 here.
            Me.serialPort.Write(data, 0, lSize)
        Catch ex As Exception
            Return (-1)
        End Try

        Return 0
    End Function

#End Region

#End Region

End Class
