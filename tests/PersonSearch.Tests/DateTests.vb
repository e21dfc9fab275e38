' Jobs 7 to 9: DATE values against date searches, the year range, unreadable dates, birth and death years.
Public Class DateTests

	<Fact>
	Public Sub Date_ExamplesTable_AsTheExamplesTabSays()

		' Four birth dates in four shapes: a prefix, a bare year, a BET range, and the lower-case
		' German "vor" with a numeric day.month.year, which BuildDate_Corr turns into "VOR 20 MAR
		' 1979".
		Using oFrm = StartForm( {"0 HEAD", "1 CHAR ANSI",
								 "0 @I1@ INDI", "1 BIRT", "2 DATE AFT SEP 1980",
								 "0 @I2@ INDI", "1 BIRT", "2 DATE 1980",
								 "0 @I3@ INDI", "1 BIRT", "2 DATE BET MAR 1979 AND 15 JAN 1980",
								 "0 @I4@ INDI", "1 BIRT", "2 DATE vor 20.3.1979",
								 "0 TRLR"} )
			oFrm.txtTag1.Text = "BIRT"
			' One day finds only the bare year 1980, whose day and month are "00". The year 1980
			' also finds AFT SEP 1980 and the range ending 15 JAN 1980. Only the open start
			' "-1999.12.31" reaches I4, which lies before 20 MAR 1979, and "2000-" finds only the
			' open-ended AFT.
			For Each aRow() As String In { ({"1980.08.10", "@I2@"}), ({"1980", "@I1@ @I2@ @I3@"}),
										   ({"-1999.12.31", "@I1@ @I2@ @I3@ @I4@"}), ({"2000-", "@I1@"}) }
				oFrm.txtDate.Text = aRow(0)
				Assert.Equal( aRow(1), ScanIds( oFrm ) )
			Next
			' With a 10-year range, AFT SEP 1980 counts only up to 1990, so "2000-" finds nothing.
			oFrm.nudDateRange.Value = 10										' AFT SEP 1980 bis 1990
			Assert.Equal( "", ScanIds( oFrm ) )
		End Using

	End Sub

	<Fact>
	Public Sub Date_RangesFromToAndFirstDateWithoutYear_FoundInTheirYear()

		Using oFrm = StartForm( {"0 HEAD", "1 CHAR ASCII",
								 "0 @I1@ INDI", "1 RESI", "2 DATE FROM 3 TO 5 MAR 1850",
								 "0 @I2@ INDI", "1 RESI", "2 DATE BET MAR AND JUN 1850",
								 "0 @I3@ INDI", "1 RESI", "2 DATE FROM 1840 TO 1845",
								 "0 @I4@ INDI", "1 RESI", "2 DATE TO 1850",
								 "0 @I5@ INDI", "1 RESI", "2 DATE zwischen Mai 1851 und 1860",
								 "0 TRLR"} )
			oFrm.txtTag1.Text = "RESI"
			oFrm.txtDate.Text = "1850"
			' I1 is found because CorrDate1YearMon completes "3" with MAR 1850, I2 because BET MAR
			' AND JUN 1850 lies in that year, and I4 because TO 1850 ends there; I3 ends in 1845
			' and I5 starts in 1851.
			Assert.Equal( "@I1@ @I2@ @I4@", ScanIds( oFrm ) )
			oFrm.txtDate.Text = "1850.04.01-1851.05.01"
			' I1 ends on 5 MAR 1850, before the search starts, so it drops out; I5 starts at
			' "1851.05.00", inside the range because the missing day is "00".
			Assert.Equal( "@I2@ @I4@ @I5@", ScanIds( oFrm ) )
		End Using

	End Sub

	<Fact>
	Public Sub Date_Unreadable_ListedWithLineAndCounted()

		Using oFrm = StartForm( {"0 HEAD", "1 CHAR UTF-8", "0 @I1@ INDI", "1 NAME Emil /Alt/", "1 BIRT", "2 DATE unbekannt", "0 TRLR"} )
			oFrm.txtTag1.Text = "BIRT"
			oFrm.txtDate.Text = "1900"
			' Skip(1) drops the header line. The date text is shown upper-cased, with its ged line
			' counted from 1 and the person's years as "(-)".
			Assert.Equal( {"0 findings in 1 INDI-records", "", "No checking due to not interpretable date values in line ",
						   "6:  UNBEKANNT: @I1@  [Emil /Alt/ (-)]", "1 not interpretable dates found"}, Scan( oFrm ).Skip(1) )
			Assert.Equal( "  Analysis completed - 0 findings + 1 not interpretable dates", oFrm.tssLabel.Text )
		End Using

	End Sub

	<Fact>
	Public Sub Date_BirthDeathYears_ChrAndBuriStandIn()

		Using oFrm = StartForm( {"0 HEAD", "1 CHAR UTF-8",
								 "0 @I1@ INDI", "1 NAME Anna /A/", "1 BIRT", "2 DATE 12 MAR 1850", "1 CHR", "2 DATE 1849", "1 DEAT", "2 DATE ABT 1910",
								 "0 @I2@ INDI", "1 NAME Bert /B/", "1 CHR", "2 DATE 14.5.1851", "1 BURI", "2 DATE 1911",
								 "0 TRLR"} )
			oFrm.txtTag1.Text = "NAME"
			' I1 takes 1850 from BIRT over CHR 1849 and 1910 from ABT 1910; I2 has no BIRT or
			' DEAT, so CHR 14.5.1851 and BURI 1911 give its years.
			Assert.Equal( {"@I1@  [Anna /A/ (1850-1910)]  NAME Anna /A/    ", "@I2@  [Bert /B/ (1851-1911)]  NAME Bert /B/    "}, Scan( oFrm ).Skip(1).Take(2) )
		End Using

	End Sub

End Class
