' Jobs 14 to 19: editor, New, Clear, help, settings kept over Close.
Public Class AroundTests

	Private Shared ReadOnly aGed() As String = {"0 HEAD", "1 CHAR ASCII", "0 @I1@ INDI", "1 NAME Anna", "0 TRLR"}

	<Fact>
	Public Sub Settings_WrittenOnClose_RestoredAtNextStart()

		' Every field is moved off the defaults that NewDir's PersonSearch.ini gives ("10" keeps
		' INDI, "110" sets chkBirDea and chkPlac1 but not chkStop1, range 0), so each value seen
		' after the restart can only come from the newly written file.
		Using oFrm = StartForm( aGed )
			oFrm.rdbFam.Checked = True
			oFrm.txtTag1.Text = "MARR"
			oFrm.txtSuch1.Text = "x*"
			oFrm.txtSuch2.Text = "typ"
			oFrm.txtSuch2EF.Text = "even"
			oFrm.txtPlac.Text = "ort;b*"
			oFrm.txtDate.Text = "-1900"
			oFrm.chkBirDea.Checked = False
			oFrm.chkStop1.Checked = True
			oFrm.nudDateRange.Value = 25
			' WriteIniFile is non-public, so it is looked up by reflection and invoked on this
			' form with no arguments.
			GetType(FrmPersonSearch).GetMethod( "WriteIniFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance ).Invoke( oFrm, Nothing )
		End Using
		' ShowForm skips NewDir, so the new form reads the same XDG_CONFIG_HOME folder and the
		' PersonSearch.ini just written.
		Using oFrm = ShowForm()
			Assert.True( oFrm.rdbFam.Checked )
			Assert.Equal( sGed & "|MARR|x*|typ|even|ort;b*|-1900", String.Join( "|", oFrm.txtGedDatei.Text, oFrm.txtTag1.Text, oFrm.txtSuch1.Text, oFrm.txtSuch2.Text, oFrm.txtSuch2EF.Text, oFrm.txtPlac.Text, oFrm.txtDate.Text ) )
			' chkPlac1 was left at its start value True, and the decimal 25 joins as "25".
			Assert.Equal( "False True True 25", String.Join( " ", oFrm.chkBirDea.Checked, oFrm.chkPlac1.Checked, oFrm.chkStop1.Checked, oFrm.nudDateRange.Value ) )
		End Using

	End Sub

	<Fact>
	Public Sub NewAndClear_ResetAndEmptyTheCriteria()

		Using oFrm = StartForm( aGed )
			oFrm.rdbFam.Checked = True
			oFrm.txtTag1.Text = "NAME"
			oFrm.txtPlac.Text = "ort"
			' cmdLoeTag switches back to INDI and empties the tag and place fields, but it keeps
			' the ged file name; the empty tag field turns pink.
			oFrm.cmdLoeTag.PerformClick()
			Assert.True( oFrm.rdbIndi.Checked )
			Assert.Equal( "", oFrm.txtTag1.Text & oFrm.txtPlac.Text )
			Assert.Equal( Color.Pink, oFrm.txtTag1.BackColor )
			Assert.Equal( sGed, oFrm.txtGedDatei.Text )

			oFrm.txtTag1.Text = "NAME"
			oFrm.chkBirDea.Checked = False
			' The scan fills lstSrch first, so the next assertion shows that cmdNeu clears it.
			Scan( oFrm )
			' cmdNeu does more than cmdLoeTag: it also empties the ged file name and sets
			' chkBirDea and chkPlac1 back to checked.
			oFrm.cmdNeu.PerformClick()
			Assert.Empty( oFrm.lstSrch.Items )
			Assert.Equal( "", oFrm.txtTag1.Text & oFrm.txtGedDatei.Text )
			Assert.True( oFrm.chkBirDea.Checked AndAlso oFrm.chkPlac1.Checked )
			Assert.Equal( " Load a ged-file + define selections", oFrm.tssLabel.Text )
		End Using

	End Sub

	<Fact>
	Public Sub Help_NoPdf_NotFoundStatus()

		Using oFrm = StartForm( aGed )
			' The test folder holds no help pdf; with en-US the name ends in "_e", and the status
			' ends with "not found".
			oFrm.cmdHilfe.PerformClick()
			Assert.EndsWith( "PersonSearch_e.pdf not found", oFrm.tssLabel.Text )
		End Using

	End Sub

	<Fact>
	Public Sub EditGed_StartsConfiguredEditorWithGedFile()

		' NewDir is used instead of StartForm, so BaseSetting.ini exists before the form's Load
		' reads it.
		NewDir( aGed )
		Dim sEditor As String = Path.Combine( sDir, "editor.sh" )
		Dim sOut As String = Path.Combine( sDir, "edited.txt" )
		' The editor is a shell script that writes its first argument into edited.txt; chmod makes
		' it executable, so this test needs /bin/sh and chmod.
		File.WriteAllText( sEditor, "#!/bin/sh" & vbLf & "echo ""$1"" > " & sOut & vbLf )
		Diagnostics.Process.Start( "chmod", "+x " & sEditor ).WaitForExit()
		' The fields are heading ¤ ged editor ¤ log editor ¤ base folder, as GetBaseSetting splits
		' them; the empty base folder leaves its value unchanged.
		WriteUsrFile( "BaseSetting.ini", "// test¤" & sEditor & "¤" & sEditor & "¤" )
		Using oFrm = ShowForm()
			oFrm.cmdEditGed.PerformClick()
			' The script runs in its own process, so the file is polled up to 50 times at 100 ms,
			' about 5 s, until it has content.
			For i As Integer = 1 To 50
				If File.Exists( sOut ) AndAlso New FileInfo( sOut ).Length > 0 Then Exit For
				Threading.Thread.Sleep( 100 )
			Next
			' EditFile quotes the path and the script echoes "$1", so the file holds sGed plus a
			' newline, which Trim removes.
			Assert.Equal( sGed, File.ReadAllText( sOut ).Trim )
		End Using

	End Sub

End Class
