''' <summary>
''' Runs ComProcess over a real pseudo-terminal pair, with MeterLine linking COM1 to the Meter
''' program that holds the given records, and checks both the return code and the rows the store
''' dialog shows afterwards. Each test opens the line first, then the dialog with port 1, and only
''' then calls ComProcess, because the port name must already exist. Command index 0 reads every
''' record and 9 empties the meter's memory. A return of 0 marks a finished exchange, 2 a read ended
''' by clearing iFlgComCancel, and 1 a failure shown in a Warning box, which MsgBoxAnswer closes so
''' the call can return.
''' </summary>
Public Class MeterTests

    Private Shared ReadOnly ThreeRecords As String() = {
        "001 2026/12/01 09:15 123 -1   0 0 0",
        "002 2026/12/01 09:20 456 00 O 1 1 1",
        "003 2026/12/02 14:02 789 -2   2 1 0"}

    ''' <summary>Opens the stored-data dialog as the program does, with the saved port 1.</summary>
    Private Shared Function ShowStore() As VM82PA1.frmStore
        ' With no records, ShowStoreWithRows only runs the main window's start-up and shows the
        ' dialog; port 1 is set afterwards because start-up reloads the saved port, and COM1 is
        ' the name MeterLine links.
        Dim store = FormTests.ShowStoreWithRows()
        VM82PA1.iSetPort = 1
        store.lsvData.Items.Clear()
        Return store
    End Function

    Private Shared Function RowTexts(store As VM82PA1.frmStore) As String()
        Return store.lsvData.Items.Cast(Of ListViewItem)().Select(Function(row) row.Text).ToArray()
    End Function

    <Fact>
    Public Sub ReadGivesARowARecord()
        Using line As New MeterLine(ThreeRecords)
            Dim store = ShowStore()
            Assert.Equal(0S, VM82PA1.ComProcess(0))
            Assert.Equal({"     001", "     002", "     003"}, RowTexts(store))
            Assert.Equal({"2026/Dec/01 09:20", "456", "m/s^2", "EQ PEAK", "3Hz ～ 5kHz", "OVER"}, FormTests.Cells(store.lsvData.Items(1)))
            Assert.Equal({"2026/Dec/02 14:02", "7.89", "mm/s", "EQ PEAK", "10Hz ～ 1kHz", "-"}, FormTests.Cells(store.lsvData.Items(2)))
            store.lsvData.Items.Clear()
            store.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MemoryClearEmptiesTheMeter()
        Using line As New MeterLine(ThreeRecords)
            Dim store = ShowStore()
            Assert.Equal(0S, VM82PA1.ComProcess(9))
            Assert.Equal(0S, VM82PA1.ComProcess(0))
            Assert.Empty(RowTexts(store))
            store.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CancelEndsTheReadAfterTheCurrentLine()
        ' Thirty records sent at about 2 ms a character make the read last long enough for the
        ' timer to cancel it before the last record arrives.
        Dim records = Enumerable.Range(1, 30).Select(Function(i) $"{i:000} 2026/12/01 09:15 123 -1   0 0 0").ToArray()
        Using line As New MeterLine(records), cancel As New Timer With {.Interval = 20}
            Dim store = ShowStore()
            AddHandler cancel.Tick, Sub()
                                        ' The flag is cleared only once a row exists, so a
                                        ' canceled read leaves between 1 and 29 rows.
                                        If store.lsvData.Items.Count > 0 Then VM82PA1.iFlgComCancel = 0
                                    End Sub
            cancel.Start()
            Assert.Equal(2S, VM82PA1.ComProcess(0))
            Assert.InRange(store.lsvData.Items.Count, 1, 29)
            store.lsvData.Items.Clear()
            store.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NoPortGivesAnError()
        Using line As New MeterLine(), answers As New MsgBoxAnswer(DialogResult.OK)
            VM82PA1.iSetPort = -1
            Assert.Equal(1S, VM82PA1.ComProcess(0))
            Assert.Equal({"Warning"}, answers.Titles)
            ' COM1 is left closed: this process holds no handle on its pseudo-terminal.
            Dim holders = Process.Start(New ProcessStartInfo("sh", "-c ""ls -l /proc/$PPID/fd | grep -c $(readlink -f COM1)""") With {
                .UseShellExecute = False, .RedirectStandardOutput = True})
            ' The shell's parent is this test process, so the command counts its open descriptors
            ' that resolve to the terminal behind COM1.
            Assert.Equal("0", holders.StandardOutput.ReadToEnd().Trim())
        End Using
    End Sub

    <Fact>
    Public Sub NoAnswerGivesAnError()
        Using line As New MeterLine(), answers As New MsgBoxAnswer(DialogResult.OK)
            ' COM1 exists but MeterLine started no Meter program, so nothing answers and the call
            ' ends with the Warning box.
            VM82PA1.iSetPort = 1
            Assert.Equal(1S, VM82PA1.ComProcess(0))
            Assert.Equal({"Warning"}, answers.Titles)
        End Using
    End Sub

End Class
