<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCalendar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCalendar))
        Me.TS = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmiFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPrinterSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefSchedulerWebPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefSchedulerOnlineViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactBraveLioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpSelAsss = New System.Windows.Forms.GroupBox()
        Me.gbCalSelectors = New System.Windows.Forms.GroupBox()
        Me.chkIncludePastGames = New System.Windows.Forms.CheckBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnPrevSite = New System.Windows.Forms.Button()
        Me.btnNextSite = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ddlGamesSite = New System.Windows.Forms.ComboBox()
        Me.btnPrevTeam = New System.Windows.Forms.Button()
        Me.btnNextTeam = New System.Windows.Forms.Button()
        Me.btnPrevRef = New System.Windows.Forms.Button()
        Me.btnNextRef = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ddlGamesTeam = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ddlGamesRef = New System.Windows.Forms.ComboBox()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddlGamesMonth = New System.Windows.Forms.ComboBox()
        Me.lblGamesGridTitle = New System.Windows.Forms.Label()
        Me.HP = New System.Windows.Forms.HelpProvider()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TS.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.grpSelAsss.SuspendLayout()
        Me.gbCalSelectors.SuspendLayout()
        Me.SuspendLayout()
        '
        'TS
        '
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbEmail, Me.tsbPrint, Me.tsbView, Me.ToolStripSeparator4, Me.tsbHelp})
        Me.TS.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.TS.Location = New System.Drawing.Point(0, 24)
        Me.TS.Name = "TS"
        Me.TS.Size = New System.Drawing.Size(1433, 38)
        Me.TS.TabIndex = 59
        Me.TS.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(44, 35)
        Me.tsbSave.Text = "&Export"
        Me.tsbSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbSave.ToolTipText = "Save Current Month Calendar to a file"
        '
        'tsbEmail
        '
        Me.tsbEmail.Image = CType(resources.GetObject("tsbEmail.Image"), System.Drawing.Image)
        Me.tsbEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmail.Name = "tsbEmail"
        Me.tsbEmail.Size = New System.Drawing.Size(40, 35)
        Me.tsbEmail.Text = "&Email"
        Me.tsbEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbEmail.ToolTipText = "Email Current Month Calendar to Ref, Team Coach, AD or GameSite Manger"
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(36, 35)
        Me.tsbPrint.Text = "&Print"
        Me.tsbPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbPrint.ToolTipText = "Print Current Month Calendar"
        '
        'tsbView
        '
        Me.tsbView.Image = My.Resources.Resources.Calendar_scheduleHS
        Me.tsbView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbView.Name = "tsbView"
        Me.tsbView.Size = New System.Drawing.Size(36, 35)
        Me.tsbView.Text = "View"
        Me.tsbView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbView.ToolTipText = "View in Internet Browser"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'tsbHelp
        '
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(36, 35)
        Me.tsbHelp.Text = "He&lp"
        Me.tsbHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbHelp.ToolTipText = "Show Ref Sheduler Help"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFiles, Me.tsmiHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1433, 24)
        Me.MenuStrip1.TabIndex = 60
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmiFiles
        '
        Me.tsmiFiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExport, Me.tsmiEmail, Me.tsmiPrint, Me.toolStripSeparator6, Me.tsmiPrinterSetup, Me.ToolStripMenuItem4})
        Me.tsmiFiles.Name = "tsmiFiles"
        Me.tsmiFiles.Size = New System.Drawing.Size(42, 20)
        Me.tsmiFiles.Text = "&Files"
        Me.tsmiFiles.ToolTipText = "Schedules and Lists"
        '
        'tsmiExport
        '
        Me.tsmiExport.Image = CType(resources.GetObject("tsmiExport.Image"), System.Drawing.Image)
        Me.tsmiExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiExport.Name = "tsmiExport"
        Me.tsmiExport.Size = New System.Drawing.Size(151, 22)
        Me.tsmiExport.Text = "&Export"
        Me.tsmiExport.ToolTipText = "Save all Month Schedule files for Current Ref, Team, or Site"
        '
        'tsmiEmail
        '
        Me.tsmiEmail.Image = My.Resources.Resources.NewMessageHS
        Me.tsmiEmail.Name = "tsmiEmail"
        Me.tsmiEmail.Size = New System.Drawing.Size(151, 22)
        Me.tsmiEmail.Text = "Email"
        Me.tsmiEmail.ToolTipText = "Email All Month Schedules to Ref, Team Coach, AD or GameSite Manger"
        '
        'tsmiPrint
        '
        Me.tsmiPrint.Image = My.Resources.Resources.Print
        Me.tsmiPrint.Name = "tsmiPrint"
        Me.tsmiPrint.Size = New System.Drawing.Size(151, 22)
        Me.tsmiPrint.Text = "Print"
        Me.tsmiPrint.ToolTipText = "Print All Month Schedules for Current Ref, Team, or Site"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(148, 6)
        '
        'tsmiPrinterSetup
        '
        Me.tsmiPrinterSetup.Image = CType(resources.GetObject("tsmiPrinterSetup.Image"), System.Drawing.Image)
        Me.tsmiPrinterSetup.Name = "tsmiPrinterSetup"
        Me.tsmiPrinterSetup.Size = New System.Drawing.Size(151, 22)
        Me.tsmiPrinterSetup.Text = "&Printer Setup..."
        Me.tsmiPrinterSetup.ToolTipText = "Set Options for Printer"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(148, 6)
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelpContents, Me.tsmiHelpIndex, Me.SearchToolStripMenuItem, Me.toolStripSeparator10, Me.AboutToolStripMenuItem, Me.ToolStripMenuItem2, Me.RefSchedulerWebPageToolStripMenuItem, Me.RefSchedulerOnlineViewerToolStripMenuItem, Me.ContactBraveLioToolStripMenuItem})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(44, 20)
        Me.tsmiHelp.Text = "&Help"
        '
        'tsmiHelpContents
        '
        Me.tsmiHelpContents.Image = My.Resources.Resources.Help
        Me.tsmiHelpContents.Name = "tsmiHelpContents"
        Me.tsmiHelpContents.Size = New System.Drawing.Size(237, 22)
        Me.tsmiHelpContents.Text = "&Contents"
        Me.tsmiHelpContents.ToolTipText = "Help Manual Contents"
        '
        'tsmiHelpIndex
        '
        Me.tsmiHelpIndex.Image = My.Resources.Resources.Book_openHS
        Me.tsmiHelpIndex.Name = "tsmiHelpIndex"
        Me.tsmiHelpIndex.Size = New System.Drawing.Size(237, 22)
        Me.tsmiHelpIndex.Text = "&Index"
        Me.tsmiHelpIndex.ToolTipText = "Help Manual Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(234, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.CLOCK02
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.AboutToolStripMenuItem.Text = "&About Ref Scheduler..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(234, 6)
        '
        'RefSchedulerWebPageToolStripMenuItem
        '
        Me.RefSchedulerWebPageToolStripMenuItem.Image = CType(resources.GetObject("RefSchedulerWebPageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefSchedulerWebPageToolStripMenuItem.Name = "RefSchedulerWebPageToolStripMenuItem"
        Me.RefSchedulerWebPageToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.RefSchedulerWebPageToolStripMenuItem.Text = "Ref Scheduler About Page"
        Me.RefSchedulerWebPageToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'RefSchedulerOnlineViewerToolStripMenuItem
        '
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Image = CType(resources.GetObject("RefSchedulerOnlineViewerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefSchedulerOnlineViewerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Name = "RefSchedulerOnlineViewerToolStripMenuItem"
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.RefSchedulerOnlineViewerToolStripMenuItem.Text = "Ref Scheduler Web Application"
        Me.RefSchedulerOnlineViewerToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'ContactBraveLioToolStripMenuItem
        '
        Me.ContactBraveLioToolStripMenuItem.Image = My.Resources.Resources.Sailboat16only
        Me.ContactBraveLioToolStripMenuItem.Name = "ContactBraveLioToolStripMenuItem"
        Me.ContactBraveLioToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ContactBraveLioToolStripMenuItem.Text = "&Contact BraveLio"
        Me.ContactBraveLioToolStripMenuItem.ToolTipText = "BraveLio website"
        '
        'grpSelAsss
        '
        Me.grpSelAsss.AutoSize = True
        Me.grpSelAsss.BackColor = System.Drawing.SystemColors.Control
        Me.grpSelAsss.Controls.Add(Me.chkIncludePastGames)
        Me.grpSelAsss.Controls.Add(Me.gbCalSelectors)
        Me.grpSelAsss.Controls.Add(Me.btnPrevMonth)
        Me.grpSelAsss.Controls.Add(Me.btnNextMonth)
        Me.grpSelAsss.Controls.Add(Me.Label2)
        Me.grpSelAsss.Controls.Add(Me.ddlGamesMonth)
        Me.grpSelAsss.Controls.Add(Me.lblGamesGridTitle)
        Me.grpSelAsss.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpSelAsss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelAsss.Location = New System.Drawing.Point(0, 62)
        Me.grpSelAsss.Name = "grpSelAsss"
        Me.grpSelAsss.Size = New System.Drawing.Size(1433, 109)
        Me.grpSelAsss.TabIndex = 61
        Me.grpSelAsss.TabStop = False
        '
        'gbCalSelectors
        '
        Me.gbCalSelectors.Controls.Add(Me.btnReset)
        Me.gbCalSelectors.Controls.Add(Me.btnPrevSite)
        Me.gbCalSelectors.Controls.Add(Me.btnNextSite)
        Me.gbCalSelectors.Controls.Add(Me.Label1)
        Me.gbCalSelectors.Controls.Add(Me.ddlGamesSite)
        Me.gbCalSelectors.Controls.Add(Me.btnPrevTeam)
        Me.gbCalSelectors.Controls.Add(Me.btnNextTeam)
        Me.gbCalSelectors.Controls.Add(Me.btnPrevRef)
        Me.gbCalSelectors.Controls.Add(Me.btnNextRef)
        Me.gbCalSelectors.Controls.Add(Me.Label22)
        Me.gbCalSelectors.Controls.Add(Me.ddlGamesTeam)
        Me.gbCalSelectors.Controls.Add(Me.Label26)
        Me.gbCalSelectors.Controls.Add(Me.ddlGamesRef)
        Me.gbCalSelectors.Location = New System.Drawing.Point(12, 16)
        Me.gbCalSelectors.Name = "gbCalSelectors"
        Me.gbCalSelectors.Size = New System.Drawing.Size(917, 74)
        Me.gbCalSelectors.TabIndex = 37
        Me.gbCalSelectors.TabStop = False
        Me.gbCalSelectors.Text = "Select Games to Display"
        Me.ToolTip1.SetToolTip(Me.gbCalSelectors, "These Selectors restrict the available selections to only existing combinations")
        '
        'chkIncludePastGames
        '
        Me.chkIncludePastGames.AutoSize = True
        Me.chkIncludePastGames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludePastGames.Location = New System.Drawing.Point(942, 19)
        Me.chkIncludePastGames.Name = "chkIncludePastGames"
        Me.chkIncludePastGames.Size = New System.Drawing.Size(121, 17)
        Me.chkIncludePastGames.TabIndex = 38
        Me.chkIncludePastGames.Text = "Include Past Games"
        Me.chkIncludePastGames.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Location = New System.Drawing.Point(834, 37)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(58, 23)
        Me.btnReset.TabIndex = 33
        Me.btnReset.Text = "Reset"
        Me.ToolTip1.SetToolTip(Me.btnReset, "Reset Selections to 'ALL'")
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnPrevSite
        '
        Me.btnPrevSite.Image = My.Resources.Resources.tsbPrevious_Image
        Me.btnPrevSite.Location = New System.Drawing.Point(731, 37)
        Me.btnPrevSite.Name = "btnPrevSite"
        Me.btnPrevSite.Size = New System.Drawing.Size(40, 23)
        Me.btnPrevSite.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.btnPrevSite, "Previous Site")
        Me.btnPrevSite.UseVisualStyleBackColor = True
        '
        'btnNextSite
        '
        Me.btnNextSite.Image = My.Resources.Resources.tsbNext_Image
        Me.btnNextSite.Location = New System.Drawing.Point(771, 37)
        Me.btnNextSite.Name = "btnNextSite"
        Me.btnNextSite.Size = New System.Drawing.Size(40, 23)
        Me.btnNextSite.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.btnNextSite, "Next Site")
        Me.btnNextSite.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(548, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Site"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesSite
        '
        Me.ddlGamesSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesSite.Location = New System.Drawing.Point(548, 39)
        Me.ddlGamesSite.Name = "ddlGamesSite"
        Me.ddlGamesSite.Size = New System.Drawing.Size(183, 21)
        Me.ddlGamesSite.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.ddlGamesSite, "GameSite Game's to Display")
        '
        'btnPrevTeam
        '
        Me.btnPrevTeam.Image = My.Resources.Resources.tsbPrevious_Image
        Me.btnPrevTeam.Location = New System.Drawing.Point(445, 37)
        Me.btnPrevTeam.Name = "btnPrevTeam"
        Me.btnPrevTeam.Size = New System.Drawing.Size(40, 23)
        Me.btnPrevTeam.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.btnPrevTeam, "Previous Team")
        Me.btnPrevTeam.UseVisualStyleBackColor = True
        '
        'btnNextTeam
        '
        Me.btnNextTeam.Image = My.Resources.Resources.tsbNext_Image
        Me.btnNextTeam.Location = New System.Drawing.Point(485, 37)
        Me.btnNextTeam.Name = "btnNextTeam"
        Me.btnNextTeam.Size = New System.Drawing.Size(40, 23)
        Me.btnNextTeam.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.btnNextTeam, "Next Team")
        Me.btnNextTeam.UseVisualStyleBackColor = True
        '
        'btnPrevRef
        '
        Me.btnPrevRef.Image = My.Resources.Resources.tsbPrevious_Image
        Me.btnPrevRef.Location = New System.Drawing.Point(157, 37)
        Me.btnPrevRef.Name = "btnPrevRef"
        Me.btnPrevRef.Size = New System.Drawing.Size(40, 23)
        Me.btnPrevRef.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.btnPrevRef, "Previous Ref")
        Me.btnPrevRef.UseVisualStyleBackColor = True
        '
        'btnNextRef
        '
        Me.btnNextRef.Image = My.Resources.Resources.tsbNext_Image
        Me.btnNextRef.Location = New System.Drawing.Point(197, 37)
        Me.btnNextRef.Name = "btnNextRef"
        Me.btnNextRef.Size = New System.Drawing.Size(40, 23)
        Me.btnNextRef.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.btnNextRef, "Next Ref ")
        Me.btnNextRef.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(262, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(183, 16)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Team"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesTeam
        '
        Me.ddlGamesTeam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesTeam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesTeam.Location = New System.Drawing.Point(262, 39)
        Me.ddlGamesTeam.Name = "ddlGamesTeam"
        Me.ddlGamesTeam.Size = New System.Drawing.Size(183, 21)
        Me.ddlGamesTeam.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.ddlGamesTeam, "Team's Games to Display")
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(26, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(131, 16)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Ref"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesRef
        '
        Me.ddlGamesRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesRef.Location = New System.Drawing.Point(26, 39)
        Me.ddlGamesRef.Name = "ddlGamesRef"
        Me.ddlGamesRef.Size = New System.Drawing.Size(131, 21)
        Me.ddlGamesRef.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ddlGamesRef, "Ref's Games to Display")
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.Image = My.Resources.Resources.tsbPrevious_Image
        Me.btnPrevMonth.Location = New System.Drawing.Point(1070, 53)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(40, 23)
        Me.btnPrevMonth.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.btnPrevMonth, "Previous Ref")
        Me.btnPrevMonth.UseVisualStyleBackColor = True
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Image = My.Resources.Resources.tsbNext_Image
        Me.btnNextMonth.Location = New System.Drawing.Point(1110, 53)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(40, 23)
        Me.btnNextMonth.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.btnNextMonth, "Next Ref ")
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(939, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 16)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Months wih Games"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ddlGamesMonth
        '
        Me.ddlGamesMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlGamesMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddlGamesMonth.Location = New System.Drawing.Point(939, 55)
        Me.ddlGamesMonth.Name = "ddlGamesMonth"
        Me.ddlGamesMonth.Size = New System.Drawing.Size(131, 21)
        Me.ddlGamesMonth.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ddlGamesMonth, "Month to Display")
        '
        'lblGamesGridTitle
        '
        Me.lblGamesGridTitle.AutoSize = True
        Me.lblGamesGridTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGamesGridTitle.Location = New System.Drawing.Point(1173, 53)
        Me.lblGamesGridTitle.Name = "lblGamesGridTitle"
        Me.lblGamesGridTitle.Size = New System.Drawing.Size(99, 20)
        Me.lblGamesGridTitle.TabIndex = 24
        Me.lblGamesGridTitle.Text = "grid Heading"
        '
        'HP
        '
        Me.HP.HelpNamespace = "C:\VELLENIX\Dev\RefSched\RefSchedHelp.chm"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Location = New System.Drawing.Point(0, 171)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(1433, 188)
        Me.WebBrowser.TabIndex = 62
        '
        'formCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1433, 359)
        Me.Controls.Add(Me.WebBrowser)
        Me.Controls.Add(Me.grpSelAsss)
        Me.Controls.Add(Me.TS)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formCalendar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Schedule Calendar"
        Me.TS.ResumeLayout(False)
        Me.TS.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpSelAsss.ResumeLayout(False)
        Me.grpSelAsss.PerformLayout()
        Me.gbCalSelectors.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TS As ToolStrip
    Friend WithEvents tsbEmail As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tsbHelp As ToolStripButton
    Friend WithEvents tsbSave As ToolStripButton
    Friend WithEvents tsbPrint As ToolStripButton
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents tsmiFiles As ToolStripMenuItem
    Friend WithEvents tsmiExport As ToolStripMenuItem
    Friend WithEvents tsmiEmail As ToolStripMenuItem
    Friend WithEvents tsmiPrint As ToolStripMenuItem
    Friend WithEvents toolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tsmiPrinterSetup As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents tsmiHelp As ToolStripMenuItem
    Friend WithEvents tsmiHelpContents As ToolStripMenuItem
    Friend WithEvents tsmiHelpIndex As ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator10 As ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents RefSchedulerWebPageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RefSchedulerOnlineViewerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContactBraveLioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents grpSelAsss As GroupBox
    Friend WithEvents Label22 As Label
    Friend WithEvents ddlGamesTeam As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents ddlGamesRef As ComboBox
    Friend WithEvents lblGamesGridTitle As Label
    Friend WithEvents HP As HelpProvider
    Friend WithEvents tsbView As ToolStripButton
    Friend WithEvents WebBrowser As WebBrowser
    Friend WithEvents btnNextRef As Button
    Friend WithEvents btnPrevRef As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnPrevTeam As Button
    Friend WithEvents btnNextTeam As Button
    Friend WithEvents btnPrevSite As Button
    Friend WithEvents btnNextSite As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ddlGamesSite As ComboBox
    Friend WithEvents btnPrevMonth As Button
    Friend WithEvents btnNextMonth As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents ddlGamesMonth As ComboBox
    Friend WithEvents gbCalSelectors As GroupBox
    Friend WithEvents btnReset As Button
    Friend WithEvents chkIncludePastGames As CheckBox
End Class
