Imports System.IO

''' <summary>
''' A socat pair that joins COM1, in the folder the tests run in, to the meter stand-in from
''' stubs/ holding the records given; with no records given, nothing answers on the line.
''' </summary>
Friend Class MeterLine
    Implements IDisposable

    Private ReadOnly socat As Process
    Private ReadOnly meter As Process
    Private ReadOnly recordsFile As String = Path.GetTempFileName()

    Public Sub New(Optional records As String() = Nothing)
        File.Delete("COM1")
        File.Delete("meter")
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=meter") With {.UseShellExecute = False})
        Do Until File.Exists("COM1") AndAlso File.Exists("meter")
            Threading.Thread.Sleep(20)
        Loop
        If records Is Nothing Then Return
        File.WriteAllLines(recordsFile, records)
        Dim start As New ProcessStartInfo("mono", $"""{Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Meter.exe")}"" meter ""{recordsFile}""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        meter = Process.Start(start)
        meter.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If meter IsNot Nothing Then meter.Kill()
        socat.Kill()
        socat.WaitForExit()
        File.Delete(recordsFile)
        File.Delete("COM1")
        File.Delete("meter")
    End Sub
End Class
