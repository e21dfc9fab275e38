<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShowRec
	Inherits System.Windows.Forms.Form

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.lstShow = New System.Windows.Forms.ListBox()
		Me.SuspendLayout()
		'
		'lstShow
		'
		Me.lstShow.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstShow.HorizontalScrollbar = True
		Me.lstShow.Name = "lstShow"
		Me.lstShow.TabIndex = 0
		'
		'FrmShowRec
		'
		Me.ClientSize = New System.Drawing.Size(560, 420)
		Me.Controls.Add(Me.lstShow)
		Me.Name = "FrmShowRec"
		Me.Text = "FrmShowRec"
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents lstShow As ListBox
End Class
