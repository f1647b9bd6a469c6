' Main window of the program. On load it quits if another copy of the same process is running,
' sets captions from resources and fills the shared lookup tables for measurement modes, units,
' detection types, level ranges and frequency ranges. It then reads the saved serial port number
' from the current user's registry and sets the save path to the user profile folder. Buttons and
' menu items open the store, setup and version dialogs modally. The setup dialog writes the port
' to iSetPort and to the same registry value, so a port chosen there is read back on the next
' start.
Option Strict Off
Option Explicit On
Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdStore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStore.Click
        frmStore.ShowDialog()
    End Sub

	''' <summary>
	''' The duplicate check runs first, so a second copy ends before touching anything. UBound
	''' greater than 0 means at least two processes share this name: an array of length 2 gives
	''' UBound 1, and End runs. The port value is read with a default of 1. If the key itself is
	''' missing, GetValue yields Nothing and If supplies 1. The stored value is a string, which
	''' CShort converts.
	''' </summary>
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		'プロセスの重複起動のチェック
		If (UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0) Then
			End
		End If

		'言語の初期化（Language initialize）
		Me.Text = My.Resources.str16
		mnuHelp.Text = My.Resources.str17
		mnuVersion.Text = My.Resources.strMenuVersionInfo
		lblTitle.Text = My.Resources.str19
		cmdStore.Text = My.Resources.str21
		cmdExit.Text = My.Resources.str22
		mnuSetup.Text = My.Resources.strMenuSetup

		'------------------------------------------------------------------------------*/
        '			各モードの表示定数の初期化
        '------------------------------------------------------------------------------*/
        astMMode(0) = "ACC1(G)"
        ' All tables below use the same mode index: 0 ACC1, 1 ACC2, 2 VEL, 3 DISP. astDenomination
        ' holds the unit for each index, so index 2 gives "mm/s".
        astMMode(1) = "ACC2(m/s^2)"
        astMMode(2) = "VEL(mm/s)"
        astMMode(3) = "DISP(mm)"
        astDenomination(0) = "G"
        astDenomination(1) = "m/s^2"
        astDenomination(2) = "mm/s"
        astDenomination(3) = "mm"

        ' An empty string marks a slot with no choice, so only DISP (index 3) offers a third
        ' entry.
        astIDMode(0, 0) = "RMS"
        astIDMode(0, 1) = "EQ PEAK"
        astIDMode(0, 2) = ""
        astIDMode(1, 0) = "RMS"
        astIDMode(1, 1) = "EQ PEAK"
        astIDMode(1, 2) = ""
        astIDMode(2, 0) = "RMS"
        astIDMode(2, 1) = "EQ PEAK"
        astIDMode(2, 2) = ""
        astIDMode(3, 0) = "RMS"
        astIDMode(3, 1) = "EQ PEAK"
        astIDMode(3, 2) = "EQ P-P"

        '------------------------------------------------------------------------------*/
        '			測定レベルレンジテーブルの設定
        '------------------------------------------------------------------------------*/
        astLvlRange(0, 0, 0) = "1"
        ' Along the last index each entry is ten times the one before it. Each step along the
        ' middle index divides the row by ten: (0,0,*) runs 1 to 1000, (0,1,*) 0.1 to 100 and
        ' (0,2,*) 0.01 to 10. ACC2 rows are ten times the ACC1 rows, and DISP repeats ACC1.
        astLvlRange(0, 0, 1) = "10"
        astLvlRange(0, 0, 2) = "100"
        astLvlRange(0, 0, 3) = "1000"
        astLvlRange(0, 1, 0) = "0.1"
        astLvlRange(0, 1, 1) = "1"
        astLvlRange(0, 1, 2) = "10"
        astLvlRange(0, 1, 3) = "100"
        astLvlRange(0, 2, 0) = "0.01"
        astLvlRange(0, 2, 1) = "0.1"
        astLvlRange(0, 2, 2) = "1"
        astLvlRange(0, 2, 3) = "10"
        astLvlRange(1, 0, 0) = "10"
        astLvlRange(1, 0, 1) = "100"
        astLvlRange(1, 0, 2) = "1000"
        astLvlRange(1, 0, 3) = "10000"
        astLvlRange(1, 1, 0) = "1"
        astLvlRange(1, 1, 1) = "10"
        astLvlRange(1, 1, 2) = "100"
        astLvlRange(1, 1, 3) = "1000"
        astLvlRange(1, 2, 0) = "0.1"
        astLvlRange(1, 2, 1) = "1"
        astLvlRange(1, 2, 2) = "10"
        astLvlRange(1, 2, 3) = "100"
        ' VEL has only three ranges per row, and the empty fourth entry marks the slot that has no
        ' range.
        astLvlRange(2, 0, 0) = "100"
        astLvlRange(2, 0, 1) = "1000"
        astLvlRange(2, 0, 2) = "10000"
        astLvlRange(2, 0, 3) = ""
        astLvlRange(2, 1, 0) = "10"
        astLvlRange(2, 1, 1) = "100"
        astLvlRange(2, 1, 2) = "1000"
        astLvlRange(2, 1, 3) = ""
        astLvlRange(2, 2, 0) = "1"
        astLvlRange(2, 2, 1) = "10"
        astLvlRange(2, 2, 2) = "100"
        astLvlRange(2, 2, 3) = ""
        astLvlRange(3, 0, 0) = "1"
        astLvlRange(3, 0, 1) = "10"
        astLvlRange(3, 0, 2) = "100"
        astLvlRange(3, 0, 3) = "1000"
        astLvlRange(3, 1, 0) = "0.1"
        astLvlRange(3, 1, 1) = "1"
        astLvlRange(3, 1, 2) = "10"
        astLvlRange(3, 1, 3) = "100"
        astLvlRange(3, 2, 0) = "0.01"
        astLvlRange(3, 2, 1) = "0.1"
        astLvlRange(3, 2, 2) = "1"
        astLvlRange(3, 2, 3) = "10"

        '------------------------------------------------------------------------------*/
        '			測定周波数テーブルの設定
        '------------------------------------------------------------------------------*/
        '測定モード：ACC 1
        astFreqRange(0, 0) = "3Hz ～ 1kHz"
        ' astFreqRange(mode, k) holds band text for each mode, and ACC1 and ACC2 share the same
        ' four bands.
        astFreqRange(0, 1) = "3Hz ～ 5kHz"
        astFreqRange(0, 2) = "1Hz ～ 100Hz"
        astFreqRange(0, 3) = "3Hz ～ 20kHz"

        '測定モード：ACC 2
        astFreqRange(1, 0) = "3Hz ～ 1kHz"
        astFreqRange(1, 1) = "3Hz ～ 5kHz"
        astFreqRange(1, 2) = "1Hz ～ 100Hz"
        astFreqRange(1, 3) = "3Hz ～ 20kHz"

        '測定モード：VEL
        astFreqRange(2, 0) = "10Hz ～ 1kHz"
        astFreqRange(2, 1) = "3Hz ～ 1kHz"
        ' VEL and DISP offer only two bands, so entries 2 and 3 stay empty.
        astFreqRange(2, 2) = ""
        astFreqRange(2, 3) = ""

        '測定モード：DISP
        astFreqRange(3, 0) = "10Hz ～ 500Hz"
        astFreqRange(3, 1) = "3Hz ～ 500Hz"
        astFreqRange(3, 2) = ""
        astFreqRange(3, 3) = ""

		'ポート番号の初期化
		iSetPort = CShort(If(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\DRAMEZA\VM-82A DataTransfer", "PORT", 1), 1))
		'保存パスの初期化
		stSavePath = Environ("USERPROFILE")
	End Sub

    ''' <summary>
    ''' When the dialog closes, iSetPort holds the new port if OK was pressed and is unchanged if it
    ''' was cancelled.
    ''' </summary>
    Sub mnuSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetup.Click

        'ダイアログを表示
        frmSetup.ShowDialog()
    End Sub

	Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click

		frmVersion.ShowDialog()
	End Sub

End Class
