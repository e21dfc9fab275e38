' Replacement for the maker's OFB_Base.dll, which cannot be had: only the members PersonSearch calls, written from its callers.
'********************************************************************************************************************************
' Klasse:			OFB_Base
' Funktion:			Verzeichnisse, Lizenz, Einstellungen, ged-Datei lesen und DATE Texte auswerten für FrmPersonSearch.
'					Alle Datumwerte im Format "jjjj.mm.tt", "00" für fehlenden Monat bzw. Tag.
'********************************************************************************************************************************

Public Class OFB_Base

	Private ReadOnly sMonE() As String = {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}
	Private Const sBaseIni As String = "BaseSetting.ini"					' gemeinsame Einstellungen

	' I: - Start-up   ---------------------------------------------------------------------------------------

	Public Sub GetProjectDirs( ByRef sProjectAppDir As String, ByRef sProjectLngDir As String )

		Dim oDir As DirectoryInfo = New DirectoryInfo( AppDomain.CurrentDomain.BaseDirectory )

		' Only a build folder below a folder named Util has a development tree; elsewhere both stay "".
		Do While oDir.Parent IsNot Nothing
			If oDir.Name = "Util" Then
				sProjectAppDir = oDir.Parent.FullName							' hält Util
				sProjectLngDir = oDir.FullName
				Exit Do
			End If
			oDir = oDir.Parent
		Loop

	End Sub

	Public Sub DefineDirs_Lng( sAppDir As String, sUsrDir As String, sProjectAppDir As String, sProjectLngDir As String,
							   ByRef sIniDir As String, ByRef sLngDir As String, ByRef boIniUsrDir As Boolean,
							   ByRef sLngFiles() As String, sKind As String )

		Dim sLng As String = IIf( CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de", "-de.", "-en." )
		Dim i As Integer

		Try
			Directory.CreateDirectory( sUsrDir )								' falls nicht vorhanden
			sIniDir = sUsrDir
			boIniUsrDir = True
		Catch ex As Exception
			sIniDir = sAppDir													' sonst Programm Verz.
			boIniUsrDir = False
		End Try
		sLngDir = IIf( sProjectLngDir = "", sAppDir, sProjectLngDir )
		For i = 0 To sLngFiles.GetUpperBound(0)
			sLngFiles(i) = Regex.Replace( sLngFiles(i), "-[a-z]{2}\.", sLng )	' ged-de.lng --> ged-en.lng
		Next

	End Sub

	Public Function GetLizenz( ByRef sLic As String, sExpiry As String, boTestLic As Boolean, sDirs() As String ) As Integer

		' No key exists for this replacement, so sLic stays "". sExpiry is "yyyyMM".
		sLic = ""
		If Now.ToString( "yyyyMM" ) > sExpiry Then Return 2					' Version abgelaufen
		Return IIf( boTestLic, 0, 1 )											' 0 Testlizenz, 1 keine Lizenz

	End Function

	Public Sub GetBaseSetting( sIniDir As String, sAppDir As String, ByRef sGedEditor As String, ByRef sLogEditor As String,
							   ByRef sBaseDir As String, iMode As Integer )

		' One line: heading ¤ ged editor ¤ log editor ¤ base folder; the file in sIniDir wins.
		Dim aLin() As String = (Get1LineIniFile( Path.Combine( sIniDir, sBaseIni ), Path.Combine( sAppDir, sBaseIni ), False ) & "¤¤¤").Split( "¤" )

		sGedEditor = aLin(1)
		sLogEditor = aLin(2)
		If aLin(3).Length > 0 Then sBaseDir = aLin(3)

	End Sub

	Public Function Get1LineIniFile( sIniFile As String, sDefaultIniFile As String, boMsg As Boolean ) As String

		For Each sFile As String In {sIniFile, sDefaultIniFile}
			If File.Exists( sFile ) Then
				Using oFiR As New StreamReader( sFile, Encoding.Default )
					Return If( oFiR.ReadLine(), "" )
				End Using
			End If
		Next
		Return ""

	End Function

	Public Function InsDat( sText As String, p1 As String, p2 As String, p3 As String, p4 As String ) As String

		Return sText.Replace( "%1", p1 ).Replace( "%2", p2 ).Replace( "%3", p3 ).Replace( "%4", p4 )

	End Function

	Public Sub EditFile( sFile As String, sEditor As String, sCaption As String, sMsg As String )

		Try
			Process.Start( sEditor, Chr(34) & sFile & Chr(34) )
		Catch ex As Exception
			MessageBox.Show( InsDat( sMsg, "EditFile", sEditor, "", "" ) & ex.Message, sCaption, MessageBoxButtons.OK, MessageBoxIcon.Error )
		End Try

	End Sub

	' II: - ged-Datei   -------------------------------------------------------------------------------------

	Public Function CheckAndConvert2Utf8N( sFile As String, boConvert As Boolean ) As Boolean

		' Only checks; PersonSearch never asks for a conversion.
		Dim aByte() As Byte = File.ReadAllBytes( sFile )

		If aByte.Length > 2 AndAlso aByte(0) = &HEF AndAlso aByte(1) = &HBB AndAlso aByte(2) = &HBF Then Return True	' BOM
		If Array.TrueForAll( aByte, Function( b ) b < &H80 ) Then Return False		' nur ASCII
		Try
			Call New UTF8Encoding( False, True ).GetString( aByte )				' wirft bei ungültigem UTF-8
			Return True
		Catch ex As DecoderFallbackException
			Return False
		End Try

	End Function

	Public Sub GetHeadData( sFile As String, ByRef iCtl As Byte, ByRef sCharSet As String, ByRef sVers As String )

		Dim sLin As String, sTag As String = "", sMerk As String = "", sLvl1 As String = ""

		Using oFiR As New StreamReader( sFile, Encoding.Default )
			oFiR.ReadLine()														' 0 HEAD
			sLin = oFiR.ReadLine()
			Do While sLin IsNot Nothing AndAlso Not sLin.StartsWith( "0" )		' bis Ende HEAD
				SplitTagMerkmal( sTag, sMerk, sLin, True )
				If sTag.StartsWith( "1 " ) Then sLvl1 = sTag
				If sTag = "1 CHAR" Then
					sCharSet = sMerk
				ElseIf sTag = "2 VERS" AndAlso sLvl1 = "1 GEDC" Then
					sVers = sMerk
				End If
				sLin = oFiR.ReadLine()
			Loop
		End Using

		' Any other character set leaves iCtl as passed.
		Select Case sCharSet.ToUpper
			Case "ANSEL"		: iCtl = 0
			Case "ANSI"			: iCtl = 1
			Case "UTF-8", "UTF8": iCtl = 2
			Case "ASCII"		: iCtl = 4
			Case Else
				If sCharSet.ToUpper Like "WINDOWS*" OrElse sCharSet.ToUpper Like "CP125#" Then iCtl = 3	' Windows Codepage
		End Select

	End Sub

	Public Function FileOpen4Read( sFile As String, boUtf8 As Boolean ) As StreamReader

		Return New StreamReader( sFile, If( boUtf8, Encoding.UTF8, Encoding.GetEncoding( 1252 ) ) )	' sonst ANSI, auch unter Mono

	End Function

	Public Function FileOpen4Write( sFile As String, boAppend As Boolean ) As StreamWriter

		Return New StreamWriter( sFile, boAppend, Encoding.Default )

	End Function

	Public Function GetLinesOfFile( sFile As String ) As Integer

		Return File.ReadLines( sFile ).Count()

	End Function

	Public Sub SplitTagMerkmal( ByRef sTag As String, ByRef sMerk As String, sLine As String, boTrim As Boolean )

		' "1 OCCU Hausfrau" --> "1 OCCU" + "Hausfrau"; the tag ends at the second blank.
		Dim i As Integer = sLine.IndexOf( " ", sLine.IndexOf( " " ) + 1 )

		If i < 0 Then
			sTag = sLine.TrimEnd
			sMerk = ""
		Else
			sTag = sLine.Substring( 0, i )
			sMerk = sLine.Substring( i + 1 )
			If boTrim Then sMerk = sMerk.Trim
		End If

	End Sub

	Public Function GetMerkmal( sLine As String ) As String

		Dim sTag As String = "", sMerk As String = ""

		SplitTagMerkmal( sTag, sMerk, sLine, True )
		Return sMerk

	End Function

	Public Function GetIdNo( sLine As String ) As String

		' "@I12@  [Name] ..." --> "@I12@"
		If Not sLine.StartsWith( "@" ) Then Return ""
		Return sLine.Substring( 0, sLine.IndexOf( "@", 1 ) + 1 )

	End Function

	' III: - Datum   ----------------------------------------------------------------------------------------

	Public Sub GetDateTexte( boGerman As Boolean, ByRef sDatV() As String, ByRef sMon() As String, ByRef iDatVTyp() As Integer,
							 ByRef iMon() As Integer, ByRef iAndTyp() As Integer, ByRef iToTyp() As Integer, boX As Boolean )

		' Types: 1 before, 2 after, 3 about, 4 CAL, 5 EST, 6 INT, 7 FROM, 8 TO, 9 BET, 10 AND.
		sDatV = {"BEF", "AFT", "ABT", "CAL", "EST", "INT", "FROM", "TO", "BET", "AND"}
		iDatVTyp = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
		sMon = sMonE
		iMon = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
		If boGerman Then														' Deutsche Vorsätze + Monate dazu
			sDatV = sDatV.Concat( {"VOR", "NACH", "UM", "CA", "CA.", "VON", "BIS", "ZWISCHEN", "UND"} ).ToArray
			iDatVTyp = iDatVTyp.Concat( {1, 2, 3, 3, 3, 7, 8, 9, 10} ).ToArray
			sMon = sMon.Concat( {"MÄR", "MRZ", "MAI", "OKT", "DEZ"} ).ToArray
			iMon = iMon.Concat( {3, 3, 5, 10, 12} ).ToArray
		End If
		iAndTyp = {10}
		iToTyp = {8}

	End Sub

	Public Function BuildDate_Corr( sDat As String ) As String

		' "VOR 20.3.1979" --> "VOR 20 MAR 1979", "3.1979" --> "MAR 1979"
		Return Regex.Replace( sDat, "\b((\d{1,2})\.)?(\d{1,2})\.(\d{1,4})\b", AddressOf NumDate2Text )

	End Function

	Private Function NumDate2Text( oMatch As Match ) As String

		Dim iMon As Integer = CInt( oMatch.Groups(3).Value )

		If iMon < 1 OrElse iMon > 12 Then Return oMatch.Value						' kein Monat: unverändert
		Return (oMatch.Groups(2).Value & " " & sMonE( iMon - 1 ) & " " & oMatch.Groups(4).Value).Trim

	End Function

	Public Function Rem1Parenthesis( sDat As String ) As String

		Dim i As Integer = sDat.IndexOf( "(" )
		Dim j As Integer = sDat.IndexOf( ")", Math.Max( i, 0 ) )

		If i > -1 AndAlso j > i Then sDat = sDat.Remove( i, j - i + 1 )
		Return sDat.Trim

	End Function

	Public Sub Build2Date( ByRef iTyp() As Integer, ByRef sDatV() As String, ByRef boOk As Boolean, sDat As String, sMode As String,
						   sDat0 As String, sDatVT() As String, sMonT() As String, iDatVTyp() As Integer, iMonT() As Integer, boX As Boolean )

		Dim aPart() As List(Of String) = SplitDate( sDat, iTyp, sDatVT, iDatVTyp )
		Dim sFrst As String = "", sScnd As String = ""

		sDatV(0) = sDat0
		sDatV(1) = sDat0
		boOk = False
		If aPart Is Nothing Then Return											' Vorsatz an falscher Stelle

		' The first date of a range may leave out what it shares with the second, as in "BET MAR AND
		' JUN 1850" or "FROM 3 TO 5 MAR 1850"; CorrDate1YearMon completes it.
		If iTyp(2) = 0 OrElse aPart(0).Count >= aPart(1).Count OrElse
		   Regex.IsMatch( String.Join( " ", aPart(0) ), "\d{3}$" ) Then
			sFrst = ReadDate( aPart(0), sMonT, iMonT )
		End If
		sScnd = ReadDate( aPart(1), sMonT, iMonT )
		' After a leading TO or AND the date is the second one.
		If sFrst <> "" Then sDatV( IIf( iTyp(0) = 8 OrElse iTyp(0) = 10, 1, 0 ) ) = sFrst
		If sScnd <> "" Then sDatV(1) = sScnd
		boOk = sFrst <> "" AndAlso ( iTyp(2) = 0 OrElse sScnd <> "" )

	End Sub

	Public Sub CorrDate1YearMon( sDat As String, ByRef sDatV() As String, ByRef boOk As Boolean,
								 sDatVT() As String, sMonT() As String, iDatVTyp() As Integer, iMonT() As Integer )

		' The first date takes what it lacks from the end of the second: "MAR" + "JUN 1850" --> "MAR 1850".
		Dim iTyp(3) As Integer
		Dim aPart() As List(Of String) = SplitDate( sDat, iTyp, sDatVT, iDatVTyp )
		Dim sFrst As String = ""

		If aPart IsNot Nothing AndAlso aPart(0).Count > 0 AndAlso aPart(0).Count < aPart(1).Count Then
			sFrst = ReadDate( aPart(0).Concat( aPart(1).Skip( aPart(0).Count ) ).ToList, sMonT, iMonT )
		End If
		boOk = ( sFrst <> "" )
		If boOk Then sDatV(0) = sFrst

	End Sub

	''' <summary>
	''' Splits a date text at its prefixes: iTyp(0) the leading one, iTyp(2) the second (TO, AND) that
	''' starts the second date. Nothing when a prefix stands anywhere else.
	''' </summary>
	Private Function SplitDate( sDat As String, iTyp() As Integer, sDatVT() As String, iDatVTyp() As Integer ) As List(Of String)()

		Dim aPart() As List(Of String) = {New List(Of String), New List(Of String)}
		Dim aTok() As String = sDat.Split( {" "c}, StringSplitOptions.RemoveEmptyEntries )
		Dim i As Integer, iDx As Integer, iPart As Integer = 0

		iTyp(0) = 0
		iTyp(2) = 0
		For i = 0 To aTok.GetUpperBound(0)
			iDx = Array.IndexOf( sDatVT, aTok(i) )
			If iDx < 0 Then
				aPart(iPart).Add( aTok(i) )
			ElseIf i = 0 Then
				iTyp(0) = iDatVTyp(iDx)											' führender Vorsatz
			ElseIf iPart = 0 AndAlso ( iDatVTyp(iDx) = 8 OrElse iDatVTyp(iDx) = 10 ) Then
				iTyp(2) = iDatVTyp(iDx)											' TO, AND
				iPart = 1
			Else
				Return Nothing
			End If
		Next
		Return aPart

	End Function

	''' <summary>
	''' "[day] [month] year" to "yyyy.mm.dd"; the year has 1 to 4 digits. "" when it is no such date.
	''' </summary>
	Private Function ReadDate( aTok As List(Of String), sMonT() As String, iMonT() As Integer ) As String

		Dim n As Integer = aTok.Count
		Dim iMon As Integer = 0, iDay As Integer = 0

		If n = 0 OrElse n > 3 OrElse Not Regex.IsMatch( aTok(n - 1), "^\d{1,4}$" ) Then Return ""
		If n > 1 Then
			iMon = Array.IndexOf( sMonT, aTok(n - 2) )
			If iMon < 0 Then Return ""
			iMon = iMonT(iMon)
		End If
		If n = 3 Then
			If Not Regex.IsMatch( aTok(0), "^\d{1,2}$" ) Then Return ""
			iDay = CInt( aTok(0) )
		End If
		Return aTok(n - 1).PadLeft( 4, "0"c ) & "." & iMon.ToString( "00" ) & "." & iDay.ToString( "00" )

	End Function

End Class
