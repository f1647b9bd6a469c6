' Drives the lsvData list view and the unshown ComProcess routine from two buttons, and lets the
' user clear the list, save it through StoreFileSave or close the form. Load builds the seven
' columns, copies them into lsvDumy, loads every caption and message from resources and disables
' the controls; the first Activated enables them again through the shared flag iFormLoad. While
' ComProcess runs, the clicked button shows stCancel, and a second click on it only sets
' iFlgComCancel to 0. A non-empty status label marks the form as busy, which FormClosing checks,
' and changeData keeps Save enabled only while the list has rows.
Option Explicit On
Imports System.Windows.Forms
Friend Class frmStore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button captions are kept here so the click handlers can tell the idle caption from
    ''' stCancel and restore it afterwards.
    ''' </summary>
    Private stDOR, stMCL, stCancel As String
    Private stMsg1, stMsg2, stMsg3, stMsg4 As String
    '--------------------------------------------------------------------------------
    ' The width value of list view columns
    ' ﾘｽﾄﾋﾞｭｰの列の幅
    '--------------------------------------------------------------------------------
    Private Const defWithColumnDataNo As Integer = 108
    Private Const defWithColumnDate As Integer = 125
    Private Const defWithColumnMLvl As Integer = 84
    Private Const defWithColumnDeno As Integer = 52
    ''' <summary>
    ''' Derived widths: the ID column is 84 - 4 = 80 and the range column matches the date column at
    ''' 125, so the seven columns add up to 636.
    ''' </summary>
    Private Const defWithColumnIDMode As Integer = defWithColumnMLvl - 4
    Private Const defWithColumnFRange As Integer = defWithColumnDate
    Private Const defWithColumnOver As Integer = 62

    '-------------------------------------------------------------------------------

    Public Sub setEnableUi(ByVal enable As Boolean)

        ' Save is switched along with everything else, so after enabling, the caller must run
        ' changeData to match it to the row count again, as mnuSave_Click does.
        cmdDOR.Enabled = enable
        cmdMcl.Enabled = enable
        cmdClear.Enabled = enable
        cmdExit.Enabled = enable
        mnuSave.Enabled = enable
        mnuFile.Enabled = enable
        mnuVersion.Enabled = enable
        mnuHelp.Enabled = enable

        Me.Picture1.Enabled = enable

    End Sub


    '-------------------------------------------------------------------------------
    ' clicking the cmdClear button
    ' cmdClear(ｸﾘｱｰ)のイベント
    '-------------------------------------------------------------------------------
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim iAns As Short

        ' The same stMsg3 confirmation guards every path that empties the list: this button, the
        ' DOR button on a non-empty list and closing the form.
        iAns = MsgBox(stMsg3, MsgBoxStyle.OKCancel + MsgBoxStyle.Question, "Question")
        ' Cancel skips the clear but still refreshes the save menu below.
        If iAns = MsgBoxResult.Ok Then

            Me.Cursor = Cursors.WaitCursor

            ' The form is disabled and repainted before the clear, so the progress bar and stMsg2
            ' show while ClearListView runs and no click can slip in.
            Me.Enabled = False
            Me.prbClear.Visible = True
            Me.stbSCI.Visible = False
            Me.stbSCILabel.Text = stMsg2
            Me.lsvData.Visible = False
            Me.Refresh()

            ' ClearListView receives the progress bar and is expected to leave lsvData empty,
            ' which is why Clear is disabled afterwards.
            ClearListView(Me.lsvData, Me.prbClear)

            Me.stbSCILabel.Text = ""
            Me.stbSCI.Visible = True
            Me.prbClear.Visible = False
            Me.lsvData.Visible = True
            Me.Enabled = True

            Me.cmdClear.Enabled = False
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

        ' Called on every exit except a declined prompt, so the Save menu follows the row count.
        changeData()
    End Sub
    '-------------------------------------------------------------------------------
    ' clicking the cmdDOR button
    ' cmdDOR(ﾃﾞｰﾀｲﾝ ｵｱ ﾘｰﾄﾞﾛｲ)のイベント
    '-------------------------------------------------------------------------------
    Private Sub cmdDOR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDOR.Click
        ' The caption tells the two roles apart. The shown code only ever sets it to stDOR or
        ' stCancel.
        Select Case cmdDOR.Text
            Case stDOR
                ' Existing rows are cleared before a new run, but only after confirmation. An
                ' empty list skips the prompt and starts at once.
                If Me.lsvData.Items.Count > 0 Then
                    Dim iAns As Short
                    iAns = MsgBox(stMsg3, MsgBoxStyle.OKCancel + MsgBoxStyle.Question, "Question")
                    If iAns <> MsgBoxResult.Ok Then
                        ' Declining leaves the list and controls untouched and does not call
                        ' changeData.
                        Exit Sub
                    End If

                    Me.Cursor = Cursors.WaitCursor

                    Me.Enabled = False
                    Me.prbClear.Visible = True
                    Me.stbSCI.Visible = False
                    Me.stbSCILabel.Text = stMsg2
                    Me.lsvData.Visible = False
                    Me.Refresh()

                    ClearListView(Me.lsvData, Me.prbClear)

                    Me.stbSCILabel.Text = ""
                    Me.stbSCI.Visible = True
                    Me.prbClear.Visible = False
                    Me.lsvData.Visible = True
                    Me.Enabled = True

                    Me.Cursor = Cursors.Default

                End If

                ' The caption becomes stCancel so a click during ComProcess takes the Case Else
                ' branch. Picture1 is disabled here as well, unlike in the MCL handler.
                cmdDOR.Text = stCancel
                cmdMcl.Enabled = False
                cmdClear.Enabled = False
                cmdExit.Enabled = False
                mnuFile.Enabled = False
                mnuHelp.Enabled = False
                Picture1.Enabled = False
                Cursor = Cursors.AppStarting
                ' stMsg1 in the status label also makes FormClosing refuse to close until the
                ' label is emptied again.
                stbSCILabel.Text = stMsg1
                Me.Refresh()
                ' The DOR run calls ComProcess with 0, while the MCL button passes 9.
                ComProcess(0)

                stbSCILabel.Text = ""
                Me.Cursor = Cursors.Default
                cmdDOR.Text = stDOR
                cmdMcl.Enabled = True

                ' Clear is re-enabled only if the run left rows in the list. Otherwise it keeps
                ' the state set before the run.
                If Me.lsvData.Items.Count > 0 Then
                    cmdClear.Enabled = True
                End If

                cmdExit.Enabled = True
                mnuFile.Enabled = True
                mnuHelp.Enabled = True
                Me.Picture1.Enabled = True
            Case Else
                ' A click while the caption reads stCancel only resets the shared flag and changes
                ' none of the controls.
                iFlgComCancel = 0
        End Select
        changeData()
    End Sub
    '-------------------------------------------------------------------------------
    ' Click on cancel button
    ' cmdCancel(キャンセル)のクリック
    '-------------------------------------------------------------------------------
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------
    ' Click on button cmdMcl (run the ranking command) or cancel communication
    ' cmdMcl(全点ﾃｰﾀ ｵｱ ﾘｰﾄﾞﾛｸﾞ ﾌｫｰｶｽ/ｺﾒﾝﾄ ﾗﾝｷﾝｸﾞｺﾏﾝﾄﾞ実行)/通信ｷｬﾝｾﾙのｸﾘｯｸ
    '-------------------------------------------------------------------------------
    Private Sub cmdMcl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMcl.Click
        Dim iAns As Short

        ' This confirmation comes before the caption check, so even the cancel click must be
        ' confirmed first. Any answer but Cancel goes on.
        iAns = MsgBox(stMsg4, MsgBoxStyle.OKCancel + MsgBoxStyle.Question, "Question")
        ' Only Cancel stops here. OK goes on, both to start the run and to cancel one.
        If iAns = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Select Case cmdMcl.Text
            Case stMCL
                cmdMcl.Text = stCancel
                cmdDOR.Enabled = False
                cmdClear.Enabled = False
                cmdExit.Enabled = False
                mnuFile.Enabled = False
                mnuHelp.Enabled = False
                ' stMsg2 is shown, and the list is not cleared before this run, unlike the DOR
                ' path.
                stbSCILabel.Text = stMsg2

                Me.Cursor = Cursors.WaitCursor
                Me.Refresh()
                ' The argument 9 selects this button's command in ComProcess, against 0 for the
                ' DOR button.
                ComProcess(9)
                stbSCILabel.Text = ""
                Me.Cursor = Cursors.Default
                cmdMcl.Text = stMCL
                cmdDOR.Enabled = True
                ' Clear depends on the rows left after the run. An empty list keeps it disabled.
                If Me.lsvData.Items.Count > 0 Then
                    cmdClear.Enabled = True
                End If
                cmdExit.Enabled = True
                mnuFile.Enabled = True
                mnuHelp.Enabled = True
            Case Else
                iFlgComCancel = 0
        End Select

        changeData()
    End Sub

    '-------------------------------------------------------------------------------
    ' First activation occurs when
    ' 初めてアクティブになる時発生
    '-------------------------------------------------------------------------------
    Private Sub frmStore_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Load sets iFormLoad to -1 and the first activation resets it to 0, so the buttons are
        ' enabled once. Later activations, such as returning from a dialog, change nothing.
        If iFormLoad = -1 Then
            iFormLoad = 0

            cmdDOR.Enabled = True
            cmdMcl.Enabled = True
            If Me.lsvData.Items.Count > 0 Then
                cmdClear.Enabled = True
            End If

            cmdExit.Enabled = True
            mnuFile.Enabled = True
            mnuHelp.Enabled = True
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' form loading
    ' ﾌｫｰﾑｰロード
    '-------------------------------------------------------------------------------
    Private Sub frmStore_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim header As ColumnHeader

        ' Clearing first means the columns are built from scratch, whatever the designer added.
        Me.lsvData.Columns.Clear()

        lsvData.Columns.Add(My.Resources.str67, defWithColumnDataNo)	'"ﾃﾞｰﾀNO.")'
        lsvData.Columns.Add(My.Resources.str68, defWithColumnDate, HorizontalAlignment.Center)	'"年/月/時刻")	
        lsvData.Columns.Add(My.Resources.str69, defWithColumnMLvl, HorizontalAlignment.Center)	'"計測ﾚﾍﾞﾙ")	
        lsvData.Columns.Add(My.Resources.str70, defWithColumnDeno, HorizontalAlignment.Center)	'"分母")	
        lsvData.Columns.Add(My.Resources.str71, defWithColumnIDMode, HorizontalAlignment.Center)	'"ID")	
        lsvData.Columns.Add(My.Resources.str72, defWithColumnFRange, HorizontalAlignment.Center)	'"上下限値ﾌﾚｰﾑ(分)")	
        lsvData.Columns.Add(My.Resources.str73, defWithColumnOver, HorizontalAlignment.Center)	'"超過")	

        lsvData.View = View.Details

        ' lsvDumy gets the same text, width and alignment for each column and the same view, so
        ' both lists share one layout.
        For Each header In lsvData.Columns
            lsvDumy.Columns.Add(header.Text, header.Width, header.TextAlign)
        Next

        lsvDumy.View = lsvData.View

        Me.Text = My.Resources.str64	'"ﾃﾞｰﾀｲﾝ ｵｱ ﾘｰﾄﾞﾛｲ"

        mnuFile.Text = My.Resources.str65	'"ﾌｧｲﾙ(&F)"
        mnuSave.Text = My.Resources.strMenuFileSave	'"名前を付けて保存(&A)...	"
        mnuHelp.Text = My.Resources.str66	'"ﾍﾙﾌﾟ(&H)"
        mnuVersion.Text = My.Resources.strMenuVersionInfo	'"ﾊﾞｰｼﾞｮﾝ情報(&V)..."         

        ' The button captions are stored as well as shown, because the click handlers compare the
        ' live caption against stDOR and stMCL.
        stDOR = My.Resources.str74	'"ﾃﾞｰﾀｲﾝ ｵｱ ﾘｰﾄﾞﾛｲ"
        cmdDOR.Text = stDOR
        stMCL = My.Resources.str75	'"全点ﾃｰﾀ ｵｱ ﾘｰﾄﾞﾛｸﾞ ﾌｫｰｶｽ/ｺﾒﾝﾄ ﾗﾝｷﾝｸﾞｺﾏﾝﾄﾞ実行"
        cmdMcl.Text = stMCL
        cmdClear.Text = My.Resources.str76
        cmdExit.Text = My.Resources.str77	'"閉じる"
        stMsg1 = My.Resources.str78	'"ﾃｰﾀｲﾝ ｵｱ ﾘｰﾄﾞﾛｲ中..."
        stMsg2 = My.Resources.str79	'"消去中..."
        stCancel = My.Resources.str80	'"通信ｷｬﾝｾﾙ"
        stMsg3 = My.Resources.str81	'"ﾄﾞﾗﾑをｸﾘｱｰします。よろしいですか?"
        stMsg4 = My.Resources.str84	'"全点ﾃｰﾀ ｵｱ ﾘｰﾄﾞﾛｸﾞ ﾌｫｰｶｽ/ｺﾒﾝﾄ ﾗﾝｷﾝｸﾞｺﾏﾝﾄﾞ実行"

        ' Everything stays disabled until the first Activated event, and Save is left to
        ' changeData below.
        cmdDOR.Enabled = False
        cmdMcl.Enabled = False
        cmdClear.Enabled = False
        cmdExit.Enabled = False
        mnuFile.Enabled = False
        mnuHelp.Enabled = False

        iFormLoad = -1

        changeData()

    End Sub
    '-------------------------------------------------------------------------------
    ' Clicked button Closing
    ' [Closing]ボタンがｸﾘｯｸされた
    '-------------------------------------------------------------------------------
    Private Sub frmStore_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Starts from the incoming Cancel value, so a cancel already requested is kept. The code
        ' below can only add a cancel.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason
        Dim iAns As Short

        ' A non-empty status label means a run or a clear is in progress (stMsg1 or stMsg2), so
        ' closing is refused without a prompt.
        If stbSCILabel.Text <> "" Then
            Cancel = True
        Else
            ' A non-empty list must be cleared before the form may close. OK clears it and lets
            ' the close go ahead, while Cancel keeps the form open. An empty list closes at once.
            If Me.lsvData.Items.Count > 0 Then
                iAns = MsgBox(stMsg3, MsgBoxStyle.OKCancel + MsgBoxStyle.Question, "Question")
                If iAns = MsgBoxResult.Ok Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.Enabled = False
                    Me.prbClear.Visible = True
                    Me.stbSCI.Visible = False
                    Me.stbSCILabel.Text = stMsg2
                    Me.lsvData.Visible = False
                    Me.Refresh()

                    ClearListView(Me.lsvData, Me.prbClear)

                    Me.stbSCILabel.Text = ""
                    Me.stbSCI.Visible = True
                    Me.prbClear.Visible = False
                    Me.lsvData.Visible = True

                    Me.Enabled = True
                    Me.Cursor = Cursors.Default
                Else
                    Cancel = True
                End If
            End If
        End If
        ' The local decision is written back, because changing the local variable alone would not
        ' affect the close.
        eventArgs.Cancel = Cancel
    End Sub
    '-------------------------------------------------------------------------------
    ' 保存メニューの有効/無効を設定
    '-------------------------------------------------------------------------------
    Private Sub changeData()
        ' Save is allowed only while the list has at least one row. For example, 0 rows disables
        ' it and 3 rows enables it.
        mnuSave.Enabled = (Me.lsvData.Items.Count <> 0)
    End Sub
    '-------------------------------------------------------------------------------
    ' 「名前を付けて保存」クリックイベント
    '-------------------------------------------------------------------------------
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Dim iResult As DialogResult
        Dim iRtn As Short
        Dim objSaveFileDialog As New SaveFileDialog

        ' The whole UI is locked for the dialog and the save, and setEnableUi(True) together with
        ' changeData restores it afterwards.
        setEnableUi(False)
        Me.Cursor = Cursors.WaitCursor

        objSaveFileDialog.AddExtension = True
        objSaveFileDialog.DefaultExt = "csv"
        objSaveFileDialog.Filter = My.Resources.strFileFilter	'"Dataﾌｧｲﾙ(*.csv)|*.csv|全てのﾌｧｲﾙ(*.*)|*.*"
        objSaveFileDialog.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        objSaveFileDialog.RestoreDirectory = True

        ' The loop keeps going while StoreFileSave returns a negative value. Such a result reopens
        ' the dialog, while any other result or a dismissed dialog ends it.
        iRtn = -1
        Do While iRtn < 0
            iResult = objSaveFileDialog.ShowDialog()
            If iResult = DialogResult.OK Then
                iRtn = StoreFileSave(objSaveFileDialog.FileName)

                ' Before a retry, the dialog is pointed at the folder just chosen with only the
                ' file name filled in. For example, after a failed save to a file in some folder,
                ' the dialog reopens in that folder with that file name already entered.
                objSaveFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(objSaveFileDialog.FileName)
                objSaveFileDialog.FileName = System.IO.Path.GetFileName(objSaveFileDialog.FileName)
            Else
                ' Cancelling the dialog counts as finished, so the loop ends without saving.
                iRtn = 0
            End If
        Loop
        objSaveFileDialog.Dispose()
        Me.Cursor = Cursors.Default
        setEnableUi(True)

        changeData()
    End Sub
    '-------------------------------------------------------------------------------
    ' 「ﾊﾞｰｼﾞｮﾝ情報」クリックイベント
    '-------------------------------------------------------------------------------
    Private Sub mnuVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVersion.Click

        ' The version dialog is shown modally, so this form waits until it closes.
        frmVersion.ShowDialog()

    End Sub
End Class
