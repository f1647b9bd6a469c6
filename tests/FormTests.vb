Imports VM82PA1.My.MyProject

''' <summary>
''' The tests use the program's default form instances through My.Forms and press buttons with
''' PerformClick, so each test closes or clears what it opened before another test reuses the same
''' instance.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Tests expect level digits 123 followed by -1 to show as "12.3", and "O" in the field after
    ''' them to give "OVER".
    ''' </summary>
    Private Const Record As String = "001 2005/02/22 10:30 123 -1 O 2 1 1"

    ''' <summary>Stores a port through the setup dialog, as a user picks it.</summary>
    Private Shared Sub StorePort(port As Integer)
        ' The port name is appended and then selected, so OK stores exactly this port whatever
        ' names the dialog already listed.
        Dim setup = Forms.frmSetup
        setup.Show()
        setup.ComboBox_selectPort.Items.Add(VM82PA1.PortNumToName(port))
        setup.ComboBox_selectPort.SelectedIndex = setup.ComboBox_selectPort.Items.Count - 1
        setup.cmdOK.PerformClick()
    End Sub

    ''' <summary>Starts the main window, which reads the saved port; returns that port.</summary>
    Friend Shared Function StartMain() As Short
        ' Setting 0 first means the returned value can only come from the main window's start-up
        ' and not from an earlier test.
        VM82PA1.iSetPort = 0
        Forms.frmMain.Show()
        ' Closing right after Show is enough, because the saved port is read while the window
        ' opens.
        Forms.frmMain.Close()
        Return VM82PA1.iSetPort
    End Function

    ''' <summary>The texts of a row's cells after its data number.</summary>
    Friend Shared Function Cells(row As ListViewItem) As String()
        ' SubItems(0) holds the row's own text, the data number, so Skip(1) leaves only the other
        ' columns.
        Return row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(s) s.Text).ToArray()
    End Function

    Friend Shared Function ShowStoreWithRows(ParamArray records() As String) As VM82PA1.frmStore
        ' StartMain runs first so the main window's start-up, which fills astDenomination and the
        ' other tables, has run before records become rows.
        StartMain()
        Dim store = Forms.frmStore
        store.Show()
        For Each line In records
            ' Each record line adds one row to the shown dialog; called with no records, the
            ' dialog opens empty.
            VM82PA1.SetStoreData(line)
        Next
        Return store
    End Function

    <Fact>
    Public Sub StartSetsCaptionsTablesAndSavedPort()
        ' The port saved before the test is read here and restored in Finally, so later tests and
        ' runs find the same setting.
        Dim saved = StartMain()
        Try
            StorePort(4)
            Dim main = Forms.frmMain
            main.Show()
            Assert.Equal(VM82PA1.My.Resources.str16, main.Text)
            Assert.Equal(VM82PA1.My.Resources.str21, main.cmdStore.Text)
            Assert.Equal(VM82PA1.My.Resources.strMenuSetup, main.mnuSetup.Text)
            Assert.Equal("mm/s", VM82PA1.astDenomination(2))
            Assert.Equal("EQ P-P", VM82PA1.astIDMode(3, 2))
            Assert.Equal("0.01", VM82PA1.astLvlRange(3, 2, 0))
            Assert.Equal("3Hz ～ 500Hz", VM82PA1.astFreqRange(3, 1))
            Assert.Equal(4S, VM82PA1.iSetPort)
            main.Close()
        Finally
            StorePort(saved)
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Dim main = Forms.frmMain
        main.Show()
        ' Exit is expected to close and dispose the window, not merely hide it.
        main.cmdExit.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub SetupStoresTheChosenPort()
        Dim saved = StartMain()
        Try
            StorePort(3)
            ' OK updates iSetPort at once and also saves it, since a fresh start reads 3 back.
            Assert.Equal(3S, VM82PA1.iSetPort)
            Assert.Equal(3S, StartMain())

            Dim setup = Forms.frmSetup
            setup.Show()
            Assert.Equal(VM82PA1.My.Resources.strFormSetup, setup.Text)
            ' COM9 is only added and selected; Cancel must leave both the value in memory and the
            ' saved one at 3.
            setup.ComboBox_selectPort.Items.Add("COM9")
            setup.ComboBox_selectPort.SelectedIndex = 0
            VM82PA1.iSetPort = 3
            setup.cmdCancel.PerformClick()
            Assert.Equal(3S, VM82PA1.iSetPort)
            Assert.Equal(3S, StartMain())

            Forms.frmSetup.Show()
            ' Pressing OK on the reopened dialog without choosing a port is expected to store -1,
            ' in memory and in the saved setting alike.
            Forms.frmSetup.cmdOK.PerformClick()
            Assert.Equal(-1S, VM82PA1.iSetPort)
            Assert.Equal(-1S, StartMain())
        Finally
            StorePort(saved)
        End Try
    End Sub

    <Fact>
    Public Sub VersionShowsNameVersionAndCopyright()
        Dim version = Forms.frmVersion
        version.Show()
        Assert.Equal(VM82PA1.My.Resources.strProductName, version.lblCorpName.Text)
        Assert.Equal("Version 1.0", version.lblInformation.Text)
        Assert.Equal("Copyright (C) 2007", version.lblCopyright.Text)
        version.Close()
    End Sub

    <Fact>
    Public Sub RecordBecomesRow()
        Dim store = ShowStoreWithRows(Record, "002 2005/03/01 08:05 450 00   0 0 2")
        Dim row = store.lsvData.Items(0)
        ' The data number is padded on the left to eight characters.
        Assert.Equal("     001", row.Text)
        ' The month number becomes its three-letter name, and the remaining fields give unit, ID
        ' mode, frequency range and the over mark.
        Assert.Equal({"2005/Feb/22 10:30", "12.3", "mm/s", "EQ PEAK", "3Hz ～ 1kHz", "OVER"}, Cells(row))
        row = store.lsvData.Items(1)
        Assert.Equal({"2005/Mar/01 08:05", "450", "G", "RMS", "1Hz ～ 100Hz", "-"}, Cells(row))
        ' Rows are cleared before Close because closing with rows asks a question first, and the
        ' test sets up no answer for it.
        store.lsvData.Items.Clear()
        store.Close()
    End Sub

    <Fact>
    Public Sub ClearAndCloseAskFirst()
        Dim store = ShowStoreWithRows(Record)
        ' The button is enabled directly so that PerformClick acts; the test then expects a
        ' completed clear to disable it again.
        store.cmdClear.Enabled = True
        ' The answers are used in order: Cancel for the first Clear, OK for the second, Cancel for
        ' the first Close and OK for the second.
        Using answers As New MsgBoxAnswer(DialogResult.Cancel, DialogResult.OK, DialogResult.Cancel, DialogResult.OK)
            store.cmdClear.PerformClick()
            Assert.Equal(1, store.lsvData.Items.Count)
            store.cmdClear.PerformClick()
            Assert.Equal(0, store.lsvData.Items.Count)
            Assert.False(store.cmdClear.Enabled)

            VM82PA1.SetStoreData(Record)
            store.Close()
            Assert.True(store.Visible)
            Assert.Equal(1, store.lsvData.Items.Count)
            store.Close()
            Assert.True(store.IsDisposed)
            Assert.Equal({"Question", "Question", "Question", "Question"}, answers.Titles)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesCsv()
        Dim store = ShowStoreWithRows(Record)
        Dim path = System.IO.Path.GetTempFileName()
        Try
            ' A return of 0 means success; the file holds a title line, a header line and one
            ' quoted line for each row.
            Assert.Equal(0S, VM82PA1.StoreFileSave(path))
            Assert.Equal({"""Stored Data""",
                          """Data No."",""Date/Time"",""Level"",""Unit"",""ID Mode"",""Frequency Range"",""Over""",
                          """001"",""2005/Feb/22 10:30"",""12.3"",""mm/s"",""EQ PEAK"",""3Hz ～ 1kHz"",""OVER"""},
                         System.IO.File.ReadAllLines(path))
            Using answers As New MsgBoxAnswer(DialogResult.OK)
                ' A path inside a folder that does not exist makes the save return -1 after one
                ' box titled Warning.
                Assert.Equal(-1S, VM82PA1.StoreFileSave(path & ".missing/data.csv"))
                Assert.Equal({"Warning"}, answers.Titles)
            End Using
        Finally
            System.IO.File.Delete(path)
            store.lsvData.Items.Clear()
            store.Close()
        End Try
    End Sub

End Class
