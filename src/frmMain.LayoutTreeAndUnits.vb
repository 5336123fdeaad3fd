' Lays out the main form for three view modes chosen from the View menu (description and chart,
' description only, chart only) and keeps the overlays on the chart in place: the options panel,
' the trend panel, the crosshair value list and the tooltip. Tree clicks go to Sample with a group
' index and a sample index. Right-clicking a chart scale fills myUnitPopup and ContextMenu1 with a
' list of units, and mnuScaleUnits_Click later reads both back to rescale that axis. Tooltip text,
' both tooltip timers and bLegendTooltipTimerDone are shared by the tooltip handlers, and
' ResetTooltips returns them to their idle state.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Check Boxes "

    ' -------------------------------------------------------------
    '   chkLegendVisible_MouseUp()
    ' -------------------------------------------------------------
    Private Sub chkLegendVisible_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkLegendVisible.MouseUp

        ' *** Change the legend and plot as needed ***

        On Error GoTo ErrHndlr
        ' Shows or hides the chart legend to match the check box, then repaints the chart so the
        ' change appears at once.
        With XyChartNETCtl1
            If chkLegendVisible.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Legend.Visible = True
            Else
                .Legend.Visible = False
            End If
            .Refresh()
        End With
        ' The crosshair value list is only shown while the legend is hidden, so it is shown or
        ' hidden again after each legend change.
        UpdateProfileValues()
        Exit Sub

' ErrorHandler is called with an empty string, then Resume Next continues at the statement after
' the one that failed, so the rest of the handler still runs. Most methods in this file end with
' this same pattern.
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' ---------------------------------------------------------------
    '   chkScrollbarsVisible_MouseUp()
    ' ---------------------------------------------------------------
    Private Sub chkScrollbarsVisible_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkScrollbarsVisible.MouseUp
        On Error GoTo ErrHndlr
        ' The combined check box switches both chart scrollbars together; the two check boxes
        ' below each switch only one of them.
        With XyChartNETCtl1
            If chkScrollbarsVisible.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Scrollbars.HorizontalVisible = True
                .Scrollbars.VerticalVisible = True
            Else
                .Scrollbars.HorizontalVisible = False
                .Scrollbars.VerticalVisible = False
            End If
            .Refresh()
        End With

        ' Called only after the chart has been refreshed with its new scrollbar state.
        UpdateCheckboxStatus()

        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' -------------------------------------------------------------
    '   chkVertScrollbarVisible_MouseUp()
    ' -------------------------------------------------------------
    Private Sub chkVertScrollbarVisible_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkVertScrollbarVisible.MouseUp

        On Error GoTo ErrHndlr
        ' Changes only the vertical scrollbar and leaves the horizontal one as it is.
        With XyChartNETCtl1
            If chkVertScrollbarVisible.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Scrollbars.VerticalVisible = True
            Else
                .Scrollbars.VerticalVisible = False
            End If
            .Refresh()
        End With

        UpdateCheckboxStatus()

        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' ---------------------------------------------------------------
    '   chkHorizScrollbarVisible_MouseUp()
    ' ---------------------------------------------------------------
    Private Sub chkHorizScrollbarVisible_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkHorizScrollbarVisible.MouseUp
        On Error GoTo ErrHndlr
        ' Changes only the horizontal scrollbar and leaves the vertical one as it is.
        With XyChartNETCtl1
            If chkHorizScrollbarVisible.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Scrollbars.HorizontalVisible = True
            Else
                .Scrollbars.HorizontalVisible = False
            End If
            .Refresh()
        End With

        UpdateCheckboxStatus()

        Exit Sub

ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub


#End Region

    ''' <summary>
    ''' Places every child control for the current view mode. The chart is sized first, and the
    ''' crosshair list, options panel and trend panel are then placed from the chart's new Top,
    ''' Width and Height, so the chart has to come before them.
    ''' </summary>
    Private Sub Resize_Form()

        ' -----------------------------------------------------
        '   resize form pieces
        ' -----------------------------------------------------

        On Error GoTo ErrHndlr
        ' A minimized form is skipped entirely, so no control is sized from the client area while
        ' the form is minimized.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            TreeView.Left = 0
            TreeView.Top = 0
            txtDescription.Top = 0
            XyChartNETCtl1.Left = 0
            Me.ToolBar1.Top = 0

            ' mnu_ViewCodeChart is tested before mnuViewCode, so when both are checked the layout
            ' with both panels wins. When neither is checked, the final Else shows the chart
            ' alone.
            If Me.mnu_ViewCodeChart.Checked Then

                SplitContainer1.Panel1Collapsed = False
                SplitContainer1.Panel2Collapsed = False

                ' -----------------------------------------------------
                '   resize positions
                ' -----------------------------------------------------
                If PnlPositions.Visible Then
                    ' The positions panel sits 2 pixels inside the description box on every side,
                    ' so it is 4 pixels narrower and 4 pixels shorter.
                    With PnlPositions
                        .Left = txtDescription.Left + 2
                        .Top = txtDescription.Top + 2
                        .Width = txtDescription.Width - 4
                        .Height = txtDescription.Height - 4
                    End With
                    With lblLBDescription
                        .Width = PnlPositions.Width - .Left
                        .Text = "Title can be repositioned by setting the " & "Title Position property."
                    End With
                    With LBObjects
                        .Height = PnlPositions.Height - .Top
                        ' The list box may shrink but never grows past its items. For example,
                        ' with 5 items and an ItemHeight of 13 it is capped at 5 * 14 = 70 pixels,
                        ' even if the panel leaves room for more.
                        If .Height > .Items.Count * (.ItemHeight + 1) Then _
                        .Height = .Items.Count * (.ItemHeight + 1)
                    End With
                End If

                ' -----------------------------------------------------
                '   resize chart control only if there is space
                ' -----------------------------------------------------

                If Me.ToolBar1.Visible Then
                    ' With the toolbar docked at the top, the chart starts directly below it; with
                    ' the toolbar hidden, the chart starts at the top.
                    Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
                    XyChartNETCtl1.Top = ToolBar1.Top + ToolBar1.Height
                Else
                    Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.None
                    XyChartNETCtl1.Top = 0
                End If

                ' The chart takes the client width minus the options panel on its right. For
                ' example, a client width of 900 and a panel width of 200 give a chart width of
                ' 700. If the panel is as wide as the client area or wider, the old width is kept.
                If Me.ClientRectangle.Width - Me.pnlChartOptions.Width > 0 Then _
                XyChartNETCtl1.Width = Me.ClientRectangle.Width - Me.pnlChartOptions.Width

                ' The guard checks the space between the chart's Top and the status bar. The
                ' assigned height also subtracts Panel2's Top, so the further down Panel2 starts,
                ' the shorter the chart becomes.
                If Me.ClientRectangle.Height - XyChartNETCtl1.Top - Me.StatusBar.Height > 0 Then _
                XyChartNETCtl1.Height = Me.ClientRectangle.Height - SplitContainer1.Panel2.Top() - XyChartNETCtl1.Top - Me.StatusBar.Height

                ' The crosshair list is then aligned from YStack(0): its right edge sits
                ' FLX_GRID_OFFSET inside the right edge of the first Y scale.
                XyChartNETCtl1.Refresh()

                'move crosshairs window if it is visible
                If CrosshairsListView.Visible Then _
                CrosshairsListView.Left = XyChartNETCtl1.YStack(0).Left + XyChartNETCtl1.YStack(0).Width - CrosshairsListView.Width - FLX_GRID_OFFSET

                ' -----------------------------------------------------
                '   move chart options panel
                ' -----------------------------------------------------
                With pnlChartOptions
                    ' The options panel lines up with the chart's top and height and is pinned to
                    ' the right edge of the client area whenever it fits.
                    .Top = XyChartNETCtl1.Top
                    If Me.ClientRectangle.Width - .Width > 0 Then _
                    .Left = Me.ClientRectangle.Width - .Width
                    .Height = XyChartNETCtl1.Height
                End With

                ' -----------------------------------------------------
                '   move trend panel
                ' -----------------------------------------------------
                With pnlTrend
                    ' A visible trend panel is kept as tall as the chart's own toolbar and placed
                    ' at the fixed TREND_TOOLBAR_LEFT, but only while the chart is wider than the
                    ' panel.
                    If .Visible Then
                        .Top = XyChartNETCtl1.Top
                        .Height = XyChartNETCtl1.Toolbar.Height
                        If XyChartNETCtl1.Width - pnlTrend.Width > 0 Then _
                        .Left = TREND_TOOLBAR_LEFT
                    End If
                End With


            ElseIf Me.mnuViewCode.Checked = True Then

                SplitContainer1.Panel1Collapsed = False
                SplitContainer1.Panel2Collapsed = True

                ' In description-only mode Panel2 is collapsed, and the tree takes the full client
                ' height above the status bar.
                TreeView.Height = Me.ClientRectangle.Height - Me.StatusBar.Height

                With txtDescription
                    ' The description box fills everything to the right of the tree. Its width
                    ' only changes while the client area is wider than the tree.
                    .Left = TreeView.Left + TreeView.Width
                    If Me.ClientRectangle.Width - TreeView.Width > 0 Then _
                    .Width = Me.ClientRectangle.Width - TreeView.Width
                    .Height = TreeView.Height
                End With

                ' -----------------------------------------------------
                '   resize positions
                ' -----------------------------------------------------
                If PnlPositions.Visible Then
                    ' The same 2-pixel inset and list clamp as in the combined layout, applied
                    ' here to the resized description box.
                    With PnlPositions
                        .Left = txtDescription.Left + 2
                        .Top = txtDescription.Top + 2
                        .Width = txtDescription.Width - 4
                        .Height = txtDescription.Height - 4
                    End With
                    With lblLBDescription
                        .Width = PnlPositions.Width - .Left
                        .Text = "Title can be repositioned by setting the " & "Title Position property."
                    End With
                    With LBObjects
                        .Height = PnlPositions.Height - .Top
                        If .Height > .Items.Count * (.ItemHeight + 1) Then _
                        .Height = .Items.Count * (.ItemHeight + 1)
                    End With
                End If


            Else
                ' In chart-only mode Panel1 is collapsed, so the tree and description are hidden
                ' and the chart layout below is used.
                SplitContainer1.Panel1Collapsed = True
                SplitContainer1.Panel2Collapsed = False

                ' -----------------------------------------------------
                '   resize chart control only if there is space
                ' -----------------------------------------------------
                If ToolBar1.Visible Then

                    ToolBar1.Top = 0
                    ToolBar1.Left = 0
                    ' Here the toolbar is placed by hand from the outer form width (Me.Width, not
                    ' the client width) instead of being docked.
                    ToolBar1.Width = Me.Width - 8
                    XyChartNETCtl1.Top = ToolBar1.Top + ToolBar1.Height
                Else
                    XyChartNETCtl1.Top = 0
                End If

                If Me.ClientRectangle.Width - Me.pnlChartOptions.Width > 0 Then _
                XyChartNETCtl1.Width = Me.ClientRectangle.Width - Me.pnlChartOptions.Width

                If Me.ClientRectangle.Height - XyChartNETCtl1.Top - Me.StatusBar.Height > 0 Then _
                XyChartNETCtl1.Height = Me.ClientRectangle.Height - SplitContainer1.Panel2.Top() - XyChartNETCtl1.Top - Me.StatusBar.Height

                XyChartNETCtl1.Refresh()

                'move crosshairs window if it is visible
                If CrosshairsListView.Visible Then _
                CrosshairsListView.Left = XyChartNETCtl1.YStack(0).Left + XyChartNETCtl1.YStack(0).Width - CrosshairsListView.Width - FLX_GRID_OFFSET

                ' -----------------------------------------------------
                '   move chart options panel
                ' -----------------------------------------------------
                With pnlChartOptions
                    .Top = XyChartNETCtl1.Top
                    If Me.ClientRectangle.Width - .Width > 0 Then _
                    .Left = Me.ClientRectangle.Width - .Width
                    .Height = XyChartNETCtl1.Height
                End With

                ' -----------------------------------------------------
                '   move trend panel
                ' -----------------------------------------------------
                With pnlTrend
                    If .Visible Then
                        .Top = XyChartNETCtl1.Top
                        .Height = XyChartNETCtl1.Toolbar.Height
                        ' Unlike the combined layout, this mode right-aligns the trend panel
                        ' against the chart. For example, a chart width of 700 and a panel width
                        ' of 250 put its Left at 450.
                        If XyChartNETCtl1.Width - pnlTrend.Width > 0 Then _
                        .Left = XyChartNETCtl1.Width - pnlTrend.Width
                    End If
                End With
            End If

            ' -----------------------------------------------------
            '   move status bar text
            ' -----------------------------------------------------
            txtStatusBarLabel.Top = Me.StatusBar.Top + 1
            ' Together with the line above, this lays the label over the status bar, 1 pixel below
            ' its top. This runs in all three view modes.
            txtStatusBarLabel.Width = Me.StatusBar.Width - 1

        End If

        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next

    End Sub

    ''' <summary>
    ''' Places the trend panel exactly as Resize_Form does in the combined layout: at the chart's
    ''' top, as tall as the chart toolbar, and at TREND_TOOLBAR_LEFT when it fits. Later resizes
    ''' keep it placed only while it stays visible.
    ''' </summary>
    Private Sub EnableTrendPanel()

        On Error GoTo ErrHndlr
        With pnlTrend
            .Top = XyChartNETCtl1.Top
            .Height = XyChartNETCtl1.Toolbar.Height
            If XyChartNETCtl1.Width - pnlTrend.Width > 0 Then _
            .Left = TREND_TOOLBAR_LEFT
            ' Brought in front of the chart before being shown, so it draws over the chart
            ' toolbar.
            .BringToFront()
            .Visible = True
        End With
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Only hides the panel. Resize_Form skips a hidden trend panel, so its last position is kept
    ''' until EnableTrendPanel places it again.
    ''' </summary>
    Private Sub DisableTrendPanel()
        On Error GoTo ErrHndlr
        pnlTrend.Visible = False
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub


#Region " Treeview & Notes Control "

    ' -----------------------------------------------------
    ' -----------------------------------------------------
    Private Sub TreeView_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView.MouseMove
        On Error GoTo ErrHndlr
        ' Moving over the tree restores the default cursor and clears any chart tooltip, which
        ' stops both tooltip timers.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ResetTooltips()
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' -----------------------------------------------------------
    '   TreeView clicked, display appropriate chart
    ' -----------------------------------------------------------
    Private Sub TreeView_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView.MouseUp
        ' AfterSelect fires only when the selection changes. This handler re-runs Sample when the
        ' node that is already selected is clicked again, so its chart is drawn again. A click on
        ' empty space makes GetNodeAt return Nothing; the resulting exception is caught and
        ' ignored.
        Try
            Dim TreeNode As System.Windows.Forms.TreeNode

            TreeNode = TreeView.GetNodeAt(eventArgs.X, eventArgs.Y)

            ' Nodes are compared by their Text, not by reference, so two different nodes with the
            ' same caption count as the same node here.
            If TreeNode.Text = TreeView.SelectedNode.Text Then

                'CAUSE THE NODE TO SELECT IF A CHART EXISTS FOR IT:
                ' (otherwise user may still see last chart displayed even
                ' though they clicked on a blank node)
                If TreeNode.Tag Is Nothing Then
                Else
                    ' Parent.Index picks the group of the clicked node and Tag holds its sample
                    ' number. Nodes without a Tag have no chart and are ignored.
                    Call Sample(TreeNode.Parent.Index, CInt(TreeNode.Tag))
                End If

            End If

        Catch ex As System.Exception
        End Try
    End Sub

    ' -----------------------------------------------------------
    '   TreeView clicked, display appropriate chart
    ' -----------------------------------------------------------
    Private Sub TreeView_AfterSelect(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterSelect
        ' Draws the chart of a newly selected node that has a Tag, using the same Sample call as
        ' the MouseUp handler. Selecting a node without a Tag leaves the current chart as it is.
        On Error GoTo ErrHndlr
        With TreeView
            If eventArgs.Node.Tag Is Nothing Then
            Else
                Call Sample(eventArgs.Node.Parent.Index, CInt(eventArgs.Node.Tag))
            End If
        End With
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub


#End Region
    Private Sub XyChartNETCtl1_CustomToolbarItemSelected(ByVal ItemIndex As Integer) Handles XyChartNETCtl1.CustomToolbarItemSelected
        On Error GoTo ErrHndlr
        Dim strType As String
        ' Maps the item type to a word for the message. Any type other than separator or check
        ' button is called a button. For example, a check button at index 2 gives "Chart custom
        ' toolbar check button 2 clicked".
        Select Case XyChartNETCtl1.CustomToolbar.Type(ItemIndex)
            Case XYChartNet.XYChartNETCtl.CustomToolbarItemTypes.XYChartNET_Separator
                strType = "separator"
            Case XYChartNet.XYChartNETCtl.CustomToolbarItemTypes.XYChartNET_CheckButton
                strType = "check button"
            Case Else
                strType = "button"
        End Select

        MsgBox("Chart custom toolbar " & strType & " " & ItemIndex & " clicked")
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub


    ' ------------------------------------------------------------
    '   reset zoom if user double clicks on plot (no other action defined)
    ' ------------------------------------------------------------
    Private Sub XyChartNETCtl1_PlotDoubleClick(ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.PlotDoubleClick
        On Error GoTo ErrHndlr
        ' After the chart zooms fully out, the form's own toolbar buttons are updated through
        ' ToolbarDeselectButtons with BTN_ZOOM_OUT_ALL. This only happens while that toolbar is
        ' shown.
        XyChartNETCtl1.SetZoomOutAll()
        If ToolBar1.Visible Then ToolbarDeselectButtons(BTN_ZOOM_OUT_ALL)
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub


    ' ---------------------------------------------------------------------
    '
    '   TOOLTIP STUFF
    '
    ' ---------------------------------------------------------------------

    ' ---------------------------------------------------------------
    '   tmrDataPointTooltip_Tick()
    ' ---------------------------------------------------------------
    Private Sub tmrDataPointTooltip_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrDataPointTooltip.Tick
        On Error GoTo ErrHndlr
        ' Builds the text from the hovered profile's label and its X and Y values, e.g. "label: x,
        ' y". The timer is not disabled here, so each tick rebuilds the text from the current
        ' hover fields and moves the tooltip again.
        Me.strTooltipText = XyChartNETCtl1.Profile(iDataPointHoverProfile).Label & _
                                     ": " & FormatNumbers(dDataPointHoverXValue) & _
                                     ", " & FormatNumbers(dDataPointHoverYValue)
        Me.DisplayTooltip(True)

        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next

    End Sub

    ' ---------------------------------------------------------------------
    '   Subroutine: DisplayTooltip()
    ' ---------------------------------------------------------------------
    Private Sub DisplayTooltip(ByRef bSetNewPosition As Boolean)

        ' Shows strTooltipText in txtTooltip, styled black on white. When bSetNewPosition is
        ' False, only the text and visibility change and the box stays where it was. An empty
        ' strTooltipText leaves the tooltip untouched.
        Dim TooltipX, TooltipY As Integer

        On Error GoTo ErrHndlr

        If Me.strTooltipText <> "" Then
            TooltipX = Me.iMouseXPos
            ' iMouseXPos is used as it is, while the Y position is shifted down by the chart's Top
            ' plus 4 pixels so the box appears just below the pointer.
            TooltipY = Me.iMouseYPos + XyChartNETCtl1.Top + 4
            With Me.txtTooltip
                .BackColor = System.Drawing.Color.White
                .ForeColor = System.Drawing.Color.Black
                .Text = Me.strTooltipText
                If bSetNewPosition Then
                    ' The box is centred on the pointer unless it would pass the chart's right
                    ' edge. For example, with the chart at Left 0 and Width 600 and a box 100
                    ' wide: a pointer at 300 gives Left 250, and a pointer at 570 gives 620 > 600,
                    ' so Left becomes 500.
                    If TooltipX + .Width / 2 > XyChartNETCtl1.Left + XyChartNETCtl1.Width Then
                        .Left = XyChartNETCtl1.Left + XyChartNETCtl1.Width - .Width
                    Else
                        .Left = TooltipX - .Width / 2
                    End If
                    .Top = TooltipY
                End If
                ' The box is made visible whether or not it was moved.
                .Visible = True

            End With
        End If

        Exit Sub

ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next

    End Sub

    ' ---------------------------------------------------------------
    '   tmrLegendTooltip_Tick()
    '
    '   if tooltip timer is done, set public variable and display the tooltip.
    '
    ' ---------------------------------------------------------------
    Private Sub tmrLegendTooltip_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLegendTooltip.Tick
        On Error GoTo ErrHndlr
        ' Disabling the timer first makes it fire only once for each hover.
        tmrLegendTooltip.Enabled = False
        bLegendTooltipTimerDone = True
        Call DisplayTooltip(True)
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' ---------------------------------------------------------------
    '   ResetTooltips()
    ' ---------------------------------------------------------------
    Private Sub ResetTooltips()
        On Error GoTo ErrHndlr
        ' Returns all tooltip state to idle: no text, box hidden, both timers stopped and the
        ' legend flag cleared. Any later DisplayTooltip call then does nothing until new text is
        ' set.
        strTooltipText = ""
        txtTooltip.Visible = False
        tmrLegendTooltip.Enabled = False
        tmrDataPointTooltip.Enabled = False
        bLegendTooltipTimerDone = False
        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' -----------------------------------------------------
    '   UpdateProfileValues()
    ' -----------------------------------------------------
    Private Sub UpdateProfileValues()
        ' Shows the crosshair value list only when crosshairs are selected, DisplayProfileValues
        ' is on and the legend is hidden. Otherwise the list is hidden. Errors go to a message box
        ' here instead of ErrorHandler.
        Dim X, iProfile As Integer
        Dim li As System.Windows.Forms.ListViewItem
        Dim AllOK As Boolean
        Try
            'make sure all conditions are met to show
            AllOK = True
            ' The three conditions are combined with And. If any one of them is False, the list is
            ' hidden.
            AllOK = AllOK And CrosshairsSelected
            AllOK = AllOK And DisplayProfileValues
            AllOK = AllOK And XyChartNETCtl1.Legend.Visible = False

            If AllOK Then
                With Me.CrosshairsListView
                    'If profile values window exists:
                    ' - make visible
                    ' - resposition
                    .BackColor = XyChartNETCtl1.Plot.BackColor
                    ' The list sits FLX_GRID_OFFSET inside the top-right corner of the first Y
                    ' scale. It takes its background colour from the plot, so it reads as part of
                    ' the chart.
                    .Left = XyChartNETCtl1.YStack(0).Left + XyChartNETCtl1.YStack(0).Width - .Width - FLX_GRID_OFFSET
                    .Top = XyChartNETCtl1.Top + XyChartNETCtl1.YStack(0).Top + FLX_GRID_OFFSET

                    'set up listview if necessary:
                    If .Items.Count <> XyChartNETCtl1.NumProfiles Then
                        ' - clear all items from list
                        ' - re-add all items
                        ' - add sub-items to list
                        .Items.Clear()
                        ' Adds one row for each profile shown in the legend, with the profile
                        ' index stored in Tag so later passes can find the profile again. A new
                        ' ListViewItem already has sub-item 0 (its own text), so the three adds
                        ' give sub-items 0 to 3. If some profiles are left out of the legend, the
                        ' row count stays below NumProfiles and the list is rebuilt on each call.
                        For X = 0 To XyChartNETCtl1.NumProfiles - 1
                            If XyChartNETCtl1.Profile(X).DisplayInLegend Then
                                li = New System.Windows.Forms.ListViewItem
                                li.Tag = X
                                li.SubItems.Add("SubItem 0")
                                li.SubItems.Add("SubItem 1")
                                li.SubItems.Add("SubItem 2")
                                .Items.Add(li)
                            End If
                        Next X
                    End If

                    'add/modify values to/in list:
                    For X = 0 To .Items.Count - 1
                        ' Each row takes its colour from the tick colour of its profile's Y axis.
                        ' The row text is the profile label, sub-item 1 holds the value and
                        ' sub-item 2 holds that axis's scale label.
                        iProfile = .Items.Item(X).Tag
                        .Items.Item(X).ForeColor = XyChartNETCtl1.YAxis(XyChartNETCtl1.Profile(iProfile).YScale).Scale.TicksColor
                        .Items.Item(X).SubItems(0).Text = XyChartNETCtl1.Profile(iProfile).Label
                        ' The value is the profile's Y coordinate at the X position returned by
                        ' XCoordinate(0, False), formatted by FormatNumbers.
                        .Items.Item(X).SubItems(1).Text = FormatNumbers(XyChartNETCtl1.ProfileYCoordinate(iProfile, XyChartNETCtl1.XCoordinate(0, False)))
                        .Items.Item(X).SubItems(2).Text = XyChartNETCtl1.YAxis(XyChartNETCtl1.Profile(iProfile).YScale).Scale.Label
                    Next X

                    'adjust height of listview to fit items:
                    .Height = .Items.Count * 17

                    'display listview:
                    .Visible = True

                End With

            Else
                ' Hidden whenever any of the three conditions fails, for example right after the
                ' legend is shown again.
                CrosshairsListView.Visible = False
            End If

        Catch ex As System.Exception
            MsgBox("UpdateProfileValues: " & ex.Message)
        End Try

    End Sub

#Region " Scale Units "


    ''' <summary>
    ''' Opens a units menu only on a right-click. The sample shown (SampleChart) and the Y scale
    ''' index decide which unit family the menu lists. For example, in the second crosshairs sample,
    ''' scale 1 gives Unit_Power.
    ''' </summary>
    Private Sub XyChartNETCtl1_YScaleMouseDown(ByVal Button As System.Windows.Forms.MouseButtons, ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.YScaleMouseDown
        On Error GoTo ErrHndlr
        Dim UnitType As Short

        ' -----------------------------------------------
        '   this sub invokes a popup-menu only
        ' -----------------------------------------------
        If Button = System.Windows.Forms.MouseButtons.Left Then

            ' -----------------------------------------------
            '   ignore left click
            ' -----------------------------------------------
            Exit Sub

        ElseIf Button = System.Windows.Forms.MouseButtons.Right Then

            ' -----------------------------------------------
            '   process right click
            ' -----------------------------------------------

            UnitType = Unit_None
            ' UnitType stays Unit_None unless this sample and Y scale index appear below, and then no
            ' menu opens. A middle click matches neither branch and also exits.
            Select Case SampleChart
                Case cTV_CHILD1_NODE_CROSSHAIRS_IDX
                    Select Case Index
                        Case 0 : UnitType = Unit_Torque
                    End Select
                Case cTV_CHILD2_NODE_CROSSHAIRS_IDX
                    Select Case Index
                        Case 0 : UnitType = Unit_Torque
                        Case 1 : UnitType = Unit_Power
                    End Select
                Case cTV_CHILD3_NODE_SCALES_IDX, cTV_CHILD4_NODE_SCALES_IDX, cTV_CHILD5_NODE_SCALES_IDX
                    Select Case Index
                        Case 0 : UnitType = Unit_Distance
                        Case 1 : UnitType = Unit_Velocity
                        Case 2 : UnitType = Unit_Accel
                    End Select
                Case cTV_CHILD6_NODE_SCALES_IDX, cTV_CHILD3_NODE_USER_INTERACTION_IDX
                    Select Case Index
                        Case 0 : UnitType = Unit_Distance
                        Case 1 : UnitType = Unit_Velocity
                        Case 2 : UnitType = Unit_Accel
                        Case 3 : UnitType = Unit_Torque
                        Case 4 : UnitType = Unit_Power
                    End Select
            End Select

            ' The menu is shown only when UnitType is zero or more, so any sample and scale pair
            ' not listed above leaves the menu closed.
            If UnitType < 0 Then
                Exit Sub
            Else
                ' ------------------------------
                '   assign properties of popup.
                ' ------------------------------
                With myUnitPopup
                    ' The popup state records which axis and scale were clicked.
                    ' mnuScaleUnits_Click reads it back later, so it must be set before the menu
                    ' opens.
                    .UnitType = UnitType
                    .XScale = False
                    .YScale = True
                    .ScaleIndex = Index
                    Call LoadUnitsList(UnitType)
                    ' LoadUnitsList has to run before GetSelectedUnits, because that search walks
                    ' the freshly built menu items. The unit that matches the axis's current scale
                    ' factor is then checked.
                    ContextMenu1.MenuItems(CInt(GetSelectedUnits(UnitType, CShort(Index)))).Checked = True

                    ' -----------------------------------
                    '   and show the popup here
                    ' -----------------------------------
                    ContextMenu1.Show(XyChartNETCtl1, New System.Drawing.Point(xPos, yPos))
                End With
            End If
        End If

        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Same flow as the Y scale handler. The X scale of the crosshairs samples uses shaft-speed
    ''' units and every scales sample uses time units, in each case only for scale index 0.
    ''' </summary>
    Private Sub XYChartNETCtl1_XScaleMouseDown(ByVal Button As System.Windows.Forms.MouseButtons, ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.XScaleMouseDown
        On Error GoTo ErrHndlr
        Dim UnitType As Short

        ' -----------------------------------------------
        '   this sub invokes a popup-menu only
        ' -----------------------------------------------
        If Button = System.Windows.Forms.MouseButtons.Left Then

            ' -----------------------------------------------
            '   ignore left click
            ' -----------------------------------------------
            Exit Sub

        ElseIf Button = System.Windows.Forms.MouseButtons.Right Then

            ' -----------------------------------------------
            '   process right click
            ' -----------------------------------------------

            UnitType = Unit_None
            ' As for the Y scale, UnitType stays Unit_None and no menu opens unless this sample and X
            ' scale index appear below.
            Select Case SampleChart
                Case cTV_CHILD1_NODE_CROSSHAIRS_IDX, cTV_CHILD2_NODE_CROSSHAIRS_IDX
                    Select Case Index
                        Case 0 : UnitType = Unit_ShaftSpeed
                    End Select
                Case cTV_CHILD3_NODE_SCALES_IDX, cTV_CHILD4_NODE_SCALES_IDX, _
                     cTV_CHILD5_NODE_SCALES_IDX, cTV_CHILD6_NODE_SCALES_IDX, _
                     cTV_CHILD3_NODE_USER_INTERACTION_IDX
                    Select Case Index
                        Case 0 : UnitType = Unit_Time
                    End Select
            End Select

            If UnitType < 0 Then
                Exit Sub
            Else
                ' ------------------------------
                '   assign properties of popup.
                ' ------------------------------
                With myUnitPopup
                    .UnitType = UnitType
                    .XScale = True
                    .YScale = False
                    .ScaleIndex = Index
                    Call LoadUnitsList(UnitType)
                    ' YScale is left out, so it takes its default of -1 and the search runs on the
                    ' X axis given by Index.
                    ContextMenu1.MenuItems(CInt(GetSelectedUnits(UnitType, , CShort(Index)))).Checked = True

                    ' -----------------------------------
                    '   and show the popup here
                    ' -----------------------------------
                    ContextMenu1.Show(XyChartNETCtl1, New System.Drawing.Point(xPos, yPos))
                End With
            End If

        End If
        Exit Sub

ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Rebuilds ContextMenu1 from scratch with one item per display entry of the unit family, all
    ''' unchecked. Item position X equals the array index, and mnuScaleUnits_Click relies on this to
    ''' find the matching Value. For example, a Display array with a UBound of 3 gives four items.
    ''' </summary>
    Private Sub LoadUnitsList(ByRef UnitType As Short)
        Dim MI As System.Windows.Forms.MenuItem
        Dim X As Short

        On Error GoTo ErrHndlr
        ' ------------------------------------------------------------------
        '   build popup menu list of units
        ' ------------------------------------------------------------------
        ContextMenu1.MenuItems.Clear()
        For X = 0 To UBound(UnitsUnits(UnitType).Display)
            MI = New System.Windows.Forms.MenuItem
            With MI
                .Text = UnitsUnits(UnitType).Display(X)
                ContextMenu1.MenuItems.Add(MI)
                ContextMenu1.MenuItems(X).Checked = False
                ' The handler is attached to each new item. The Clear above removes the previous
                ' items along with the handlers attached to them.
                AddHandler MI.Click, AddressOf mnuScaleUnits_Click
            End With
        Next X

        Exit Sub
ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' ------------------------------------------------------
    '   user selects a new scale factor
    ' ------------------------------------------------------
    Private Sub mnuScaleUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' Applies the chosen unit to the scale recorded in myUnitPopup. The clicked item's
        ' position selects both the scale factor and the label from the same unit family.
        Dim miSender As System.Windows.Forms.MenuItem
        Dim ListIndex, Index, UnitType As Integer
        On Error GoTo ErrHndlr
        miSender = CType(eventSender, System.Windows.Forms.MenuItem)
        ' --------------------------------------------------------------------
        '   set new menu item caption according to clicked menu item
        ' --------------------------------------------------------------------
        ListIndex = miSender.Index
        Index = myUnitPopup.ScaleIndex
        UnitType = myUnitPopup.UnitType
        With XyChartNETCtl1
            If myUnitPopup.YScale Then
                ' A Y scale takes the unit's display text unchanged as its label.
                .YAxis(Index).Scale.ScaleFactor = UnitsUnits(UnitType).Value(ListIndex)
                .YAxis(Index).Scale.Label = UnitsUnits(UnitType).Display(ListIndex)
            Else
                .XAxis(Index).Scale.ScaleFactor = UnitsUnits(UnitType).Value(ListIndex)
                ' For the scales samples the X label is wrapped as a time label; for example, a
                ' display text of "min" gives "Time (min)". Other samples use the bare display
                ' text.
                Select Case SampleChart
                    Case cTV_CHILD3_NODE_SCALES_IDX, cTV_CHILD4_NODE_SCALES_IDX, _
                         cTV_CHILD5_NODE_SCALES_IDX, cTV_CHILD6_NODE_SCALES_IDX, _
                         cTV_CHILD3_NODE_USER_INTERACTION_IDX
                        .XAxis(Index).Scale.Label = "Time (" & UnitsUnits(UnitType).Display(ListIndex) & ")"
                    Case Else
                        .XAxis(Index).Scale.Label = UnitsUnits(UnitType).Display(ListIndex)
                End Select
            End If
            ' The chart is redrawn, and the value list is refreshed so its values and unit labels
            ' follow the new scale.
            .Redraw()
            UpdateProfileValues()
        End With
        Exit Sub

ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ' ------------------------------------------------------
    '   returns index of selected units.
    '
    '    ONLY FOR SCALES, NOT COORDINATES
    ' ------------------------------------------------------
    Private Function GetSelectedUnits(ByVal UnitType As Short, Optional ByVal YScale As Short = -1, Optional ByVal XScale As Short = -1) As Short

        ' Returns the menu position whose unit value equals the current scale factor of the given
        ' axis. The Y scale is checked first, so when both arguments are given the X scale is
        ' ignored. Only the Y scale or the X scale argument is searched, as they were passed.
        Dim X As Short
        Dim Matched As Boolean
        On Error GoTo ErrHndlr


        If YScale >= 0 Then
            For X = 0 To ContextMenu1.MenuItems.Count - 1
                ' The scale factor must equal the table value exactly. Only the first match
                ' counts.
                Matched = (XyChartNETCtl1.YAxis(YScale).Scale.ScaleFactor = UnitsUnits(UnitType).Value(X))
                If Matched Then
                    GetSelectedUnits = X
                    Exit For
                End If
            Next X
        ElseIf XScale >= 0 Then
            For X = 0 To ContextMenu1.MenuItems.Count - 1
                Matched = (XyChartNETCtl1.XAxis(XScale).Scale.ScaleFactor = UnitsUnits(UnitType).Value(X))
                If Matched Then
                    GetSelectedUnits = X
                    Exit For
                End If
            Next X
        End If

        ' When nothing matches, or neither scale is given, the function returns Short's default of
        ' 0, so the first menu item is the one that gets checked.
        Exit Function

ErrHndlr:
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Function

#End Region

End Class
