' Jobs 3 to 6 and 10 to 13: criteria checks, the scan of INDI and FAM, places, stop, refused files, log, record window.
Public Class ScanTests

	''' <summary>
	''' I1 and I2 carry OCCU with date and place, I3 has only a NAME, I4 and I5 carry the word
	''' Hausfrau under the TYPE of a FACT or EVEN, and F1 is the only FAM record.
	''' </summary>
	Private Shared ReadOnly aGed() As String = {
		"0 HEAD", "1 CHAR UTF-8", "1 GEDC", "2 VERS 5.5.1",
		"0 @I1@ INDI", "1 NAME Anna /Muster/", "1 OCCU Hausfrau", "2 DATE 1900", "2 PLAC Herrenberg, Böblingen",
		"0 @I2@ INDI", "1 NAME Bert /Muster/", "1 OCCU Schreiner", "2 PLAC Tübingen",
		"0 @I3@ INDI", "1 NAME Carl /Ohne/",
		"0 @I4@ INDI", "1 NAME Dora /Fakt/", "1 FACT Beruf", "2 TYPE Hausfrau", "2 PLAC Nagold",
		"0 @I5@ INDI", "1 NAME Emma /Even/", "1 EVEN", "2 TYPE Hausfrau",
		"0 @F1@ FAM", "1 HUSB @I2@", "1 WIFE @I1@", "1 MARR", "2 DATE 1920", "2 PLAC Herrenberg",
		"0 TRLR"}

	<Fact>
	Public Sub Scan_IndiTagWithWildcard_ListsHitsAndStatus()

		Using oFrm = StartForm( aGed )
			' With chkBirDea off the bracket holds the name alone; "*FRAU" matches "Hausfrau"
			' regardless of case, but only on OCCU, because txtSuch2 is empty, so I4 and I5 are
			' not found.
			oFrm.chkBirDea.Checked = False
			oFrm.txtTag1.Text = "OCCU"
			oFrm.txtSuch1.Text = "*FRAU"
			Assert.Equal( {"@Id@  [Name]  Search-Tag  D: Date  P: Place",
						   "@I1@  [Anna /Muster/]  OCCU Hausfrau  D: 1900  P: Herrenberg, Böblingen",
						   "1 findings in 5 INDI-records"}, Scan( oFrm ) )
			Assert.Equal( "  Analysis completed - 1 findings + 0 not interpretable dates", oFrm.tssLabel.Text )
		End Using

	End Sub

	<Fact>
	Public Sub Scan_AnsiFile_UmlautsReadAsWindows1252()

		Dim aAnsi() As String = {"0 HEAD", "1 CHAR ANSI", "0 @A1@ INDI", "1 NAME Hans /Müller/", "1 OCCU Bäcker", "0 TRLR"}

		Using oFrm = StartForm( aAnsi )
			' The file is rewritten in code page 1252 after Load, so "bäcker" is found only if the
			' scan reads its bytes as Windows-1252.
			File.WriteAllLines( sGed, aAnsi, Text.Encoding.GetEncoding( 1252 ) )	' ü = FC, ä = E4
			oFrm.txtTag1.Text = "OCCU"
			oFrm.txtSuch1.Text = "bäcker"
			Assert.Equal( "@A1@  [Hans /Müller/ (-)]  OCCU Bäcker", Scan( oFrm )(1).TrimEnd )
		End Using

	End Sub

	<Fact>
	Public Sub Scan_FamRecords_ListsFamilyEvent()

		Using oFrm = StartForm( aGed )
			oFrm.rdbFam.Checked = True
			oFrm.txtTag1.Text = "MARR"
			Assert.Equal( {"@Id@  Search-Tag  D: Date  P: Place", "@F1@  MARR  D: 1920  P: Herrenberg", "1 findings in 1 FAM-records"}, Scan( oFrm ) )
		End Using

	End Sub

	<Fact>
	Public Sub Scan_EvenFactWithType_FoundBesideTag()

		Using oFrm = StartForm( aGed )
			oFrm.txtTag1.Text = "OCCU"
			oFrm.txtSuch1.Text = "hausfrau"
			' txtSuch2 matches the TYPE under FACT and EVEN, so I4 and I5 join the OCCU hit I1,
			' listed in file order.
			oFrm.txtSuch2.Text = "hausfrau"
			Dim aLst() As String = Scan( oFrm )
			Assert.Equal( "@I1@ @I4@ @I5@", String.Join( " ", aLst.Skip(1).Take(3).Select( Function( s ) s.Split( " "c )(0) ) ) )
			' A FACT hit is shown as "FACT Beruf.TYPE Hausfrau"; with no DATE the "D:" part is
			' left blank.
			Assert.Equal( "@I4@  [Dora /Fakt/ (-)]  FACT Beruf.TYPE Hausfrau    P: Nagold", aLst(2) )
		End Using

	End Sub

	<Fact>
	Public Sub Scan_StartAgainDuringScan_SecondStartIgnored()

		' 60 INDI records, each with OCCU Bauer, so the scan has many records to pass through.
		Dim aBig() As String = {"0 HEAD", "1 CHAR UTF-8"}.Concat( Enumerable.Range( 1, 60 ).SelectMany( Function( i ) {"0 @I" & i & "@ INDI", "1 OCCU Bauer"} ) ).Concat( {"0 TRLR"} ).ToArray

		Using oFrm = StartForm( aBig )
			oFrm.txtTag1.Text = "OCCU"
			' Runs at the scan's first DoEvents: an edit enables Start again, then a second click.
			oFrm.BeginInvoke( Sub()
								oFrm.txtSuch1.Text = "bauer"
								oFrm.cmdStart.PerformClick()
							End Sub )
			' 62 is 1 header, 60 hits and 1 summary, so the second click added no second run to
			' the list.
			Assert.Equal( 62, Scan( oFrm ).Length )							' Kopf, 60 Funde, Summe
			' After the scan, Start is enabled again.
			Assert.True( oFrm.cmdStart.Enabled )
		End Using

	End Sub

	<Fact>
	Public Sub Scan_Places_PatternsAndFirstCommaOption()

		Using oFrm = StartForm( aGed )
			oFrm.txtTag1.Text = "OCCU"
			' ";" separates place patterns; with chkPlac1 only the text before the first comma is
			' compared, so I1's "Herrenberg" and I2's "Tübingen" (via tüb*) match, and I4's
			' "Nagold" does not.
			oFrm.txtPlac.Text = "Herrenberg;tüb*"
			Assert.Equal( "@I1@ @I2@", ScanIds( oFrm ) )
			oFrm.chkPlac1.Checked = False										' ganzer PLAC Text
			' Now the whole "Herrenberg, Böblingen" is compared and no longer equals "Herrenberg".
			Assert.Equal( "@I2@", ScanIds( oFrm ) )
		End Using

	End Sub

	<Fact>
	Public Sub Scan_StopAfterFirstFinding()

		Using oFrm = StartForm( aGed )
			oFrm.txtTag1.Text = "NAME"
			oFrm.chkStop1.Checked = True
			' The summary counts the records read, so stopping at I1's NAME gives 1 in 1.
			Assert.Equal( "1 findings in 1 INDI-records", Scan( oFrm ).Last )
		End Using

	End Sub

	<Theory>
	<InlineData( "0 @I1@ INDI", " 1st line of ged-file must start with ""0 HEAD""" )>
	<InlineData( "1 CHAR UNICODE", " CharSet is ""UNICODE"". Only ASCII, ANSEL, ANSI + UTF-8 allowed." )>
	Public Sub Scan_RefusedFile_StatusAndNoScan( sLine As String, sStatus As String )

		' A first line beginning with "0" replaces "0 HEAD"; any other line is the CHAR line under
		' a proper HEAD.
		Using oFrm = StartForm( {IIf( sLine.StartsWith( "0" ), sLine, "0 HEAD" ), sLine, "1 NAME Anna", "0 TRLR"} )
			oFrm.txtTag1.Text = "NAME"
			' A refused file lists nothing, not even the header line.
			Assert.Empty( Scan( oFrm ) )
			Assert.Equal( sStatus, oFrm.tssLabel.Text )
		End Using

	End Sub

	<Theory>
	<InlineData( "", "" )>
	<InlineData( "NAME", "19800" )>
	Public Sub Criteria_EmptyOrMalformedDate_ErrorInDefinitions( sTag As String, sDate As String )

		Using oFrm = StartForm( aGed )
			oFrm.txtTag1.Text = sTag
			oFrm.txtDate.Text = sDate
			' An empty tag marks txtTag1; a five-digit date such as "19800" marks txtDate.
			Assert.Equal( Color.Pink, IIf( sTag = "", oFrm.txtTag1, oFrm.txtDate ).BackColor )
			Assert.Empty( Scan( oFrm ) )
			Assert.Equal( " Error in definitions - Correct the red fields", oFrm.tssLabel.Text )
		End Using

	End Sub

	<Theory>
	<InlineData( "", " ged-file not defined" )>
	<InlineData( "missing.ged", " ged-file not found" )>
	Public Sub Criteria_GedFileMissing_StatusAndStartDisabled( sFile As String, sStatus As String )

		Using oFrm = StartForm( aGed )
			' The status and Start change as soon as the ged field changes, before any click.
			oFrm.txtGedDatei.Text = sFile
			oFrm.txtTag1.Text = "NAME"
			Assert.Equal( sStatus, oFrm.tssLabel.Text )
			Assert.False( oFrm.cmdStart.Enabled )
		End Using

	End Sub

	<Fact>
	Public Sub Criteria_KeyPress_FiltersTagAndDateChars()

		Using oFrm = StartForm( aGed )
			' The handler sets Handled for "a", the blank and "x", and passes capitals, digits,
			' "_", "-" and ".".
			Assert.Equal( "A0_-.", Typed( oFrm, "TxtTag1_KeyPress", "aA0_-. x" ) )
			' The date field passes only digits, "-" and ".".
			Assert.Equal( "19-.", Typed( oFrm, "TxtDate_KeyPress", "19-.aA_" ) )
		End Using

	End Sub

	''' <summary>
	''' The characters of sKeys that the form's KeyPress handler lets through.
	''' </summary>
	Private Shared Function Typed( oFrm As FrmPersonSearch, sHandler As String, sKeys As String ) As String

		' The KeyPress handlers are non-public, so they are found by reflection.
		Dim oSub = GetType(FrmPersonSearch).GetMethod( sHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance )

		Return String.Concat( sKeys.Where( Function( c )
			Dim e As New KeyPressEventArgs( c )
			' The sender is Nothing; the result depends only on e.Handled.
			oSub.Invoke( oFrm, {Nothing, e} )
			Return Not e.Handled
		End Function ) )

	End Function

	<Fact>
	Public Sub Scan_EachScanAppendedToLog()

		Using oFrm = StartForm( aGed )
			oFrm.txtTag1.Text = "MARR"
			oFrm.rdbFam.Checked = True
			Scan( oFrm )
			Scan( oFrm )
			' The log is named after the ged file with ".ged" replaced by "_ps.log"; two scans
			' leave two copies of the hit and of the closing line.
			Dim aLog() As String = File.ReadAllLines( sGed.Replace( ".ged", "_ps.log" ) )
			Assert.Equal( 2, aLog.Count( Function( s ) s = "@F1@  MARR  D: 1920  P: Herrenberg" ) )
			Assert.Equal( 2, aLog.Count( Function( s ) s.EndsWith( " Analysis completed" ) ) )
		End Using

	End Sub

	<Fact>
	Public Sub Scan_StoredFileWithoutGedExtension_LogBesideIt()

		' NewDir(Nothing) creates only the folder, and the ini names a .txt file with "01" for FAM
		' and the tag MARR.
		NewDir( Nothing )
		Dim sTxt As String = Path.Combine( sDir, "test.txt" )
		File.WriteAllLines( sTxt, aGed )
		WriteUsrFile( "PersonSearch.ini", "//¤" & sTxt & "¤01¤MARR¤¤¤¤¤110¤0¤" )
		Using oFrm = ShowForm()
			' Loaded from this ini, the form starts with Start disabled.
			Assert.False( oFrm.cmdStart.Enabled )
			oFrm.txtSuch1.Text = "*"											' eine Änderung gibt Start frei
			Assert.Equal( "@F1@  MARR  D: 1920  P: Herrenberg", Scan( oFrm )(1) )
			' The scan leaves the scanned file as written.
			Assert.Equal( aGed, File.ReadAllLines( sTxt ) )
			' The log stands beside the file as test_ps.log, the ".txt" being replaced too.
			Assert.Contains( "@F1@  MARR  D: 1920  P: Herrenberg", File.ReadAllLines( Path.Combine( sDir, "test_ps.log" ) ) )
		End Using

	End Sub

	<Fact>
	Public Sub ClickHit_ShowsRecordWindow()

		Using oFrm = StartForm( aGed )
			oFrm.txtTag1.Text = "FACT"
			Scan( oFrm )
			' Index 0 is the header, so index 1 is the only FACT hit, I4.
			oFrm.lstSrch.SelectedIndex = 1
			' OnClick is protected, so reflection raises the list's Click as a mouse click would.
			GetType(Control).GetMethod( "OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance ).Invoke( oFrm.lstSrch, {EventArgs.Empty} )
			' Single requires exactly one FrmShowRec to be open.
			Using oRec = Application.OpenForms.OfType(Of FrmShowRec).Single
				Assert.Equal( "Show record - @I4@", oRec.Text )
				' Skip(15).Take(5) picks I4's lines, from "0 @I4@ INDI" to "2 PLAC Nagold".
				Assert.Equal( aGed.Skip(15).Take(5), oRec.lstShow.Items.Cast(Of String) )
			End Using
		End Using

	End Sub

End Class
