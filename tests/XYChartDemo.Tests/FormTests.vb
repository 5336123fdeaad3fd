Imports System.Diagnostics
Imports System.Threading
Imports XYChartNet

''' <summary>
''' The main form's own jobs, used as a user uses them: menus, the form's toolbar, the options
''' and positions panels, the About box and mouse work on the chart.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Checks the state right after start: the tree has 14 top-level nodes, the selected node is
    ''' "Profile Types" under "Introduction", and its description and status text match. It also
    ''' requires that profile 0's line colour fills more than 100 pixels of the chart and that no
    ''' error lines were logged.
    ''' </summary>
    <Fact>
    Public Sub StartShowsProfileTypesWithItsTextAndStatus()
        Harness.Run(Sub(h)
                        Dim node = h.Form.TreeView.SelectedNode
                        Assert.Equal(14, h.Form.TreeView.Nodes.Count)
                        Assert.Equal("Introduction - Profile Types", node.Parent.Text & " - " & node.Text)
                        Assert.StartsWith("Profile Types", h.Form.txtDescription.Text)
                        Assert.Equal("Introduction - Profile Types", h.Form.txtStatusBarLabel.Text)
                        ' Drawn counts only exact ARGB matches, so blended edge pixels are not
                        ' counted; 100 pixels only requires that a visible stretch of the line was
                        ' drawn.
                        Assert.True(Drawn(h.Chart, h.Chart.Profile(0).LineColor, h.Chart.ClientRectangle) > 100, "profile 0 not drawn")
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Walks through the three View layouts. The heights taken in the starting code-and-chart
    ''' layout are the baseline. Text only must make the tree over 100 pixels taller. Chart only
    ''' must make the chart over 100 pixels taller and put the options panel beside it. Going back
    ''' must restore both heights exactly and leave only the combined menu item checked.
    ''' </summary>
    <Fact>
    Public Sub ViewMenuLaysOutTextAndChartPanels()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        ' Taken before any switch, so that the last layout can be compared with
                        ' these exact heights.
                        Dim both = h.Chart.Height, treeBoth = f.TreeView.Height
                        h.SelectSample("Bars", "Bars")
                        f.mnuViewCode.PerformClick()
                        Harness.Pump()
                        Assert.True(f.TreeView.Visible AndAlso f.txtDescription.Visible AndAlso Not h.Chart.Visible)
                        Assert.True(f.TreeView.Height > treeBoth + 100, "text only: tree " & f.TreeView.Height & " vs " & treeBoth)
                        Assert.Equal("Introduction - Profile Types", f.txtStatusBarLabel.Text)
                        f.mnuViewChart.PerformClick()
                        Harness.Pump()
                        Assert.True(h.Chart.Visible AndAlso Not f.TreeView.Visible)
                        ' Together with the next assertion this places the panel flush with the
                        ' client's right edge; with a client width of 1000 and a panel width of
                        ' 200, the chart is 800 wide and the panel's Left is 800.
                        Assert.Equal(f.ClientSize.Width - f.pnlChartOptions.Width, h.Chart.Width)
                        Assert.Equal(h.Chart.Width, f.pnlChartOptions.Left)
                        Assert.True(h.Chart.Height > both + 100, "chart only: " & h.Chart.Height & " vs " & both)
                        f.mnu_ViewCodeChart.PerformClick()
                        Harness.Pump()
                        Assert.True(h.Chart.Visible AndAlso f.TreeView.Visible)
                        ' xUnit compares the two arrays element by element, chart height first and
                        ' tree height second.
                        Assert.Equal({both, treeBoth}, {h.Chart.Height, f.TreeView.Height})
                        Assert.True(f.mnu_ViewCodeChart.Checked AndAlso Not f.mnuViewCode.Checked AndAlso Not f.mnuViewChart.Checked)
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>File > Exit calls End, so it is tried on the started program with keys sent by xdotool.</summary>
    <Fact>
    Public Sub FileExitEndsTheStartedProgram()
        Dim psi As New ProcessStartInfo("mono", "XYChartDemo.exe") With {.WorkingDirectory = Application.StartupPath, .UseShellExecute = False}
        ' MONO_IOMAP=all makes Mono map Windows-style paths, with backslashes and any letter case,
        ' onto the real file system.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Try
                ' With --sync, search blocks until a window with that title exists; xdotool prints
                ' one window id per line, and the first one is used.
                Dim win = Xdo("search --sync --name ""XYChart NET Demo""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).First()
                Assert.False(p.HasExited)
                Xdo("windowfocus --sync " & win)
                ' Alt+F opens the File menu, and the half-second pause lets it open before Return
                ' chooses the item it highlights.
                Xdo("key alt+f")
                Thread.Sleep(500)
                Xdo("key Return")
                ' Allows up to 15 seconds for the program to exit, and the exit code must then be
                ' 0.
                Assert.True(p.WaitForExit(15000), "still running after File > Exit")
                Assert.Equal(0, p.ExitCode)
            Finally
                ' Kills the program only if it is still running, so a failed assertion does not
                ' leave the demo window open for later tests.
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The About box is modal, so PerformClick does not return until the box closes; its checks
    ''' therefore run from a timer tick inside that modal loop. A second timer closes any About box
    ''' left open after 10 seconds, so a box that ignores OK cannot hang the test.
    ''' </summary>
    <Fact>
    Public Sub HelpAboutDemoShowsVersionAndSurvivesTheWebLink()
        Harness.Run(Sub(h)
                        Dim texts = "", linkError = False, usable = False, forced = False
                        ' Ticks every 200 ms until the About box is visible, then stops itself so
                        ' the checks run only once.
                        Dim t As New Windows.Forms.Timer With {.Interval = 200}
                        Dim watchdog As New Windows.Forms.Timer With {.Interval = 10000}
                        AddHandler t.Tick, Sub()
                                               Dim about = Application.OpenForms.OfType(Of XYChartDemo.frmAbout)().FirstOrDefault()
                                               If about Is Nothing OrElse Not about.Visible Then Return
                                               t.Stop()
                                               texts = about.lblVersion.Text & "|" & about.lblCopyright.Text
                                               ' A click on the logo follows the web link; the test
                                               ' expects an Error line naming the About form's
                                               ' site-launch method, and expects the box to stay
                                               ' open and usable afterwards.
                                               Press(about.imgXYChartLogo, 10, 10)
                                               linkError = h.Errors().Any(Function(l) l.Contains("frmAbout.LaunchRenlaNexWebSite"))
                                               usable = about.Visible AndAlso Not about.IsDisposed
                                               Press(about.btnOk, 5, 5)
                                           End Sub
                        ' Sets forced, so the final assertion can tell a forced close apart from a
                        ' close by the OK button.
                        AddHandler watchdog.Tick, Sub()
                                                      watchdog.Stop()
                                                      forced = True
                                                      For Each about In Application.OpenForms.OfType(Of XYChartDemo.frmAbout)().ToArray()
                                                          about.Close()
                                                      Next
                                                  End Sub
                        t.Start()
                        watchdog.Start()
                        h.Form.mnu_About_Demo.PerformClick()
                        ' Stopped as soon as the modal loop returns, so the watchdog cannot close
                        ' a later dialog.
                        watchdog.Stop()
                        Dim version = GetType(XYChartDemo.frmAbout).Assembly.GetName().Version.ToString()
                        Assert.Equal("Demo Version " & version & "|Copyright 2005 - " & Date.Now.Year, texts)
                        Assert.True(linkError, "no Error line from the web link" & vbLf & h.Output)
                        Assert.True(usable)
                        Assert.False(forced, "OK did not close the About box")

                        ' The catcher is armed before the click because the About Control box is
                        ' modal; the text it returns must begin with its caption followed by a
                        ' bar.
                        Dim seen = Harness.CloseNextDialog()
                        h.Form.mnu_About_Control.PerformClick()
                        Assert.StartsWith("About XYChartNet|", seen())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Uses the form's own toolbar in place of the chart's. Buttons 0, 1 and 4 are mode buttons,
    ''' and pressing one releases the one before, while pressing button 4 twice releases it. Button
    ''' 2's drop-down menu sets a zoom level, and button 3 restores the full X span.
    ''' </summary>
    <Fact>
    Public Sub OwnToolbarSetsModesAndZoomLevels()
        Harness.Run(Sub(h)
                        Dim c = h.Chart, tb = h.Form.ToolBar1
                        h.SelectSample("User Interaction", "Use Your Own Toolbar")
                        Dim ownText = h.Form.txtDescription.Text
                        ' The same sample is listed under two groups, and both entries must show
                        ' the same description.
                        h.SelectSample("Introduction", "Use Your Own Toolbar")
                        Assert.Equal(ownText, h.Form.txtDescription.Text)
                        Assert.True(tb.Visible AndAlso Not c.Toolbar.Visible)
                        ' Presses on the form's toolbar are still recorded in the hidden chart
                        ' toolbar's button state, which these checks read.
                        Dim pressed = c.Toolbar.Buttons

                        ToolButton(tb, 0)
                        Assert.True(pressed.CrosshairsPressed AndAlso tb.Buttons(0).Pushed)
                        ToolButton(tb, 1)
                        Assert.True(pressed.ZoomInOutPressed AndAlso Not pressed.CrosshairsPressed AndAlso Not tb.Buttons(0).Pushed)
                        ToolButton(tb, 4)
                        Assert.True(pressed.PanPressed AndAlso Not pressed.ZoomInOutPressed)
                        ToolButton(tb, 4)
                        Assert.False(pressed.PanPressed OrElse tb.Buttons(4).Pushed)

                        ' The full X span before any zoom, used to check the 200% result and the
                        ' restore.
                        Dim full = XSpan(c)
                        Dim r = tb.Buttons(2).Rectangle
                        ' The click is armed first: a background thread waits for the menu to open
                        ' below the button's left edge and then clicks item 3.
                        ClickPopupItem(h.Form.ZoomLevelContextMenu, tb.PointToScreen(New Point(r.Left, r.Height)), 3)
                        ' Mono's ToolBar never raises ButtonDropDown from its arrow, so the toolbar is
                        ' made to raise it as Windows' toolbar does on an arrow click.
                        GetType(ToolBar).GetMethod("OnButtonDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(2))})
                        ' Item 3 is 200%, which halves the X span; the comparison is made to 6
                        ' decimal places.
                        Assert.Equal("200%", h.Form.ZoomLevelContextMenu.MenuItems(3).Text)
                        Assert.Equal(full / 2, XSpan(c), 6)
                        ToolButton(tb, 3)
                        Assert.Equal(full, XSpan(c), 6)
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Buttons 5 to 10 each end in a dialog or a side effect. The said helper arms the dialog
    ''' catcher, presses the button, pumps for 200 ms and returns the dialog's captured text.
    ''' </summary>
    <Fact>
    Public Sub OwnToolbarCopiesExportsPrintsAndShowsHelp()
        Harness.Run(Sub(h)
                        h.SelectSample("User Interaction", "Use Your Own Toolbar")
                        Dim tb = h.Form.ToolBar1
                        Dim said = Function(button As Integer) As String
                                       Dim seen = Harness.CloseNextDialog()
                                       ToolButton(tb, button)
                                       Harness.Pump(200)
                                       Return seen()
                                   End Function
                        Clipboard.Clear()
                        Assert.Contains("Chart image copied to the Clipboard", said(5))
                        Assert.True(Clipboard.ContainsImage())
                        ' Deleted first, so that the lines read next can only come from this
                        ' export.
                        IO.File.Delete("C:\ExportData.xls")
                        Assert.Contains("ChartData saved to C:\ExportData.xls", said(6))
                        ' Each tab-separated cell of the first line is read as a Double; the
                        ' expected order is X then Y of row 0 for profile 0, then for profile 1.
                        Dim first = IO.File.ReadAllLines("C:\ExportData.xls")(0).Split(ControlChars.Tab).Select(Function(v) CDbl(v))
                        Dim d0 = h.Chart.ProfileData(0), d1 = h.Chart.ProfileData(1)
                        Assert.Equal({d0(0, 0), d0(0, 1), d1(0, 0), d1(0, 1)}, first)
                        Assert.StartsWith("Page Setup|", said(7))
                        Assert.EndsWith("|PrintPreviewDialog", said(8))
                        ' Button 9 prints, and PrintsAPdf reports whether the print produced a
                        ' PDF.
                        Assert.True(Harness.PrintsAPdf(Sub() ToolButton(tb, 9)), "Print wrote no PDF")
                        Assert.Contains("Display your own help file", said(10))
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Turns on each clipboard option, then uses the chart's own Save and Export buttons and checks
    ''' what reaches the clipboard.
    ''' </summary>
    <Fact>
    Public Sub ClipboardOptionsSendChartImageAndDataToTheClipboard()
        Harness.Run(Sub(h)
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Lines")
                        Clipboard.Clear()
                        Press(h.Form.chkSaveImageToClipboard, 5, 5)
                        h.ClickChartButton("Save")
                        Harness.Pump()
                        Assert.True(Clipboard.ContainsImage())
                        Press(h.Form.chkCopyDataToClipboard, 5, 5)
                        h.ClickChartButton("Export")
                        Harness.Pump()
                        Dim d = h.Chart.ProfileData(4)
                        Dim cells = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)(3).Split(ControlChars.Tab)
                        Assert.Equal({d(3, 0), d(3, 1)}, {CDbl(cells(8)), CDbl(cells(9))})
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Each checkbox in the options panel must change the matching chart property.
    ''' </summary>
    <Fact>
    Public Sub OptionsPanelShowsLegendScrollBarsAndCrosshairLines()
        Harness.Run(Sub(h)
                        Dim f = h.Form, c = h.Chart
                        Press(f.chkLegendVisible, 5, 5)
                        Assert.False(c.Legend.Visible)
                        Press(f.chkScrollbarsVisible, 5, 5)
                        ' Single also requires exactly one scroll bar of each kind among the
                        ' chart's child controls.
                        Assert.True(c.Controls.OfType(Of HScrollBar)().Single().Visible AndAlso c.Controls.OfType(Of VScrollBar)().Single().Visible)
                        Assert.True(f.chkVertScrollbarVisible.Checked AndAlso f.chkHorizScrollbarVisible.Checked)
                        Press(f.chkHorizScrollbarVisible, 5, 5)
                        Assert.False(c.Controls.OfType(Of HScrollBar)().Single().Visible)
                        ' With one scroll bar on and the other off, the master checkbox becomes
                        ' Indeterminate.
                        Assert.Equal(CheckState.Indeterminate, f.chkScrollbarsVisible.CheckState)
                        ' The current crosshair settings are read first because the sample's
                        ' defaults are not fixed here; each press must invert its own setting.
                        Dim vert = c.Crosshairs.VerticalVisible, horz = c.Crosshairs.HorizontalVisible, values = c.Crosshairs.YCoordInLegend
                        Press(f.chkVertVisible, 5, 5)
                        Press(f.chkHorzVisible, 5, 5)
                        Press(f.chkProfileValuesInLegend, 5, 5)
                        Assert.Equal({Not vert, Not horz, Not values}, {c.Crosshairs.VerticalVisible, c.Crosshairs.HorizontalVisible, c.Crosshairs.YCoordInLegend})
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Turns the crosshairs on in one sample, switches samples, then hides the legend; the
    ''' crosshair value list must then be hidden as well.
    ''' </summary>
    <Fact>
    Public Sub ASampleSwitchEndsTheCrosshairsSoTheValueListStaysHidden()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "3 Y Scales - Side by Side")
                        h.ClickChartButton("Cross")
                        h.SelectSample("Scales", "3 Y Scales - 2 Left & 1 Right")
                        Press(h.Form.chkLegendVisible, 5, 5)
                        Assert.False(h.Chart.Legend.Visible)
                        Assert.False(h.Form.CrosshairsListView.Visible, "value list shown with no crosshair")
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' A press on profile 0's legend row widens its line by 2, capped at 5, and a second press
    ''' restores it; for example, 1 becomes 3 and then 1 again, while 4 becomes 5 and then 4 again.
    ''' </summary>
    <Fact>
    Public Sub LegendClickTogglesTheLineWidth()
        Harness.Run(Sub(h)
                        Dim p = h.Chart.Profile(0), width = CInt(p.LineWidth)
                        Dim row = LegendRow(h, 0)
                        h.Mouse("Down", MouseButtons.Left, row.X, row.Y)
                        Assert.Equal(Math.Min(width + 2, 5), CInt(p.LineWidth))
                        h.Mouse("Down", MouseButtons.Left, row.X, row.Y)
                        Assert.Equal(width, CInt(p.LineWidth))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Scans the chart right of plot area 0 in a grid 40 px wide and 10 px tall, recording each
    ''' (profile, scale) pair that LegendMouseMove reports. Profile rows arrive as "p,-1" and scale
    ''' rows as "-1,s". The profile count plus the Y scale count must be 55, and every one of those
    ''' rows must have been hit.
    ''' </summary>
    <Fact>
    Public Sub LegendShowsEveryRowOfFiftyProfilesAndTheYScales()
        Harness.Run(Sub(h)
                        h.SelectSample("Miscellaneous", "Overview Y Side by Side")
                        Dim c = h.Chart, seen As New HashSet(Of String)
                        Dim onMove As XYChartNETCtl.LegendMouseMoveEventHandler = Sub(b, p, s, x, y) seen.Add(p & "," & s)
                        AddHandler c.LegendMouseMove, onMove
                        ' Starts 10 px past the right edge of the first plot area, where the
                        ' legend lies.
                        For x = c.YStack(0).Left + c.YStack(0).Width + 10 To c.Width - 1 Step 40
                            For y = 0 To c.Height - 1 Step 10
                                h.Mouse("Move", MouseButtons.None, x, y)
                            Next
                        Next
                        Dim rows = Enumerable.Range(0, c.NumProfiles).Select(Function(p) p & ",-1").Concat(Enumerable.Range(0, c.NumYScales).Select(Function(s) "-1," & s))
                        Assert.Equal(55, rows.Count())
                        Assert.Empty(rows.Except(seen))
                    End Sub)
    End Sub

    <Fact>
    Public Sub LegendTooltipShowsTheProfileLabel()
        Harness.Run(Sub(h)
                        h.SelectSample("User Interaction", "Legend Tooltips")
                        Dim row = LegendRow(h, 1)
                        ' Pumps for 800 ms before the move so that earlier events are processed
                        ' first.
                        Harness.Pump(800)
                        h.Mouse("Move", MouseButtons.None, row.X, row.Y)
                        Assert.True(h.Form.txtTooltip.Visible)
                        Assert.Equal("Tooltip: " & h.Chart.Profile(1).Label, h.Form.txtTooltip.Text)
                        ' Along the row to the chart's edge, through the legend's blank margin.
                        For x = row.X To h.Chart.Width - 1
                            h.Mouse("Move", MouseButtons.None, x, row.Y)
                        Next
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Moves the pointer onto one data point of profile 0 and waits for the tooltip, which must
    ''' read the label followed by the point's X and Y formatted by FormatNumbers. After a switch to
    ''' another sample the tooltip must be hidden.
    ''' </summary>
    <Fact>
    Public Sub HoverShowsTheValuesOfThePointUnderTheMouseUntilTheSampleChanges()
        Harness.Run(Sub(h)
                        h.SelectSample("User Interaction", "Hover Display X,Y Values")
                        Dim c = h.Chart, d = c.ProfileData(0)
                        ' Takes the first of rows 10 to 29 whose Y is below 1E+300, skipping rows
                        ' that hold larger values.
                        Dim r = Enumerable.Range(10, 20).First(Function(i) d(i, 1) < 1.0E+300)
                        Dim at = PixelOf(c, d(r, 0), d(r, 1))
                        h.Mouse("Move", MouseButtons.None, at.X, at.Y)
                        Harness.Pump(800)
                        Assert.True(h.Form.txtTooltip.Visible)
                        Assert.Equal(c.Profile(0).Label & ": " & XYChartDemo.FormatNumbers(d(r, 0)) & ", " & XYChartDemo.FormatNumbers(d(r, 1)), h.Form.txtTooltip.Text)
                        h.SelectSample("Lines, Markers, Null Data, Labels", "Lines")
                        Harness.Pump(800)
                        Assert.False(h.Form.txtTooltip.Visible, "tooltip back in Lines: " & h.Form.txtTooltip.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Right-clicks the left and then the right Y scale in the chart-only layout, picking a unit
    ''' from the context menu each time. When the menu opens, item 0 must be checked. The chosen
    ''' item's text becomes the scale label, and both limits are multiplied by the new factor; with
    ''' a factor of 2, a low of -5 becomes -10.
    ''' </summary>
    <Fact>
    Public Sub RightClickOnAYScaleChangesItsUnitsInTheChartOnlyLayout()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "3 Y Scales - 2 Left & 1 Right")
                        h.Form.mnuViewChart.PerformClick()
                        Harness.Pump()
                        Dim c = h.Chart, menu = h.Form.ContextMenu1, s = c.YStack(0)
                        Dim lows = {c.MinYValue(0), c.MinYValue(1), c.MinYValue(2)}, highs = {c.MaxYValue(0), c.MaxYValue(1), c.MaxYValue(2)}
                        Dim index = -1, firstChecked = False
                        AddHandler menu.Popup, Sub() firstChecked = menu.MenuItems(0).Checked
                        AddHandler c.YScaleMouseDown, Sub(b, i, x, y) index = i
                        ' This point lies 10 px left of plot area 0, at mid height, on the left Y
                        ' scale.
                        Dim at As New Point(s.Left - 10, s.Top + s.Height \ 2)
                        ' Armed before the right-button press that opens the menu, because the
                        ' menu's own loop blocks the test thread.
                        ClickPopupItem(menu, c.PointToScreen(at), 1)
                        h.Mouse("Down", MouseButtons.Right, at.X, at.Y)
                        Assert.True(index >= 0 AndAlso firstChecked)
                        Dim sc = c.YAxis(index).Scale
                        Assert.Equal(menu.MenuItems(1).Text, sc.Label)
                        Assert.NotEqual(1.0, sc.ScaleFactor)
                        Assert.Equal(lows(index) * sc.ScaleFactor, c.MinYValue(index), 6)
                        Assert.Equal(highs(index) * sc.ScaleFactor, c.MaxYValue(index), 6)
                        ' The right scale is Y scale 2, an acceleration: its fifth unit, ft/min², is 3600 ft/s².
                        at = New Point(s.Left + s.Width + 10, s.Top + s.Height \ 2)
                        ClickPopupItem(menu, c.PointToScreen(at), 4)
                        h.Mouse("Down", MouseButtons.Right, at.X, at.Y)
                        ' The index is stored as a Double so it fits in the same array, and the
                        ' factor is rounded to 2 decimal places before the comparison.
                        Assert.Equal({2.0, 11811.02}, {index, Math.Round(c.YAxis(2).Scale.ScaleFactor, 2)})
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Right-clicks 10 px below the middle of plot area 0, on the X scale; the chosen unit's text
    ''' must appear in brackets after "Time".
    ''' </summary>
    <Fact>
    Public Sub RightClickOnTheXScaleOpensItsUnitsMenuAtThePointer()
        Harness.Run(Sub(h)
                        h.SelectSample("Scales", "3 Y Scales - 2 Left & 1 Right")
                        Dim c = h.Chart, s = c.YStack(0), sc = c.XAxis(0).Scale
                        Dim at As New Point(s.Left + s.Width \ 2, s.Top + s.Height + 10)
                        ClickPopupItem(h.Form.ContextMenu1, c.PointToScreen(at), 1)
                        h.Mouse("Down", MouseButtons.Right, at.X, at.Y)
                        Assert.Equal("Time (" & h.Form.ContextMenu1.MenuItems(1).Text & ")", sc.Label)
                        Assert.NotEqual(1.0, sc.ScaleFactor)
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Selects each entry in the positions list box and presses a position button. Index 0 moves
    ''' the title, 1 the toolbar, 2 the legend, 3 the X scale and 5 Y scale 0. The legend only
    ''' offers left and right, and moving it left must push the plot area to the right.
    ''' </summary>
    <Fact>
    Public Sub LayoutPanelMovesChartPartsAndStacksScales()
        Harness.Run(Sub(h)
                        h.SelectSample("Introduction", "Layout")
                        Dim f = h.Form, c = h.Chart
                        Assert.True(f.PnlPositions.Visible)
                        f.LBObjects.SelectedIndex = 0
                        Press(f.RBLeft, 5, 5)
                        Assert.Equal(XYChartNETCtl.PositionOptions.Left, c.Title.Position)
                        ' With the title on the left, more than 20 of its pixels must appear in
                        ' the leftmost 30-pixel strip.
                        Assert.True(Drawn(c, c.Title.Color, New Rectangle(0, 0, 30, c.Height)) > 20, "title not shown on the left")
                        f.LBObjects.SelectedIndex = 1
                        Press(f.RBBottom, 5, 5)
                        Assert.Equal(XYChartNETCtl.PositionOptions.Bottom, c.Toolbar.Dock)
                        f.LBObjects.SelectedIndex = 2
                        Assert.False(f.RBTop.Visible OrElse f.RBBottom.Visible)
                        Dim plotLeft = c.YStack(0).Left
                        Press(f.RBLeft, 5, 5)
                        Assert.Equal(XYChartNETCtl.RLPositionOptions.Left, c.Legend.Position)
                        Assert.True(c.YStack(0).Left > plotLeft, "plot did not make room for the legend")
                        f.LBObjects.SelectedIndex = 3
                        Press(f.RBTop, 5, 5)
                        Assert.Equal(XYChartNETCtl.ScalePositionOptions.Top, c.XAxis(0).Scale.Position)
                        f.LBObjects.SelectedIndex = 5
                        Press(f.RBRight, 5, 5)
                        Assert.Equal(XYChartNETCtl.ScalePositionOptions.Right, c.YAxis(0).Scale.Position)
                        Dim stacked = c.YStacking
                        Press(f.chkYStacking, 5, 5)
                        Assert.Equal(Not stacked, c.YStacking)
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Drags inside plot area 0 from the lower-right quarter point to the upper-left one. This must
    ''' add exactly one profile, at index n, and leave profile 0's data and label unchanged. Row 0
    ''' of the new line must lie near the drag's end point and row 1 near its start, each within 1%
    ''' of the axis spans.
    ''' </summary>
    <Fact>
    Public Sub DrawLinesAddsTheDraggedLine()
        Harness.Run(Sub(h)
                        h.SelectSample("User Interaction", "Draw Lines")
                        Dim c = h.Chart, s = c.YStack(0), n = c.NumProfiles
                        Dim a As New Point(s.Left + s.Width \ 4, s.Top + s.Height \ 4), b As New Point(s.Left + s.Width * 3 \ 4, s.Top + s.Height * 3 \ 4)
                        Dim want = {ValueAt(c, a), ValueAt(c, b)}, before = c.ProfileData(0)
                        h.Drag(b, a)
                        Assert.Equal(n + 1, c.NumProfiles)
                        Assert.Equal(before, c.ProfileData(0))
                        Assert.Equal("Random 1", c.Profile(0).Label)
                        Dim line = c.ProfileData(n)
                        For r = 0 To 1
                            Assert.InRange(line(r, 0), want(r)(0) - XSpan(c) / 100, want(r)(0) + XSpan(c) / 100)
                            Assert.InRange(line(r, 1), want(r)(1) - YSpan(c) / 100, want(r)(1) + YSpan(c) / 100)
                        Next
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' A drag released 20 px beyond the plot's right edge must end the drawing; a later plain move
    ''' inside the plot must leave the new line's data unchanged.
    ''' </summary>
    <Fact>
    Public Sub DrawLinesEndsADragReleasedOutsideThePlot()
        Harness.Run(Sub(h)
                        h.SelectSample("User Interaction", "Draw Lines")
                        Dim c = h.Chart, s = c.YStack(0), n = c.NumProfiles
                        h.Drag(New Point(s.Left + s.Width \ 2, s.Top + s.Height \ 2), New Point(s.Left + s.Width + 20, s.Top + s.Height \ 4))
                        Dim line = c.ProfileData(n)
                        h.Mouse("Move", MouseButtons.None, s.Left + s.Width \ 4, s.Top + s.Height * 3 \ 4)
                        Assert.Equal(line, c.ProfileData(n))
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Drags point 2 of profile 0 down by 40 px; its new Y must be within 1% of the Y span of the
    ''' value under the drop point. Profile 1 must be hidden in this sample.
    ''' </summary>
    <Fact>
    Public Sub MoveDataPointsDragsAPoint()
        Harness.Run(Sub(h)
                        h.SelectSample("User Interaction", "Move Data Points")
                        Dim c = h.Chart, before = c.ProfileData(0)
                        Dim at = PixelOf(c, before(2, 0), before(2, 1))
                        Dim want = ValueAt(c, New Point(at.X, at.Y + 40))(1)
                        h.Drag(at, New Point(at.X, at.Y + 40))
                        Assert.InRange(c.ProfileData(0)(2, 1), want - YSpan(c) / 100, want + YSpan(c) / 100)
                        Assert.False(c.Profile(1).Visible)
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    ''' <summary>
    ''' With the step combo at 10, zooming into a window a tenth of the plot's width must bring the
    ''' span to 200,000 or less and the step to 1. A right-button press and release, or a left
    ''' double-click, must restore the full span of 1,000,000 and the step of 10.
    ''' </summary>
    <Fact>
    Public Sub SampleStepFollowsTheComboAndTheZoom()
        Harness.Run(Sub(h)
                        h.SelectSample("Large Data", "1 million points")
                        Dim c = h.Chart, s = c.YStack(0), p = c.Profile(0)
                        Assert.True(h.Form.tlpSampleStep.Visible)
                        h.Form.cbSampleStep.SelectedItem = "10"
                        Harness.Pump()
                        Assert.Equal(10, p.SampleStep)
                        h.ClickChartButton("Zoom")
                        Dim window = {New Point(s.Left + 20, s.Top + 20), New Point(s.Left + 20 + s.Width \ 10, s.Top + s.Height - 20)}
                        h.Drag(window(0), window(1))
                        Assert.True(XSpan(c) <= 200000 AndAlso p.SampleStep = 1, "zoomed in: span " & XSpan(c) & ", step " & p.SampleStep)
                        h.Mouse("Down", MouseButtons.Right, window(0).X, window(0).Y)
                        h.Mouse("Up", MouseButtons.Right, window(0).X, window(0).Y)
                        Assert.Equal(1000000.0, XSpan(c), 3)
                        Assert.Equal(10, p.SampleStep)
                        h.Drag(window(0), window(1))
                        Assert.Equal(1, p.SampleStep)
                        h.Mouse("DoubleClick", MouseButtons.Left, window(0).X, window(0).Y, 2)
                        Assert.Equal(1000000.0, XSpan(c), 3)
                        Assert.Equal(10, p.SampleStep)
                        Assert.Empty(h.Errors())
                    End Sub)
    End Sub

    <Fact>
    Public Sub OneMillionPointsDrawInUnderTwoSecondsAtStep1()
        Harness.Run(Sub(h)
                        h.SelectSample("Large Data", "1 million points")
                        h.Form.cbSampleStep.SelectedItem = "1"
                        Harness.Pump()
                        ' TickCount is in milliseconds, and rendering the chart image once is what
                        ' gets timed.
                        Dim t = Environment.TickCount
                        h.ChartImage().Dispose()
                        Dim ms = Environment.TickCount - t
                        Assert.Equal(1, h.Chart.Profile(0).SampleStep)
                        Assert.True(ms < 2000, "a draw at step 1 took " & ms & " ms")
                    End Sub)
    End Sub

#Region "Helpers"
    ''' <summary>How many pixels of a colour the control shows in an area.</summary>
    Private Shared Function Drawn(c As Control, color As Color, area As Rectangle) As Integer
        ' DrawToBitmap renders the control even where other windows cover it; the area must lie
        ' inside the control, or GetPixel throws.
        Using bmp As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
            Dim n = 0
            For x = area.Left To area.Right - 1
                For y = area.Top To area.Bottom - 1
                    ' Comparing ARGB integers includes alpha, so only fully matching pixels are
                    ' counted.
                    If bmp.GetPixel(x, y).ToArgb() = color.ToArgb() Then n += 1
                Next
            Next
            Return n
        End Using
    End Function

    ''' <summary>A left click as the window gets it: button-down and button-up messages at a client point.</summary>
    Private Shared Sub Press(c As Control, x As Integer, y As Integer)
        ' Calls WndProc through reflection so the control handles each message at once, as if the
        ' window system had sent it.
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The lParam holds y in the high 16 bits and x in the low 16 bits, so (5, 5) gives
        ' &H50005; a wParam of 1 marks the left button as down.
        wndProc.Invoke(c, {Message.Create(c.Handle, &H201, New IntPtr(1), New IntPtr((y << 16) Or x))})
        wndProc.Invoke(c, {Message.Create(c.Handle, &H202, IntPtr.Zero, New IntPtr((y << 16) Or x))})
        ' A 20 ms pump lets the work queued by the click run before the caller checks anything.
        Harness.Pump(20)
    End Sub

    Private Shared Sub ToolButton(tb As ToolBar, index As Integer)
        Dim r = tb.Buttons(index).Rectangle
        ' Clicks 10 px in from the button's left edge at mid height, away from its right-hand
        ' side.
        Press(tb, r.Left + 10, r.Top + r.Height \ 2)
    End Sub

    ''' <summary>
    ''' A popup menu runs its own loop, in which the form's timers do not tick under Mono, so the
    ''' item is clicked with the real pointer (xdotool) once the menu has opened at screen point
    ''' at. Mono draws menu rows 19 pixels apart below a 3-pixel border.
    ''' </summary>
    Private Shared Sub ClickPopupItem(menu As ContextMenu, at As Point, item As Integer)
        ' Must be called before the action that opens the menu. The thread gives up silently if no
        ' Popup arrives within 10 seconds, and waits a further second for the menu to draw. For
        ' item 3 the click lands at at.Y + 3 + 57 + 9, the middle of that row. The pointer then
        ' moves to 0,0 so nothing stays hovered, and the thread is a background thread so it
        ' cannot keep the process alive.
        Dim opened As New ManualResetEventSlim
        AddHandler menu.Popup, Sub() opened.Set()
        Dim t As New Thread(Sub()
                                If Not opened.Wait(10000) Then Return
                                Thread.Sleep(1000)
                                Xdo("mousemove --sync " & (at.X + 20) & " " & (at.Y + 3 + 19 * item + 9) & " click 1 mousemove 0 0")
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Shared Function Xdo(args As String) As String
        Dim psi As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            ' Output is read asynchronously before the wait, so a full pipe cannot block xdotool;
            ' after 30 seconds it is killed, and whatever was read so far is returned.
            Dim text = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(30000) Then p.Kill()
            Return text.Result
        End Using
    End Function

    ''' <summary>Finds a point on the legend row of a profile by moving the mouse down the legend strip.</summary>
    Private Shared Function LegendRow(h As Harness, profile As Integer) As Point
        Dim found As Point? = Nothing
        Dim onMove As XYChartNETCtl.LegendMouseMoveEventHandler = Sub(b, p, s, x, y)
                                                                      If p = profile AndAlso Not found.HasValue Then found = New Point(x, y)
                                                                  End Sub
        AddHandler h.Chart.LegendMouseMove, onMove
        For y = 0 To h.Chart.Height - 1 Step 4
            h.Mouse("Move", MouseButtons.None, h.Chart.Width - 40, y)
            If found.HasValue Then Exit For
        Next
        ' Removed so that later moves in the test are not recorded here.
        RemoveHandler h.Chart.LegendMouseMove, onMove
        Assert.True(found.HasValue, "no legend row for profile " & profile)
        Return found.Value
    End Function

    Private Shared Function XSpan(c As XYChartNETCtl) As Double
        ' Uses the limits of X scale 0; YSpan uses those of Y scale 0.
        Return c.MaxXValue(0) - c.MinXValue(0)
    End Function

    Private Shared Function YSpan(c As XYChartNETCtl) As Double
        Return c.MaxYValue(0) - c.MinYValue(0)
    End Function

    ''' <summary>The point of plot area 0 that shows an X0/Y0 value.</summary>
    Private Shared Function PixelOf(c As XYChartNETCtl, x As Double, y As Double) As Point
        Dim s = c.YStack(0)
        ' Linear map; Y is inverted because screen Y grows downward, so the maximum sits at the
        ' top. With a minimum of 0, a maximum of 100, Left 50 and Width 500, x = 20 maps to 50 +
        ' 0.2 × 500 = 150.
        Return New Point(CInt(s.Left + (x - c.MinXValue(0)) / XSpan(c) * s.Width), CInt(s.Top + (c.MaxYValue(0) - y) / YSpan(c) * s.Height))
    End Function

    ''' <summary>X0/Y0 values under a point of plot area 0.</summary>
    Private Shared Function ValueAt(c As XYChartNETCtl, pt As Point) As Double()
        Dim s = c.YStack(0)
        ' The inverse of PixelOf; Visual Basic's / divides in floating point, so integer pixel
        ' offsets are not truncated.
        Return {c.MinXValue(0) + (pt.X - s.Left) / s.Width * XSpan(c), c.MaxYValue(0) - (pt.Y - s.Top) / s.Height * YSpan(c)}
    End Function
#End Region

End Class
