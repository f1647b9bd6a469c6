''' <summary>
''' Fills an about box at load from resources and assembly information, closes it from the OK
''' button, and keeps that button horizontally centred whenever the form is resized.
''' </summary>
Public Class frmVersion
    Inherits System.Windows.Forms.Form

	Private Sub frmVersion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim inpVersion As String

        Me.Text = My.Resources.strFormVersionInfo
        Me.cmdOK.Text = My.Resources.str97

        inpVersion = String.Format("Version {0}.{1}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        Me.lblCorpName.Text = My.Resources.strProductName
		Me.lblInformation.Text = inpVersion
		Me.lblCopyright.Text = My.Application.Info.Copyright


	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		Me.Close()

	End Sub

	Private Sub frmVersion_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

		' The vertical position is kept and only X is recomputed.
		Me.cmdOK.Location = New System.Drawing.Point((Me.Width - Me.cmdOK.Width) / 2, Me.cmdOK.Location.Y)

    End Sub

End Class
