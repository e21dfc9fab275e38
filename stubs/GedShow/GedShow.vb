' Stand-in for the maker's GedShow viewer, which cannot be had: a window listing the lines of the ged file named on the command line.

Public Class GedShow
	Inherits Form

	Public Sub New()

		Dim lstGed As New ListBox With { .Dock = DockStyle.Fill, .HorizontalScrollbar = True }
		Dim aArg() As String = Environment.GetCommandLineArgs()

		Text = "GedShow"
		ClientSize = New Size( 600, 500 )
		If aArg.Length > 1 Then													' ged-Datei
			Text &= " - " & aArg(1)
			lstGed.Items.AddRange( File.ReadAllLines( aArg(1) ) )
		End If
		Controls.Add( lstGed )

	End Sub

End Class
