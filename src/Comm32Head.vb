' Numeric codes that CommNet takes and returns for serial settings. The baud rate codes 0 to 14
' and the data bit codes 0 to 4 are positions that must stay in step with CommNet's private
' BaudRateTabel and DataBitTabel enums. The parity and stop bit codes are plain choices, while the
' flow control values are separate bits.
Option Strict Off
Option Explicit On
Module Comm32Head
    Public Const cbr110 As Short = 0
    Public Const cbr300 As Short = 1
    Public Const cbr600 As Short = 2
    Public Const cbr1200 As Short = 3
    Public Const cbr2400 As Short = 4
    Public Const cbr4800 As Short = 5
    Public Const cbr9600 As Short = 6
    Public Const cbr14400 As Short = 7
    Public Const cbr19200 As Short = 8
    Public Const cbr38400 As Short = 9
    Public Const cbr56000 As Short = 10
    Public Const cbr57600 As Short = 11
    Public Const cbr115200 As Short = 12
    Public Const cbr128000 As Short = 13
    Public Const cbr256000 As Short = 14
    Public Const cbr4bit As Short = 0
    Public Const cbr5bit As Short = 1
    Public Const cbr6bit As Short = 2
    Public Const cbr7bit As Short = 3
    Public Const cbr8bit As Short = 4
    Public Const cbrNone As Short = 0
    Public Const cbrOdd As Short = 1
    Public Const cbrEven As Short = 2
    Public Const cbrMark As Short = 3
    Public Const cbrSpace As Short = 4
    ''' <summary>
    ''' Flow control flags are bit values and combine with Or, e.g. cfcDtrDsr Or cfcXonXoff gives 5.
    ''' </summary>
    Public Const cfcDtrDsr As Integer = &H1
    Public Const cfcRtsCts As Integer = &H2
    Public Const cfcXonXoff As Integer = &H4
    Public Const cbr1bit As Short = 0
    Public Const cbr15bit As Short = 1
    Public Const cbr2bit As Short = 2
End Module
