<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetup))
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.frmPort = New System.Windows.Forms.GroupBox()
		Me.ComboBox_selectPort = New System.Windows.Forms.ComboBox()
		Me.frmPort.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(131, 140)
		Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(76, 31)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "cmdCancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(28, 140)
		Me.cmdOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(76, 31)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "cmdOK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'frmPort
		'
		Me.frmPort.Controls.Add(Me.ComboBox_selectPort)
		Me.frmPort.Location = New System.Drawing.Point(19, 15)
		Me.frmPort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.frmPort.Name = "frmPort"
		Me.frmPort.Padding = New System.Windows.Forms.Padding(0)
		Me.frmPort.Size = New System.Drawing.Size(197, 111)
		Me.frmPort.TabIndex = 0
		Me.frmPort.TabStop = False
		Me.frmPort.Text = "frmPort"
		'
		'ComboBox_selectPort
		'
		Me.ComboBox_selectPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox_selectPort.FormattingEnabled = True
		Me.ComboBox_selectPort.Location = New System.Drawing.Point(28, 52)
		Me.ComboBox_selectPort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.ComboBox_selectPort.Name = "ComboBox_selectPort"
		Me.ComboBox_selectPort.Size = New System.Drawing.Size(140, 23)
		Me.ComboBox_selectPort.TabIndex = 7
		'
		'frmSetup
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(233, 191)
		Me.Controls.Add(Me.frmPort)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.MaximizeBox = False
		Me.Name = "frmSetup"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "frmSetup"
		Me.frmPort.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents frmPort As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_selectPort As System.Windows.Forms.ComboBox
End Class
