<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVersion
#Region "Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVersion))
		Me.cmdOK = New System.Windows.Forms.Button
		Me.SSPanel1 = New System.Windows.Forms.Panel
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.lblInformation = New System.Windows.Forms.Label
		Me.lblCorpName = New System.Windows.Forms.Label
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.SSPanel1.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdOK.Location = New System.Drawing.Point(127, 125)
		Me.cmdOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(94, 30)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "cmdOK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'SSPanel1
		'
		Me.SSPanel1.AutoSize = True
		Me.SSPanel1.Controls.Add(Me.lblCopyright)
		Me.SSPanel1.Controls.Add(Me.lblInformation)
		Me.SSPanel1.Controls.Add(Me.lblCorpName)
		Me.SSPanel1.Location = New System.Drawing.Point(96, 15)
		Me.SSPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.SSPanel1.Name = "SSPanel1"
		Me.SSPanel1.Size = New System.Drawing.Size(244, 101)
		Me.SSPanel1.TabIndex = 1
		Me.SSPanel1.TabStop = True
		'
		'lblCopyright
		'
		Me.lblCopyright.AutoSize = True
		Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyright.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblCopyright.Location = New System.Drawing.Point(8, 70)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(0, 15)
		Me.lblCopyright.TabIndex = 4
		'
		'lblInformation
		'
		Me.lblInformation.AutoSize = True
		Me.lblInformation.BackColor = System.Drawing.Color.Transparent
		Me.lblInformation.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblInformation.Location = New System.Drawing.Point(9, 30)
		Me.lblInformation.Name = "lblInformation"
		Me.lblInformation.Size = New System.Drawing.Size(0, 15)
		Me.lblInformation.TabIndex = 3
		'
		'lblCorpName
		'
		Me.lblCorpName.AutoSize = True
		Me.lblCorpName.BackColor = System.Drawing.Color.Transparent
		Me.lblCorpName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblCorpName.Location = New System.Drawing.Point(9, 10)
		Me.lblCorpName.Name = "lblCorpName"
		Me.lblCorpName.Size = New System.Drawing.Size(0, 15)
		Me.lblCorpName.TabIndex = 2
		'
		'Image1
		'
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(14, 15)
		Me.Image1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(75, 80)
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image1.TabIndex = 2
		Me.Image1.TabStop = False
		'
		'frmVersion
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.ClientSize = New System.Drawing.Size(348, 160)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.SSPanel1)
		Me.Controls.Add(Me.Image1)
		Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmVersion"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "frmVersion"
		Me.SSPanel1.ResumeLayout(False)
		Me.SSPanel1.PerformLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents SSPanel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents lblCorpName As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
#End Region 
End Class
