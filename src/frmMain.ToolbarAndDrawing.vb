' Handles the form's toolbar, the position radio buttons, the zoom-level menu and the custom
' drawing for the XYChartNet chart control XyChartNETCtl1. ToolBar1's crosshairs, zoom and pan
' buttons mirror the chart's own modes. ToolbarDeselectButtons keeps the two toolbars in step by
' leaving only the chosen mode pushed. The radio buttons reposition whatever LBObjects has
' selected, and the zoom-level menu items compute a zoom window centred on the current view. The
' chart's Paint, scroll, DrawProfile and DrawGridLines events add overlays chosen by the Tag of
' the TreeView's selected node. Every method sends errors to modErrorHandler.ErrorHandler and then
' resumes at the next statement.
Imports System.IO
Imports XYChartNet

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the object selected in LBObjects to the right side. Acting only while Checked is True
    ''' ignores the CheckedChanged event raised when the button is turned off by another radio
    ''' button.
    ''' </summary>
    Private Sub RBRight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBRight.CheckedChanged
        On Error GoTo ErrorHandler

        If RBRight.Checked Then 'if radio button pushed down
            With XyChartNETCtl1
                Select Case LBObjects.SelectedIndex
                    Case cLB_TITLE 'Title
                        .Title.Position = XYChartNETCtl.PositionOptions.Right
                    Case cLB_TOOLBAR 'Toolbar
                        .Toolbar.Dock = XYChartNETCtl.PositionOptions.Right
                    Case cLB_LEGEND 'Legend
                        .Legend.Position = XYChartNETCtl.RLPositionOptions.Right
                    Case cLB_Y0SCALE To cLB_Y4SCALE 'yscale
                        ' The list index becomes an axis index by subtracting cLB_Y0SCALE, so the
                        ' entry cLB_Y0SCALE + 2 sets the position of YAxis(2).
                        .YAxis(LBObjects.SelectedIndex - cLB_Y0SCALE).Scale.Position = XYChartNETCtl.ScalePositionOptions.Right
                    Case cLB_X0SCALE, cLB_X1SCALE 'x scales   have no y (12 o clock) scales
                        'this can never happen
                End Select
                ' Refresh runs for every selected index, including entries no case matches, so the
                ' chart always repaints after a radio change.
                .Refresh()
            End With 'with XYChartNETCtl1
        End If 'radio button change pushed down
        Exit Sub

ErrorHandler:
        ' Resume Next continues with the statement after the one that failed, so a failed position
        ' assignment still reaches Refresh.
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    Private Sub RBBottom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBBottom.CheckedChanged
        On Error GoTo ErrorHandler

        If RBBottom.Checked Then 'if radio button pushed down
            With XyChartNETCtl1
                Select Case LBObjects.SelectedIndex
                    Case cLB_TITLE 'Title
                        .Title.Position = XYChartNETCtl.PositionOptions.Bottom
                    Case cLB_TOOLBAR 'Toolbar
                        .Toolbar.Dock = XYChartNETCtl.PositionOptions.Bottom
                    Case cLB_X0SCALE To cLB_X1SCALE 'x scales
                        ' SelectedIndex minus cLB_X0SCALE picks XAxis(0) or XAxis(1).
                        .XAxis(LBObjects.SelectedIndex - cLB_X0SCALE).Scale.Position = XYChartNETCtl.ScalePositionOptions.Bottom
                    Case cLB_LEGEND, cLB_Y0SCALE To cLB_Y4SCALE 'both x and y  have no y(9 o clock) scales
                        'this can never happen
                End Select

                .Refresh()
            End With 'with XYChartNETCtl1
        End If 'radio button change pushed down
        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked button's position in ToolBar1.Buttons, so the BTN_ constants must
    ''' match the order of the toolbar's buttons.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        On Error GoTo ErrorHandler
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case BTN_CROSSHAIRS 'crosshairs
                With ToolBar1
                    ' A click toggles the mode by hand. If the button reads pushed, every mode
                    ' button is released; otherwise it alone is pushed. The chart mode then
                    ' follows the button's resulting Pushed state.
                    If .Buttons(BTN_CROSSHAIRS).Pushed Then
                        ToolbarDeselectButtons()
                    Else
                        ToolbarDeselectButtons(BTN_CROSSHAIRS)
                    End If
                    XyChartNETCtl1.SetCrosshairsMode(.Buttons(BTN_CROSSHAIRS).Pushed)
                End With 'with toolbar1
            Case BTN_ZOOM_IN_OUT 'zoom in/out
                With ToolBar1
                    If .Buttons(BTN_ZOOM_IN_OUT).Pushed Then
                        ToolbarDeselectButtons()
                    Else
                        ToolbarDeselectButtons(BTN_ZOOM_IN_OUT)
                    End If
                    XyChartNETCtl1.SetZoomMode(.Buttons(BTN_ZOOM_IN_OUT).Pushed)
                End With 'with toolbar1
            Case BTN_ZOOM_OUT_ALL 'zoom out
                With ToolBar1
                    'zoom out to base window
                    ToolbarDeselectButtons(BTN_ZOOM_OUT_ALL)
                    XyChartNETCtl1.SetZoomOutAll()
                End With 'with toolbar1
            ' Clicking the zoom-level button itself acts like zoom out all; the percentage choices
            ' come from its drop-down menu, opened in ToolBar1_ButtonDropDown.
            Case BTN_ZOOM_LEVEL 'zoom level
                With ToolBar1
                    ToolbarDeselectButtons(BTN_ZOOM_OUT_ALL)
                    XyChartNETCtl1.SetZoomOutAll()
                End With 'with toolbar1
            Case BTN_PAN 'pan
                With ToolBar1
                    If .Buttons(BTN_PAN).Pushed Then
                        'all buttons up
                        ToolbarDeselectButtons()
                    Else
                        ToolbarDeselectButtons(BTN_PAN) 'deselect all else
                    End If
                    XyChartNETCtl1.SetPanMode(.Buttons(BTN_PAN).Pushed)
                End With 'with toolbar1
            Case BTN_SAVE 'copy image to clipboard
                With ToolBar1
                    ' The non-mode actions release the four mode buttons on ToolBar1 directly.
                    ' Unlike ToolbarDeselectButtons, this does not call the chart's Set...Mode
                    ' methods, so the chart's own mode state is left as it was.
                    .Buttons(BTN_CROSSHAIRS).Pushed = False
                    .Buttons(BTN_ZOOM_IN_OUT).Pushed = False
                    .Buttons(BTN_ZOOM_OUT_ALL).Pushed = False
                    .Buttons(BTN_PAN).Pushed = False

                    'copy the background.
                    System.Windows.Forms.Clipboard.SetImage(XyChartNETCtl1.BackgroundImage)
                    MsgBox("Chart image copied to the Clipboard", MsgBoxStyle.Information)
                End With
            Case BTN_EXPORT 'export data to excel
                With ToolBar1
                    .Buttons(BTN_CROSSHAIRS).Pushed = False
                    .Buttons(BTN_ZOOM_IN_OUT).Pushed = False
                    .Buttons(BTN_ZOOM_OUT_ALL).Pushed = False
                    .Buttons(BTN_PAN).Pushed = False

                    ' The data is written tab-separated to a fixed path.
                    XyChartNETCtl1.SaveChartDataToFile("C:\ExportData.xls", vbTab, False)
                    MsgBox("ChartData saved to C:\ExportData.xls", MsgBoxStyle.Information)
                End With
            Case BTN_PAGE_SETUP 'PageSetup
                With ToolBar1
                    .Buttons(BTN_CROSSHAIRS).Pushed = False
                    .Buttons(BTN_ZOOM_IN_OUT).Pushed = False
                    .Buttons(BTN_ZOOM_OUT_ALL).Pushed = False
                    .Buttons(BTN_PAN).Pushed = False

                    XyChartNETCtl1.PageSetup()
                End With
            Case BTN_PRINT_PREVIEW 'PrtPrvw
                With ToolBar1
                    .Buttons(BTN_CROSSHAIRS).Pushed = False
                    .Buttons(BTN_ZOOM_IN_OUT).Pushed = False
                    .Buttons(BTN_ZOOM_OUT_ALL).Pushed = False
                    .Buttons(BTN_PAN).Pushed = False

                    XyChartNETCtl1.PrintPreview()
                End With
            Case BTN_PRINT 'Print
                With ToolBar1
                    .Buttons(BTN_CROSSHAIRS).Pushed = False
                    .Buttons(BTN_ZOOM_IN_OUT).Pushed = False
                    .Buttons(BTN_ZOOM_OUT_ALL).Pushed = False
                    .Buttons(BTN_PAN).Pushed = False

                    XyChartNETCtl1.PrintChart()
                End With
            Case BTN_HELP 'Help
                MsgBox("Display your own help file")
        End Select

        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Pushes only the button passed as AllButButton and releases the other mode buttons. For each
    ''' released button whose chart-side flag is still set, the matching chart mode is switched off,
    ''' so ToolBar1 and the chart's toolbar agree afterwards.
    ''' </summary>
    Private Sub ToolbarDeselectButtons(Optional ByVal AllButButton As Integer = -1)
        On Error GoTo ErrorHandler
        Dim XYChart As XYChartNet.XYChartNETCtl

        XYChart = XyChartNETCtl1

        If AllButButton = BTN_CROSSHAIRS Then
            ToolBar1.Buttons(BTN_CROSSHAIRS).Pushed = True
        Else
            ToolBar1.Buttons(BTN_CROSSHAIRS).Pushed = False
            If XYChart.Toolbar.Buttons.CrosshairsPressed Then
                XYChart.SetCrosshairsMode(False)
            End If
        End If
        If AllButButton = BTN_ZOOM_IN_OUT Then
            ToolBar1.Buttons(BTN_ZOOM_IN_OUT).Pushed = True
        Else
            ToolBar1.Buttons(BTN_ZOOM_IN_OUT).Pushed = False
            If XYChart.Toolbar.Buttons.ZoomInOutPressed Then
                XYChart.SetZoomMode(False)
            End If
        End If

        ' Zoom out all has no chart-side mode flag, so only its button state changes.
        If AllButButton = BTN_ZOOM_OUT_ALL Then
            ToolBar1.Buttons(BTN_ZOOM_OUT_ALL).Pushed = True
        Else
            ToolBar1.Buttons(BTN_ZOOM_OUT_ALL).Pushed = False
        End If
        If AllButButton = BTN_PAN Then
            ToolBar1.Buttons(BTN_PAN).Pushed = True
        Else
            ToolBar1.Buttons(BTN_PAN).Pushed = False
            If XYChart.Toolbar.Buttons.PanPressed Then
                XYChart.SetPanMode(False)
            End If
        End If

        XYChart = Nothing
        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Rebuilds the zoom-level drop-down from scratch; clearing first keeps repeated calls from
    ''' duplicating items. Every item shares ZoomLevelMenu_Click, which parses the item text, so
    ''' labels must stay a number followed by %.
    ''' </summary>
    Private Sub LoadZoomLevelMenu()
        On Error GoTo ErrorHandler

        Dim oMnuItem As MenuItem
        With ZoomLevelContextMenu
            .MenuItems.Clear()
            oMnuItem = New MenuItem
            oMnuItem.Text = "100%"
            .MenuItems.Add(oMnuItem)
            AddHandler oMnuItem.Click, AddressOf ZoomLevelMenu_Click

            oMnuItem = New MenuItem
            oMnuItem.Text = "125%"
            .MenuItems.Add(oMnuItem)
            AddHandler oMnuItem.Click, AddressOf ZoomLevelMenu_Click

            oMnuItem = New MenuItem
            oMnuItem.Text = "150%"
            .MenuItems.Add(oMnuItem)
            AddHandler oMnuItem.Click, AddressOf ZoomLevelMenu_Click

            oMnuItem = New MenuItem
            oMnuItem.Text = "200%"
            .MenuItems.Add(oMnuItem)
            AddHandler oMnuItem.Click, AddressOf ZoomLevelMenu_Click

            oMnuItem = New MenuItem
            oMnuItem.Text = "300%"
            .MenuItems.Add(oMnuItem)
            AddHandler oMnuItem.Click, AddressOf ZoomLevelMenu_Click

            oMnuItem = New MenuItem
            oMnuItem.Text = "400%"
            .MenuItems.Add(oMnuItem)
            AddHandler oMnuItem.Click, AddressOf ZoomLevelMenu_Click
        End With

        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' The menu is positioned by BTN_ZOOM_LEVEL's rectangle whichever drop-down button raised the
    ''' event, because e.Button is not checked.
    ''' </summary>
    Private Sub ToolBar1_ButtonDropDown(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonDropDown
        On Error GoTo ErrorHandler

        With ZoomLevelContextMenu
            ' The menu opens at the left edge of button 2, one button height below the
            ' toolbar's top, in the toolbar's coordinates.
            .Show(ToolBar1, New Point(ToolBar1.Buttons(BTN_ZOOM_LEVEL).Rectangle.Left, ToolBar1.Buttons(BTN_ZOOM_LEVEL).Rectangle.Height))
        End With 'with zoomlevelcontextmenu

        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Turns the chosen percentage into a zoom window centred on the current absolute range of X
    ''' and Y axis 0.
    ''' </summary>
    Private Sub ZoomLevelMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler
        Dim oMnu As MenuItem
        Dim sText As String

        Dim xMin As Double
        Dim yMin As Double
        Dim xMax As Double
        Dim yMax As Double

        Dim dx As Double
        Dim dy As Double
        Dim dZoomFactor As Double
        Dim xNew As Double
        Dim yNew As Double


        oMnu = sender

        ' The text is looked up through the item's Index in ZoomLevelContextMenu, so this handler
        ' only serves items of that menu.
        sText = ZoomLevelContextMenu.MenuItems(oMnu.Index).Text
        ' Menu text must stay a number followed by %. "150%" gives dZoomFactor 1.5 through implicit
        ' string conversion, and text that is not numeric raises an error.
        dZoomFactor = sText.TrimEnd("%"c) / 100


        'Is zoomed at 100%, zoom out completely
        'Not at 100 zoom
        With XyChartNETCtl1
            ' 100% means the full view and is handled by SetZoomOutAll instead of a computed
            ' window.
            If dZoomFactor = 1 Then ' zoom to window level
                .SetZoomOutAll()
                ToolbarDeselectButtons(BTN_ZOOM_OUT_ALL)
            Else 'not back to window level zoom
                ' Example: an absolute X range of 0 to 100 at 200% gives dx 100 and xNew 50. That
                ' trims 25 from each end, giving xMin 25 and xMax 75, so the centre stays at 50.
                dx = .AbsMaxXValue(0) - .AbsMinXValue(0)

                'changes are both directions in 1 multiply.
                xNew = dx / dZoomFactor
                xMin = .AbsMinXValue(0) + ((dx - xNew) / 2)
                xMax = .AbsMaxXValue(0) - ((dx - xNew) / 2)
                ' Y is centred the same way. For a range of -10 to 10 at 400%, dy is 20 and yNew
                ' is 5, giving yMin -2.5 and yMax 2.5.
                dy = .AbsMaxYValue(0) - .AbsMinYValue(0)
                yNew = dy / dZoomFactor
                yMin = .AbsMinYValue(0) + ((dy - yNew) / 2)
                yMax = .AbsMaxYValue(0) - ((dy - yNew) / 2)

                ' SetZoomWindow is wrapped in switching zoom mode on and then off.
                ' ToolbarDeselectButtons afterwards releases every ToolBar1 button, so no mode is
                ' shown as active.
                .SetZoomMode(True)
                '**** X,Chart numbers not original data numbers ****
                .SetZoomWindow(xMin, xMax, 0, yMin, yMax, 0)
                .SetZoomMode(False)
                ToolbarDeselectButtons()
            End If 'dZoomFactor = 1
        End With 'with xychart1
        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Copies the chart image to the clipboard only while chkSaveImageToClipboard is checked. The
    ''' same checkbox sets OverrideSaveImageButton in chkSaveImageToClipboard_CheckedChanged.
    ''' </summary>
    Private Sub XyChartNETCtl1_SaveImageButtonSelected() Handles XyChartNETCtl1.SaveImageButtonSelected
        On Error GoTo ErrorHandler
        If chkSaveImageToClipboard.Checked = True Then
            XyChartNETCtl1.SaveChartImageToClipboard()
        End If
        Exit Sub
ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    Private Sub chkSaveImageToClipboard_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveImageToClipboard.CheckedChanged
        On Error GoTo ErrorHandler

        If chkSaveImageToClipboard.Checked = True Then
            'Allow user programming the save image button to Clipboard.
            XyChartNETCtl1.OverrideSaveImageButton = True
        Else
            'turn off the setting and deafult smuggling
            XyChartNETCtl1.OverrideSaveImageButton = False
        End If

        Exit Sub
ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' The export destination is reassigned from chkCopyDataToClipboard on every export-button
    ''' event, not when the checkbox changes.
    ''' </summary>
    Private Sub XyChartNETCtl1_ExportDataButtonSelected() Handles XyChartNETCtl1.ExportDataButtonSelected
        On Error GoTo ErrorHandler

        If chkCopyDataToClipboard.Checked = True Then
            'Allow user programming the export  button to "move data to Clipboard.
            XyChartNETCtl1.Toolbar.Buttons.ExportDataDestination = XYChartNET.XYChartNETCtl.ExportDataOptions.CopyToClipboard
        Else
            'turn off the setting and deafult smuggling
            XyChartNETCtl1.Toolbar.Buttons.ExportDataDestination = XYChartNET.XYChartNETCtl.ExportDataOptions.SaveToDisk
        End If

        Exit Sub
ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Swaps each profile's X and Y data arrays and the labels of XAxis(0) and YAxis(0); running it
    ''' twice restores the original chart.
    ''' </summary>
    Private Sub btnSwapScales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwapScales.Click
        '*Swap xy axis data indexes, and scale names
        On Error GoTo ErrorHandler
        Dim ProfileIndex As Integer
        Dim ProfileXData As Object
        Dim ProfileYData As Object
        Dim yScaleLabel As String
        Dim xScaleLabel As String

        With XyChartNETCtl1
            '**** SWAP DATA ARRAY INDEXES ****
            For ProfileIndex = 0 To .NumProfiles - 1
                ' Both arrays are read into locals before either is assigned; otherwise the second
                ' assignment would copy data that had already been replaced.
                ProfileXData = .ProfileXData(ProfileIndex)
                ProfileYData = .ProfileYData(ProfileIndex)
                'swap data indexes
                .ProfileXData(ProfileIndex) = ProfileYData
                .ProfileYData(ProfileIndex) = ProfileXData
            Next

            '**** SWAP AXIS NAMES ****
            yScaleLabel = .XAxis(0).Scale.Label
            xScaleLabel = .YAxis(0).Scale.Label
            'swap scales names
            .XAxis(0).Scale.Label = xScaleLabel
            .YAxis(0).Scale.Label = yScaleLabel
            .Refresh()
        End With 'with xyChart
        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' While bDisplayDataPoints is set, draws a blue [x, y] tag beside every non-null sample inside
    ''' the current window of axis 0.
    ''' </summary>
    Private Sub XyChartNETCtl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XyChartNETCtl1.Paint
        'User Code
        On Error GoTo ErrorHandler
        Dim ProfileIndex As Integer
        Dim SampleIndex As Integer
        Dim sMsg As String
        Dim fntBlue As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim X As Double

        Dim ChartX, ChartY As Single
        Dim Y As Double
        Dim ChartValues(,) As Double

        If bDisplayDataPoints = False Then
            Exit Sub
        Else
            lblDataPoints.Font = fntBlue
        End If

        'Finds the values associated with the x,y coordinates of the
        'mouse pointer znd displays them on the screen.
        With XyChartNETCtl1 'XyChartNETCtl1
            ReDim ChartValues(.Profile(0).NumSamples - 1, .NumProfiles * 2 - 1)

            'RE DIM ANALOG ARRAYs
            ChartValues = .ChartData

            'Determine what X and Y value belongs to this point in Chart1.
            For ProfileIndex = 0 To .NumProfiles - 1
                For SampleIndex = 0 To .Profile(ProfileIndex).NumSamples - 1
                    'Get values from data array
                    X = ChartValues(SampleIndex, ProfileIndex * 2)
                    Y = ChartValues(SampleIndex, ProfileIndex * 2 + 1)

                    'If NOT a NULL point then
                    If Y <> NULL_DATA_VALUE Then

                        'is point inside the chart window
                        If X >= .MinXValue(0) And X <= .MaxXValue(0) And _
                            Y >= .MinYValue(0) And Y <= .MaxYValue(0) Then
                            'point in chart window

                            sMsg = "[" & FormatNumber(X, 1) & ", " & FormatNumber(Y, 1) & "]"
                            ' The label text is overwritten for each visible point, so after the
                            ' loops it holds the last one.
                            lblDataPoints.Text = sMsg

                            'Get the screen location to display this
                            'coordinates.
                            'It also prevents the text from being clipped
                            'on the edge of the canvas.

                            ChartX = .YStack(0).Left + .YStack(0).Width * (X - .MinXValue(0)) / (.MaxXValue(0) - .MinXValue(0))
                            ' Data values map linearly into the YStack(0) rectangle, with Y
                            ' flipped. For Top 20, Height 200, a window of 0 to 10 and Y 7.5,
                            ' ChartY = 20 + 200*(10-7.5)/10 = 70. ChartX on the line above does
                            ' the same for X from Left.
                            ChartY = .YStack(0).Top + .YStack(0).Height * (.MaxYValue(0) - Y) / (.MaxYValue(0) - .MinYValue(0))
                            ' A tag that would cross the plot's right edge goes 4 pixels left of
                            ' the point instead of 4 right. For Left 50, Width 400 and a label
                            ' width of 60, a point at ChartX 400 gives 464 > 449, so the tag
                            ' starts at 336.
                            If (ChartX + lblDataPoints.Width + 4) > (.YStack(0).Left + .YStack(0).Width - 1) Then
                                ChartX = ChartX - lblDataPoints.Width - 4
                            Else
                                ChartX = ChartX + 4
                            End If
                            ' The same rule applies vertically: the tag moves above the point when
                            ' it would pass the bottom edge.
                            If (ChartY + lblDataPoints.Height + 4) > (.YStack(0).Top + .YStack(0).Height - 1) Then
                                ChartY = ChartY - lblDataPoints.Height - 4
                            Else
                                ChartY = ChartY + 4
                            End If
                            e.Graphics.DrawString(sMsg, fntBlue, System.Drawing.Brushes.Blue, ChartX, ChartY)

                        End If 'Point in chart window?
                    End If 'not a null point.
                Next
                'Next Profile
            Next
        End With 'with xyChart1 ends

        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    Private Sub XyChartNETCtl1_YScroll(ByVal Index As Integer) Handles XyChartNETCtl1.YScroll
        On Error GoTo ErrorHandler

        With TreeView
            ' With no node selected, nothing depends on the scroll and the handler returns.
            If .SelectedNode Is Nothing Then
                Exit Sub
            End If
            ' Tag is compared by late binding, and a node without a Tag compares as unequal.
            ' Redraw repeats the Profile Types user drawing after scrolling.
            If TreeView.SelectedNode.Tag = cTV_CHILD1_NODE_INTRODUCTION_IDX Then
                XyChartNETCtl1.Redraw()
                Exit Sub
            End If
        End With 'with the treeview

        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Applies the same rule as the Y scroll handler to horizontal scrolling.
    ''' </summary>
    Private Sub XyChartNETCtl1_XScroll() Handles XyChartNETCtl1.XScroll
        On Error GoTo ErrorHandler

        With TreeView
            If .SelectedNode Is Nothing Then
                Exit Sub
            End If
            If TreeView.SelectedNode.Tag = cTV_CHILD1_NODE_INTRODUCTION_IDX Then
                XyChartNETCtl1.Redraw()
                Exit Sub
            End If
        End With 'with treeview

        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' Adds user drawing to profile 0 only, chosen by the selected node's Tag. The introduction
    ''' node gets a filled box and an ellipse; the hatching node gets an ellipse and a rectangle.
    ''' </summary>
    Private Sub XyChartNETCtl1_DrawProfile(ByVal Index As Integer, ByVal gPlotCanvas As System.Drawing.Graphics) Handles XyChartNETCtl1.DrawProfile
        On Error GoTo ErrorHandler
        Dim rectHash As Rectangle

        With TreeView
            If .SelectedNode Is Nothing Then
                Exit Sub
            End If

            If TreeView.SelectedNode.Tag = cTV_CHILD1_NODE_INTRODUCTION_IDX And Index = 0 Then
                ''user code
                rectHash.X = 200
                rectHash.Y = 40
                rectHash.Width = 200
                rectHash.Height = 60
                gPlotCanvas.FillRectangle(Brushes.LightSkyBlue, rectHash)
                gPlotCanvas.DrawRectangle(Pens.Chocolate, rectHash)
                DrawShapeOnCanvas(gPlotCanvas, XyChartNETCtl1, 2, 0, 5.5, 6.5, 5, 10, eShape.Elipse, False, Color.SaddleBrown, True, Color.Blue, 1, Drawing2D.HatchStyle.NarrowVertical, Color.Blue)
            ElseIf TreeView.SelectedNode.Tag = cTV_CHILD1_NODE_HATCHING_IDX And Index = 0 Then
                'v9
                DrawShapeOnCanvas(gPlotCanvas, XyChartNETCtl1, 0, 0, 0, 2 * Math.PI, 0.5, 1, eShape.Elipse, True, Color.FromArgb(0, 0, 0, 0), True, Color.HotPink, 1, Drawing2D.HatchStyle.Cross, Color.Green)
                ' Color.FromArgb(0, 0, 0, 0) has alpha 0, which is a fully transparent colour.
                DrawShapeOnCanvas(gPlotCanvas, XyChartNETCtl1, 0, 0, 0, 2 * Math.PI, -1, -0.5, eShape.Rectangle, True, Color.FromArgb(0, 0, 0, 0), False, Color.Green, 1, Drawing2D.HatchStyle.DottedDiamond, Color.Green)
            End If
        End With
        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub

    ''' <summary>
    ''' For the second hatching child node, draws Sample96Image during grid-line drawing, bounded by
    ''' the manual scale limits of XAxis(0) and YAxis(0) rather than the current zoom window.
    ''' </summary>
    Private Sub XyChartNETCtl1_DrawGridLines(ByVal gCanvas As System.Drawing.Graphics) Handles XyChartNETCtl1.DrawGridLines
        On Error GoTo ErrorHandler
        With TreeView
            If .SelectedNode Is Nothing Then
                Exit Sub
            End If

            If TreeView.SelectedNode.Tag = cTV_CHILD2_NODE_HATCHING_IDX Then
                'child node 2
                With XyChartNETCtl1
                    DrawImageOnCanvas(gCanvas, Sample96Image, XyChartNETCtl1, 0, 0, .XAxis(0).Scale.ScaleManualMin, .XAxis(0).Scale.ScaleManualMax, .YAxis(0).Scale.ScaleManualMin, .YAxis(0).Scale.ScaleManualMax)
                End With 'xyChartNETCtl1
            End If
        End With
        Exit Sub

ErrorHandler:
        modErrorHandler.ErrorHandler()
        Resume Next
    End Sub


#Region "unit types routines"

    Private Structure UnitPopupTarget
        Dim UnitType As Short
        Dim XScale As Boolean
        Dim YScale As Boolean
        Dim ScaleIndex As Integer
    End Structure


#End Region

End Class
