Imports System.IO.Ports

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests change shared program state and open the serial line, so the assembly attribute above
''' runs them one at a time.
''' </summary>
Public Class CommTests

    <Fact>
    Public Sub CommNetCodesBecomePortSettings()
        ' Each property takes a numeric code, and the assertions read the resulting setting back
        ' from CommHandle.
        Using com As New VM82PA1.CommNet
            com.BaudRate = 5
            Assert.Equal(4800, com.CommHandle.BaudRate)
            com.BaudRate = 12
            Assert.Equal(115200, com.CommHandle.BaudRate)
            com.ByteSize = 4
            Assert.Equal(8, com.CommHandle.DataBits)
            ' Stop-bit codes 0, 1 and 2 each read back as set, and after code 2 the port holds
            ' StopBits.Two.
            For Each code As Short In {0, 1, 2}
                com.StopBits = code
                Assert.Equal(code, com.StopBits)
            Next
            Assert.Equal(StopBits.Two, com.CommHandle.StopBits)
            ' Flow-control code 5 is expected to turn DTR on, leave RTS off, choose XOn/XOff and
            ' read back as 5.
            com.FlowControls = 5
            Assert.True(com.CommHandle.DtrEnable)
            Assert.False(com.CommHandle.RtsEnable)
            Assert.Equal(Handshake.XOnXOff, com.CommHandle.Handshake)
            Assert.Equal(5S, com.FlowControls)
        End Using
    End Sub

    <Fact>
    Public Sub CodesOutOfRangeLeaveTheSetting()
        ' Every code below is out of range, so each earlier setting stays: 9600 baud, 8 data bits,
        ' one stop bit, flow code 0 and COM1.
        Using com As New VM82PA1.CommNet
            com.BaudRate = 15
            com.ByteSize = 5
            com.ByteSize = 0
            com.StopBits = 3
            com.FlowControls = 8
            com.CommPort = 0
            Assert.Equal(9600, com.CommHandle.BaudRate)
            Assert.Equal(8, com.CommHandle.DataBits)
            Assert.Equal(StopBits.One, com.CommHandle.StopBits)
            Assert.Equal(0S, com.FlowControls)
            Assert.Equal("COM1", com.CommHandle.PortName)
        End Using
    End Sub

    <Fact>
    Public Sub PortNamesAndNumbers()
        ' A name is COM followed by the number; a name of another form, or one whose tail is not a
        ' number, gives -1.
        Assert.Equal("COM3", VM82PA1.PortNumToName(3))
        Assert.Equal(12, VM82PA1.PortNameToNum("COM12"))
        Assert.Equal(-1, VM82PA1.PortNameToNum("/dev/ttyS0"))
        Assert.Equal(-1, VM82PA1.PortNameToNum("COMX"))
    End Sub

    <Fact>
    Public Sub CommandStrings()
        ' Index 0 is the read request and 9 the memory clear that the Meter program answers; an
        ' unknown index gives "NUL".
        Assert.Equal("DOR?", VM82PA1.GetCommandString(0))
        Assert.Equal("MCL", VM82PA1.GetCommandString(9))
        Assert.Equal("NUL", VM82PA1.GetCommandString(42))
    End Sub

End Class
