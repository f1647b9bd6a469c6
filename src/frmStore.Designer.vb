<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStore
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStore))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdMcl = New System.Windows.Forms.Button
        Me.cmdDOR = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.lsvData = New System.Windows.Forms.ListView
        Me.lsvDumy = New System.Windows.Forms.ListView
        Me.prbClear = New System.Windows.Forms.ProgressBar
        Me.stbSCI = New System.Windows.Forms.StatusStrip
        Me.stbSCILabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.MainMenu1.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.stbSCI.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MainMenu1.Size = New System.Drawing.Size(747, 24)
        Me.MainMenu1.TabIndex = 8
        Me.MainMenu1.Text = "MainMenu1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave})
        Me.mnuFile.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(65, 20)
        Me.mnuFile.Text = "mnuFile"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(175, 22)
        Me.mnuSave.Text = "mnuSave"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVersion})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(71, 20)
        Me.mnuHelp.Text = "mnuHelp"
        '
        'mnuVersion
        '
        Me.mnuVersion.Name = "mnuVersion"
        Me.mnuVersion.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuVersion.Size = New System.Drawing.Size(188, 22)
        Me.mnuVersion.Text = "mnuVersion"
        '
        'cmdMcl
        '
        Me.cmdMcl.Location = New System.Drawing.Point(271, 550)
        Me.cmdMcl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdMcl.Name = "cmdMcl"
        Me.cmdMcl.Size = New System.Drawing.Size(132, 31)
        Me.cmdMcl.TabIndex = 6
        Me.cmdMcl.Text = "cmdMcl"
        Me.cmdMcl.UseVisualStyleBackColor = False
        '
        'cmdDOR
        '
        Me.cmdDOR.Location = New System.Drawing.Point(131, 550)
        Me.cmdDOR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdDOR.Name = "cmdDOR"
        Me.cmdDOR.Size = New System.Drawing.Size(132, 31)
        Me.cmdDOR.TabIndex = 5
        Me.cmdDOR.Text = "cmdDOR"
        Me.cmdDOR.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(411, 550)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(132, 31)
        Me.cmdClear.TabIndex = 4
        Me.cmdClear.Text = "cmdClear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Location = New System.Drawing.Point(588, 550)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(133, 30)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "cmdExit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Controls.Add(Me.lsvData)
        Me.Picture1.Controls.Add(Me.lsvDumy)
        Me.Picture1.Location = New System.Drawing.Point(0, 50)
        Me.Picture1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(745, 470)
        Me.Picture1.TabIndex = 1
        '
        'lsvData
        '
        Me.lsvData.Location = New System.Drawing.Point(0, 0)
        Me.lsvData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lsvData.Name = "lsvData"
        Me.lsvData.Size = New System.Drawing.Size(740, 466)
        Me.lsvData.TabIndex = 2
        Me.lsvData.UseCompatibleStateImageBehavior = False
        '
        'lsvDumy
        '
        Me.lsvDumy.Location = New System.Drawing.Point(0, 0)
        Me.lsvDumy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lsvDumy.Name = "lsvDumy"
        Me.lsvDumy.Size = New System.Drawing.Size(740, 466)
        Me.lsvDumy.TabIndex = 8
        Me.lsvDumy.UseCompatibleStateImageBehavior = False
        '
        'prbClear
        '
        Me.prbClear.Location = New System.Drawing.Point(0, 610)
        Me.prbClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.prbClear.Name = "prbClear"
        Me.prbClear.Size = New System.Drawing.Size(748, 21)
        Me.prbClear.TabIndex = 7
        Me.prbClear.Visible = False
        '
        'stbSCI
        '
        Me.stbSCI.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.stbSCI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stbSCILabel})
        Me.stbSCI.Location = New System.Drawing.Point(0, 604)
        Me.stbSCI.Name = "stbSCI"
        Me.stbSCI.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.stbSCI.Size = New System.Drawing.Size(747, 22)
        Me.stbSCI.SizingGrip = False
        Me.stbSCI.TabIndex = 0
        Me.stbSCI.Text = "stbSCI"
        '
        'stbSCILabel
        '
        Me.stbSCILabel.Name = "stbSCILabel"
        Me.stbSCILabel.Size = New System.Drawing.Size(0, 17)
        '
        'frmStore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(747, 626)
        Me.Controls.Add(Me.stbSCI)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.prbClear)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdDOR)
        Me.Controls.Add(Me.cmdMcl)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmStore"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmStore"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.stbSCI.ResumeLayout(False)
        Me.stbSCI.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdMcl As System.Windows.Forms.Button
    Friend WithEvents cmdDOR As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Picture1 As System.Windows.Forms.Panel
    Friend WithEvents lsvData As System.Windows.Forms.ListView
    Friend WithEvents lsvDumy As System.Windows.Forms.ListView
    Friend WithEvents prbClear As System.Windows.Forms.ProgressBar
    Friend WithEvents stbSCI As System.Windows.Forms.StatusStrip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents stbSCILabel As System.Windows.Forms.ToolStripStatusLabel

End Class
