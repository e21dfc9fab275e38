<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPersonSearch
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

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonSearch))
		Me.cmdInfo = New System.Windows.Forms.Button()
		Me.cmdNeu = New System.Windows.Forms.Button()
		Me.lblTitel = New System.Windows.Forms.Label()
		Me.TabMain = New System.Windows.Forms.TabControl()
		Me.tabBase = New System.Windows.Forms.TabPage()
		Me.grpOut = New System.Windows.Forms.GroupBox()
		Me.lstSrch = New System.Windows.Forms.ListBox()
		Me.grpOption = New System.Windows.Forms.GroupBox()
		Me.lblDateRange = New System.Windows.Forms.Label()
		Me.nudDateRange = New System.Windows.Forms.NumericUpDown()
		Me.chkPlac1 = New System.Windows.Forms.CheckBox()
		Me.chkStop1 = New System.Windows.Forms.CheckBox()
		Me.chkBirDea = New System.Windows.Forms.CheckBox()
		Me.lblExplain1 = New System.Windows.Forms.Label()
		Me.grpGedDatei = New System.Windows.Forms.GroupBox()
		Me.cmdEditGed = New System.Windows.Forms.Button()
		Me.txtGedDatei = New System.Windows.Forms.TextBox()
		Me.cmdGedLade = New System.Windows.Forms.Button()
		Me.grpTags = New System.Windows.Forms.GroupBox()
		Me.txtSuch2EF = New System.Windows.Forms.TextBox()
		Me.lblRecord = New System.Windows.Forms.Label()
		Me.cmdLoeTag = New System.Windows.Forms.Button()
		Me.txtSuch2 = New System.Windows.Forms.TextBox()
		Me.lbl1Even = New System.Windows.Forms.Label()
		Me.lblEvFact = New System.Windows.Forms.Label()
		Me.lblDat = New System.Windows.Forms.Label()
		Me.txtDate = New System.Windows.Forms.TextBox()
		Me.rdbFam = New System.Windows.Forms.RadioButton()
		Me.rdbIndi = New System.Windows.Forms.RadioButton()
		Me.lblOrt = New System.Windows.Forms.Label()
		Me.lblDate = New System.Windows.Forms.Label()
		Me.lblSuch2 = New System.Windows.Forms.Label()
		Me.lblSuch1 = New System.Windows.Forms.Label()
		Me.lblTag1 = New System.Windows.Forms.Label()
		Me.lblTags = New System.Windows.Forms.Label()
		Me.txtSuch1 = New System.Windows.Forms.TextBox()
		Me.txtTag1 = New System.Windows.Forms.TextBox()
		Me.txtPlac = New System.Windows.Forms.TextBox()
		Me.tabXmp = New System.Windows.Forms.TabPage()
		Me.lblTagXmp25 = New System.Windows.Forms.Label()
		Me.lblTagXmp24 = New System.Windows.Forms.Label()
		Me.lblTagXmp23 = New System.Windows.Forms.Label()
		Me.lblTagXmp22 = New System.Windows.Forms.Label()
		Me.lblTagXmp21 = New System.Windows.Forms.Label()
		Me.lblTagXmp1 = New System.Windows.Forms.Label()
		Me.cmdEditLog = New System.Windows.Forms.Button()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.tssLabel = New System.Windows.Forms.ToolStripStatusLabel()
		Me.tssLabelB = New System.Windows.Forms.ToolStripStatusLabel()
		Me.cmdStart = New System.Windows.Forms.Button()
		Me.lblCopyR = New System.Windows.Forms.Label()
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.lblVersion = New System.Windows.Forms.Label()
		Me.fileLade = New System.Windows.Forms.OpenFileDialog()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
		Me.prbMain = New System.Windows.Forms.ProgressBar()
		Me.cmdHilfe = New System.Windows.Forms.Button()
		Me.TabMain.SuspendLayout()
		Me.tabBase.SuspendLayout()
		Me.grpOut.SuspendLayout()
		Me.grpOption.SuspendLayout()
		CType(Me.nudDateRange, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpGedDatei.SuspendLayout()
		Me.grpTags.SuspendLayout()
		Me.tabXmp.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdInfo
		'
		Me.cmdInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdInfo.FlatAppearance.BorderSize = 0
		Me.cmdInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdInfo.Location = New System.Drawing.Point(143, 520)
		Me.cmdInfo.Margin = New System.Windows.Forms.Padding(0)
		Me.cmdInfo.Name = "cmdInfo"
		Me.cmdInfo.Size = New System.Drawing.Size(34, 20)
		Me.cmdInfo.TabIndex = 3
		Me.cmdInfo.Text = "Info"
		Me.cmdInfo.UseVisualStyleBackColor = True
		'
		'cmdNeu
		'
		Me.cmdNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdNeu.Location = New System.Drawing.Point(81, 518)
		Me.cmdNeu.Name = "cmdNeu"
		Me.cmdNeu.Size = New System.Drawing.Size(48, 24)
		Me.cmdNeu.TabIndex = 2
		Me.cmdNeu.Text = "&Neu"
		Me.cmdNeu.UseVisualStyleBackColor = True
		'
		'lblTitel
		'
		Me.lblTitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitel.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblTitel.Location = New System.Drawing.Point(8, 3)
		Me.lblTitel.Name = "lblTitel"
		Me.lblTitel.Size = New System.Drawing.Size(650, 20)
		Me.lblTitel.TabIndex = 103
		Me.lblTitel.Text = "Suchen von Personen"
		Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'TabMain
		'
		Me.TabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabMain.Controls.Add(Me.tabBase)
		Me.TabMain.Controls.Add(Me.tabXmp)
		Me.TabMain.Location = New System.Drawing.Point(12, 27)
		Me.TabMain.Name = "TabMain"
		Me.TabMain.SelectedIndex = 0
		Me.TabMain.Size = New System.Drawing.Size(642, 482)
		Me.TabMain.TabIndex = 102
		'
		'tabBase
		'
		Me.tabBase.BackColor = System.Drawing.SystemColors.Control
		Me.tabBase.Controls.Add(Me.grpOut)
		Me.tabBase.Controls.Add(Me.grpOption)
		Me.tabBase.Controls.Add(Me.lblExplain1)
		Me.tabBase.Controls.Add(Me.grpGedDatei)
		Me.tabBase.Controls.Add(Me.grpTags)
		Me.tabBase.Location = New System.Drawing.Point(4, 22)
		Me.tabBase.Name = "tabBase"
		Me.tabBase.Padding = New System.Windows.Forms.Padding(3)
		Me.tabBase.Size = New System.Drawing.Size(634, 456)
		Me.tabBase.TabIndex = 0
		Me.tabBase.Text = " Basisdaten "
		'
		'grpOut
		'
		Me.grpOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grpOut.Controls.Add(Me.lstSrch)
		Me.grpOut.ForeColor = System.Drawing.SystemColors.Highlight
		Me.grpOut.Location = New System.Drawing.Point(12, 314)
		Me.grpOut.Name = "grpOut"
		Me.grpOut.Size = New System.Drawing.Size(610, 134)
		Me.grpOut.TabIndex = 67
		Me.grpOut.TabStop = False
		Me.grpOut.Text = "Datenausgabe"
		'
		'lstSrch
		'
		Me.lstSrch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lstSrch.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstSrch.FormattingEnabled = True
		Me.lstSrch.HorizontalScrollbar = True
		Me.lstSrch.ItemHeight = 15
		Me.lstSrch.Location = New System.Drawing.Point(12, 14)
		Me.lstSrch.Name = "lstSrch"
		Me.lstSrch.Size = New System.Drawing.Size(586, 109)
		Me.lstSrch.TabIndex = 0
		'
		'grpOption
		'
		Me.grpOption.Controls.Add(Me.lblDateRange)
		Me.grpOption.Controls.Add(Me.nudDateRange)
		Me.grpOption.Controls.Add(Me.chkPlac1)
		Me.grpOption.Controls.Add(Me.chkStop1)
		Me.grpOption.Controls.Add(Me.chkBirDea)
		Me.grpOption.ForeColor = System.Drawing.SystemColors.Highlight
		Me.grpOption.Location = New System.Drawing.Point(12, 256)
		Me.grpOption.Name = "grpOption"
		Me.grpOption.Size = New System.Drawing.Size(610, 56)
		Me.grpOption.TabIndex = 66
		Me.grpOption.TabStop = False
		Me.grpOption.Text = "Optionen"
		'
		'lblDateRange
		'
		Me.lblDateRange.AutoSize = True
		Me.lblDateRange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDateRange.Location = New System.Drawing.Point(448, 18)
		Me.lblDateRange.Name = "lblDateRange"
		Me.lblDateRange.Size = New System.Drawing.Size(149, 26)
		Me.lblDateRange.TabIndex = 5
		Me.lblDateRange.Text = "Jahre - offene DATE Bereiche" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für AFT, BEF, FROM, TO"
		'
		'nudDateRange
		'
		Me.nudDateRange.Increment = New Decimal(New Integer() {5, 0, 0, 0})
		Me.nudDateRange.Location = New System.Drawing.Point(405, 16)
		Me.nudDateRange.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
		Me.nudDateRange.Name = "nudDateRange"
		Me.nudDateRange.Size = New System.Drawing.Size(40, 20)
		Me.nudDateRange.TabIndex = 3
		Me.nudDateRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'chkPlac1
		'
		Me.chkPlac1.AutoSize = True
		Me.chkPlac1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPlac1.Location = New System.Drawing.Point(224, 16)
		Me.chkPlac1.Name = "chkPlac1"
		Me.chkPlac1.Size = New System.Drawing.Size(137, 17)
		Me.chkPlac1.TabIndex = 1
		Me.chkPlac1.Text = "PLAC nur bis 1. Komma"
		Me.chkPlac1.UseVisualStyleBackColor = True
		'
		'chkStop1
		'
		Me.chkStop1.AutoSize = True
		Me.chkStop1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStop1.Location = New System.Drawing.Point(224, 33)
		Me.chkStop1.Name = "chkStop1"
		Me.chkStop1.Size = New System.Drawing.Size(114, 17)
		Me.chkStop1.TabIndex = 2
		Me.chkStop1.Text = "Stop nach 1. Fund"
		Me.chkStop1.UseVisualStyleBackColor = True
		'
		'chkBirDea
		'
		Me.chkBirDea.AutoSize = True
		Me.chkBirDea.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBirDea.Location = New System.Drawing.Point(12, 16)
		Me.chkBirDea.Name = "chkBirDea"
		Me.chkBirDea.Size = New System.Drawing.Size(171, 17)
		Me.chkBirDea.TabIndex = 0
		Me.chkBirDea.Text = "Ausgabe Geburts- + Sterbejahr"
		Me.chkBirDea.UseVisualStyleBackColor = True
		'
		'lblExplain1
		'
		Me.lblExplain1.AutoSize = True
		Me.lblExplain1.Location = New System.Drawing.Point(12, 8)
		Me.lblExplain1.Name = "lblExplain1"
		Me.lblExplain1.Size = New System.Drawing.Size(615, 26)
		Me.lblExplain1.TabIndex = 62
		Me.lblExplain1.Text = resources.GetString("lblExplain1.Text")
		'
		'grpGedDatei
		'
		Me.grpGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.grpGedDatei.Controls.Add(Me.cmdEditGed)
		Me.grpGedDatei.Controls.Add(Me.txtGedDatei)
		Me.grpGedDatei.Controls.Add(Me.cmdGedLade)
		Me.grpGedDatei.ForeColor = System.Drawing.SystemColors.Highlight
		Me.grpGedDatei.Location = New System.Drawing.Point(12, 36)
		Me.grpGedDatei.Name = "grpGedDatei"
		Me.grpGedDatei.Size = New System.Drawing.Size(610, 50)
		Me.grpGedDatei.TabIndex = 11
		Me.grpGedDatei.TabStop = False
		Me.grpGedDatei.Text = "Verarbeite ged-Datei"
		'
		'cmdEditGed
		'
		Me.cmdEditGed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEditGed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditGed.Location = New System.Drawing.Point(566, 16)
		Me.cmdEditGed.Name = "cmdEditGed"
		Me.cmdEditGed.Size = New System.Drawing.Size(35, 24)
		Me.cmdEditGed.TabIndex = 1
		Me.cmdEditGed.Text = "Edit"
		Me.cmdEditGed.UseVisualStyleBackColor = True
		'
		'txtGedDatei
		'
		Me.txtGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtGedDatei.Location = New System.Drawing.Point(12, 18)
		Me.txtGedDatei.Name = "txtGedDatei"
		Me.txtGedDatei.ReadOnly = True
		Me.txtGedDatei.Size = New System.Drawing.Size(512, 20)
		Me.txtGedDatei.TabIndex = 70
		Me.txtGedDatei.TabStop = False
		Me.txtGedDatei.WordWrap = False
		'
		'cmdGedLade
		'
		Me.cmdGedLade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdGedLade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cmdGedLade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdGedLade.Image = CType(resources.GetObject("cmdGedLade.Image"), System.Drawing.Image)
		Me.cmdGedLade.Location = New System.Drawing.Point(534, 16)
		Me.cmdGedLade.Name = "cmdGedLade"
		Me.cmdGedLade.Size = New System.Drawing.Size(23, 24)
		Me.cmdGedLade.TabIndex = 0
		'
		'grpTags
		'
		Me.grpTags.Controls.Add(Me.txtSuch2EF)
		Me.grpTags.Controls.Add(Me.lblRecord)
		Me.grpTags.Controls.Add(Me.cmdLoeTag)
		Me.grpTags.Controls.Add(Me.txtSuch2)
		Me.grpTags.Controls.Add(Me.lbl1Even)
		Me.grpTags.Controls.Add(Me.lblEvFact)
		Me.grpTags.Controls.Add(Me.lblDat)
		Me.grpTags.Controls.Add(Me.txtDate)
		Me.grpTags.Controls.Add(Me.rdbFam)
		Me.grpTags.Controls.Add(Me.rdbIndi)
		Me.grpTags.Controls.Add(Me.lblOrt)
		Me.grpTags.Controls.Add(Me.lblDate)
		Me.grpTags.Controls.Add(Me.lblSuch2)
		Me.grpTags.Controls.Add(Me.lblSuch1)
		Me.grpTags.Controls.Add(Me.lblTag1)
		Me.grpTags.Controls.Add(Me.lblTags)
		Me.grpTags.Controls.Add(Me.txtSuch1)
		Me.grpTags.Controls.Add(Me.txtTag1)
		Me.grpTags.Controls.Add(Me.txtPlac)
		Me.grpTags.ForeColor = System.Drawing.SystemColors.Highlight
		Me.grpTags.Location = New System.Drawing.Point(12, 88)
		Me.grpTags.Name = "grpTags"
		Me.grpTags.Size = New System.Drawing.Size(610, 166)
		Me.grpTags.TabIndex = 20
		Me.grpTags.TabStop = False
		Me.grpTags.Text = "Suchkriterien definieren"
		'
		'txtSuch2EF
		'
		Me.txtSuch2EF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtSuch2EF.Location = New System.Drawing.Point(74, 68)
		Me.txtSuch2EF.Name = "txtSuch2EF"
		Me.txtSuch2EF.Size = New System.Drawing.Size(114, 20)
		Me.txtSuch2EF.TabIndex = 4
		'
		'lblRecord
		'
		Me.lblRecord.AutoSize = True
		Me.lblRecord.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRecord.Location = New System.Drawing.Point(10, 18)
		Me.lblRecord.Name = "lblRecord"
		Me.lblRecord.Size = New System.Drawing.Size(55, 13)
		Me.lblRecord.TabIndex = 83
		Me.lblRecord.Text = "Datensatz"
		'
		'cmdLoeTag
		'
		Me.cmdLoeTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdLoeTag.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoeTag.Image = CType(resources.GetObject("cmdLoeTag.Image"), System.Drawing.Image)
		Me.cmdLoeTag.Location = New System.Drawing.Point(584, 138)
		Me.cmdLoeTag.Name = "cmdLoeTag"
		Me.cmdLoeTag.Size = New System.Drawing.Size(17, 19)
		Me.cmdLoeTag.TabIndex = 21
		'
		'txtSuch2
		'
		Me.txtSuch2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtSuch2.Location = New System.Drawing.Point(194, 68)
		Me.txtSuch2.Name = "txtSuch2"
		Me.txtSuch2.Size = New System.Drawing.Size(134, 20)
		Me.txtSuch2.TabIndex = 5
		'
		'lbl1Even
		'
		Me.lbl1Even.AutoSize = True
		Me.lbl1Even.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl1Even.Location = New System.Drawing.Point(74, 54)
		Me.lbl1Even.Name = "lbl1Even"
		Me.lbl1Even.Size = New System.Drawing.Size(104, 13)
		Me.lbl1Even.TabIndex = 82
		Me.lbl1Even.Text = "1 EVEN/1 FACT xxx"
		Me.lbl1Even.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblEvFact
		'
		Me.lblEvFact.AutoSize = True
		Me.lblEvFact.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEvFact.Location = New System.Drawing.Point(194, 54)
		Me.lblEvFact.Name = "lblEvFact"
		Me.lblEvFact.Size = New System.Drawing.Size(62, 13)
		Me.lblEvFact.TabIndex = 82
		Me.lblEvFact.Text = "2 TYPE xxx"
		Me.lblEvFact.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblDat
		'
		Me.lblDat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDat.Location = New System.Drawing.Point(332, 58)
		Me.lblDat.Name = "lblDat"
		Me.lblDat.Size = New System.Drawing.Size(56, 13)
		Me.lblDat.TabIndex = 82
		Me.lblDat.Text = "Datum:"
		Me.lblDat.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtDate
		'
		Me.txtDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtDate.Location = New System.Drawing.Point(388, 55)
		Me.txtDate.Name = "txtDate"
		Me.txtDate.Size = New System.Drawing.Size(210, 20)
		Me.txtDate.TabIndex = 7
		'
		'rdbFam
		'
		Me.rdbFam.AutoSize = True
		Me.rdbFam.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rdbFam.Location = New System.Drawing.Point(12, 52)
		Me.rdbFam.Name = "rdbFam"
		Me.rdbFam.Size = New System.Drawing.Size(47, 17)
		Me.rdbFam.TabIndex = 1
		Me.rdbFam.Text = "FAM"
		Me.rdbFam.UseVisualStyleBackColor = True
		'
		'rdbIndi
		'
		Me.rdbIndi.AutoSize = True
		Me.rdbIndi.Checked = True
		Me.rdbIndi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rdbIndi.Location = New System.Drawing.Point(12, 34)
		Me.rdbIndi.Name = "rdbIndi"
		Me.rdbIndi.Size = New System.Drawing.Size(47, 17)
		Me.rdbIndi.TabIndex = 0
		Me.rdbIndi.TabStop = True
		Me.rdbIndi.Text = "INDI"
		Me.rdbIndi.UseVisualStyleBackColor = True
		'
		'lblOrt
		'
		Me.lblOrt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOrt.Location = New System.Drawing.Point(332, 35)
		Me.lblOrt.Name = "lblOrt"
		Me.lblOrt.Size = New System.Drawing.Size(56, 13)
		Me.lblOrt.TabIndex = 73
		Me.lblOrt.Text = "Ort:"
		Me.lblOrt.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblDate
		'
		Me.lblDate.AutoSize = True
		Me.lblDate.Enabled = False
		Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Location = New System.Drawing.Point(390, 76)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.Size = New System.Drawing.Size(201, 12)
		Me.lblDate.TabIndex = 74
		Me.lblDate.Text = "JJJJ.MM.TT,  -JJJJ.MM.TT,  JJJJ.MM.TT-, ..."
		'
		'lblSuch2
		'
		Me.lblSuch2.AutoSize = True
		Me.lblSuch2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSuch2.Location = New System.Drawing.Point(388, 18)
		Me.lblSuch2.Name = "lblSuch2"
		Me.lblSuch2.Size = New System.Drawing.Size(49, 13)
		Me.lblSuch2.TabIndex = 74
		Me.lblSuch2.Text = "Suchtext"
		'
		'lblSuch1
		'
		Me.lblSuch1.AutoSize = True
		Me.lblSuch1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSuch1.Location = New System.Drawing.Point(194, 18)
		Me.lblSuch1.Name = "lblSuch1"
		Me.lblSuch1.Size = New System.Drawing.Size(49, 13)
		Me.lblSuch1.TabIndex = 75
		Me.lblSuch1.Text = "Suchtext"
		'
		'lblTag1
		'
		Me.lblTag1.AutoSize = True
		Me.lblTag1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTag1.Location = New System.Drawing.Point(74, 18)
		Me.lblTag1.Name = "lblTag1"
		Me.lblTag1.Size = New System.Drawing.Size(89, 13)
		Me.lblTag1.TabIndex = 76
		Me.lblTag1.Text = "Stufe-1 Tagname"
		'
		'lblTags
		'
		Me.lblTags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblTags.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTags.Location = New System.Drawing.Point(16, 94)
		Me.lblTags.Name = "lblTags"
		Me.lblTags.Size = New System.Drawing.Size(585, 65)
		Me.lblTags.TabIndex = 68
		Me.lblTags.Text = resources.GetString("lblTags.Text")
		'
		'txtSuch1
		'
		Me.txtSuch1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtSuch1.Location = New System.Drawing.Point(194, 32)
		Me.txtSuch1.Name = "txtSuch1"
		Me.txtSuch1.Size = New System.Drawing.Size(134, 20)
		Me.txtSuch1.TabIndex = 3
		'
		'txtTag1
		'
		Me.txtTag1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtTag1.Location = New System.Drawing.Point(74, 32)
		Me.txtTag1.Name = "txtTag1"
		Me.txtTag1.Size = New System.Drawing.Size(114, 20)
		Me.txtTag1.TabIndex = 2
		'
		'txtPlac
		'
		Me.txtPlac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtPlac.Location = New System.Drawing.Point(388, 32)
		Me.txtPlac.Name = "txtPlac"
		Me.txtPlac.Size = New System.Drawing.Size(210, 20)
		Me.txtPlac.TabIndex = 6
		'
		'tabXmp
		'
		Me.tabXmp.BackColor = System.Drawing.SystemColors.Control
		Me.tabXmp.Controls.Add(Me.lblTagXmp25)
		Me.tabXmp.Controls.Add(Me.lblTagXmp24)
		Me.tabXmp.Controls.Add(Me.lblTagXmp23)
		Me.tabXmp.Controls.Add(Me.lblTagXmp22)
		Me.tabXmp.Controls.Add(Me.lblTagXmp21)
		Me.tabXmp.Controls.Add(Me.lblTagXmp1)
		Me.tabXmp.Location = New System.Drawing.Point(4, 22)
		Me.tabXmp.Name = "tabXmp"
		Me.tabXmp.Size = New System.Drawing.Size(634, 456)
		Me.tabXmp.TabIndex = 5
		Me.tabXmp.Text = "Beispiele"
		'
		'lblTagXmp25
		'
		Me.lblTagXmp25.AutoSize = True
		Me.lblTagXmp25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTagXmp25.Location = New System.Drawing.Point(230, 289)
		Me.lblTagXmp25.Name = "lblTagXmp25"
		Me.lblTagXmp25.Size = New System.Drawing.Size(218, 91)
		Me.lblTagXmp25.TabIndex = 73
		Me.lblTagXmp25.Text = resources.GetString("lblTagXmp25.Text")
		'
		'lblTagXmp24
		'
		Me.lblTagXmp24.AutoSize = True
		Me.lblTagXmp24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTagXmp24.Location = New System.Drawing.Point(183, 211)
		Me.lblTagXmp24.Name = "lblTagXmp24"
		Me.lblTagXmp24.Size = New System.Drawing.Size(394, 65)
		Me.lblTagXmp24.TabIndex = 74
		Me.lblTagXmp24.Text = resources.GetString("lblTagXmp24.Text")
		'
		'lblTagXmp23
		'
		Me.lblTagXmp23.AutoSize = True
		Me.lblTagXmp23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTagXmp23.Location = New System.Drawing.Point(183, 133)
		Me.lblTagXmp23.Name = "lblTagXmp23"
		Me.lblTagXmp23.Size = New System.Drawing.Size(401, 65)
		Me.lblTagXmp23.TabIndex = 75
		Me.lblTagXmp23.Text = resources.GetString("lblTagXmp23.Text")
		'
		'lblTagXmp22
		'
		Me.lblTagXmp22.AutoSize = True
		Me.lblTagXmp22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTagXmp22.Location = New System.Drawing.Point(183, 94)
		Me.lblTagXmp22.Name = "lblTagXmp22"
		Me.lblTagXmp22.Size = New System.Drawing.Size(341, 26)
		Me.lblTagXmp22.TabIndex = 76
		Me.lblTagXmp22.Text = "Wie oben, aber an Stelle von ""hausfrau"" werden alle Berufe gefunden," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di" & _
    "e irgendwo im Text ""haus"" haben"
		'
		'lblTagXmp21
		'
		Me.lblTagXmp21.AutoSize = True
		Me.lblTagXmp21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTagXmp21.Location = New System.Drawing.Point(183, 15)
		Me.lblTagXmp21.Name = "lblTagXmp21"
		Me.lblTagXmp21.Size = New System.Drawing.Size(240, 39)
		Me.lblTagXmp21.TabIndex = 72
		Me.lblTagXmp21.Text = "Sucht in INDI alle Personen mit OCCU = hausfrau" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ODER EVEN bzw FACT mit TYPE = haus" & _
    "frau" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(es wird alles in kleinbuchstaben umgewandelt)"
		'
		'lblTagXmp1
		'
		Me.lblTagXmp1.AutoSize = True
		Me.lblTagXmp1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTagXmp1.Location = New System.Drawing.Point(16, 15)
		Me.lblTagXmp1.Name = "lblTagXmp1"
		Me.lblTagXmp1.Size = New System.Drawing.Size(192, 338)
		Me.lblTagXmp1.TabIndex = 71
		Me.lblTagXmp1.Text = resources.GetString("lblTagXmp1.Text")
		'
		'cmdEditLog
		'
		Me.cmdEditLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEditLog.Location = New System.Drawing.Point(450, 518)
		Me.cmdEditLog.Name = "cmdEditLog"
		Me.cmdEditLog.Size = New System.Drawing.Size(63, 24)
		Me.cmdEditLog.TabIndex = 1
		Me.cmdEditLog.Text = "&Edit Log"
		Me.cmdEditLog.UseVisualStyleBackColor = True
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssLabel, Me.tssLabelB})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 557)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(664, 22)
		Me.StatusStrip1.TabIndex = 100
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'tssLabel
		'
		Me.tssLabel.Name = "tssLabel"
		Me.tssLabel.Size = New System.Drawing.Size(0, 17)
		'
		'tssLabelB
		'
		Me.tssLabelB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
		Me.tssLabelB.Name = "tssLabelB"
		Me.tssLabelB.Size = New System.Drawing.Size(62, 17)
		Me.tssLabelB.Text = "Message1"
		Me.tssLabelB.Visible = False
		'
		'cmdStart
		'
		Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdStart.Location = New System.Drawing.Point(236, 518)
		Me.cmdStart.Name = "cmdStart"
		Me.cmdStart.Size = New System.Drawing.Size(90, 24)
		Me.cmdStart.TabIndex = 0
		Me.cmdStart.Text = "&Start"
		'
		'lblCopyR
		'
		Me.lblCopyR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblCopyR.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyR.Location = New System.Drawing.Point(4, 543)
		Me.lblCopyR.Name = "lblCopyR"
		Me.lblCopyR.Size = New System.Drawing.Size(161, 16)
		Me.lblCopyR.TabIndex = 99
		Me.lblCopyR.Text = "©  Jan Beispiel,  2017-2022"
		Me.lblCopyR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Location = New System.Drawing.Point(559, 518)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(80, 24)
		Me.cmdClose.TabIndex = 4
		Me.cmdClose.Text = "S&chließen"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'lblVersion
		'
		Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.Location = New System.Drawing.Point(525, 543)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(136, 16)
		Me.lblVersion.TabIndex = 98
		Me.lblVersion.Text = "Version:"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'ToolTip1
		'
		Me.ToolTip1.AutomaticDelay = 400
		Me.ToolTip1.AutoPopDelay = 10000
		Me.ToolTip1.InitialDelay = 100
		Me.ToolTip1.ReshowDelay = 80
		'
		'ToolTip2
		'
		Me.ToolTip2.AutomaticDelay = 400
		Me.ToolTip2.AutoPopDelay = 10000
		Me.ToolTip2.InitialDelay = 100
		Me.ToolTip2.ReshowDelay = 80
		'
		'prbMain
		'
		Me.prbMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.prbMain.Location = New System.Drawing.Point(411, 561)
		Me.prbMain.Name = "prbMain"
		Me.prbMain.Size = New System.Drawing.Size(252, 16)
		Me.prbMain.TabIndex = 106
		Me.prbMain.Visible = False
		'
		'cmdHilfe
		'
		Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdHilfe.Image = CType(resources.GetObject("cmdHilfe.Image"), System.Drawing.Image)
		Me.cmdHilfe.Location = New System.Drawing.Point(28, 518)
		Me.cmdHilfe.Name = "cmdHilfe"
		Me.cmdHilfe.Size = New System.Drawing.Size(28, 24)
		Me.cmdHilfe.TabIndex = 112
		Me.cmdHilfe.UseVisualStyleBackColor = True
		'
		'FrmPersonSearch
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(664, 579)
		Me.Controls.Add(Me.cmdHilfe)
		Me.Controls.Add(Me.prbMain)
		Me.Controls.Add(Me.cmdInfo)
		Me.Controls.Add(Me.cmdNeu)
		Me.Controls.Add(Me.lblTitel)
		Me.Controls.Add(Me.TabMain)
		Me.Controls.Add(Me.cmdEditLog)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.cmdStart)
		Me.Controls.Add(Me.lblCopyR)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.lblVersion)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimumSize = New System.Drawing.Size(680, 618)
		Me.Name = "frmPersonSearch"
		Me.Text = "Person Search"
		Me.TabMain.ResumeLayout(False)
		Me.tabBase.ResumeLayout(False)
		Me.tabBase.PerformLayout()
		Me.grpOut.ResumeLayout(False)
		Me.grpOption.ResumeLayout(False)
		Me.grpOption.PerformLayout()
		CType(Me.nudDateRange, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpGedDatei.ResumeLayout(False)
		Me.grpGedDatei.PerformLayout()
		Me.grpTags.ResumeLayout(False)
		Me.grpTags.PerformLayout()
		Me.tabXmp.ResumeLayout(False)
		Me.tabXmp.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents cmdInfo As Button
    Friend WithEvents cmdNeu As Button
    Friend WithEvents lblTitel As Label
	Friend WithEvents TabMain As TabControl
	Friend WithEvents tabBase As TabPage
	Friend WithEvents grpTags As GroupBox
	Friend WithEvents lblExplain1 As Label
	Friend WithEvents grpGedDatei As GroupBox
	Friend WithEvents cmdEditLog As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tssLabel As ToolStripStatusLabel
	Friend WithEvents tssLabelB As ToolStripStatusLabel
	Friend WithEvents cmdStart As Button
	Friend WithEvents lblCopyR As Label
	Friend WithEvents cmdClose As Button
    Friend WithEvents lblVersion As Label
	Friend WithEvents fileLade As OpenFileDialog
	Friend WithEvents ToolTip1 As ToolTip
	Friend WithEvents ToolTip2 As ToolTip
	Friend WithEvents grpOption As GroupBox
	Friend WithEvents lstSrch As ListBox
	Friend WithEvents lblTags As Label
	Friend WithEvents cmdLoeTag As Button
	Friend WithEvents txtSuch1 As TextBox
	Friend WithEvents txtTag1 As TextBox
	Friend WithEvents txtSuch2 As TextBox
	Friend WithEvents txtPlac As TextBox
	Friend WithEvents prbMain As ProgressBar
	Friend WithEvents cmdEditGed As Button
	Friend WithEvents txtGedDatei As TextBox
	Friend WithEvents cmdGedLade As Button
	Friend WithEvents grpOut As GroupBox
	Friend WithEvents chkBirDea As CheckBox
	Friend WithEvents rdbFam As RadioButton
	Friend WithEvents rdbIndi As RadioButton
	Friend WithEvents lblOrt As Label
	Friend WithEvents lblSuch2 As Label
	Friend WithEvents lblSuch1 As Label
	Friend WithEvents lblTag1 As Label
	Friend WithEvents lblDat As Label
	Friend WithEvents txtDate As TextBox
	Friend WithEvents chkStop1 As CheckBox
	Friend WithEvents chkPlac1 As CheckBox
	Friend WithEvents nudDateRange As NumericUpDown
	Friend WithEvents lblDateRange As Label
	Friend WithEvents lblRecord As Label
	Friend WithEvents txtSuch2EF As TextBox
    Friend WithEvents lblEvFact As Label
    Friend WithEvents lbl1Even As Label
	Friend WithEvents lblDate As Label
	Friend WithEvents tabXmp As TabPage
	Friend WithEvents lblTagXmp25 As Label
	Friend WithEvents lblTagXmp24 As Label
	Friend WithEvents lblTagXmp23 As Label
	Friend WithEvents lblTagXmp22 As Label
	Friend WithEvents lblTagXmp21 As Label
    Friend WithEvents lblTagXmp1 As Label
    Friend WithEvents cmdHilfe As Button
End Class
