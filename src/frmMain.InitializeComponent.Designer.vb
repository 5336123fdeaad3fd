Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkProfileValuesInLegend = New System.Windows.Forms.CheckBox
        Me.chkVertVisible = New System.Windows.Forms.CheckBox
        Me.chkHorzVisible = New System.Windows.Forms.CheckBox
        Me.chkLegendVisible = New System.Windows.Forms.CheckBox
        Me.chkScrollbarsVisible = New System.Windows.Forms.CheckBox
        Me.btnStartTrend = New System.Windows.Forms.Button
        Me.btnStopTrend = New System.Windows.Forms.Button
        Me.cbTrendUpdateTime = New System.Windows.Forms.ComboBox
        Me.chkSaveImageToClipboard = New System.Windows.Forms.CheckBox
        Me.chkCopyDataToClipboard = New System.Windows.Forms.CheckBox
        Me.chkVertScrollbarVisible = New System.Windows.Forms.CheckBox
        Me.chkHorizScrollbarVisible = New System.Windows.Forms.CheckBox
        Me.tmrDataPointTooltip = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLegendTooltip = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TreeView = New System.Windows.Forms.TreeView
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnu_File = New System.Windows.Forms.MenuItem
        Me.mnu_Exit = New System.Windows.Forms.MenuItem
        Me.mnu_View = New System.Windows.Forms.MenuItem
        Me.mnu_ViewCodeChart = New System.Windows.Forms.MenuItem
        Me.mnuViewCode = New System.Windows.Forms.MenuItem
        Me.mnuViewChart = New System.Windows.Forms.MenuItem
        Me.mnu_Help = New System.Windows.Forms.MenuItem
        Me.mnu_About_Demo = New System.Windows.Forms.MenuItem
        Me.mnu_About_Control = New System.Windows.Forms.MenuItem
        Me.txtDescription = New System.Windows.Forms.RichTextBox
        Me.pnlChartOptions = New System.Windows.Forms.Panel
        Me.tlpScrollbars = New System.Windows.Forms.TableLayoutPanel
        Me.tlpSampleStep = New System.Windows.Forms.TableLayoutPanel
        Me.lblSampleStep = New System.Windows.Forms.Label
        Me.cbSampleStep = New System.Windows.Forms.ComboBox
        Me.lblView = New System.Windows.Forms.Label
        Me.ToolbarImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.txtTooltip = New System.Windows.Forms.Label
        Me.CrosshairsListView = New System.Windows.Forms.ListView
        Me.LVLabelColumn = New System.Windows.Forms.ColumnHeader
        Me.LVCoordColumn = New System.Windows.Forms.ColumnHeader
        Me.LVUnitColumn = New System.Windows.Forms.ColumnHeader
        Me.txtStatusBarLabel = New System.Windows.Forms.Label
        Me.pnlTrend = New System.Windows.Forms.Panel
        Me.lblUpdateTime = New System.Windows.Forms.Label
        Me.lblUpdateTimeUnits = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PnlPositions = New System.Windows.Forms.Panel
        Me.lblLBDescription = New System.Windows.Forms.Label
        Me.LBObjects = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RBBottom = New System.Windows.Forms.RadioButton
        Me.RBRight = New System.Windows.Forms.RadioButton
        Me.RBLeft = New System.Windows.Forms.RadioButton
        Me.RBTop = New System.Windows.Forms.RadioButton
        Me.chkYStacking = New System.Windows.Forms.CheckBox
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.CrosshairsButton = New System.Windows.Forms.ToolBarButton
        Me.ZoomInOutButton = New System.Windows.Forms.ToolBarButton
        Me.ZoomLevel = New System.Windows.Forms.ToolBarButton
        Me.ZoomOutAllButton = New System.Windows.Forms.ToolBarButton
        Me.PanButton = New System.Windows.Forms.ToolBarButton
        Me.SaveButton = New System.Windows.Forms.ToolBarButton
        Me.ExportButton = New System.Windows.Forms.ToolBarButton
        Me.PageSetupButton = New System.Windows.Forms.ToolBarButton
        Me.PrintPreviewButton = New System.Windows.Forms.ToolBarButton
        Me.PrintButton = New System.Windows.Forms.ToolBarButton
        Me.HelpButton = New System.Windows.Forms.ToolBarButton
        Me.ZoomLevelContextMenu = New System.Windows.Forms.ContextMenu
        Me.XyChartNETCtl1 = New XYChartNet.XYChartNETCtl
        Me.lblDataPoints = New System.Windows.Forms.Label
        Me.btnSwapScales = New System.Windows.Forms.Button
        Me.spcTreeviewAndText = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.imlCustomToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlChartOptions.SuspendLayout()
        Me.tlpScrollbars.SuspendLayout()
        Me.tlpSampleStep.SuspendLayout()
        Me.pnlTrend.SuspendLayout()
        Me.PnlPositions.SuspendLayout()
        Me.spcTreeviewAndText.Panel1.SuspendLayout()
        Me.spcTreeviewAndText.Panel2.SuspendLayout()
        Me.spcTreeviewAndText.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkProfileValuesInLegend
        '
        Me.chkProfileValuesInLegend.BackColor = System.Drawing.Color.LightBlue
        Me.chkProfileValuesInLegend.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkProfileValuesInLegend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProfileValuesInLegend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProfileValuesInLegend.Location = New System.Drawing.Point(6, 64)
        Me.chkProfileValuesInLegend.Name = "chkProfileValuesInLegend"
        Me.chkProfileValuesInLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkProfileValuesInLegend.Size = New System.Drawing.Size(96, 24)
        Me.chkProfileValuesInLegend.TabIndex = 30
        Me.chkProfileValuesInLegend.Text = "Profile Values"
        Me.ToolTip1.SetToolTip(Me.chkProfileValuesInLegend, "Display profile values in legend based on X axis crosshair value")
        Me.chkProfileValuesInLegend.UseVisualStyleBackColor = False
        '
        'chkVertVisible
        '
        Me.chkVertVisible.BackColor = System.Drawing.Color.LightBlue
        Me.chkVertVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVertVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVertVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVertVisible.Location = New System.Drawing.Point(6, 96)
        Me.chkVertVisible.Name = "chkVertVisible"
        Me.chkVertVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVertVisible.Size = New System.Drawing.Size(98, 24)
        Me.chkVertVisible.TabIndex = 29
        Me.chkVertVisible.Text = "Vert. Crosshair"
        Me.ToolTip1.SetToolTip(Me.chkVertVisible, "Enable vertical crosshair")
        Me.chkVertVisible.UseVisualStyleBackColor = False
        '
        'chkHorzVisible
        '
        Me.chkHorzVisible.BackColor = System.Drawing.Color.LightBlue
        Me.chkHorzVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHorzVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHorzVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHorzVisible.Location = New System.Drawing.Point(6, 128)
        Me.chkHorzVisible.Name = "chkHorzVisible"
        Me.chkHorzVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHorzVisible.Size = New System.Drawing.Size(96, 24)
        Me.chkHorzVisible.TabIndex = 28
        Me.chkHorzVisible.Text = "Hor. Crosshair"
        Me.ToolTip1.SetToolTip(Me.chkHorzVisible, "Enable horizontal crosshair")
        Me.chkHorzVisible.UseVisualStyleBackColor = False
        '
        'chkLegendVisible
        '
        Me.chkLegendVisible.BackColor = System.Drawing.Color.LightBlue
        Me.chkLegendVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLegendVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLegendVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLegendVisible.Location = New System.Drawing.Point(6, 32)
        Me.chkLegendVisible.Name = "chkLegendVisible"
        Me.chkLegendVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLegendVisible.Size = New System.Drawing.Size(96, 24)
        Me.chkLegendVisible.TabIndex = 27
        Me.chkLegendVisible.Text = "Legend"
        Me.ToolTip1.SetToolTip(Me.chkLegendVisible, "Display legend")
        Me.chkLegendVisible.UseVisualStyleBackColor = False
        '
        'chkScrollbarsVisible
        '
        Me.chkScrollbarsVisible.BackColor = System.Drawing.Color.LightBlue
        Me.tlpScrollbars.SetColumnSpan(Me.chkScrollbarsVisible, 2)
        Me.chkScrollbarsVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkScrollbarsVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScrollbarsVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkScrollbarsVisible.Location = New System.Drawing.Point(1, 1)
        Me.chkScrollbarsVisible.Margin = New System.Windows.Forms.Padding(1)
        Me.chkScrollbarsVisible.Name = "chkScrollbarsVisible"
        Me.chkScrollbarsVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkScrollbarsVisible.Size = New System.Drawing.Size(96, 16)
        Me.chkScrollbarsVisible.TabIndex = 31
        Me.chkScrollbarsVisible.Text = "Scroll Bars"
        Me.ToolTip1.SetToolTip(Me.chkScrollbarsVisible, "Display profile values in legend based on X axis crosshair value")
        Me.chkScrollbarsVisible.UseVisualStyleBackColor = False
        '
        'btnStartTrend
        '
        Me.btnStartTrend.BackColor = System.Drawing.SystemColors.Control
        Me.btnStartTrend.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStartTrend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartTrend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStartTrend.Location = New System.Drawing.Point(64, 1)
        Me.btnStartTrend.Name = "btnStartTrend"
        Me.btnStartTrend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStartTrend.Size = New System.Drawing.Size(40, 21)
        Me.btnStartTrend.TabIndex = 19
        Me.btnStartTrend.Text = "Start"
        Me.ToolTip1.SetToolTip(Me.btnStartTrend, "Start trend")
        Me.btnStartTrend.UseVisualStyleBackColor = False
        '
        'btnStopTrend
        '
        Me.btnStopTrend.BackColor = System.Drawing.SystemColors.Control
        Me.btnStopTrend.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStopTrend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStopTrend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStopTrend.Location = New System.Drawing.Point(104, 1)
        Me.btnStopTrend.Name = "btnStopTrend"
        Me.btnStopTrend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStopTrend.Size = New System.Drawing.Size(40, 21)
        Me.btnStopTrend.TabIndex = 18
        Me.btnStopTrend.Text = "Stop"
        Me.ToolTip1.SetToolTip(Me.btnStopTrend, "Stop trend")
        Me.btnStopTrend.UseVisualStyleBackColor = False
        '
        'cbTrendUpdateTime
        '
        Me.cbTrendUpdateTime.BackColor = System.Drawing.Color.White
        Me.cbTrendUpdateTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrendUpdateTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTrendUpdateTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbTrendUpdateTime.Items.AddRange(New Object() {"50", "100", "500", "1000", "2000"})
        Me.cbTrendUpdateTime.Location = New System.Drawing.Point(229, 1)
        Me.cbTrendUpdateTime.Name = "cbTrendUpdateTime"
        Me.cbTrendUpdateTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbTrendUpdateTime.Size = New System.Drawing.Size(53, 22)
        Me.cbTrendUpdateTime.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cbTrendUpdateTime, "Trend sample time")
        '
        'chkSaveImageToClipboard
        '
        Me.chkSaveImageToClipboard.BackColor = System.Drawing.Color.LightBlue
        Me.chkSaveImageToClipboard.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveImageToClipboard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveImageToClipboard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveImageToClipboard.Location = New System.Drawing.Point(6, 216)
        Me.chkSaveImageToClipboard.Name = "chkSaveImageToClipboard"
        Me.chkSaveImageToClipboard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveImageToClipboard.Size = New System.Drawing.Size(117, 32)
        Me.chkSaveImageToClipboard.TabIndex = 36
        Me.chkSaveImageToClipboard.Text = "Image to clipboard"
        Me.ToolTip1.SetToolTip(Me.chkSaveImageToClipboard, "Save image to clipboard instead of saving image to file")
        Me.chkSaveImageToClipboard.UseVisualStyleBackColor = False
        '
        'chkCopyDataToClipboard
        '
        Me.chkCopyDataToClipboard.BackColor = System.Drawing.Color.LightBlue
        Me.chkCopyDataToClipboard.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCopyDataToClipboard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCopyDataToClipboard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCopyDataToClipboard.Location = New System.Drawing.Point(6, 246)
        Me.chkCopyDataToClipboard.Name = "chkCopyDataToClipboard"
        Me.chkCopyDataToClipboard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCopyDataToClipboard.Size = New System.Drawing.Size(137, 32)
        Me.chkCopyDataToClipboard.TabIndex = 37
        Me.chkCopyDataToClipboard.Text = "Chart data to clipboard"
        Me.ToolTip1.SetToolTip(Me.chkCopyDataToClipboard, "Copy chart data to clipboard instead of saving data to file")
        Me.chkCopyDataToClipboard.UseVisualStyleBackColor = False
        '
        'chkVertScrollbarVisible
        '
        Me.chkVertScrollbarVisible.BackColor = System.Drawing.Color.LightBlue
        Me.chkVertScrollbarVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVertScrollbarVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVertScrollbarVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVertScrollbarVisible.Location = New System.Drawing.Point(23, 19)
        Me.chkVertScrollbarVisible.Margin = New System.Windows.Forms.Padding(1)
        Me.chkVertScrollbarVisible.Name = "chkVertScrollbarVisible"
        Me.chkVertScrollbarVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVertScrollbarVisible.Size = New System.Drawing.Size(74, 16)
        Me.chkVertScrollbarVisible.TabIndex = 38
        Me.chkVertScrollbarVisible.Text = "Vertical"
        Me.ToolTip1.SetToolTip(Me.chkVertScrollbarVisible, "Vertical Scroll Bars")
        Me.chkVertScrollbarVisible.UseVisualStyleBackColor = False
        '
        'chkHorizScrollbarVisible
        '
        Me.chkHorizScrollbarVisible.BackColor = System.Drawing.Color.LightBlue
        Me.chkHorizScrollbarVisible.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHorizScrollbarVisible.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHorizScrollbarVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHorizScrollbarVisible.Location = New System.Drawing.Point(23, 37)
        Me.chkHorizScrollbarVisible.Margin = New System.Windows.Forms.Padding(1)
        Me.chkHorizScrollbarVisible.Name = "chkHorizScrollbarVisible"
        Me.chkHorizScrollbarVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHorizScrollbarVisible.Size = New System.Drawing.Size(74, 16)
        Me.chkHorizScrollbarVisible.TabIndex = 39
        Me.chkHorizScrollbarVisible.Text = "Horizontal"
        Me.ToolTip1.SetToolTip(Me.chkHorizScrollbarVisible, "Horizontal Scroll Bars")
        Me.chkHorizScrollbarVisible.UseVisualStyleBackColor = False
        '
        'tmrDataPointTooltip
        '
        Me.tmrDataPointTooltip.Interval = 500
        '
        'tmrLegendTooltip
        '
        Me.tmrLegendTooltip.Interval = 500
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TreeView
        '
        Me.TreeView.BackColor = System.Drawing.Color.LightBlue
        Me.TreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView.HotTracking = True
        Me.TreeView.Indent = 20
        Me.TreeView.Location = New System.Drawing.Point(0, 0)
        Me.TreeView.Name = "TreeView"
        Me.TreeView.Size = New System.Drawing.Size(250, 200)
        Me.TreeView.TabIndex = 6
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_File, Me.mnu_View, Me.mnu_Help})
        '
        'mnu_File
        '
        Me.mnu_File.Index = 0
        Me.mnu_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Exit})
        Me.mnu_File.Text = "File"
        '
        'mnu_Exit
        '
        Me.mnu_Exit.Index = 0
        Me.mnu_Exit.Text = "Exit"
        '
        'mnu_View
        '
        Me.mnu_View.Index = 1
        Me.mnu_View.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_ViewCodeChart, Me.mnuViewCode, Me.mnuViewChart})
        Me.mnu_View.Text = "View"
        '
        'mnu_ViewCodeChart
        '
        Me.mnu_ViewCodeChart.Checked = True
        Me.mnu_ViewCodeChart.Index = 0
        Me.mnu_ViewCodeChart.Text = "Text and Chart"
        '
        'mnuViewCode
        '
        Me.mnuViewCode.Index = 1
        Me.mnuViewCode.Text = "Text"
        '
        'mnuViewChart
        '
        Me.mnuViewChart.Index = 2
        Me.mnuViewChart.Text = "Chart"
        '
        'mnu_Help
        '
        Me.mnu_Help.Index = 2
        Me.mnu_Help.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_About_Demo, Me.mnu_About_Control})
        Me.mnu_Help.Text = "Help"
        '
        'mnu_About_Demo
        '
        Me.mnu_About_Demo.Index = 0
        Me.mnu_About_Demo.Text = "About Demo"
        '
        'mnu_About_Control
        '
        Me.mnu_About_Control.Index = 1
        Me.mnu_About_Control.Text = "About XY Chart NET Control"
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.Color.Blue
        Me.txtDescription.Location = New System.Drawing.Point(0, 0)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(785, 200)
        Me.txtDescription.TabIndex = 29
        Me.txtDescription.Text = ""
        '
        'pnlChartOptions
        '
        Me.pnlChartOptions.BackColor = System.Drawing.Color.LightBlue
        Me.pnlChartOptions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlChartOptions.Controls.Add(Me.tlpScrollbars)
        Me.pnlChartOptions.Controls.Add(Me.tlpSampleStep)
        Me.pnlChartOptions.Controls.Add(Me.chkCopyDataToClipboard)
        Me.pnlChartOptions.Controls.Add(Me.chkSaveImageToClipboard)
        Me.pnlChartOptions.Controls.Add(Me.lblView)
        Me.pnlChartOptions.Controls.Add(Me.chkProfileValuesInLegend)
        Me.pnlChartOptions.Controls.Add(Me.chkVertVisible)
        Me.pnlChartOptions.Controls.Add(Me.chkHorzVisible)
        Me.pnlChartOptions.Controls.Add(Me.chkLegendVisible)
        Me.pnlChartOptions.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlChartOptions.Location = New System.Drawing.Point(894, 0)
        Me.pnlChartOptions.Name = "pnlChartOptions"
        Me.pnlChartOptions.Size = New System.Drawing.Size(145, 471)
        Me.pnlChartOptions.TabIndex = 36
        '
        'tlpScrollbars
        '
        Me.tlpScrollbars.AutoSize = True
        Me.tlpScrollbars.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpScrollbars.ColumnCount = 2
        Me.tlpScrollbars.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpScrollbars.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpScrollbars.Controls.Add(Me.chkScrollbarsVisible, 0, 0)
        Me.tlpScrollbars.Controls.Add(Me.chkVertScrollbarVisible, 1, 1)
        Me.tlpScrollbars.Controls.Add(Me.chkHorizScrollbarVisible, 1, 2)
        Me.tlpScrollbars.Location = New System.Drawing.Point(6, 159)
        Me.tlpScrollbars.Name = "tlpScrollbars"
        Me.tlpScrollbars.RowCount = 3
        Me.tlpScrollbars.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpScrollbars.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpScrollbars.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpScrollbars.Size = New System.Drawing.Size(98, 54)
        Me.tlpScrollbars.TabIndex = 43
        '
        'tlpSampleStep
        '
        Me.tlpSampleStep.AutoSize = True
        Me.tlpSampleStep.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpSampleStep.ColumnCount = 2
        Me.tlpSampleStep.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpSampleStep.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpSampleStep.Controls.Add(Me.lblSampleStep, 0, 0)
        Me.tlpSampleStep.Controls.Add(Me.cbSampleStep, 1, 0)
        Me.tlpSampleStep.Location = New System.Drawing.Point(3, 283)
        Me.tlpSampleStep.Name = "tlpSampleStep"
        Me.tlpSampleStep.RowCount = 1
        Me.tlpSampleStep.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpSampleStep.Size = New System.Drawing.Size(125, 28)
        Me.tlpSampleStep.TabIndex = 42
        '
        'lblSampleStep
        '
        Me.lblSampleStep.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSampleStep.AutoSize = True
        Me.lblSampleStep.Location = New System.Drawing.Point(3, 7)
        Me.lblSampleStep.Name = "lblSampleStep"
        Me.lblSampleStep.Size = New System.Drawing.Size(67, 14)
        Me.lblSampleStep.TabIndex = 41
        Me.lblSampleStep.Text = "Sample Step"
        '
        'cbSampleStep
        '
        Me.cbSampleStep.FormattingEnabled = True
        Me.cbSampleStep.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "10", "20", "50", "100"})
        Me.cbSampleStep.Location = New System.Drawing.Point(76, 3)
        Me.cbSampleStep.MaxDropDownItems = 20
        Me.cbSampleStep.Name = "cbSampleStep"
        Me.cbSampleStep.Size = New System.Drawing.Size(46, 22)
        Me.cbSampleStep.TabIndex = 40
        '
        'lblView
        '
        Me.lblView.BackColor = System.Drawing.Color.LightBlue
        Me.lblView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblView.Location = New System.Drawing.Point(30, 0)
        Me.lblView.Name = "lblView"
        Me.lblView.Size = New System.Drawing.Size(56, 24)
        Me.lblView.TabIndex = 35
        Me.lblView.Text = "OPTIONS"
        Me.lblView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolbarImageList
        '
        Me.ToolbarImageList.ImageStream = CType(resources.GetObject("ToolbarImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolbarImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ToolbarImageList.Images.SetKeyName(0, "")
        Me.ToolbarImageList.Images.SetKeyName(1, "")
        Me.ToolbarImageList.Images.SetKeyName(2, "")
        Me.ToolbarImageList.Images.SetKeyName(3, "")
        Me.ToolbarImageList.Images.SetKeyName(4, "")
        Me.ToolbarImageList.Images.SetKeyName(5, "")
        Me.ToolbarImageList.Images.SetKeyName(6, "")
        Me.ToolbarImageList.Images.SetKeyName(7, "")
        Me.ToolbarImageList.Images.SetKeyName(8, "")
        Me.ToolbarImageList.Images.SetKeyName(9, "")
        Me.ToolbarImageList.Images.SetKeyName(10, "")
        '
        'StatusBar
        '
        Me.StatusBar.CausesValidation = False
        Me.StatusBar.Location = New System.Drawing.Point(0, 675)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(1039, 16)
        Me.StatusBar.TabIndex = 38
        '
        'txtTooltip
        '
        Me.txtTooltip.AutoSize = True
        Me.txtTooltip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTooltip.Location = New System.Drawing.Point(584, 96)
        Me.txtTooltip.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTooltip.Name = "txtTooltip"
        Me.txtTooltip.Padding = New System.Windows.Forms.Padding(2, 2, 3, 1)
        Me.txtTooltip.Size = New System.Drawing.Size(7, 19)
        Me.txtTooltip.TabIndex = 46
        '
        'CrosshairsListView
        '
        Me.CrosshairsListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrosshairsListView.AutoArrange = False
        Me.CrosshairsListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrosshairsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LVLabelColumn, Me.LVCoordColumn, Me.LVUnitColumn})
        Me.CrosshairsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.CrosshairsListView.Location = New System.Drawing.Point(637, 96)
        Me.CrosshairsListView.MultiSelect = False
        Me.CrosshairsListView.Name = "CrosshairsListView"
        Me.CrosshairsListView.Scrollable = False
        Me.CrosshairsListView.Size = New System.Drawing.Size(136, 88)
        Me.CrosshairsListView.TabIndex = 45
        Me.CrosshairsListView.UseCompatibleStateImageBehavior = False
        Me.CrosshairsListView.View = System.Windows.Forms.View.Details
        Me.CrosshairsListView.Visible = False
        '
        'LVLabelColumn
        '
        Me.LVLabelColumn.Text = ""
        Me.LVLabelColumn.Width = 67
        '
        'LVCoordColumn
        '
        Me.LVCoordColumn.Text = ""
        Me.LVCoordColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LVCoordColumn.Width = 47
        '
        'LVUnitColumn
        '
        Me.LVUnitColumn.Text = ""
        Me.LVUnitColumn.Width = 40
        '
        'txtStatusBarLabel
        '
        Me.txtStatusBarLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStatusBarLabel.AutoSize = True
        Me.txtStatusBarLabel.Location = New System.Drawing.Point(5, 674)
        Me.txtStatusBarLabel.Name = "txtStatusBarLabel"
        Me.txtStatusBarLabel.Size = New System.Drawing.Size(83, 14)
        Me.txtStatusBarLabel.TabIndex = 47
        Me.txtStatusBarLabel.Text = "Statusbar Label"
        '
        'pnlTrend
        '
        Me.pnlTrend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTrend.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTrend.Controls.Add(Me.btnStartTrend)
        Me.pnlTrend.Controls.Add(Me.btnStopTrend)
        Me.pnlTrend.Controls.Add(Me.cbTrendUpdateTime)
        Me.pnlTrend.Controls.Add(Me.lblUpdateTime)
        Me.pnlTrend.Controls.Add(Me.lblUpdateTimeUnits)
        Me.pnlTrend.Controls.Add(Me.Label3)
        Me.pnlTrend.Location = New System.Drawing.Point(420, 54)
        Me.pnlTrend.Name = "pnlTrend"
        Me.pnlTrend.Size = New System.Drawing.Size(359, 25)
        Me.pnlTrend.TabIndex = 49
        '
        'lblUpdateTime
        '
        Me.lblUpdateTime.AutoSize = True
        Me.lblUpdateTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUpdateTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUpdateTime.Location = New System.Drawing.Point(160, 4)
        Me.lblUpdateTime.Name = "lblUpdateTime"
        Me.lblUpdateTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateTime.Size = New System.Drawing.Size(69, 14)
        Me.lblUpdateTime.TabIndex = 22
        Me.lblUpdateTime.Text = "Update Time:"
        '
        'lblUpdateTimeUnits
        '
        Me.lblUpdateTimeUnits.AutoSize = True
        Me.lblUpdateTimeUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateTimeUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUpdateTimeUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdateTimeUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUpdateTimeUnits.Location = New System.Drawing.Point(285, 4)
        Me.lblUpdateTimeUnits.Name = "lblUpdateTimeUnits"
        Me.lblUpdateTimeUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateTimeUnits.Size = New System.Drawing.Size(21, 14)
        Me.lblUpdateTimeUnits.TabIndex = 21
        Me.lblUpdateTimeUnits.Text = "ms"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(45, 15)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "TREND"
        '
        'PnlPositions
        '
        Me.PnlPositions.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PnlPositions.Controls.Add(Me.lblLBDescription)
        Me.PnlPositions.Controls.Add(Me.LBObjects)
        Me.PnlPositions.Controls.Add(Me.Label1)
        Me.PnlPositions.Controls.Add(Me.RBBottom)
        Me.PnlPositions.Controls.Add(Me.RBRight)
        Me.PnlPositions.Controls.Add(Me.RBLeft)
        Me.PnlPositions.Controls.Add(Me.RBTop)
        Me.PnlPositions.Controls.Add(Me.chkYStacking)
        Me.PnlPositions.Location = New System.Drawing.Point(14, 12)
        Me.PnlPositions.Name = "PnlPositions"
        Me.PnlPositions.Size = New System.Drawing.Size(512, 109)
        Me.PnlPositions.TabIndex = 73
        '
        'lblLBDescription
        '
        Me.lblLBDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblLBDescription.CausesValidation = False
        Me.lblLBDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLBDescription.ForeColor = System.Drawing.Color.Blue
        Me.lblLBDescription.Location = New System.Drawing.Point(208, 8)
        Me.lblLBDescription.Name = "lblLBDescription"
        Me.lblLBDescription.Size = New System.Drawing.Size(264, 88)
        Me.lblLBDescription.TabIndex = 80
        '
        'LBObjects
        '
        Me.LBObjects.CausesValidation = False
        Me.LBObjects.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBObjects.ForeColor = System.Drawing.Color.Blue
        Me.LBObjects.ItemHeight = 15
        Me.LBObjects.Items.AddRange(New Object() {"Title", "Toolbar", "Legend", "X0 Scale", "X1 Scale", "Y0 Scale", "Y1 Scale", "Y2 Scale", "Y3 Scale", "Y4 Scale"})
        Me.LBObjects.Location = New System.Drawing.Point(8, 46)
        Me.LBObjects.Name = "LBObjects"
        Me.LBObjects.Size = New System.Drawing.Size(96, 49)
        Me.LBObjects.TabIndex = 79
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Select the object to reposition:"
        '
        'RBBottom
        '
        Me.RBBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RBBottom.CausesValidation = False
        Me.RBBottom.Location = New System.Drawing.Point(144, 86)
        Me.RBBottom.Name = "RBBottom"
        Me.RBBottom.Size = New System.Drawing.Size(16, 24)
        Me.RBBottom.TabIndex = 77
        Me.RBBottom.Text = "RadioButton4"
        Me.RBBottom.UseVisualStyleBackColor = False
        Me.RBBottom.Visible = False
        '
        'RBRight
        '
        Me.RBRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RBRight.CausesValidation = False
        Me.RBRight.Location = New System.Drawing.Point(160, 70)
        Me.RBRight.Name = "RBRight"
        Me.RBRight.Size = New System.Drawing.Size(16, 24)
        Me.RBRight.TabIndex = 76
        Me.RBRight.Text = "RadioButton3"
        Me.RBRight.UseVisualStyleBackColor = False
        Me.RBRight.Visible = False
        '
        'RBLeft
        '
        Me.RBLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RBLeft.CausesValidation = False
        Me.RBLeft.Location = New System.Drawing.Point(128, 70)
        Me.RBLeft.Name = "RBLeft"
        Me.RBLeft.Size = New System.Drawing.Size(16, 24)
        Me.RBLeft.TabIndex = 75
        Me.RBLeft.Text = "RadioButton2"
        Me.RBLeft.UseVisualStyleBackColor = False
        Me.RBLeft.Visible = False
        '
        'RBTop
        '
        Me.RBTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RBTop.CausesValidation = False
        Me.RBTop.Location = New System.Drawing.Point(144, 54)
        Me.RBTop.Name = "RBTop"
        Me.RBTop.Size = New System.Drawing.Size(16, 24)
        Me.RBTop.TabIndex = 74
        Me.RBTop.Text = "RadioButton1"
        Me.RBTop.UseVisualStyleBackColor = False
        Me.RBTop.Visible = False
        '
        'chkYStacking
        '
        Me.chkYStacking.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chkYStacking.CausesValidation = False
        Me.chkYStacking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkYStacking.ForeColor = System.Drawing.Color.Blue
        Me.chkYStacking.Location = New System.Drawing.Point(8, 6)
        Me.chkYStacking.Name = "chkYStacking"
        Me.chkYStacking.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkYStacking.Size = New System.Drawing.Size(90, 18)
        Me.chkYStacking.TabIndex = 73
        Me.chkYStacking.Text = "Y Stacking"
        Me.chkYStacking.UseVisualStyleBackColor = False
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.CrosshairsButton, Me.ZoomInOutButton, Me.ZoomLevel, Me.ZoomOutAllButton, Me.PanButton, Me.SaveButton, Me.ExportButton, Me.PageSetupButton, Me.PrintPreviewButton, Me.PrintButton, Me.HelpButton})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(24, 24)
        Me.ToolBar1.Divider = False
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ToolbarImageList
        Me.ToolBar1.Location = New System.Drawing.Point(26, 298)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(768, 35)
        Me.ToolBar1.TabIndex = 76
        Me.ToolBar1.Wrappable = False
        '
        'CrosshairsButton
        '
        Me.CrosshairsButton.ImageIndex = 0
        Me.CrosshairsButton.Name = "CrosshairsButton"
        Me.CrosshairsButton.ToolTipText = "Crosshairs"
        '
        'ZoomInOutButton
        '
        Me.ZoomInOutButton.ImageIndex = 1
        Me.ZoomInOutButton.Name = "ZoomInOutButton"
        Me.ZoomInOutButton.ToolTipText = "Zoom in/out"
        '
        'ZoomLevel
        '
        Me.ZoomLevel.ImageIndex = 2
        Me.ZoomLevel.Name = "ZoomLevel"
        Me.ZoomLevel.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ZoomLevel.ToolTipText = "Zoom Level"
        '
        'ZoomOutAllButton
        '
        Me.ZoomOutAllButton.ImageIndex = 3
        Me.ZoomOutAllButton.Name = "ZoomOutAllButton"
        Me.ZoomOutAllButton.ToolTipText = "Zoom out all"
        '
        'PanButton
        '
        Me.PanButton.ImageIndex = 4
        Me.PanButton.Name = "PanButton"
        Me.PanButton.ToolTipText = "Pan"
        '
        'SaveButton
        '
        Me.SaveButton.ImageIndex = 5
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.ToolTipText = "Save Image"
        '
        'ExportButton
        '
        Me.ExportButton.ImageIndex = 6
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.ToolTipText = "Export Data"
        '
        'PageSetupButton
        '
        Me.PageSetupButton.ImageIndex = 7
        Me.PageSetupButton.Name = "PageSetupButton"
        Me.PageSetupButton.ToolTipText = "Page Setup"
        '
        'PrintPreviewButton
        '
        Me.PrintPreviewButton.ImageIndex = 8
        Me.PrintPreviewButton.Name = "PrintPreviewButton"
        Me.PrintPreviewButton.ToolTipText = "Print Preview"
        '
        'PrintButton
        '
        Me.PrintButton.ImageIndex = 9
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.ToolTipText = "Print Chart"
        '
        'HelpButton
        '
        Me.HelpButton.ImageIndex = 10
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.ToolTipText = "Help"
        '
        'XyChartNETCtl1
        '
        Me.XyChartNETCtl1.BackColor = System.Drawing.SystemColors.Control
        Me.XyChartNETCtl1.BackgroundImage = CType(resources.GetObject("XyChartNETCtl1.BackgroundImage"), System.Drawing.Image)
        Me.XyChartNETCtl1.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Left
        Me.XyChartNETCtl1.CausesValidation = False
        Me.XyChartNETCtl1.CustomToolbar.BackColor = System.Drawing.SystemColors.Control
        Me.XyChartNETCtl1.Location = New System.Drawing.Point(3, 45)
        Me.XyChartNETCtl1.LogEvent.CTRLInstName = "XYChartNETCtl1"
        Me.XyChartNETCtl1.LogEvent.FormName = "Form1"
        Me.XyChartNETCtl1.Name = "XyChartNETCtl1"
        Me.XyChartNETCtl1.Size = New System.Drawing.Size(360, 232)
        Me.XyChartNETCtl1.TabIndex = 77
        Me.XyChartNETCtl1.Title.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.XyChartNETCtl1.Toolbar.BackColor = System.Drawing.SystemColors.Control
        '
        'lblDataPoints
        '
        Me.lblDataPoints.Location = New System.Drawing.Point(504, 224)
        Me.lblDataPoints.Name = "lblDataPoints"
        Me.lblDataPoints.Size = New System.Drawing.Size(64, 16)
        Me.lblDataPoints.TabIndex = 78
        Me.lblDataPoints.Text = "DataPoints"
        Me.lblDataPoints.Visible = False
        '
        'btnSwapScales
        '
        Me.btnSwapScales.Location = New System.Drawing.Point(368, 96)
        Me.btnSwapScales.Name = "btnSwapScales"
        Me.btnSwapScales.Size = New System.Drawing.Size(88, 22)
        Me.btnSwapScales.TabIndex = 79
        Me.btnSwapScales.Text = "Swap Scales"
        Me.btnSwapScales.Visible = False
        '
        'spcTreeviewAndText
        '
        Me.spcTreeviewAndText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTreeviewAndText.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spcTreeviewAndText.IsSplitterFixed = True
        Me.spcTreeviewAndText.Location = New System.Drawing.Point(0, 0)
        Me.spcTreeviewAndText.Name = "spcTreeviewAndText"
        '
        'spcTreeviewAndText.Panel1
        '
        Me.spcTreeviewAndText.Panel1.Controls.Add(Me.TreeView)
        '
        'spcTreeviewAndText.Panel2
        '
        Me.spcTreeviewAndText.Panel2.Controls.Add(Me.PnlPositions)
        Me.spcTreeviewAndText.Panel2.Controls.Add(Me.txtDescription)
        Me.spcTreeviewAndText.Size = New System.Drawing.Size(1039, 200)
        Me.spcTreeviewAndText.SplitterDistance = 250
        Me.spcTreeviewAndText.TabIndex = 80
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.spcTreeviewAndText)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlChartOptions)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolBar1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.XyChartNETCtl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CrosshairsListView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtTooltip)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSwapScales)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlTrend)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblDataPoints)
        Me.SplitContainer1.Size = New System.Drawing.Size(1039, 675)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 81
        '
        'imlCustomToolbar
        '
        Me.imlCustomToolbar.ImageStream = CType(resources.GetObject("imlCustomToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlCustomToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlCustomToolbar.Images.SetKeyName(0, "Info")
        Me.imlCustomToolbar.Images.SetKeyName(1, "Checked")
        Me.imlCustomToolbar.Images.SetKeyName(2, "Unchecked")
        Me.imlCustomToolbar.Images.SetKeyName(3, "Help")
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1039, 691)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.txtStatusBarLabel)
        Me.Controls.Add(Me.StatusBar)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 37)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(250, 250)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XYChart NET Demo vx.x - Engineering and scientific charts for .NET developers "
        Me.pnlChartOptions.ResumeLayout(False)
        Me.pnlChartOptions.PerformLayout()
        Me.tlpScrollbars.ResumeLayout(False)
        Me.tlpSampleStep.ResumeLayout(False)
        Me.tlpSampleStep.PerformLayout()
        Me.pnlTrend.ResumeLayout(False)
        Me.pnlTrend.PerformLayout()
        Me.PnlPositions.ResumeLayout(False)
        Me.spcTreeviewAndText.Panel1.ResumeLayout(False)
        Me.spcTreeviewAndText.Panel2.ResumeLayout(False)
        Me.spcTreeviewAndText.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
