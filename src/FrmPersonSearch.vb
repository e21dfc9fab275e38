Imports System.IO

'********************************************************************************************************************************
' Programm Name:	PersonSearch
' Funktion:			Sucht in einer ged-Datei Personen (auch Familien) mit bestimmten Attributen (Tags).
'					Die gefundenen Einträge werden mit Name und ID angezeigt. 
' Verwendung von OFB_Base.dll
'********************************************************************************************************************************

Public Class FrmPersonSearch
	''' <summary>
	''' Message texts 0 to 32, filled by GetLngData.
	''' </summary>
	Public Shared lMs(32) As String
	Private Const TestLic As Boolean = True
	Private Const xDat As String = "999999"
	Private Const PgmVers As String = "1.2.1"

	' D: - Declaration   --------------------------------------------------------------------------------------

	Public Shared Base As OFB_Base.OFB_Base = New OFB_Base.OFB_Base
	Private sAppDir As String = Application.ExecutablePath    			' Pfad von PersonSearch
	Private sUsrDir As String = Environment.GetFolderPath( Environment.SpecialFolder.ApplicationData )
	Private ProjectLngDir As String = ""								' Pfad von Util-Sprachdir
	Private ProjectAppDir As String = ""								' Pfad von Util
	Private sBaseDir As String = "C:\"									' Stamm Verz
	Private ReadOnly sPgmName As String = "PersonSearch"				' Programm Name
	
	Private sIniDir As String = ""										' Name des Ini-Dir. (abh.v.Standard o.User)
	Private sIniFile As String											' Programmdaten (Ini), Pfad + Name
	Private boIniUsrDir As Boolean										' True --> sIniFile in User Dir 
	Private sLngDir As String											' Verzeichnis mit Sprachabhängigen Daten
	Private sGedLng() As String = {"ged-de.lng"}						' Sprachmeldungen (eng, de)
	''' <summary>
	''' Open lower and upper limits. All dates are fixed-width "yyyy.mm.dd" strings, so plain string
	''' comparison gives date order, and "00" for a month or day sorts before any real one.
	''' </summary>
	Private ReadOnly sDat0 As String = "0000.00.00"
	Private ReadOnly sDat9 As String = "9999.99.99"
	Private sGedTxtEdit As String										' Programm zum Editieren der ged-Datei 
	Private sLogTxtEdit As String										' Programm zum Editieren der log-Datei 
	Private boUtf8 As Boolean											' ged ist im Utf8N Format
	Private boScan As Boolean											' Scan läuft
	Private sFiLog As String											' Name ged-log-Datei
	Private ReadOnly sIniFiNa As String = "\PersonSearch.ini"
	
	' Variabeln eines Satzes, wobei Ix mit 0 anfängt:
	
	Private Const bSrch As Byte = 2										' Anzahl der mgl. Suchkriterien eines Tags
	''' <summary>
	''' Only rows bStrt to bEnd are scanned.
	''' </summary>
	Private bStrt, bEnd As Byte											' Start + End Idx der akt suchkriterien
	''' <summary>
	''' Rows 0 to bSrch are search criteria; the columns hold the level-1 tag, its value pattern,
	''' the level-2 tag and its value pattern.
	''' </summary>
	Private sTagSrch(bSrch, 3) As String								' Gesuchter Tag, BEI ES ERWEITERT WERDEN MUSS, muss die Dim von bSrch deutlich größer sein
	Private sPlaceSrch() As String										' Such Ort
	Private sDateSrch(1) As String										' Such Datum von + bis
	Private iPlaceSrch As Byte											' max Idx von sPlaceSrch
	''' <summary>
	''' Holds 0 the event text, 1 the "D:" date and 2 the "P:" place of the current hit.
	''' </summary>
	Private sOut(2) As String											' Ausgabe Suchtag, Date + Plac
	Private boInd, boFam As Boolean										' Flag Indi/Fam wird gescannt
	Private iLin As Integer												' Zeilenummer Fehlerausgabe
	Private iRec As Integer												' Anz gesuchte Datensätze
	Private sTxt As String												' genereller Textstring
	Private aErr As New System.Collections.ArrayList						' Error String array
	Private iFnd As Integer												' Anzahl Finds
	Private iBuff As Integer = 0										' Anz Buff record
	''' <summary>
	''' Lines of the record being read; index 0 is its level-0 line.
	''' </summary>
	Private aBuff As New ArrayList										' Puffer eines Datensatzes
	Private aRecDat As New ArrayList									' ged-Datensatz Data
	''' <summary>
	''' Same index as aRecDat.
	''' </summary>
	Private aRecId As New ArrayList 									' ged-Datensatz Id
	''' <summary>
	''' Holds "H", "I", "F", "T" or "X", as set in ReadGedData and FindRtyp.
	''' </summary>
	Private cRtyp As Char												' Satztyp (H,I,F,T,X)
	Private sFrst As String												' Record Frst Line
	Private xRef As String												' Aktuelle ID des Satzes
	Private sGedFile As String											' Name ged-File
	Private iCntGed As Integer											' Anzahl gelesene Datensätze
	Private iCntGedMax As Integer										' Anzahl zu lesende Datensätze
	Private sMonG() As String											' Monatswerte Deutsch
	Private sDatVG() As String											' Datum Vorsätze Deutsch
	Private bMonG() As Integer											' Monatswerte
	Private bDatVG() As Integer											' Datum Vorsätze Typ
	Private iDatV2And() As Integer										' Analog SDATE2 aber für Datum Von-Bis (Typen And, Eingrenzung JJ.00.00)
	Private iDatV2To() As Integer										' Analog SDATE2 aber für Datum Von-Bis (Typen To, Eingrenzung JJ.00.00)
	Private iYrGap As Integer											' Jahreaabstand vor/nach angegebenem Datum in Jahren
	Private oFiR As StreamReader										' ged Lese Stream
	Private oFiW As StreamWriter										' Ini Stream
	Private oFiLog As StreamWriter										' Log Stream

	' Ini-File Data	------------------------------------------------------------------------------------------------

	' I: - Form Events   -------------------------------------------------------------------------------------

	Private Sub FrmPersSearch_Load( sender As Object, e As EventArgs) Handles MyBase.Load
		Dim iErr As Integer
		Dim sLic As String = ""												' Lizenz eines Parameters

		Base.GetProjectDirs( ProjectAppDir, ProjectLngDir )
		' Drops the exe name, leaving the program directory.
		sAppDir = Path.GetDirectoryName( sAppDir )
		' The user data folder depends on whether OFB.exe sits beside this program.
		sUsrDir &= IIf( File.Exists( sAppDir & "\OFB.exe" ), "\OFB", "\GedcomSerPro" )
		Base.DefineDirs_Lng( sAppDir, sUsrDir, ProjectAppDir, ProjectLngDir, sIniDir, sLngDir, boIniUsrDir, sGedLng, "g" )
		sIniFile = sIniDir & sIniFiNa											' Programmdaten (Ini), Pfad + Name

		' -- Beispiel für Lizenz Daten ----------------------------------------------------------------
		
		GetLngData( sGedLng(0).IndexOf( "-de." ) > -1 )									' Multi-Language
		iErr = Base.GetLizenz( sLic, xDat, TestLic, {sIniDir, sAppDir} )					' Lic Data searched with sApp as last option
		' 0 continues with the licence text, or lMs(1), in the title; any other result ends the
		' process after its message.
		Select Case iErr
				Case 0
					Me.Text &= "  -  " & IIf( sLic = "", lMs(1), sLic )
				Case 1
					MessageBox.Show( lMs(25), lMs(24), MessageBoxButtons.OK, MessageBoxIcon.Information )
					End

				Case Else
					MessageBox.Show( lMs(26) & vbCrLf & lMs(27), lMs(24), MessageBoxButtons.OK, MessageBoxIcon.Error )
					End

		End Select
		Base.GetBaseSetting( sIniDir, sAppDir, sGedTxtEdit, sLogTxtEdit, sBaseDir, 0 )		' Fetch Base setup data	

		lblVersion.Text = "Version: " & PgmVers												' Programm Vers. nummer

		sFiLog = ""																			' Name log-File

		' Defaults first, so values from the ini line then overwrite them.
		InitFormData()																		' Initialisiere Variablen
		cmdGedLade.Focus()
		TransIniData( Base.Get1LineIniFile( sIniFile, sAppDir & sIniFiNa, False ) )				' Hole ini Data
		' Start is only enabled for an existing file ending in ".ged".
		If	File.Exists( txtGedDatei.Text ) AndAlso
			txtGedDatei.Text.ToLower.EndsWith( ".ged" ) Then								' ok, prozessiere Ged
			GedFileInit()
		Else
			GedFileInit()																	' Log-Name für spätere Starts
			cmdStart.Enabled = False														' Start disabled
		End If

		' A ready Start gets the focus and a clear status; otherwise the load prompt is shown.
		If cmdStart.Enabled Then
			 WriteTss( "" )
			 cmdStart.Focus()
			 Exit Sub																		' löschen von msg
		End If
		WriteTss( lMs(2) )																	' lade ged + def 

		cmdGedLade.Focus()

	End Sub

	Private Sub TransIniData( sTxt As String )
		
		' Eleven extra separators make aLin(1) to aLin(10) exist even when the stored line has
		' fewer fields. Element 0 holds the lMs(5) heading and version and is not read.
		Dim aLin() As String = (sTxt & "¤¤¤¤¤¤¤¤¤¤¤").Split( "¤" )			' 1. element nur zur Info
		
		' An empty ini line falls back to the defaults of InitFormData.
		If sTxt.Length = 0 Then
			InitFormData()
		Else
			txtGedDatei.Text = aLin(1)
			' PadRight keeps sTxt(0) valid when the field is empty; it then reads as "0", which
			' selects FAM.
			sTxt = aLin(2).PadRight( 1, "0" )
			rdbIndi.Checked = ( sTxt(0) = "1" )
			rdbFam.Checked = Not rdbIndi.Checked
			txtTag1.Text = aLin(3)
		 	txtSuch1.Text = aLin(4)
			txtSuch2.Text = aLin(5)
			txtPlac.Text = aLin(6)
			txtDate.Text = aLin(7)
			' Padding to three characters keeps sTxt(0) to sTxt(2) valid; missing flags read as
			' off.
			sTxt = aLin(8).PadRight( 3, "0" )
			chkBirDea.Checked = ( sTxt(0) = "1" )
			chkPlac1.Checked = ( sTxt(1) = "1" )
			chkStop1.Checked = ( sTxt(2) = "1" )
			Try
				' A non-numeric or missing value falls back to 0, as does a value outside the
				' control's range of 0 to 500, which throws.
				nudDateRange.Value = CInt(aLin(9))
			Catch ex As Exception
				nudDateRange.Value = 0
			End Try
			txtSuch2EF.Text = aLin(10)
			
			CheckGedFileExists()																' exists + strt disabled
		End If

	End Sub
	Private Sub InitFormData()

		SetFieldColor()																		' um farbe der txtBox zu setzen
		lstSrch.Items.Clear()
		' Default line: field 2 "1" selects INDI, field 8 "11" is padded to "110" (birth/death and
		' PLAC option on, stop off), and field 9 sets the year range to 0. It is not empty, so
		' TransIniData does not call back into InitFormData.
		TransIniData( "¤¤1¤¤¤¤¤¤11¤0" )													' Standardwerte

	End Sub

	Private Sub WriteIniFile()

		Dim oFiW As StreamWriter														' Ini Stream

		Try
			oFiW = New StreamWriter( sIniFile, False, System.Text.Encoding.Default )
		Catch ex As Exception
			MessageBox.Show( Base.InsDat( lMs(6), "WriteIniFile", "New Streamwriter", "", "" ) & vbCrLf & ex.Message & vbCrLf & lMs(7), lMs(8), MessageBoxButtons.OK, MessageBoxIcon.Error )
			Exit Sub
		End Try

		' Field order must match TransIniData: 0 heading, 1 ged file, 2 INDI/FAM flags, 3 tag, 4
		' search text, 5 TYPE text, 6 place, 7 date, 8 the three option flags (birth/death, PLAC,
		' stop), 9 year range, 10 EVEN/FACT text. Of field 2 only the first character is read
		' back.
		oFiW.WriteLine( lMs(5) & PgmVers & "¤" & txtGedDatei.Text & "¤" &
										 IIf( rdbIndi.Checked, "1", "0" ) & IIf( rdbFam.Checked, "1", "0" ) & "¤" & txtTag1.Text & "¤" & txtSuch1.Text & "¤" & txtSuch2.Text & "¤" & txtPlac.Text & "¤" & txtDate.Text & "¤" &
										 IIf( chkBirDea.Checked, "1", "0" ) & IIf( chkPlac1.Checked, "1", "0" ) & IIf( chkStop1.Checked, "1", "0" ) & "¤" & nudDateRange.Value & "¤" & txtSuch2EF.Text )
		oFiW.Close()

	End Sub

	Private Sub CmdLoeTag_Click( sender As Object, e As EventArgs ) Handles cmdLoeTag.Click

		' Clearing the fields fires TextChanged, so SetFieldColor turns the tag fields pink and
		' Start stays blocked until one is filled again; an empty date stays valid.
		rdbIndi.Checked= True												' 1. item
		txtTag1.Text = ""
		txtSuch1.Text = ""
		txtSuch2.Text = ""
		txtSuch2EF.Text = ""
		txtDate.Text = ""
		txtPlac.Text = ""
		
	End Sub

	Private Sub CmdEditLog_Click( sender As Object, e As EventArgs ) Handles cmdEditLog.Click
		
		Base.EditFile( sFiLog, sLogTxtEdit, lMs(8), lMs(6) & vbCrLf )			' Prozess Log-File 

	End Sub

	Private Sub CmdClose_Click( sender As Object, e As EventArgs ) Handles cmdClose.Click

		' Saved before End, which stops the process at once.
		WriteIniFile()																		' Save Data bevor Close
		Me.Close()															
		End

	End Sub

	Private Sub TxtTag1_TextChanged( sender As Object, e As EventArgs ) Handles txtTag1.TextChanged

		SetFieldColor()

	End Sub

	Private Sub TxtSuch1_TextChanged( sender As Object, e As EventArgs ) Handles txtSuch1.TextChanged 

		SetFieldColor()

	End Sub

	Private Sub TxtSuch2_TextChanged( sender As Object, e As EventArgs ) Handles txtSuch2.TextChanged

		SetFieldColor()

	End Sub

	Private Sub TxtSuch2EF_TextChanged( sender As Object, e As EventArgs ) Handles txtSuch2EF.TextChanged

		SetFieldColor()

	End Sub

	Private Sub TxtTag1_KeyPress( sender As Object, e As KeyPressEventArgs ) Handles txtTag1.KeyPress

		' Only backspace, "-", ".", digits, upper-case A-Z and "_" get through. Lower-case letters
		' and spaces are swallowed, so tags are typed in upper case.
		Select Case Asc( e.KeyChar )
			Case 8, 45, 46													' BS, -, .
			Case 48 To 57													' 0-9
			Case 8, 48 To 57, 65 To 90, 95									' Back, 0-9, A-Z, _
			Case Else
				e.Handled = True											' Key wird [verschlückt]
		End Select

	End Sub

	Private Sub TxtDate_KeyPress( sender As Object, e As KeyPressEventArgs ) Handles txtDate.KeyPress

		' Only digits, "-", "." and backspace get through; SetDateColor checks the layout.
		Select Case Asc( e.KeyChar )
			Case 8, 45, 46														' BS, -, .
			Case 48 To 57														' 0-9
			Case Else
				e.Handled = True												' Key wird [verschlückt]
		End Select

	End Sub

	Private Sub TxtDate_TextChanged( sender As Object, e As EventArgs ) Handles txtDate.TextChanged

		SetDateColor()

	End Sub

	Private Sub SetDateColor()

		' "#" stands for one digit in Like. Every accepted form has at most one "-", which
		' PrepTagScan relies on.
		If txtDate.Text Like "####.##.##" OrElse										' white, JJ.00.00
			txtDate.Text Like "-####.##.##" OrElse										' white, von Bereich
			txtDate.Text Like "####.##.##-" OrElse										' white, bis Bereich
			txtDate.Text Like "####.##.##-####.##.##" OrElse							' white, von - bis Bereich
			txtDate.Text Like "####" OrElse												' white, JJJJ.00.00
			txtDate.Text Like "-####" OrElse											' white, von Bereich
			txtDate.Text Like "####-" OrElse											' white, bis Bereich
			txtDate.Text Like "####-####" OrElse										' white, von - bis Bereich
			txtDate.Text.Length = 0 Then												' white, kein Eintrag
			txtDate.BackColor = SystemColors.Window										' Kein error
		Else
			txtDate.BackColor = Color.Pink												' Error
		End If

	End Sub

	Private Sub SetFieldColor()

		' Also clears the status message or shows the ged-file error, and sets cmdStart.Enabled.
		CheckGedFileExists()															' Skip analysis if error

		' At least one of the four tag/text fields must be filled; otherwise all four turn pink
		' and IsReady4Start fails.
		If (txtTag1.Text & txtSuch1.Text & txtSuch2EF.Text & txtSuch2.Text).Length > 0 Then
			txtTag1.BackColor = SystemColors.Window										' white
			txtSuch1.BackColor = SystemColors.Window									' white
			txtSuch2EF.BackColor = SystemColors.Window									' white
			txtSuch2.BackColor = SystemColors.Window									' white
		Else
			txtTag1.BackColor = Color.Pink												' pink, edit eintrag Ok !
			txtSuch1.BackColor = Color.Pink												' pink, konsistent zu tag1
			txtSuch2EF.BackColor = Color.Pink											' pink, konsistent zu tag1
			txtSuch2.BackColor = Color.Pink												' pink, konsistent zu tag1
		End If

		SetDateColor()																	' Check + set date Text

	End Sub

	Private Sub CmdGedLade_Click( sender As Object, e As EventArgs ) Handles cmdGedLade.Click

		If txtGedDatei.Text.Length > 0 Then												' Vorbelegen, falls Fi Name vorh 
			fileLade.FileName = txtGedDatei.Text
			fileLade.InitialDirectory = Path.GetDirectoryName( txtGedDatei.Text )
		Else
			fileLade.InitialDirectory = "C:\"
			fileLade.FileName = ""
		End If

		fileLade.Filter = lMs(0)

		If fileLade.ShowDialog() = DialogResult.OK Then
			txtGedDatei.Text = fileLade.FileName
			' The Control colour marks a valid ged file for IsReady4Start.
			txtGedDatei.BackColor = SystemColors.Control
			GedFileInit()																	' Ok, dann alles initailisieren
		Else
			' After a cancelled dialog Start stays disabled until a file is chosen or
			' CheckGedFileExists runs again.
			WriteTss( lMs(9) )																' Action abortet	
			cmdStart.Enabled = False														' Start disabled
		End If

	End Sub

	Private Sub GedFileInit()															

		' The whole path is lower-cased and the file's extension replaced, e.g. "C:\Data\Tree.GED"
		' becomes "c:\data\tree_ps.log".
		sFiLog = Path.ChangeExtension( txtGedDatei.Text, Nothing ).ToLower & "_ps.log"
		cmdStart.Enabled = True

	End Sub

	Private Sub CmdEditGed_Click( sender As Object, e As EventArgs ) Handles cmdEditGed.Click

		Base.EditFile( txtGedDatei.Text, sGedTxtEdit, lMs(8), lMs(6) & vbCrLf )					' Prozess ged-File

	End Sub

	Private Sub CmdEditGed_MouseDown( sender As Object, e As MouseEventArgs ) Handles cmdEditGed.MouseDown

		' A right click opens GedShow instead of the text editor, looking first beside this
		' program, then in the build folder below ProjectAppDir. Errors are swallowed, and nothing
		' happens if neither file exists.
		If e.Button = MouseButtons.Right Then 														' GedShow testen
			Try
				If e.Button = MouseButtons.Right Then 														' GedShow testen
					
					Dim sGedEd As String = sAppDir & "\GedShow.exe"												' 1. Release
					
					If File.Exists( sGedEd ) Then
						Base.EditFile( txtGedDatei.Text, sGedEd, lMs(8), lMs(6) & vbCrLf )			' Prozess ged-File
					Else
						sGedEd = ProjectAppDir & "\Util\GedShow\GedShow\bin\Release\GedShow.exe"	' Dev Version
						If File.Exists( sGedEd ) Then
							Base.EditFile( txtGedDatei.Text, sGedEd, lMs(8), lMs(6) & vbCrLf )		' Prozess ged-File
						End If
					End If
					
				End If

			Catch ex As Exception

			End Try
		End If

	End Sub

	Private Sub CheckGedFileExists()

		Dim sTxt As String = ""

		If txtGedDatei.Text.Length = 0 Then 
			sTxt = lMs(11)																			' ged File not defined
		ElseIf Not File.Exists( txtGedDatei.Text ) Then 
			sTxt = lMs(10)																			' ged File not existing
		End If
		
		WriteTss( sTxt )
		' Pink blocks Start through IsReady4Start as well as through Enabled.
		txtGedDatei.BackColor = IIf( sTxt.Length > 0, Color.Pink , SystemColors.Control )
		cmdStart.Enabled = (sTxt.Length = 0)
		
	End Sub


	Private Sub CmdHilfe_Click( sender As Object, e As EventArgs ) Handles cmdHilfe.Click
		
		Dim sFiNa	As String = lMs(31)												' PDF file
		Dim sHlp	As String = sAppDir & "\" & sFiNa								' Prog Dir
		Dim sHlpU	As String = sIniDir & "\" & sFiNa								' UsrDir

		' A help file in the ini folder takes precedence over the one beside the program.
		If File.Exists( sHlpU ) Then												' hat USR Dir Vorrang
			OpenPdf( sHlpU )
		Else
			If File.Exists( sHlp ) Then
				OpenPdf( sHlp )
			Else
				WriteTss( "!" & sHlpU & lMs(32) )
			End If
		End If

	End Sub

	Private Sub OpenPdf( sFile As String )

		' Mono hands no document on to a viewer, so on Linux xdg-open gets the file, with "/" paths.
		If Environment.OSVersion.Platform = PlatformID.Unix Then
			System.Diagnostics.Process.Start( "xdg-open", Chr(34) & sFile.Replace( "\", "/" ) & Chr(34) )
		Else
			System.Diagnostics.Process.Start( sFile )
		End If

	End Sub

	' I: - File Menu     -------------------------------------------------------------------------------------

	Private Sub CmdNeu_Click( sender As Object, e As EventArgs ) Handles cmdNeu.Click

		InitFormData()
		WriteTss( lMs(2) )

	End Sub
	Private Sub CmdInfo_Click( sender As Object, e As EventArgs ) Handles cmdInfo.Click

		MessageBox.Show( sIniFile, lMs(15), MessageBoxButtons.OK, MessageBoxIcon.Information )

	End Sub

	Private Sub CmdStart_Click( sender As Object, e As EventArgs ) Handles cmdStart.Click

		If boScan Then Exit Sub																' kein 2. Start während des Scans
		WriteTss( "" )
		' The format must be fetched first, because ReadHeaderData may set boUtf8 to True
		' afterwards for an ANSEL header. ReadHeaderData returns True on error.
		If IsReady4Start() Then
			boUtf8 = Base.CheckAndConvert2Utf8N( txtGedDatei.Text, False )					' hole Format
			If Not ReadHeaderData() Then													' Kein Fehler?
				lstSrch.Items.Clear()
				' PrepTagScan fills sTagSrch, bStrt/bEnd, sPlaceSrch and sDateSrch, which the scan
				' reads, so it must run before TagScan.
				PrepTagScan()							   									' nur bei einer Quelle 
				boScan = True
				cmdStart.Enabled = False													' DoEvents im Scan
				TagScan()							   										' call Scan
				cmdStart.Enabled = True
				boScan = False
				' oFiLog was opened in TagScan and is still open here.
				oFiLog.WriteLine( Now & lMs(22) )
				oFiLog.Close()																' Log schließen
				WriteTss( lMs(22) & Base.InsDat(lMs(30), iFnd, aErr.Count, "" , "" ) )
			End If
		Else
			WriteTss( lMs(4) )
		End If

	End Sub


	Private Function IsReady4Start() As Boolean

		' The text box colours are the validation state. SetFieldColor, SetDateColor and
		' CheckGedFileExists set them, and this check reads them back by colour name. Any colour
		' other than SystemColors.Window or SystemColors.Control, even a plain white, has a
		' different Name and blocks Start.
		IsReady4Start = (( rdbIndi.Checked OrElse rdbFam.Checked ) AndAlso
						 txtGedDatei.BackColor.Name = "Control" AndAlso							' default
						 txtDate.BackColor.Name = "Window" AndAlso
						 txtTag1.BackColor.Name = "Window" AndAlso
						 txtSuch1.BackColor.Name = "Window" AndAlso								' ok; white
						 txtSuch2.BackColor.Name = "Window" )

	End Function

	Private Sub PrepTagScan()

		Dim i As Byte, j As Byte, aLin() As String					' Text Item

		boInd = rdbIndi.Checked
		boFam = rdbFam.Checked
		bStrt = 0
		bEnd = bSrch												' Dimension Suchkriterien vary max anz      	

		For i = 0 To bSrch
			For j = 0 To 3
				sTagSrch(i, j) = ""												' init Tag + Text
			Next
		Next

		' Row 0 of sTagSrch is the user's own level-1 tag. Without it bStrt is 1, and ScanRec
		' starts at the EVEN/FACT rows.
		If txtTag1.Text.Length > 0 Then									' definierter Tag
			' Stored with the "1 " level prefix, in the form ScanRec compares against
			' sTag.ToUpper.
			sTagSrch(0, 0) = "1 " & txtTag1.Text						' definierter Tag ll: parse, ignor case
			' Patterns are lower-cased here and the record text in ScanRec, so the Like match
			' ignores case while the wildcards * # ? still work.
			sTagSrch(0, 1) = txtSuch1.Text.ToLower						' Kann leer sein
			bStrt = 0
		Else															' in diesem Fall kein single search möglich
			bStrt = 1
		End If

		' Rows 1 and 2 search the same EVEN/FACT text and TYPE text, once under "1 EVEN" and once
		' under "1 FACT". Without these two texts bEnd is 0; if bStrt is also 1, the loop in
		' ScanRec makes no pass.
		If txtSuch2EF.Text.Length > 0 OrElse txtSuch2.Text.Length > 0 Then
			sTagSrch(1, 0) = "1 EVEN"									' definierter Tag ll: parse, ignor case
			sTagSrch(1, 1) = txtSuch2EF.Text.ToLower					' Kann leer sein
			sTagSrch(1, 2) = "2 TYPE"									' definierter Tag ll: parse, ignor case
			sTagSrch(1, 3) = txtSuch2.Text.ToLower						' Kann leer sein

			sTagSrch(2, 0) = "1 FACT"									' definierter Tag ll: parse, ignor case			
			sTagSrch(2, 1) = txtSuch2EF.Text.ToLower					' Kann leer sein
			sTagSrch(2, 2) = "2 TYPE"									' definierter Tag ll: parse, ignor case
			sTagSrch(2, 3) = txtSuch2.Text.ToLower						' Kann leer sein

			bEnd = 2

		Else
			bEnd = 0
		End If

		' Any one of the ";"-separated place patterns is enough. An empty field yields one empty
		' pattern, which CheckLvl2Data never uses because it checks txtPlac first.
		sPlaceSrch = txtPlac.Text.ToLower.Split( ";" )					' Kann leer sein
		iPlaceSrch = sPlaceSrch.GetUpperBound(0)

		' Worked ranges: "1980" gives 1980.00.00 to 1980.12.31, "1980.08.10" gives that day twice,
		' "-1999.12.31" gives 0000.00.00 to 1999.12.31, and "2000-" gives 2000.00.00 to
		' 9999.99.99. SetDateColor admits at most one "-", so aLin has one or two elements.
		aLin = txtDate.Text.Split( "-" )								' Kann leer sein
		
		Select Case aLin.Length

			Case 0														' kein Text
				sDateSrch(0) = sDat0
				sDateSrch(1) = sDat0

			Case 1														' entw Jahr-JJ.00.00 oder gleiches Datum
				If aLin(0).Length = 4 Then
					sDateSrch(0) = aLin(0) & ".00.00"
					sDateSrch(1) = aLin(0) & ".12.31"
				Else
					sDateSrch(0) = aLin(0)
					sDateSrch(1) = aLin(0)
				End If

			Case Else	 												' c) mit List(0) aber ohne list(1) ULn
				If aLin(0).Length = 4 Then								' aLin(0) = eine Jahr (JJ..00.00) 
					aLin(0) &= ".00.00"
				End If
				If aLin(1).Length = 4 Then								' aLin(1) = eine Jahr (JJ.00.00)
					aLin(1) &= ".12.31"
				End If
				sDateSrch(0) = IIf(aLin(0).Length = 0, sDat0, aLin(0))		' von
				sDateSrch(1) = IIf(aLin(1).Length = 0, sDat9, aLin(1))		' bis
		End Select
		
		' 0 keeps open DATE ranges at sDat0/sDat9. A positive value limits them to that many years
		' around the given date (control range 0 to 500, in steps of 5).
		iYrGap = Convert.ToInt32( nudDateRange.Value )

	End Sub

	Private Sub TagScan()

		' WriteScrnLog writes to oFiLog, so the log must be open before ReadGedData writes its
		' first line.
		oFiLog = Base.FileOpen4Write( sFiLog, True )

		ReadGedData()

	End Sub

	Private Sub ReadGedData()												' Variablen siehe declaration

		Dim i As Integer												' Loop Idx in header
		Dim sLin As String												' Gelesene Line
		Dim iUnt As Integer												' Idx Unterstring

		' Counters and record lists are reset so a repeated Start begins clean. aRecDat and aRecId
		' back the list clicks, so after a new scan only its records can be shown.
		iRec = 0														' z. E. falls cat mehrmals durchlaufen wird
		iFnd = 0														' z. E. falls cat mehrmals durchlaufen wird
		aBuff.Clear()													' Puffer eines Datensatzes
		aRecDat.Clear()
		aRecId.Clear()
	
		' Fills the month and date-prefix tables used by Base.Build2Date in GetDate and Get1Year;
		' it must run before the first record is scanned.
		Base.GetDateTexte( True, sDatVG, sMonG, bDatVG, bMonG, iDatV2And, iDatV2To, False )		' Hole Monate + Date Vorsätze

		oFiLog.WriteLine( Now & lMs(23) )								' "Start Scan"
		' The column header becomes list item 0, which LstSrch_Click skips.
		WriteScrnLog( lMs( IIf( boInd, 16, 17 ) ) )										'	@Id@  [Name]  Such-Tag  D: Datum  P: Ort

		aErr.Clear()

		sGedFile = txtGedDatei.Text
		iCntGedMax = Base.GetLinesOfFile( sGedFile )
		' The progress bar appears only for files over 100000 lines. It and the message loop are
		' updated every 100 lines so the form stays responsive.
		prbMain.Visible = (iCntGedMax > 100000)
		prbMain.Maximum = iCntGedMax
		prbMain.Value = 0

		oFiR = Base.FileOpen4Read( sGedFile, boUtf8 )					' open GED-Datei 

		' ReadHeaderData has already checked that this first line starts with "0 HEAD", so it is
		' not Nothing. The header gets type "H", which the Select below ignores, so it is never
		' scanned.
		sLin = oFiR.ReadLine											' Get BEG + Header
		aBuff.Add( sLin )
		iCntGed = 1														' Zeilenzähler
		cRtyp = "H"
		sFrst = sLin

		sLin = oFiR.ReadLine
		Do While Not ( sLin Is Nothing )								' Read Source + Repository (etc.) pro Indi 
			iCntGed += 1
			If iCntGed Mod 100 = 0 Then
				prbMain.Value = Math.Min( iCntGed, prbMain.Maximum )
				Application.DoEvents()
			End If
			' Only lines made of a single digit, a space and then "@", "_" or an upper-case letter
			' are kept. Empty lines, levels of 10 and above and lower-case tags are dropped and
			' never reach aBuff.
			If sLin.Length <> 0 AndAlso sLin Like "# [@_A-Z]*" Then
				' A level-0 line closes the buffered record. The record collected so far is
				' scanned according to cRtyp, and only then does FindRtyp start a new buffer with
				' this line. Scanning therefore runs one record behind reading, and the last
				' record before TRLR is scanned when the TRLR line arrives.
				If sLin.StartsWith( "0" ) Then
					sFrst = sLin
					' ID from the record's first line: "0 @I12@ INDI" has "@ " at index 6, so
					' Substring(2, 5) gives "@I12@". Lines without "@ " past index 1, such as "0
					' TRLR", give an empty xRef.
					iUnt = aBuff(0).ToString.IndexOf("@ ")
					If iUnt < 2 Then
						xRef = ""
					Else
						xRef = aBuff(0).ToString.Substring( 2, iUnt - 1 )
					End If
					Select Case cRtyp							' letzter Satz ?
						Case "T"
							Exit Do
						Case "I"
							If boInd Then
								ScanRec										' Scan INDI Data
								iRec += 1									' for all Rec
							End If
						Case "F"
							If boFam Then
								ScanRec										' Scan FAM Data
								iRec += 1									' for all Rec
							End If
						Case "X"
							' Skip
					End Select
					' Checked only at record boundaries, so all hits inside the record just
					' scanned are already listed.
					If chkStop1.Checked AndAlso iFnd > 0 Then														' Skip scan
						Exit Do
					End If
					' Must stay after ScanRec. ScanRec, GetName and GetDate read aBuff, iBuff and
					' cRtyp as the record being scanned, and FindRtyp clears aBuff.
					cRtyp = FindRtyp()										' neuen Satztyp ermitteln
				Else														' text irgendwo -> puffern
					aBuff.Add( sLin )
				End If
			End If

			sLin = oFiR.ReadLine											' read source+repo etc
		Loop

		oFiR.Close()																' Datei schließen

		' The summary is written only when something was found or a date could not be read.
		If (iFnd > 0 OrElse aErr.Count > 0 ) Then
			WriteScrnLog( iFnd & Base.InsDat( lMs(21), iRec, IIf( boInd, "INDI", "FAM" ), "", "" ) )			' Funde in Scan [%1 Records]
			If aErr.Count > 0 Then
				WriteScrnLog( "" )
				WriteScrnLog( lMs(28) )											' Keine Ueberprüfung wegen Fehler in Aufzählung Date
				For i = 0 To (aErr.Count - 1)
					WriteScrnLog( aErr(i) )
		 		Next
				WriteScrnLog( aErr.Count & lMs(29) )							' # nicht interpretierbare Datumangaben gefunden
			End If
		End If

		prbMain.Visible = False
		
	End Sub
	
	Private Sub ScanRec()
		
		Dim i As Integer								' Loop Idx INDI-Record
		Dim j As Integer								' Loop Idx Vergleich Tag_akt zu Tag_soll
		Dim iAkt As Integer								' Start Idx falls Suchtag gefunden
		Dim sTag As String = ""							' aller gescannter Tag
		Dim sMerk As String = ""						' Merkmal des Tags
		Dim boFnd As Boolean							' Telestatus fnd Tag

		' Snapshot of the record length; the helper loops use iBuff as their bound.
		iBuff = aBuff.Count
		' Every scanned record is kept, not only hits, as "¤"-joined text with its ID at the same
		' index in aRecId. ListRecord splits it back on "¤" for display.
		aRecDat.Add( Join( aBuff.ToArray(), "¤" ) )						' Record abpeichern
		aRecId.Add( xRef )
		
		' Each active row is matched over the whole record, so one record can be listed once per
		' matching event and per row, and iFnd counts each listing.
		For i = bStrt To bEnd											' Verschiedene Suchtags durchlaufen
			' Index 0 is the level-0 line.
			j = 1														' erste Zeile = Id
			sOut = {"", "", ""}
			
			Do While j < iBuff											' Durchlaufe Puffer für akt Such Tag
				
				' Only level-1 lines start a candidate event; level-2 lines are read by CheckLvl2
				' and CheckLvl2Data.
				If aBuff(j).ToString.StartsWith( "1 " ) Then			' Lvl 1 gefunden
					
					Base.SplitTagMerkmal( sTag, sMerk, aBuff(j), True )	' Bei Multi line merge text of tag, use only.
					iAkt = j
					boFnd = False
					
					If sTag.ToUpper = sTagSrch(i, 0) Then						' Tag Vergleich ignore case
						j = iAkt												' OFB wichtig,: Ab dieser Zeile weitersuchen
						' A non-empty search text must Like-match the tag value; an empty one
						' accepts any value.
						If sTagSrch(i, 1).Length > 0 AndAlso					' na suchtext erwartet
							sMerk.ToLower Like sTagSrch(i, 1) Then				' Vergl suchtext + Merk ignor case
							If sTagSrch(i, 2).Length > 0 Then					' suche lvl 2 Daten
								' CheckLvl2 and CheckLvl2Data take j ByRef and advance it over the
								' lines they read, so the outer loop resumes behind them.
								boFnd = CheckLvl2( i, j )									' Dont Care ob match
							Else												' Keine Lvl 2 mehr gefordert
								boFnd = CheckLvl2Data( j )
								If boFnd Then										' Dann suche DATA + PLAC suchtags
									' The event line without its level, e.g. "1 OCCU Hausfrau"
									' becomes "OCCU Hausfrau".
									sOut(0) = aBuff(iAkt).ToString.Substring( 2 ).Trim
								End If
							End If
						ElseIf sTagSrch(i, 1).Length = 0 Then					' kein suchtext erwartet
							If sTagSrch(i, 2).Length > 0 Then					' suche lvl 2 Daten
								boFnd = CheckLvl2( i, j )									' Dont Care ob match
							Else												' Keine Lvl 2 mehr gefordert
								boFnd = CheckLvl2Data( j )
								If boFnd Then										' Dann suche DATA + PLAC suchtags
									sOut(0) = aBuff( iAkt ).ToString.Substring( 2 ).Trim
								End If
							End If
						End If
						If boFnd Then								' Rec fnd: output
							If boInd Then
								' Name and years only for INDI records; GetName returns "" for any
								' other record type.
								WriteScrnLog( xRef & GetName() & "  " & sOut(0) & "  " & sOut(1) & "  " & sOut(2) )
							Else
								WriteScrnLog( xRef & "  " & sOut(0) & "  " & sOut(1) & "  " & sOut(2) )
							End If
							iFnd += 1
						End If
					End If
				End If

				j += 1
			Loop
		Next

	End Sub
	
	''' <summary>
	''' Looks below the level-1 line at iB for the level-2 tag of row idx whose value Like-matches
	''' the row's pattern, then checks DATE and PLAC from there on. Returns False when no such line
	''' is found or its DATE/PLAC check fails.
	''' </summary>
	Private Function CheckLvl2( idx As Integer, ByRef iB As Integer ) As Boolean

		Dim sTag As String = "" , sMerk As String = ""				' Zwischenablage Tag häfen
		Dim iTxt1 As Integer												' suchdaten index

		Dim iStrt As Integer 										' day lvl 2 Tag start
		
		iStrt = iB
		CheckLvl2 = False
		' Character comparison: any line whose first character sorts at or after "2" belongs to
		' the current event, so the walk stops before the next level-0 or level-1 line.
		Do While iB < iBuff - 1 AndAlso "2" <= aBuff(iB+1).ToString.Chars(0) 				' verlasse bei Lvl 1 Tag
			iB += 1
			If aBuff(iB).ToString.StartsWith( "2 " ) Then	' lvl 2 gefunden
			
				Base.SplitTagMerkmal( sTag, sMerk, aBuff(iB), True )	' Bei Multi line merge text of tag, use only.
				
				' Compared without upper-casing; an empty TYPE pattern accepts any TYPE value.
				If sTag = sTagSrch(idx, 2) AndAlso						' Suchtag gefunden
					( sTagSrch(idx, 3).Length = 0 OrElse				' kein suchtext: jeder TYPE
					 sMerk.ToLower Like sTagSrch(idx, 3) ) Then			' Vergl suchtext + Data ignor case
	
					iTxt1 = iB												' save idx für output into array
					' Only DATE and PLAC lines after the matched TYPE line are seen.
					CheckLvl2 = CheckLvl2Data( iB )							' suche Data + Plac in Lvl 2
					If Not CheckLvl2 Then 
						Exit Do												' kein Erfolg
					End If
					' Joins both lines without their levels, e.g. "1 FACT Beruf" and "2 TYPE
					' Hausfrau" give "FACT Beruf.TYPE Hausfrau".
					sOut(0) = aBuff(iStrt).ToString.Substring( 2 ) & "." & aBuff(iTxt1).ToString.Substring( 2 ).Trim
					Exit Do													' Anweisung verläßt Loop
				End If
			End If
		Loop

	End Function

	''' <summary>
	''' Walks the subordinate lines after iB and returns True when every non-empty criterion (place,
	''' date) is met; empty criteria count as met from the start. sOut(1) and sOut(2) keep the last
	''' DATE and PLAC seen.
	''' </summary>
	Private Function CheckLvl2Data( ByRef iB As Integer ) As Boolean

		Dim sTag As String = "" , sMerk As String = ""						' Zwischenablage
		Dim boFndPl As Boolean = ( txtPlac.Text.Length = 0 )				' Suchtext PLAC vorhanden ?
		Dim boFndDa As Boolean = ( txtDate.Text.Length = 0 )				' Suchtext DATA vorhanden ?
		Dim iDx As Byte												' Idx in die work Vergleichstabelle

		Do While iB < iBuff - 1 AndAlso "2" <= aBuff(iB+1).ToString.Chars(0) 		' Verlasse bei Ende Lvl 2
			iB += 1
			If aBuff(iB).ToString.StartsWith( "2 PLAC" ) Then			' Gibt es ein ,auch 2-
				
				sMerk = Base.GetMerkmal( aBuff(iB).ToString ).ToLower
				If chkPlac1.Checked Then
					' With the option set, only the text before the first comma is compared, e.g.
					' "ort, kreis" becomes "ort".
					sMerk = sMerk.Split( "," )(0).ToLower				' nehme nur teil bis 1. Fundstelle eines ,
				End If
				' "2 PLAC Herrenberg" gives "P: Herrenberg"; Substring(6) keeps the leading blank.
				sOut(2) = "P:" & aBuff(iB).ToString.Substring( 6 ).TrimEnd
				If txtPlac.Text.Length > 0 Then						' nur falls PLAC in Eingabe ben. sein muß
					For iDx = 0 To iPlaceSrch
						If sMerk Like sPlaceSrch(iDx) Then
							boFndPl = True									' Tag PLAC gefunden
							Exit For												' Abbruchschleife, eine Fundstelle reicht
						End If
					Next
				Else
					boFndPl = True										' Kein Suchtext vorgegeben, nicht relevant
				End If
				' Stops as soon as both criteria hold, so later DATE or PLAC lines of the event
				' are not shown.
				If boFndPl AndAlso boFndDa Then							' alle vorhandenen Daten gefunden, Loop verlassen
					Exit Do
				End If

			ElseIf aBuff(iB).ToString.StartsWith( "2 DATE" ) Then
				
				sOut(1) = "D:" & aBuff(iB).ToString.Substring( 6 ).TrimEnd
				If txtDate.Text.Length > 0 Then										' nur falls Date in Eingabe benötigt
					' File line of this DATE for the error list. iCntGed is the level-0 line that
					' triggered the scan, so with 5 buffered lines, the next level-0 line at 105
					' and the DATE at index 3 this gives 105 - (5 - 3) = 103. Lines dropped by the
					' pattern filter in ReadGedData shift the result.
					iLin = iCntGed - ( iBuff - iB )									' falls evt fehlerhaft
					' A later DATE line of the same event overwrites this result, while a place
					' hit stays set.
					boFndDa = CheckDate( Base.GetMerkmal( aBuff(iB) ) )
				Else
					boFndDa = True										' nicht relevant
				End If
			End If
		Loop

		CheckLvl2Data = ( boFndPl AndAlso boFndDa )

	End Function

	''' <summary>
	''' Compares the search range sDateSrch with the DATE range from GetDate as strings. Kinds "1"
	''' and "2" need a strict overlap; all others accept an overlap that includes equal bounds. An
	''' unreadable date ("X") never matches.
	''' </summary>
	Private Function CheckDate( sDat As Object ) As Boolean

		Dim sDatT() As String = GetDate( sDat )				' Dat null kommt nie	

		Select Case sDatT(2)								' muß immer Function 1 and 2 benutzen, nie Not
			Case "X"										' Fehler in Aufzählung Date: ignorieren
				CheckDate = False
			Case "1"										' Datum Bereich <= Date1 < Date2
				CheckDate = (( sDateSrch(0) < sDatT(1) ) AndAlso		' lower limit in DATE range or 
					  		 ( sDateSrch(1) > sDatT(0) ) )				' upper limit in DATE range
			Case "2"										' Datum ungefaehr DATE1 und vor oder nach DATE2
				CheckDate = (( sDateSrch(0) < sDatT(1) ) AndAlso		' lower limit in DATE range or
					  		 ( sDateSrch(1) > sDatT(0) ) )				' upper limit in DATE range
		 	Case Else										' genaues Datum vor oder gleich DATE
				 CheckDate = (( sDateSrch(0) <= sDatT(1) ) AndAlso		' lower limit in DATE range or
							  Not sDateSrch(1) < sDatT(0) )				' upper limit in DATE range
		 End Select
		
	End Function
		
	''' <summary>
	''' Turns a DATE value into {lower, upper, kind}. Open sides start as sDat0 and sDat9; with
	''' iYrGap &gt; 0 they are replaced by the known date shifted by iYrGap years. Unreadable values
	''' are added to aErr and return kind "X".
	''' </summary>
	Private Function GetDate( sDat As String ) As String()

		Dim iTyp() As Integer = {0, 0, 0, 0}				' Datum Info Codes
		Dim sDatV() As String = {"", "", ""}				' W + V
		Dim sDatT() As String = {sDat0, sDat9, "0"}			' work Rückgabe Text
		Dim boDatOk As Boolean
		
		sDat = sDat.ToUpper
		' Short numeric years are widened, e.g. "850" becomes "0850", so the year takes four
		' characters.
		If sDat.Length < 4 AndAlso Not sDat.StartsWith("-") AndAlso IsNumeric( sDat ) Then
			sDat = sDat.PadLeft( 4, "0" )				' 1,2,3, --> 0001, ...
		End If
		sDat = Base.Rem1Parenthesis( Base.BuildDate_Corr( sDat ) )
		Base.Build2Date( iTyp, sDatV, boDatOk, sDat, "E", sDat0, sDatVG, sMonG, bDatVG, bMonG, True )
		If Not boDatOk Then					
			' Fallback when Build2Date reports failure. When iTyp(2) is 8 or 10 and only the
			' second date is set, CorrDate1YearMon gets another try. Otherwise the result is
			' accepted if one bound is set and both look like "####.##.##".
			If Array.IndexOf( { 8, 10 }, iTyp(2) ) > -1 AndAlso
				sDatV(0) = sDat0 AndAlso sDatV(1) <> sDat0 Then							' BEF or AFTER
				Base.CorrDate1YearMon( sDat, sDatV, boDatOk, sDatVG, sMonG, bDatVG, bMonG )
			Else
				boDatOk = ( ( sDatV(0) <> sDat0 OrElse
							( sDatV(1) <> sDat9 AndAlso sDatV(1) <> sDat0 ) ) AndAlso
						  sDatV(0) Like "####.##.##" AndAlso
						  sDatV(1) Like "####.##.##" )				' Gültiges Datum vorbereiten
			End If
		End If

		If boDatOk Then										' Tue alles um oDat zu besetzen
			Select Case iTyp(0)

				Case 1										' nur mit DATE value kein Wert
					sDatT(1) = sDatV(0)						' Spiegel
					If iYrGap > 0 Then
						sDatT(0) = GetYearGap( sDatT(0), sDatT(1), -iYrGap )	' Bereichsmodus, Comparemodus CMP_Range
					End If
					sDatT(2) = "1"
	
				Case 2										' von - JAHR,MO,DA,
					sDatT(0) = sDatV(0)						' Spiegel 
					sDatT(0) = sDatT(0).Replace( ".00.", ".99." )
					sDatT(0) = sDatT(0).Replace( ".00", ".99" )
					If iYrGap > 0 Then
						sDatT(1) = GetYearGap( sDatT(1),  sDatT(0), iYrGap )	' Bereichsmodus, Comparemodus CMP_Range
					End If
					sDatT(2) = "2"
					
				Case 7										' FROM - TO
					sDatT(0) = sDatV(0)						' Spiegel
					If iTyp(2) = 8 Then						' to ohne Bereich, z.B. nach Tod
						sDatT(1) = sDatV(1)
					Else
						If iYrGap > 0 Then
							sDatT(1) = GetYearGap( sDatT(1), sDatT(0), iYrGap )		' Bereichsmodus, Comparemodus CMP_Range
						End If
					End If

				Case 8										' TO ohne Bereich
					sDatT(1) = sDatV(1)						' Spiegel
					If iYrGap > 0 Then
						sDatT(0) = GetYearGap( sDatT(0), sDatT(1), -iYrGap )	' Bereichsmodus, Comparemodus CMP_Range
					End If

				Case 9										' FROM ohne Bereich
					sDatT(0) = sDatV(0)						' Spiegel
					If iTyp(2) = 10 Then					' --- TO
						sDatT(1) = sDatV(1)
					End If							' ende lgt <> 10 From without TO

				Case Else								' normales Datum ohne Vorsatz, einfache Ausgabe
					sDatT(0) = sDatV(0)						' Berechtes Datum kopieren
					sDatT(1) = sDatV( IIf( sDatV(1) = sDat0, 0, 1 ) )

			End Select
			
			' Upper bounds with an unknown month or day are raised: "1980.00.00" becomes
			' "1980.99.99" and "1980.05.00" becomes "1980.05.99", so every day of that year or
			' month still lies below the bound.
			If sDatT(1) <> sDat9 AndAlso			' oobere Grenze falls vor/nach XXXX kein sDat9
			   iTyp(0) <> 1 Then					' nur mit DATE value kein Wert
				sDatT(1) = sDatT(1).Replace( ".00.", ".99." )
				sDatT(1) = sDatT(1).Replace( ".00", ".99" )
			End If

		Else													' Datumangabe nicht interpretierbar
			' Uses iLin, set by CheckLvl2Data just before, and GetName on the buffered record.
			aErr.Add( iLin & ":  " & sDat & ": " & xRef & GetName() ) 	' speichern
			sDatT = {"", "", "X" }
		End If

		GetDate = sDatT

	End Function
	
	''' <summary>
	''' Shifts the year of sDate by iDiffYr and keeps the rest, e.g. ("9999.99.99", "1980.05.10",
	''' 10) gives "1990.05.10" and -10 gives "1970.05.10". A non-numeric year returns sDateO, the
	''' open limit, unchanged.
	''' </summary>
	Private Function GetYearGap( sDateO As String, sDate As String, iDiffYr As Integer ) As String

		Dim sYr As String = sDate.Substring( 0, 4 )
		
		If IsNumeric( sYr ) Then
			GetYearGap = (CInt( sYr ) + iDiffYr).ToString.PadLeft( 4, "0" ) & sDate.Substring( 4 )
		Else
			GetYearGap = sDateO
		End If

	End Function

	''' <summary>
	''' Starts the next record buffer with sFrst and returns its type. Only "0 @..@ INDI", "0 @..@
	''' FAM" and "0 TRLR" are told apart; every other record is "X" and skipped.
	''' </summary>
	Private Function FindRtyp() As Char		' Bestimmung Record Typ [I F T X]

		aBuff.Clear()
		aBuff.Add( sFrst )

		If	sFrst Like "0 @*@ INDI*" 	   Then	Return "I"
		If	sFrst Like "0 @*@ FAM*"  	   Then	Return "F"
		If	sFrst.StartsWith( "0 TRLR" )	Then	Return "T"			' t= TRLR
		Return "X"
	End Function

	' II: - List + Ini Data -    -------------------------------------------------------------------------------
	
	Private Sub LstSrch_SelectedIndexChanged( sender As Object, e As EventArgs ) Handles lstSrch.SelectedIndexChanged

	End Sub

	Private Sub LstSrch_DoubleClick(sender As Object, e As EventArgs) Handles lstSrch.DoubleClick

	End Sub

	Private Sub LstSrch_Click( sender As Object, e As EventArgs ) Handles lstSrch.Click

		' Item 0 is the column header; other non-record lines are filtered out in ListRecord by
		' their missing leading "@".
		If lstSrch.SelectedIndex > 0 Then								' mehr als nur header
			ListRecord( lstSrch.SelectedItem )
		End If

	End Sub

	''' <summary>
	''' Opens a new non-modal window per click with the stored lines of the record whose ID starts
	''' the list line. aRecId.IndexOf finds the first record with that ID.
	''' </summary>
	Public Sub ListRecord( sLin As String )

		Dim sId As String = ""
		Dim Idx As Integer

		If sLin.StartsWith( "@" ) Then
	  		sId = Base.GetIdNo( sLin )									' extrahiere ID
			If sId <> "" Then
				Idx = aRecId.IndexOf( sId )
				If Idx > -1 Then
					Dim oFrmRec As FrmShowRec = New FrmShowRec()		' create new form
					' Monospaced like lstSrch, so the record lines keep their alignment.
					oFrmRec.lstShow.Font = New Font( "Courier New", lstSrch.Font.Size )
					oFrmRec.Text = lMs(3) & " - " & sId		' "Anzeige Datensatz"
					oFrmRec.lstShow.BeginUpdate()
					oFrmRec.lstShow.Items.Clear()
					oFrmRec.lstShow.Items.AddRange( aRecDat(Idx).ToString.Split( "¤" ) )	' InsRec
					oFrmRec.lstShow.EndUpdate()
					oFrmRec.Show()										' Show the dialog
				End If
			End If
		End If

	End Sub	

	' III: - File Functions ----------------------------------------------------------------------------------

	Private Function ReadHeaderData() As Boolean
	
		' Returns True on error (first line not "0 HEAD", or unsupported character set) and
		' reports it in the status bar. It may also set boUtf8.
		Dim sLin As String
		Dim sCharSet As String = ""
		Dim boErr As Boolean = False
		Dim sVal As String = ""
		Dim iCtl As Byte = 9
		' Opened only to check the first line. StreamReader strips a byte order mark it detects,
		' so a UTF-8 BOM does not break the "0 HEAD" test.
		Dim sr As StreamReader = New StreamReader( txtGedDatei.Text , System.Text.Encoding.Default)

		sLin = sr.ReadLine()											' erste Zeile
		If sLin Is Nothing Then
			boErr = True
		ElseIf Not sLin.StartsWith( "0 HEAD" ) Then
			boErr = True
		End If
					
		If boErr Then
			WriteTss( lMs(20) )											' !1. Zeile der ged-Datei muß mit \"0 HEAD\" beginnen
			sr.Close()
		Else
			sr.Close()
			Base.GetHeadData( txtGedDatei.Text, iCtl, sCharSet, sVal )		' Zeichensatz ist &1 --> Version OK
			If iCtl = 3 Then	iCtl = 1								' Windows als ANSI betrachten
			' iCtl keeps its preset 9 unless GetHeadData changes it; 9 stops the run with the
			' character-set message.
			If iCtl = 9 Then
				WriteTss( Base.InsDat( lMs(19), sCharSet, "", "", "" ) )	' character set is %1
				boErr = True
				Me.Refresh
			Else
				' Overrides the format found by CheckAndConvert2Utf8N in CmdStart_Click.
				If iCtl = 0 AndAlso Not boUtf8 Then						' ANSEL soll UTF-8 behadelt werden
					boUtf8 = True										' UTF-8 wie ANSEL behandeln
				End If
			End If
		End If

		ReadHeaderData = boErr
	
	End Function

	' IV: - Puffer Functions ---------------------------------------------------------------------------------

	Private Function GetName() As String						' Return Person Name + Born/Death Year an sgg. Puffer

		' Builds "  [Name]" or, with birth/death years, e.g. "  [Given /Surname/ (1850-1910)]".
		' Without the option only the first 5 record lines are searched; with it, the whole
		' record, stopping after three finds. Returns "" for non-INDI records.
		Dim sRet As String = "" , iKnz As Byte = 0
		Dim sBirDea() As String = { "", "" }					' 1. BIRT, DEAT else DEFAULT
		Dim sChrBur() As String = { "", "" }					' Def BURI or inlieu CHR
		Dim iMax As Integer = IIf( chkBirDea.Checked, iBuff - 1, Math.Min( 5, iBuff - 1 ) )
		Dim boB1st As Boolean = True, boD1st As Boolean = True		' Flags Lese allererster Born/Date
		Dim boC1st As Boolean = True, boX1st As Boolean = True		' Flag Lese 1. CHR/BUR nach born/Died
		Dim i As Integer

		If cRtyp = "I" Then
			If chkBirDea.Checked Then
				sRet = "  ["
				' i goes ByRef into Get1Year, so the loop skips the lines Get1Year consumed.
				For i = 1 To iMax						' von 1 da Headline
					If aBuff(i).ToString.StartsWith( "1 NAME " ) Then		' Suche Name
						sRet &= aBuff(i).ToString.Substring( 7 ) & " "
						iKnz += 1

					ElseIf aBuff(i).ToString.StartsWith( "1 BIRT" ) Then
						If boB1st Then
							sBirDea(0) = Get1Year( i )			 			' Get date
							iKnz += 1
						End If
						boB1st = False
					ElseIf aBuff(i).ToString.StartsWith( "1 DEAT" ) Then
						If boD1st Then
							sBirDea(1) = Get1Year( i )			 			' Get date
							iKnz += 1
						End If
						boD1st = False
					ElseIf aBuff(i).ToString.StartsWith( "1 CHR" ) Then
						' CHR supplies a year only when no BIRT line came before it; a BIRT year,
						' if found, wins at the end.
						If boB1st Then									' Nur falls kein BIRT vorh
							If boC1st Then
								sChrBur(0) = Get1Year( i )
							End If
						End If
						boC1st = False
					ElseIf aBuff(i).ToString.StartsWith( "1 BURI" ) Then
						If boD1st Then									' Nur falls kein DEAT vorh
							If boX1st Then
								sChrBur(1) = Get1Year( i )
							End If
						End If
						boX1st = False 
					End If
					' NAME, the first BIRT and the first DEAT each count, so the search can end
					' early; CHR and BURI do not count.
					If iKnz = 3 Then Exit For			' max 3 Kz different fnd
				Next

				' Missing birth or death years fall back to christening or burial.
				If sBirDea(0) = "" Then sBirDea(0) = sChrBur(0)
				If sBirDea(1) = "" Then sBirDea(1) = sChrBur(1)
				sRet &= "(" & sBirDea(0) & "-" & sBirDea(1) & ")]"
			Else
				For i = 1 To Math.Min( 5, iBuff - 1 )	' stelle "  @Id@ [Name]" dar
					If aBuff(i).ToString.StartsWith( "1 NAME " ) Then		' Suche Name
						sRet = "  [" & aBuff(i).ToString.Substring( 7 ) & "]"
						Exit For
					End If
				Next
			End If
		End If

		GetName = sRet
	
	End Function

	''' <summary>
	''' Returns the four-digit year of the first "2 DATE" below the event at iB, or "" if there is
	''' none or its date starts with "0000". Advances iB ByRef.
	''' </summary>
	Private Function Get1Year( ByRef iB As Integer ) As String

		Dim sMerk As String = ""														' Zwischenablage
		Dim iTyp(3) As Integer
		Dim sDatV() As String = {"", "", ""}											' W + V
		Dim boDatOK As Boolean

		Get1Year = ""																	' kein Jahr gefunden
		Do While iB < iBuff - 1 AndAlso "2" <= aBuff(iB+1).ToString.Chars(0)			' Falls "2 DATE" dann ok
			
			iB += 1
			If aBuff(iB).ToString.StartsWith( "2 DATE" ) Then							' hurra
				sMerk = Base.GetMerkmal( aBuff(iB) )
				If sMerk.Length < 4 AndAlso Not sMerk.StartsWith("-") AndAlso IsNumeric( sMerk ) Then
					sMerk = sMerk.PadLeft( 4, "0" )										' 1,2,3, --> 0001, ...
				End If	
				sMerk = Base.Rem1Parenthesis( Base.BuildDate_Corr( sMerk ) )
				Base.Build2Date( iTyp, sDatV, boDatOK , sMerk, "E", sDat0, sDatVG, sMonG, bDatVG, bMonG, True )	' Bereich nur ab.
				If sDatV(0).StartsWith( "0000" ) Then Exit Do 						' alle Angabe in Date ungültig
				Get1Year = sDatV(0).Substring( 0, 4 )
				
				Exit Do																' Date mit DAYA ausgefüllt
			End If
		Loop

	End Function

	' V: - Output Message Box --    -------------------------------------------------------------------------

	Private Sub OpenLog()

		If File.Exists( sFiLog ) Then							' lösche vorh. Datei 
			File.Delete( sFiLog )
		End If
		oFiLog = Base.FileOpen4Write( sFiLog, True )
		oFiLog.WriteLine( lMs(12) & Now & lMs(13))				' "Erstellt am " + Datum + Version

	End Sub
	
	''' <summary>
	''' List and log get the same lines; oFiLog must be open.
	''' </summary>
	Private Sub WriteScrnLog( sTxt As String )

		oFiLog.WriteLine( sTxt )
		lstSrch.Items.Add( sTxt )

	End Sub
	
	''' <summary>
	''' The first character selects the style and is removed: "!" red, "?" highlighted, "|" red in
	''' the bold label, "$" highlighted in the bold label; anything else is plain. An empty text
	''' clears the status bar.
	''' </summary>
	Private Sub WriteTss( sTxt As String )

		tssLabel.Visible = True
		tssLabelB.Visible = False
		tssLabel.Text = ""
		tssLabel.ForeColor = SystemColors.ControlText
		tssLabelB.Text = ""
		tssLabelB.ForeColor = SystemColors.ControlText

		If sTxt.Length > 0 Then
			If sTxt.StartsWith( "!" ) Then									' Kritischer Fehler, Aktion nicht möglich
				tssLabel.ForeColor = Color.Red
				tssLabel.Text = " " & sTxt.Remove(0,1)
			ElseIf sTxt.StartsWith( "?" ) Then								' Highlight
				tssLabel.ForeColor = SystemColors.Highlight
				tssLabel.Text = " " & sTxt.Remove(0,1)
			ElseIf sTxt.StartsWith( "|" ) Then								' Fehler
				tssLabel.Visible = False
				tssLabelB.Visible = True
				tssLabelB.ForeColor = Color.Red
				tssLabelB.Text = " " & sTxt.Remove(0,1)
			ElseIf sTxt.StartsWith( "$" ) Then								' Highlight
				tssLabel.Visible = False
				tssLabelB.Visible = True
				tssLabelB.ForeColor = SystemColors.Highlight
				tssLabelB.Text = " " & sTxt.Remove(0,1)
			Else
				tssLabel.Text = " " & sTxt
			End If
		End If

	End Sub


	' VI: - GetLngData() --				-------------------------------------------------------------------------

	Private Sub GetLngData( boDe As Boolean )
							
		' Both branches must fill every lMs index from 0 to 32; messages starting with "!" are
		' shown in red by WriteTss.
		Me.Text = "Util - " & sPgmName 

		lblTagXmp1.Text = "- INDI" & vbCrLf & _
						  "- St-1 Tagname " & Chr( 34 ) & "OCCU" & Chr( 34 ) & vbCrLf & _
						  "- St-1 Suchtext " & Chr( 34 ) & "Hausfrau" & Chr( 34 ) & vbCrLf & _
						  "- FACT Text " & Chr( 34 ) & "Beruf" & Chr( 34 ) & vbCrLf & _
						  "- TYPE Suchtext " & Chr( 34 ) & "Hausfrau" & Chr( 34 ) & vbCrLf & vbCrLf & _
						  "- wie oben, aber" & vbCrLf & _
						  "- Suchtext " & Chr( 34 ) & "*Haus*" & Chr( 34 ) & vbCrLf & vbCrLf & vbCrLf & _
						  "- Orte Suchtext" & vbCrLf & _
						  "-- " & Chr( 34 ) & "Herrenberg" & Chr( 34 ) & vbCrLf & _
						  "-- " & Chr( 34 ) & "*herren*" & Chr( 34 ) & vbCrLf & _
						  "-- " & Chr( 34 ) & "*Herren*;*burg" & Chr( 34 ) & vbCrLf & vbCrLf & _
						  "- Datum Suchtext" & vbCrLf & _
						  "-- a) " & Chr( 34 ) & "1980.08.10" & Chr( 34 ) & vbCrLf & _
						  "-- b) " & Chr( 34 ) & "1980.00.00-1980.12.31" & Chr( 34 ) & vbCrLf & _
						  "-- c) " & Chr( 34 ) & "-1999.12.31" & Chr( 34 ) & vbCrLf & _
						  "-- d) " & Chr( 34 ) & "2000.00.00-" & Chr( 34 ) & vbCrLf & vbCrLf & _
						  "- DATE Texte" & vbCrLf & _
						  "-- " & Chr( 34 ) & "AFT SEP 1980" & Chr( 34 ) & vbCrLf & _
						  "-- " & Chr( 34 ) & "1980" & Chr( 34 ) & vbCrLf & _
						  "-- " & Chr( 34 ) & "BET MAR 1979 AND 15 JAN 1980" & Chr( 34 ) & vbCrLf & _
						  "-- " & Chr( 34 ) & "vor 20.3.1979" & Chr( 34 ) & vbCrLf & _
						  "-- " & Chr( 34 ) & "vor 2010" & Chr( 34 )

		If boDe Then
			'----- Deutsch
			lblTitel.Text = "Suchen von Personen"
			tabBase.Text = " Selektion & Ausgabe "
			lblExplain1.Text = "Programm sucht in einer ged-Datei Personen mit definierten Merkmalen in einem " & _
							   "Ort u/o zu einer Zeit und gibt deren Namen aus," & vbCrLf & "optional mit Geburts- und " & _
							   "Sterbejahr. Alternativ kann die Suche auch für Familien durchgeführt werden."
			grpGedDatei.Text = "Verarbeite ged-Datei"
			grpTags.Text = "Suchkriterien definieren"
			lblRecord.Text = "Datensatz"							' lbl reihe über 2. TAGxx text
			lblTag1.Text = "Stufe-1 Tagname"
			lblSuch1.Text = "Suchtext"
			lblSuch2.Text = "Suchtext"
			lblOrt.Text = "Ort:"
			lblDat.Text = "Datum:"
			lblTags.Text = "Auswahl von INDI oder FAM Datensatz, Eingabe von " & Chr( &H22 ) & "Stufe-1 Tagname" & Chr( &H22 ) & " und ggf " & Chr( &H22 ) & "Suchtext" & Chr( &H22 ) & ". " & _
										"Ist das Ereignis über" & vbCrLf & "EVEN.TYPE oder FACT.TYPE gespeichert, den TYPE Text als " & Chr( &H22 ) & "Suchtext" & Chr( &H22 ) & " angeben, ggf. auch den EVEN/FACT Text." & vbCrLf & _
										"Ortsangaben werden über PLAC gesucht. " & _
										"Mehrere Orte durch Semikolon " & Chr( &H22 ) & ";" & Chr( &H22 ) & " trennen." & vbCrLf & "Obige Suchtexte dürfen die " & _
										"Jokerzeichen * # ? enthalten. Es kann aber nicht nach diesen " & _
										"Zeichen gesucht werden." & vbCrLf & "Datum in der Form " & Chr( &H22 ) & "JJJJ.MM.TT" & Chr( &H22 ) & " oder für Bereiche " & Chr( &H22 ) & "JJJJ.MM.TT-JJJJ.MM.TT" & Chr( &H22 ) & " oder nur die Jahreszahlen eingeben."
			grpOption.Text = "Optionen"
			chkBirDea.Text = "Ausgabe Geburts- + Sterbejahr"
			chkStop1.Text = "Stop nach 1. Fund"
			chkPlac1.Text = "PLAC nur bis 1. Komma"
			lblDateRange.Text = "Jahre -> offene DATE Bereiche" & vbCrLf & "für AFT, BEF, FROM, TO"
			grpOut.Text = "Datenausgabe"
			cmdNeu.Text = "&Neu"
			cmdClose.Text = "S&chließen"
			tabXmp.Text = " Beispiele "
			lblTagXmp21.Text = "Sucht in INDI alle Personen mit OCCU = hausfrau" & vbCrLf & _
					 	 	   "ODER mit FACT = beruf und TYPE = hausfrau" & vbCrLf & _
					 	 	   "(es wird alles in kleinbuchstaben umgewandelt)"
			lblTagXmp22.Text = "Wie oben, aber an Stelle von " & Chr( &H22 ) & "hausfrau" & Chr( &H22 ) & " werden alle Berufe gefunden," & vbCrLf & _
						"die irgendwo im Text ein " & Chr( &H22 ) & "haus" & Chr( &H22 ) & " enthalten"
			lblTagXmp23.Text = "Die weitere Suche erfolgt nur noch für die oben gefundene Personen bzw. " & _
							   "Familien." & vbCrLf & "Hier werden Orte gesucht die im PLAC Text" & vbCrLf & "- genau den Text " & _
							   Chr( &H22 ) & "herrenberg" & Chr( &H22 ) & " haben" & vbCrLf & _
							   "- irgendwo im Text ein " & Chr( &H22 ) & "herren" & Chr( &H22 ) & " enthalten" & vbCrLf & _
							   "- irgendwo im Text ein " & Chr( &H22 ) & "herren" & Chr( &H22 ) & " enthalten ODER mit " & Chr( &H22 ) & "burg" & Chr( &H22 ) & " enden"
			lblTagXmp24.Text = "Sucht DATE Texte, die" & vbCrLf & _
							   "- gleich dem 10. Aug 1980 sind -> entspricht der Definition " & Chr( &H22 ) & "1980.08.10-1980.08.10" & Chr( &H22 ) & vbCrLf & _
							   "- nach oder gleich dem 1. Jan und vor oder gleich dem 31. Dez 1980 sind" & vbCrLf & _
							   "- vor oder gleich dem 31. Dez 1999 sind" & vbCrLf & _
							   "- nach oder gleich dem 1. Jan 2000 sind"
			lblTagXmp25.Text = "Hier die Ergebnisse zu obigen Suchtexten bei einem Grenzwert = 0:" & vbCrLf & _
							   "- wahr bei b) c) d)  ->  bei einem Grenzwert = 10 ist nur b) c) wahr" & vbCrLf & _
							   "- wahr bei a) b) c)" & vbCrLf & _
							   "- wahr bei b) c)" & vbCrLf & _
							   "- wahr bei c)" & vbCrLf & _
							   "- wahr bei c)  ->  bei einem Grenzwert = 10 ist nichts wahr" & vbCrLf & _
							   "es werden bestimmte Deutsche Vorsatztexte" & vbCrLf & "und das Datumformat TT.MM.JJJJ akzeptiert"
			
			ToolTip1.SetToolTip( cmdGedLade, 	"Öffnet Standard Dialog zum Laden einer ged-Datei" )
			ToolTip1.SetToolTip( cmdEditGed, 	"Editieren der ged-Datei mittels Texteditor bzw. GedShow" )
			ToolTip1.SetToolTip( cmdNeu, 		"Initialisiere Einträge" )
			ToolTip1.SetToolTip( cmdStart, 		"Startet der Analyse" )
			ToolTip1.SetToolTip( cmdEditLog, 	"Editieren der log-Datei mittels Texteditor" )
			ToolTip1.SetToolTip( cmdClose, 		"Schliesst das Programm" )
			ToolTip1.SetToolTip( cmdLoeTag, 	"Löscht alle Einträge in der Gruppe" )
			ToolTip1.SetToolTip( nudDateRange, 	"Auswahl eines Bereichs in Jahren für offene Datumbereiche." & _
												vbCrLf & "0 = ohne Begrenzung, Systemwert " & Chr( &H22 ) & _
												sDat0 & Chr( &H22 ) & " bzw " & Chr( &H22 ) & _
												sDat9 & Chr( &H22 ) & " wird verwendet." & _
												vbCrLf & ">0 = angegebenes DATE Jahr - oder + wird als Grenzwert verwendet." )
			ToolTip1.SetToolTip( cmdInfo, 		"Zeigt Speicherort der ini-Datei an" )
			ToolTip1.SetToolTip( txtSuch2, 		"Eintrag TYPE Text" )
			ToolTip1.SetToolTip( txtSuch2EF, 	"Eintrag EVEN Text bzw. FACT Text, sofern dieser existiert" )
			ToolTip1.SetToolTip( chkBirDea, 	"Fügt zum Namen das Geburts- und Sterbejahr hinzu, sofern vorhanden." & _
												vbCrLf & "Fehlende Angaben werden durch Tauf- bzw. Bestattungsjahr ersetzt." )
		
			'----- Ausgabe Nachrichten Deutsch
	' Texte Grund
			lMs(0) = "Datendateien (*.ged)|*.ged"						' GedLade Filtertext
			lMs(1) = "nicht lizenziert"									' Lizenz fehlt
			lMs(2) = "Lade eine ged-Datei + wähle Definitionen"			' Programmstart
	' Texte Speziel
			lMs(3) = "Anzeige Datensatz"								' Anzeige Zeile
			lMs(4) = "!Fehler in Definitionen - Korrigiere rote Felder"	' Meldung Start nicht möglich
	' Ini Datei Msg
			lMs(5) = "// ini-Datei von PersonSearch, Version "
			lMs(6) = "Fehlernachricht in Modul [ %1 ] bei " & Chr(34) & "%2" & Chr(34) & ": " & vbCrLf
			lMs(7) = vbCrLf & "Datei konnte nicht gespeichert werden." ' Falls ini save defect
			lMs(8) = "Info über Ausnahmefehler / Datei Fehler"			' Zeige log file Msgs
	' Text Start Analyse
			lMs(9) = "! Aktion abgebrochen"								' Auswahl GedLade fehlt
			lMs(10) = "ged-Datei nicht gefunden"						' ged exists aber nicht file Name file nicht vergeben
			lMs(11) = "ged-Datei nicht angegeben"						' Select File
	' Log Datei Msg
			lMs(12) = "Erstellt am "	    							' Erstellt am
			lMs(13) = " - " & sPgmName & " Version: " & PgmVers				' - "" - 
			lMs(14) = "%1 Zeilen"										' Zeilen irrelev. Adm text
	' INI File Info
			lMs(15) = "Speicherplatz der ini-Datei"						' Info Ini Platz			
			lMs(16) = "@Id@  [Name]  Such-Tag  D: Datum  P: Ort"		' Ausgabe Find
			lMs(17) = "@Id@  Such-Tag  D: Datum  P: Ort"				' Ausgabe Find
			lMs(18) = "S&chließen"										' Close Exit

	' Standard
			lMs(19) = "!Zeichensatz ist " & Chr(34) & "%1" & Chr(34) & _
					  ". Nur ASCII, ANSEL, ANSI + UTF-8 verarbeitbar."		
			lMs(20) = "!1. Zeile der ged-Datei muß mit " & Chr(34) & "0 HEAD" & Chr(34) & " beginnen"
	' --- Scan
			lMs(21) = " Funde in %1 %2-Datensätze"
			lMs(22) = " Analyse abgeschlossen"
			lMs(23) = " Start Scan"
	' TRY catch ergebnisse
			lMs(24) = "Programm Nachricht"								' MsgBox Caption
			lMs(25) = "Analyse wegen fehlender Lizenz nicht möglich"	' no license 
			lMs(26) = "Diese Version ist nicht mehr lauffähig"			' limited license
			lMs(27) = "Bitte besorgen Sie sich eine neue Version"		' Bitte neue vers holen
			lMs(28) = "Keine Prüfung wegen nicht interpretierbare Datumwerte in Zeile "
			lMs(29) = " nicht interpretierbare Datumangaben gefunden"
			lMs(30) = " - %1 Funde + %2 nicht interpretierbare Datumangaben"
			lMs(31) = "PersonSearch.pdf"
			lMs(32) = " nicht gefunden"

		Else
			'----- English
			
			lblTitel.Text = "Search of Persons"
			tabBase.Text = " Selections & Output "
			lblExplain1.Text = "Program scans ged-files for persons with defined attributes " & _
							   "within a place a/o at a certain date and displays their names," & vbCrLf & _
							   "optional the year of birth and death. Alternatively the search " & _
							   "can be done for families"
			grpGedDatei.Text = "Scan ged-file"
			grpTags.Text = "Search criteria definitions"
			lblRecord.Text = "Record"								' lbl reihe über 2. TAGxx text
			lblTag1.Text = "Level-1 tag name"
			lblSuch1.Text = "Search text"
			lblSuch2.Text = "Search text"
			lblOrt.Text = "Place:"
			lblDat.Text = "Date:"
			lblTags.Text = "Select INDI or FAM record, Enter " & Chr( &H22 ) & "Level-1 tag name" & Chr( &H22 ) & _
				" and i.a. " & Chr( &H22 ) & "Search text" & Chr( &H22 ) & ". Is the event stored by EVEN.TYPE or" & vbCrLf & _
				"FACT.TYPE, activate this option and enter the TYPE text as " & Chr( &H22 ) & "Search text" & Chr( &H22 ) & _
				" and i.a. also the EVEN/FACT text." & vbCrLf & _
				"For " & Chr( &H22 ) & "Place" & Chr( &H22 ) & _
				" data the PLAC tag will be used for comparison. Multiple places to be separated by semicolon " & Chr( &H22 ) & ";" & Chr( &H22 ) & "." & _
				vbCrLf & "Above search texts may include the wildcard characters * # ?, but no search for these chars is possible." & vbCrLf & _
				"For " & Chr( &H22 ) & "Date" & Chr( &H22 ) & _
				" data the format is " & Chr( &H22 ) & "YYYY.MM.DD" & Chr( &H22 ) & _
				" or for ranges " & Chr( &H22 ) & "YYYY.MM.DD-YYYY.MM.DD" & Chr( &H22 ) & _
				" or only the years values to be entered."
			grpOption.Text = "Options"
			chkBirDea.Text = "Output year of birth + death"
			chkStop1.Text = "Stop after 1st finding"
			chkPlac1.Text = "PLAC only up to 1st comma"
			lblDateRange.Text = "Years -> open DATE ranges" & vbCrLf & "for AFT, BEF, FROM, TO"
			grpOut.Text = "Output of data"
			cmdNeu.Text = "&New"
			cmdClose.Text = "&Close"
			tabXmp.Text = " Examples "
			lblTagXmp21.Text = "Searchs in INDI all persons with OCCU = housewife" & vbCrLf & _
					 	 	   "OR with FACT = occupation and TYPE = housewife" & vbCrLf & _
					 	 	   "(all text will be converted to lower case)"
			lblTagXmp22.Text = "As above, but instaed of " & Chr( &H22 ) & "housewife" & Chr( &H22 ) & " all occupations which have somewhere the text" & vbCrLf & _
					 	 	   Chr( &H22 ) & "hous" & Chr( &H22 ) & " will be found"
			lblTagXmp23.Text = "A further serching will be done only for above found persons resp " & _
							   "families." & vbCrLf & "Here places are searched, which will have at their PLAC text" & vbCrLf & "- " &
							   "exact the text " & Chr( &H22 ) & "herrenberg" & Chr( &H22 ) & vbCrLf & "- somewhere " &
							   "containing the text " & Chr( &H22 ) & "herren" & Chr( &H22 ) & vbCrLf & "- somewhere " &
							   "containing the text " & Chr( &H22 ) & "herren" & Chr( &H22 ) & " OR are ending with " & _
							   Chr( &H22 ) & "burg" & Chr( &H22 )
			lblTagXmp24.Text = "Searchs for DATE texts, which are" & vbCrLf & _
							   "- the 10th of Aug 1980 -> complies to the definition " & Chr( &H22 ) & "1980.08.10-1980.08.10" & Chr( &H22 ) & vbCrLf & _
							   "- after or equal to the 1st of Jan and before or equal to the 31st of Dec 1980" & vbCrLf & _
							   "- before or equal to the 31st of Dec 1999" & vbCrLf & _
							   "- after or equal to the 1st of Jan 2000"
			lblTagXmp25.Text = "Here the result of above search texts using the limit values = 0:" & vbCrLf & _
							   "- true for b) c) d)  ->  for a limit value = 10 only b) c) are true" & vbCrLf & _
							   "- true for a) b) c)" & vbCrLf & _
							   "- true for b) c)" & vbCrLf & _
							   "- true for c)" & vbCrLf & _
							   "- true for c)  ->  for a limit value = 10 nothing will be true" & vbCrLf & _
							   "various german uncertainties and the date format TT.MM.JJJJ are accepted"

			' Order matters: "Hausfrau" must be replaced before "Haus", or it would become
			' "Housefrau".
			lblTagXmp1.Text = lblTagXmp1.Text.Replace( "St-", "lvl-" ) _
				.Replace( "Tagname", "tag name" ).Replace( "Such", "search " ) _
				.Replace( "Hausfrau", "housewife" ) _
				.Replace( "wie oben, aber", "as above, but" ) _
				.Replace( "haus", "house" ).Replace( "Orte", "Place" ) _
				.Replace( "Texte", "texts" ).Replace( "Datum", "Date" ) _
				.Replace( "Haus", "House" )
			
			ToolTip1.SetToolTip( cmdGedLade, 	"Opens the standard dialog to load a ged-file" )
			ToolTip1.SetToolTip( cmdEditGed, 	"Edit the ged-file by the text editor" )
			ToolTip1.SetToolTip( cmdNeu, 		"Initialize values" )
			ToolTip1.SetToolTip( cmdStart, 		"Starts analysis" )
			ToolTip1.SetToolTip( cmdEditLog, 	"Edit the log-file by the text editor" )
			ToolTip1.SetToolTip( cmdClose, 		"Closes the program" )
			ToolTip1.SetToolTip( cmdLoeTag, 	"Deletes all entries of the group box" )
			ToolTip1.SetToolTip( nudDateRange, 	"Select a range in years for open DATE ranges." & _
												vbCrLf & "0 = no limitatio, default " & Chr( &H22 ) & _
												sDat0 & Chr( &H22 ) & " resp " & Chr( &H22 ) & _
												sDat9 & Chr( &H22 ) & " will be used." & _
												vbCrLf & ">0 = actual DATE year - or + the selected limit will be used." )
			ToolTip1.SetToolTip( cmdInfo, 		"Shows the storage place of the ini-file" )
			ToolTip1.SetToolTip( txtSuch2, 		"Enter TYPE text" )
			ToolTip1.SetToolTip( txtSuch2EF, 	"Enter EVEN text resp. FACT text, if existing" )

			'----- Ausgabe Nachrichten English
	' Texte Grund
			lMs(0) = "Data file (*.ged)|*.ged"
			lMs(1) = "not licensed"
			lMs(2) = "Load a ged-file + define selections"				' Programmstart
	' Text Speziel
			lMs(3) = "Show record"
			lMs(4) = "!Error in definitions - Correct the red fields"	' Meldung Start nicht möglich
	' Ini Datei Msg
			lMs(5) = "// ini-file of PersonSearch, Version "
			lMs(6) = "Error message in module [ %1 ] for " & Chr(34) & "%2" & Chr(34) & ": " & vbCrLf
			lMs(7) = vbCrLf & "File couldn't be stored."				' Falls ini save defect
			lMs(8) = "Info about exception error / File error"			' Zeige log file Msgs
			' Text Start Analyse
			lMs(9) = "! Action aborted"
			lMs(10) = "ged-file not found"								' ged exists aber nicht file Name file nicht vergeben
			lMs(11) = "ged-file not defined"
	' Log Datei Msg
			lMs(12) = "Created at "										' Created at aber X Columns
			lMs(13) = " - " & sPgmName & " version: " & PgmVers			' - "" - 
			lMs(14) = "%1 lines"										' Zeilen irrelev. Adm text
	' INI File Info
			lMs(15) = "Storage location of ini-file"					' Info Ini Platz

			lMs(16) = "@Id@  [Name]  Search-Tag  D: Date  P: Place"		' Ausgabe Find
			lMs(17) = "@Id@  Search-Tag  D: Date  P: Place"				' Ausgabe Find
			lMs(18) = "&Close"											' Close Exit

	' Standard
			lMs(19) = "!CharSet is " & Chr(34) & "%1" & Chr(34) & _
					  ". Only ASCII, ANSEL, ANSI + UTF-8 allowed."
			lMs(20) = "!1st line of ged-file must start with " & Chr(34) & "0 HEAD" & Chr(34)
	' --- Scan
			lMs(21) = " findings in %1 %2-records"
			lMs(22) = " Analysis completed"
			lMs(23) = " Start Scan"
	' TRY catch ergebnisse
			lMs(24) = "Program message"									' MsgBox Caption
			lMs(25) = "Due to missing license no analysis possible"		' no license 
			lMs(26) = "This version will no longer run"					' limited license
			lMs(27) = "Please look for a new version"					' Bitte neue vers holen
			lMs(28) = "No checking due to not interpretable date values in line "
			lMs(29) = " not interpretable dates found"
			lMs(30) = " - %1 findings + %2 not interpretable dates"
			lMs(31) = "PersonSearch_e.pdf"
			lMs(32) = " not found"

		End If

	End Sub

End Class
