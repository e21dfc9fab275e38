' Job 1 (start) and job 20 (Examples tab), in both languages.
Public Class StartTests

	<Theory>
	<InlineData( "en-US", "not licensed", "Searchs for DATE texts" )>
	<InlineData( "de-DE", "nicht lizenziert", "Sucht DATE Texte" )>
	Public Sub Start_NoSettings_DefaultsInUserLanguage( sCulture As String, sLic As String, sXmp As String )

		' With Nothing there is no ged and no PersonSearch.ini, so every field keeps its default
		' and the texts follow the culture.
		Using oFrm = StartForm( Nothing, sCulture )
			Assert.EndsWith( "  -  " & sLic, oFrm.Text )
			Assert.Equal( "Version: 1.2.1", oFrm.lblVersion.Text )
			Assert.StartsWith( sXmp, oFrm.lblTagXmp24.Text )
			Assert.True( oFrm.rdbIndi.Checked AndAlso oFrm.chkBirDea.Checked AndAlso oFrm.chkPlac1.Checked )
			Assert.False( oFrm.chkStop1.Checked )
			Assert.False( oFrm.cmdStart.Enabled )
		End Using

	End Sub

	<Fact>
	Public Sub Start_IniNamesGed_RestoresFieldsAndEnablesStart()

		NewDir( {"0 HEAD", "0 TRLR"} )
		' The fields, in order, are heading, ged path, "01" for FAM, tag, search 1, search 2,
		' place, date, "011" for chkBirDea off and chkPlac1 and chkStop1 on, range 15, and
		' txtSuch2EF.
		WriteUsrFile( "PersonSearch.ini", "// ini¤" & sGed & "¤01¤OCCU¤*frau¤typ¤ort¤1900-¤011¤15¤even" )
		Using oFrm = ShowForm()
			Assert.Equal( sGed, oFrm.txtGedDatei.Text )
			Assert.True( oFrm.rdbFam.Checked )
			Assert.Equal( "OCCU|*frau|typ|ort|1900-|even", String.Join( "|", oFrm.txtTag1.Text, oFrm.txtSuch1.Text, oFrm.txtSuch2.Text, oFrm.txtPlac.Text, oFrm.txtDate.Text, oFrm.txtSuch2EF.Text ) )
			Assert.False( oFrm.chkBirDea.Checked )
			Assert.True( oFrm.chkPlac1.Checked AndAlso oFrm.chkStop1.Checked )
			Assert.Equal( 15D, oFrm.nudDateRange.Value )
			' The restored ged file exists and a tag is set, so Start is enabled at once.
			Assert.True( oFrm.cmdStart.Enabled )
		End Using

	End Sub

End Class
