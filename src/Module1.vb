Imports Microsoft.VisualBasic.Compatibility

Module Module1

	'/*=========================================================================*/
	' Module public
	'/*-------------------------------------------------------------------------*/
	Public iFormLoad As Short					' Form_Load 回数（Single Instance Checker用)
	Public iMMode As Short						' Mode Number
	Public iIDMode As Short						' ID Mode Number
	Public iFreqRange As Short					' Frequency Range Number
	Public iLvlRange As Short					' Level Range Number
	Public iSensi As Short						' Sensitivity Range Number
	Public iOrgSensi As Short					' Original Sensitivity Range Number
	Public stSavePath As String 				' 保存ファイルパス
	Public iFlgSaveCancel As Short				' 保存中止フラグ
	''' <summary>
	''' ComProcess sets this to -1 when it starts; a value of 0 seen while it runs (it pumps events
	''' through DoEvents) is treated as a stop request once a reply line has arrived, and also adds
	''' a 4-second wait after the port is closed.
	''' </summary>
	Public iFlgComCancel As Short				' 通信中止フラグ
	Public iDispMode As Short					' DORコマンドデータ表示モード
	''' <summary>
	''' Serial port number used by ComProcess; a negative value makes it report a communication
	''' error without trying to open the port.
	''' </summary>
	Public iSetPort As Short					' Setting Port
	Public astMMode(3) As String				' Mode 文字列
	Public astDenomination(3) As String			' Denomination 文字列
	''' <summary>
	''' As SetStoreData reads it, the first index is the denomination code of a stored record and
	''' the second is the ID mode code; astFreqRange is indexed the same way with the frequency
	''' range code.
	''' </summary>
	Public astIDMode(3, 2) As String			' ID Mode 文字列
	Public astLvlRange(3, 2, 3) As String		' Level Range 文字列	[機種, ID_MODE, RANGE]
	Public astFreqRange(3, 3) As String			' Frequency Range 文字列

	''' <summary>
	''' The progress bar gets the range 0 to 1, so it shows empty before the clear and full after
	''' it, with no steps in between.
	''' </summary>
	Public Sub ClearListView(ByRef lsvData As System.Windows.Forms.ListView, ByRef prbClear As System.Windows.Forms.ProgressBar)
		'----------------------------------------------------------------------------
		'  機能      : ListView のクリア
		'  返り値    : なし
		'  機能説明  :
		'
		'  備考      : プログレスバー付き
		'
		'  更新履歴  : 1.00    2005.05.20
		'----------------------------------------------------------------------------

		' ListView 消去
		With prbClear
			.Minimum = 0
			.Maximum = 1
			.Value = 0
		End With
		lsvData.Items.Clear()
		prbClear.Value = 1

	End Sub
	Public Function PortNumToName(ByVal portNum As Integer) As String
		' The D format writes the number without padding, so 3 gives "COM3".
		Return String.Format("COM{0:D}", portNum)
	End Function
	''' <summary>
	''' Reverses PortNumToName: "COM12" gives 12, while a name without the COM prefix, an empty or
	''' non-numeric suffix, a value outside the Short range or a null name all give -1, because
	''' every exception is swallowed.
	''' </summary>
	Public Function PortNameToNum(ByVal portName As String) As Integer
		Dim retNum As Integer = -1
		Try
			If portName.StartsWith("COM") = True Then
				retNum = Short.Parse(portName.Remove(0, 3))
			End If
		Catch ex As Exception
		End Try
		Return retNum
	End Function
    ''' <summary>
    ''' Runs one serial exchange as a polled state machine: steps 0 and 1 send ENQ and wait for the
    ''' ACK READY line, step 2 sends the command, step 3 reads reply lines one character at a time,
    ''' step 4 sends ACK to ask for the next DOR record, and steps 5 and 6 send a closing ENQ and
    ''' read its reply. Every wait arms a 5000 ms deadline; timeouts, failed handshakes and cut
    ''' records share iErrCnt, so after one retry a further failure ends with result 1.
    ''' </summary>
    Public Function ComProcess(ByVal iComMode As Short) As Short
        '----------------------------------------------------------------------------
        '  機能      : 通信を行う
        '  返り値    :  0-----正常
        '            :  1-----異常
        '              2-----データ受信完了、通信中止
        '
        '  機能説明  :
        '  備考      :
        '
        '  更新履歴  : 1.00    2005.02.22
        '            : 1.10    2005.09.20  5000ms到達まで無限ループ、
        '                                  切り離し処理
        '----------------------------------------------------------------------------
        '* 通信宣言 *
        ' 通信タイムアウト回数
        Const MAX_TIMEOUT_CNT As Short = 1
        '-------------------------------------------------------------------------
        Dim objCom As CommNet
        Dim stSend, stRecv, stHead, stAck As String
        Dim iProcStep, iByteRead, iCnt, iRetNum As Short
        Dim iCnt2 As Short
        Dim iTimeOutCnt As Short                'エラー許容数
        ' Absolute TickCount deadline for the current wait; 0 means no deadline is armed, and the
        ' check at the end of the loop relies on that.
        Dim iTimeLimit As Integer
        ' Only changes the closing handshake; it alternates so that ENQ is resent once before the
        ' exchange ends.
        Dim iReadFlg As Short
        Dim iErrCnt As Short            'エラー回数のカウント変数
        Dim iRetryFlg As Short          '再受信フラグ
        '-------------------------------------------------------------------------
        Dim tWaitDirect As Short

        '* 通信定数設定 *
        'ウエイト時間				'*
        tWaitDirect = 5000

        iTimeOutCnt = MAX_TIMEOUT_CNT
        ' The expected handshake line is 8 characters long and is matched from its end against the
        ' received line.
        stAck = Chr(6) & "READY" & vbCrLf
        iRetNum = 0
        ComProcess = 0
        '通信中止フラグ初期化
        iFlgComCancel = -1
        stRecv = String.Empty

        '通信ポート設定
        objCom = New VM82PA1.CommNet
        ' Only the port number comes from module state; the line settings and the 2048-byte
        ' buffers are fixed here.
        With objCom
            .CommPort = iSetPort
            .BaudRate = cbr4800
            .ByteSize = cbr8bit
            .FlowControls = cfcRtsCts
            .StopBits = cbr2bit
            .Parity = cbrNone
            .ReceiveBuffSize = 2048
            .SendBuffSize = 2048
            .ReceiveNotifySize = 1024
        End With
        '20071005 通信ポート開けない時の動作

        'オープンしていない、かつポートNoが設定されていない、
        'コマンドポートのオープンが失敗した場合のエラー処理
        If objCom.IsOpen = False AndAlso (iSetPort < 0 OrElse objCom.OpenComm() < 0) Then
            ' Reached when iSetPort is negative or OpenComm returns a negative value; because of
            ' OrElse, OpenComm is never called for a negative port.
            MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
            ComProcess = 1
            Exit Function
        Else
            objCom.SetReadTimeOut(tWaitDirect)
            objCom.SetWriteTimeOut(tWaitDirect)
        End If
        '* 初期化 *
        iProcStep = 0
        stHead = ""
        iErrCnt = 0
        iReadFlg = 1
        ' Each pass performs at most one step and asks ReadComm for a single character, so
        ' DoEvents runs often enough to keep the form responsive.
        While (True)
            '他のイベントを処理
            System.Windows.Forms.Application.DoEvents()
            Select Case iProcStep

                ' Step 0 opens the exchange and step 5 sends the same ENQ to close it; the
                ' following step records which case applies.
                Case 0, 5                       'イニシャルコマンド送信 ENQ

                    stSend = Chr(5)
                    If objCom.WriteComm(stSend, 1) < 0 Then
                        MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                        ComProcess = 1     '通信エラー
                        Exit While
                    End If
                    '次のステップに移行
                    If iProcStep = 0 Then
                        iProcStep = 1
                    Else
                        iProcStep = 6
                    End If
                    'TimeOut設定
                    iTimeLimit = System.Environment.TickCount + tWaitDirect
                Case 1, 6           'Ack受信
                    ' Characters collect in stHead until LF arrives, so the whole reply line is
                    ' checked at once.
                    iByteRead = objCom.ReadComm(stRecv, 1)
                    If iByteRead > 0 Then
                        stHead = stHead & stRecv
                        If stRecv = Chr(10) Then
                            If iFlgComCancel = 0 And ComProcess <> 2 Then
                                '中止指示が入った場合の処理
                                ComProcess = 2                      'データだけ受信しました
                                If iComMode = 3 Then            'DOFコマンドは全てCAN送信
                                    iReadFlg = 0
                                    iProcStep = 5
                                Else
                                    Exit While
                                End If
                            End If
                            'TimeOut取り消し
                            iTimeLimit = 0
                            ' Compares the last eight characters one at a time from the end: iCnt
                            ' = 1 compares the LF of both strings and iCnt = 8 compares the
                            ' leading ACK, so extra characters before that tail are ignored and
                            ' any difference counts as a failed handshake.
                            iCnt = 1
                            Do
                                'Acknowledgeが帰って来ているかのチェック
                                If (Mid(Right(stHead, iCnt), 1, 1) <> Mid(Right(stAck, iCnt), 1, 1)) Then
                                    'iProcStepのTime Out時は最初のコマンドを送る
                                    If iProcStep = 1 Then
                                        iProcStep = 0
                                    ElseIf iReadFlg Then
                                        '次のステップに移る
                                        iProcStep = 5
                                    End If

                                    ' In the closing handshake a first mismatch counts an error,
                                    ' moves back to step 5 and clears the flag so ENQ is resent; a
                                    ' second mismatch only sets the flag again, leaves the step at
                                    ' 6 and so ends the exchange below.
                                    If iReadFlg Then
                                        'カウンタチェック
                                        iErrCnt = iErrCnt + 1
                                        If iProcStep = 5 Then iReadFlg = 0
                                    Else
                                        iReadFlg = 1
                                    End If
                                    If iErrCnt > iTimeOutCnt Then
                                        MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                                        ComProcess = 1      '通信エラー
                                    End If
                                    Exit Do
                                Else
                                    iCnt = iCnt + 1
                                End If
                            Loop While iCnt <= 8
                            stHead = ""
                            iCnt2 = 0

                            ' Any nonzero result, including 2 from a stop request, ends the
                            ' exchange here before the step advances.
                            If ComProcess <> 0 Then Exit While

                            '次のステップに移行
                            If iProcStep = 1 Then
                                iProcStep = 2
                            ElseIf iProcStep = 6 Then
                                If iRetNum = 2 Then MsgBox(My.Resources.stItemErrMsg, MsgBoxStyle.Critical, "Warning")
                                Exit While
                            End If
                            'TimeOut設定
                            iTimeLimit = System.Environment.TickCount + tWaitDirect
                        End If
                    ElseIf iByteRead < 0 Then
                        MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                        ComProcess = 1      '通信エラー
                        Exit While
                    End If
                Case 2                  'データ要求コマンド送信
                    stSend = GetCommandString(iComMode) & vbCrLf
                    If objCom.WriteComm(stSend, Len(stSend)) < 0 Then
                        MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                        ComProcess = 1      '通信エラー
                        Exit While
                    End If
                    ' Modes 4 and above (NUL and MCL) expect no reply, so the exchange ends right
                    ' after the command with no closing handshake.
                    If iComMode >= 4 Then
                        Exit While
                    Else
                        '次のステップに移行
                        iProcStep = 3
                        'TimeOut設定
                        iTimeLimit = System.Environment.TickCount + tWaitDirect
                    End If

                Case 3                  '通信データ受信、待ち
                    iByteRead = objCom.ReadComm(stRecv, 1)
                    If iByteRead > 0 Then
                        stHead = stHead & stRecv
                        iCnt2 = iCnt2 + 1
                        '最後の文字 (Lf) 受信で終了
                        If stRecv = Chr(10) Then
                            If iFlgComCancel = 0 And ComProcess <> 2 Then
                                '中止指示が入った場合の処理
                                ComProcess = 2              'データだけ受信しました
                                ' During DOF a stop still sends one more ENQ in step 5; once its
                                ' reply line arrives, the nonzero result ends the exchange at the
                                ' check after the handshake comparison.
                                If iComMode = 3 Then        'DOFコマンドは全てCAN送信
                                    iReadFlg = 0
                                    iProcStep = 5
                                Else
                                    Exit While
                                End If
                            End If
                            'TimeOut取り消し
                            iTimeLimit = 0
                            '複数レシーブフラグ開放
                            iRetryFlg = 0
                            Select Case iComMode
                                Case 0          ' DOR（読み込み）
                                    ' iCnt2 counts every character up to and including LF; only
                                    ' lines of 37, 38 or 3 characters are accepted, so a
                                    ' 20-character line is treated as cut off and restarts the
                                    ' exchange from step 0.
                                    If iCnt2 = 37 Or iCnt2 = 38 Or iCnt2 = 3 Then
                                        If Left(stHead, 1) <> Chr(4) Then
                                            If SetStoreData(stHead) <> 0 Then Exit While
                                        End If
                                        'DORデータ分割受信状態
                                        If Left(Right(stHead, 3), 1) <> Chr(4) Then     'EOT 受信で終了
                                            iProcStep = 4   'ACKを送信してもう一回受信
                                            iTimeLimit = System.Environment.TickCount + tWaitDirect
                                        Else
                                            Exit While   'EOTが見つかったので終了
                                        End If
                                    Else
                                        'データが途中で切れたので、もう一回通信
                                        iRetryFlg = -1
                                    End If
                                Case 1          ' STS（ステータス）
                                    iRetryFlg = 0
                                Case 2          ' DOD（表示）
                                    iRetryFlg = 0
                                Case 3          ' DOF（消去）
                                    iRetryFlg = 0
                            End Select

                            '返送レシーブデータのチェック
                            If iRetryFlg = -1 Then
                                ' Uses the same counter as timeouts, so if one error has already
                                ' been counted, a second cut record ends with result 1.
                                If iErrCnt = iTimeOutCnt Then
                                    MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                                    ComProcess = 1     '通信エラー
                                    Exit While
                                End If
                                '次のステップに移行
                                iProcStep = 0
                                iErrCnt = iErrCnt + 1
                            End If
                            'データソースのクリア
                            stHead = ""
                            iCnt2 = 0
                        End If
                    ElseIf iByteRead < 0 Then
                        MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                        ComProcess = 1      '通信エラー
                        Exit While
                    End If
                Case 4      'ACKを送信
                    stSend = Chr(6)
                    If objCom.WriteComm(stSend, 1) < 0 Then
                        MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                        ComProcess = 1     '通信エラー
                        Exit While
                    End If
                    '次のステップに移行
                    iProcStep = 3
                    'TimeOut設定
                    iTimeLimit = System.Environment.TickCount + tWaitDirect
            End Select

            '通信データのチェック
            If (iTimeLimit < System.Environment.TickCount) And (iTimeLimit <> 0) Then
                ' Runs after every step and skips a deadline of 0; the first expiry restarts from
                ' step 0 and counts one error, and a later expiry with iErrCnt = 1 ends with
                ' result 1.
                If iErrCnt = iTimeOutCnt Then
                    MsgBox(My.Resources.stCommErrMsg, MsgBoxStyle.Critical, "Warning")
                    ComProcess = 1     '通信エラー
                    Exit While
                Else
                    'データリセット
                    iProcStep = 0
                    stHead = ""
                    '再送リトライ
                    iErrCnt = iErrCnt + 1
                End If
            End If
        End While

        ' Every exit from the loop passes through here, errors included; only the early return for
        ' an unopened port skips it.
        objCom.CloseComm()
        objCom.Dispose()


        ' DOFコマンドはCAN送信
        If iFlgComCancel = 0 Then
            ' The 4-second wait runs on the calling thread, so the form does not respond until it
            ' ends.
            Cursor.Current = Cursors.WaitCursor
            System.Threading.Thread.Sleep(4000)
            Cursor.Current = Cursors.Default
        End If
    End Function
    ''' <summary>
    ''' Maps a mode number to the command text; 0 to 2 are the queries ending in "?", 3 is DOF, 9 is
    ''' MCL, and 4 to 8 as well as any unknown number give NUL. ComProcess appends CR LF.
    ''' </summary>
    Public Function GetCommandString(ByVal iComMode As Short) As String
        '----------------------------------------------------------------------------
        '  機能      : コマンドストリングの取得
        '  返り値    : コマンド文字列
        '  機能説明  :
        '
        '  備考      :
        '
        '  更新履歴  : 1.00    2005.02.22
        '----------------------------------------------------------------------------
        Select Case iComMode
            Case 0  'DORコマンド
                GetCommandString = "DOR?"
            Case 1  'STSコマンド
                GetCommandString = "STS?"
            Case 2  'DODコマンド
                GetCommandString = "DOD?"
            Case 3  'DOFコマンド
                GetCommandString = "DOF"
            Case 4  'NULコマンド
                GetCommandString = "NUL"
            Case 5  'NULコマンド
                GetCommandString = "NUL"
            Case 6  'NULコマンド
                GetCommandString = "NUL"
            Case 7  'NULコマンド
                GetCommandString = "NUL"
            Case 8  'NULコマンド
                GetCommandString = "NUL"
            Case 9  'MCLコマンド
                GetCommandString = "MCL"
            Case Else
                GetCommandString = "NUL"
        End Select
    End Function

    ''' <summary>
    ''' Reads one DOR record by fixed 1-based positions: number 1-3, date 5-20, level digits 22-24,
    ''' exponent 26-27, over flag 29, denomination 31, ID mode 33 and frequency range 35. It then
    ''' appends a row to frmStore.lsvData and overwrites the module field iFreqRange along the way.
    ''' </summary>
    Public Function SetStoreData(ByVal stData As String)
        '----------------------------------------------------------------------------
        '  機能      : 格納データから表示データを作成しセットする
        '  返り値    : 0
        '  機能説明  :
        '
        '  備考      :
        '
        '  更新履歴  : 1.00    2005.02.22
        '----------------------------------------------------------------------------
        Dim stDataNo, stDate, stLevel, stOver As String
        Dim iDenoIndex, iIDIndex As Short
        Dim iExp As Integer
        Dim dLevel As Double
        Dim objListItem As New System.Windows.Forms.ListViewItem

        ' 格納データから表示データ作成
        stDataNo = Left(stData, 3)
        stDate = Mid(stData, 5, 16)
        ' Outside the ja-JP culture the date text is reformatted with an abbreviated month name.
        If System.Globalization.CultureInfo.CurrentCulture.Name <> "ja-JP" Then
            stDate = VB6.Format(stDate, "yyyy/mmm/dd Hh:Nn")
        End If
        iDenoIndex = Val(Mid(stData, 31, 1))           '金種 1000.2000.5000.10000
        iIDIndex = Val(Mid(stData, 33, 1))         'ID Mode 0=!UV.1=UV.2=ALL
        iFreqRange = Val(Mid(stData, 35, 1))           'FrequencyRange TH
        dLevel = Val(Mid(stData, 22, 3))
        iExp = Val(Mid(stData, 26, 2))
        ' The level is the digits times ten to the exponent, so "125" with "-2" gives 1.25, shown
        ' as "1.25".
        dLevel = dLevel * (10 ^ iExp)
        stLevel = VB6.Format(dLevel, "####0.####")
        ' A whole level, such as 125 with exponent 00, comes out as "125." under the first
        ' pattern, so it is reformatted without the point.
        If Right(stLevel, 1) = "." Then stLevel = VB6.Format(dLevel, "####0")

        If Mid(stData, 29, 1) = "O" Then stOver = "OVER" Else stOver = "-"

        ' 格納データ表示
        SetStoreData = 0
        ' Errors are ignored from here on, so a code outside a string table's bounds (denomination
        ' 0 to 3) only skips that column; the row is added first and filled in afterwards.
        On Error Resume Next
        frmStore.lsvData.Items.Add(objListItem)

        ' The number is prefixed with five spaces; StoreFileSave gets it back with Val.
        objListItem.Text = "     " & stDataNo
        objListItem.SubItems.Add(stDate)
        objListItem.SubItems.Add(stLevel)
        objListItem.SubItems.Add(astDenomination(iDenoIndex))
        objListItem.SubItems.Add(astIDMode(iDenoIndex, iIDIndex))
        objListItem.SubItems.Add(astFreqRange(iDenoIndex, iFreqRange))
        objListItem.SubItems.Add(stOver)

    End Function

    ''' <summary>
    ''' Writes the rows of frmStore.lsvData to stFileName as quoted, comma-separated lines after two
    ''' header lines, showing progress in prbClear while the status bar is hidden. It returns -1
    ''' only when opening or closing the file fails; a failed line write ends the loop early and
    ''' leaves the result unchanged.
    ''' </summary>
    Public Function StoreFileSave(ByRef stFileName As String) As Short
        '----------------------------------------------------------------------------
        '  機能      : 保存ファイル作成、保存
        '  返り値    :  0-----正常終了
        '            : -1-----異常終了
        '  機能説明  :
        '
        '  備考      :
        '
        '  更新履歴  : 1.00    2005.02.22
        '           : 1.10    2005.07.28
        '                     '保存中止フラグ初期化の判断追加
        '           : 1.20    2005.09.20
        '                     '保存ファイルのヘッダーに、選択モード情報を挿入
        '           : 1.30    2006.01.15
        '             1.3.1   プログレスバーの有効/無効修正
        '----------------------------------------------------------------------------
        Dim stNumber, stData, stDataNo As String
        Dim iLineIO As Integer
        Dim iLineNo, iReturn As Short
        Dim objListItem As System.Windows.Forms.ListViewItem

        iReturn = 0
        '保存処理開始（何も動かないと見えないので）
        With frmStore
            .stbSCI.Visible = False
            .prbClear.Minimum = 0
            ' One progress step per list row; the bar is visible only while saving.
            .prbClear.Maximum = .lsvData.Items.Count
            .prbClear.Value = 0
            .prbClear.Visible = True
        End With

        '保存ファイル作成
        iLineIO = FreeFile()
        Try
            FileOpen(iLineIO, stFileName, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Catch er As Exception
            MsgBox(er.Message, MsgBoxStyle.Critical, "Warning")
            frmStore.prbClear.Visible = False
            frmStore.stbSCI.Visible = True
            StoreFileSave = -1
            Exit Function
        End Try
        ' データセーブ
        iLineNo = 0

        Do While True
            '他のイベントを処理
            System.Windows.Forms.Application.DoEvents()
            ' An empty list ends the loop before the header is written, which leaves an empty
            ' file.
            If iLineNo >= frmStore.lsvData.Items.Count Then Exit Do
            ' Here -1 means stop, the opposite of iFlgComCancel, and nothing in this function
            ' resets it.
            If iFlgSaveCancel = -1 Then Exit Do

            ' ヘッダー出力
            If iLineNo = 0 Then
                stData = """" & My.Resources.stHeadDOR & """"
                PrintLine(iLineIO, stData)

                stData = """" & My.Resources.stHeadDataNo & ""","
                stData = stData & """" & My.Resources.stHeadDate & ""","
                stData = stData & """" & My.Resources.stHeadMLvl & ""","
                stData = stData & """" & My.Resources.stHeadDeno & ""","
                stData = stData & """" & My.Resources.stHeadIDMode & ""","
                stData = stData & """" & My.Resources.stHeadFRange & ""","
                stData = stData & """" & My.Resources.stHeadOver & """"

                PrintLine(iLineIO, stData)
            End If
            ' データ出力
            objListItem = frmStore.lsvData.Items.Item(iLineNo)
            ' Val drops the leading spaces added by SetStoreData and the result is padded to three
            ' digits, so "     7" becomes "007".
            stNumber = Val(objListItem.Text)
            stDataNo = (VB6.Format(stNumber, "000"))

            stData = """" & stDataNo & ""","
            ' Subitems 1 to 6 hold the date, level, denomination, ID mode, frequency range and
            ' over flag, in the order SetStoreData adds them.
            stData = stData & """" & objListItem.SubItems.Item(1).Text & ""","
            stData = stData & """" & objListItem.SubItems.Item(2).Text & ""","
            stData = stData & """" & objListItem.SubItems.Item(3).Text & ""","
            stData = stData & """" & objListItem.SubItems.Item(4).Text & ""","
            stData = stData & """" & objListItem.SubItems.Item(5).Text & ""","
            stData = stData & """" & objListItem.SubItems.Item(6).Text & """"
            Try
                PrintLine(iLineIO, stData)
            Catch er As Exception
                Exit Do
            End Try

            iLineNo = iLineNo + 1
            frmStore.prbClear.Value = frmStore.prbClear.Value + 1
        Loop

        ' ファイルクローズ
        Try
            FileClose(iLineIO)
        Catch er As Exception
            MsgBox(er.Message, MsgBoxStyle.Critical, "Warning")
            iReturn = -1
        End Try

        ' 正常終了なら
        If iReturn = 0 Then
            ' On success the bar is set to full even if a stop request ended the loop early.
            frmStore.prbClear.Value = frmStore.prbClear.Maximum
            frmStore.Refresh()
        End If

        With frmStore
            .prbClear.Visible = False
            .stbSCI.Visible = True
        End With

        StoreFileSave = iReturn

    End Function

End Module
