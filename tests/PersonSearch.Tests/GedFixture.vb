'********************************************************************************************************************************
' Helpers of the tests: each test starts the real form in its own lower-case folder, which is the user data
' folder (XDG_CONFIG_HOME) and holds the test's ged file.
'********************************************************************************************************************************

<Assembly: CollectionBehavior( DisableTestParallelization:=True )>

Friend Module GedFixture

	Friend sDir As String												' Ordner des Tests
	Friend sGed As String												' ged-Datei des Tests

	''' <summary>
	''' New folder; the ged lines, if any, with a PersonSearch.ini that names them with the default options.
	''' </summary>
	Friend Sub NewDir( aGed() As String, Optional sCulture As String = "en-US" )

		sDir = Path.Combine( Path.GetTempPath(), "ps" & Guid.NewGuid.ToString( "N" ) )
		sGed = Path.Combine( sDir, "test.ged" )
		Directory.CreateDirectory( Path.Combine( sDir, "GedcomSerPro" ) )
		Environment.SetEnvironmentVariable( "XDG_CONFIG_HOME", sDir )
		Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo( sCulture )
		If aGed IsNot Nothing Then
			File.WriteAllLines( sGed, aGed )
			WriteUsrFile( "PersonSearch.ini", "//¤" & sGed & "¤10¤¤¤¤¤¤110¤0¤" )
		End If

	End Sub

	Friend Function StartForm( aGed() As String, Optional sCulture As String = "en-US" ) As FrmPersonSearch

		NewDir( aGed, sCulture )
		Return ShowForm()

	End Function

	Friend Function ShowForm() As FrmPersonSearch

		Dim oFrm As New FrmPersonSearch
		oFrm.Show()														' Load
		Return oFrm

	End Function

	Friend Sub WriteUsrFile( sName As String, sLine As String )

		File.WriteAllText( Path.Combine( sDir, "GedcomSerPro", sName ), sLine, Text.Encoding.Default )

	End Sub

	''' <summary>
	''' Clicks Start and returns the listed lines.
	''' </summary>
	Friend Function Scan( oFrm As FrmPersonSearch ) As String()

		oFrm.cmdStart.PerformClick()
		Return oFrm.lstSrch.Items.Cast(Of String).ToArray

	End Function

	''' <summary>
	''' The IDs of the hits listed by a scan, e.g. "@I1@ @I3@".
	''' </summary>
	Friend Function ScanIds( oFrm As FrmPersonSearch ) As String

		Return String.Join( " ", Scan( oFrm ).Skip(1).Where( Function( s ) s.StartsWith( "@" ) ).Select( Function( s ) s.Split( " "c )(0) ) )

	End Function

End Module
