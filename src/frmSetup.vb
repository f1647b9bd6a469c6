'------------------------------------------------------------------------------
'	設定用フォーム
'------------------------------------------------------------------------------

Public Class frmSetup

	'キャンセルボタン
	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		' Closing here writes nothing, so iSetPort and the registry value keep their previous
		' port.
		Me.Close()
	End Sub

	'OKボタン
	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

		'ポート番号反映
		iSetPort = PortNameToNum(ComboBox_selectPort.SelectedItem)
		'レジストリ書き込み
		My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\DRAMEZA\VM-82A DataTransfer", "PORT", CStr(iSetPort))
		'終了
		Me.Close()
	End Sub

	''' <summary>
	''' The list is filled before the selection loop runs, because that loop searches the items just
	''' added.
	''' </summary>
	Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim i As Integer
		Dim stResult As String

		'言語の初期化（Language initialize）
		Me.Text = My.Resources.strFormSetup
		frmPort.Text = My.Resources.str129
		cmdOK.Text = My.Resources.str134
		cmdCancel.Text = My.Resources.str135
		'ポート番号のコンボボックス設定
		ComboBox_selectPort.Items.Clear()
		For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
			' Only names whose first three characters are exactly "COM" pass this case-sensitive
			' compare, so "COM3" is listed and "com3" is not.
			If (String.Compare(Mid(My.Computer.Ports.SerialPortNames(i), 1, 3), "COM") = 0) Then
				ComboBox_selectPort.Items.Add(My.Computer.Ports.SerialPortNames(i))
			End If
		Next
		'現在のポート番号の設定
		For Each stResult In ComboBox_selectPort.Items
			' If no listed name matches PortNumToName(iSetPort), no item is selected.
			If (String.Compare(stResult, PortNumToName(iSetPort)) = 0) Then
				ComboBox_selectPort.SelectedItem = stResult
			End If
		Next

	End Sub
End Class
