' Sets up a demo chart with forty profiles, two X scales and four Y scales, runs live trending on
' timer ticks, switches the form's view mode from menus, and keeps the crosshair, legend and
' scrollbar checkboxes in step with the chart control. Display203 sets the chart's properties,
' fills a two-row data grid, refreshes, and then calls UpdateCheckboxStatus so the checkboxes
' match what was just set. The start and stop buttons switch Trend.Enable and Timer1 together, and
' Timer1_Tick picks a data generator by SampleChart and appends rows while advancing the shared
' TrendSample counter. Timer2 flips iFanOn at random intervals, and one case of Timer1_Tick reads
' that value. Most handlers send errors to ErrorHandler and then resume at the next statement, so
' a failing step does not stop the rest of the handler.
Imports XYChartNet
Imports XYChartNet.XYChartNETCtl

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    '==========================================================================
    ' Description: load basic parameters for chart 203
    '==========================================================================
    Private Sub Display203()
        ' Because the handler below ends with Resume Next, one failing property assignment is
        ' reported and the rest of the setup still runs.
        On Error GoTo ErrorHandler
        Dim i As Short, j As Short

        DisableTrendPanel()

        DisplayProfileValues = False

        '*** Display Scrollbars buttons
        tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' These counts bound the indices used below: XAxis 0 to 1, YAxis 0 to 3 and Profile 0
            ' to 39. The profile loops read NumProfiles back instead of repeating 40, and the data
            ' grid needs two columns per profile, so there are 80 columns, numbered 0 to 79.
            .NumProfiles = 40
            .NumYScales = 4
            .NumXScales = 2

            '*** Display toolbar
            .Toolbar.Visible = True

            '=========== MISC ============
            .BackColor = Color.LightGray

            '=========== PLOT ============
            With .Plot
                '*** Background color of chart
                .BackColor = Color.White

                '*** Border
                With .Border
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.Solid
                    .LineWidth = WidthOptions.Medium
                    .LineColor = Color.DarkSlateGray
                End With
            End With

            '=========== LEGEND ============
            With .Legend
                '*** Legend visible?
                .Visible = True

                '*** Border
                .BorderVisible = True

                '*** Y Scale in profile
                .YScaleVisible = True
            End With

            '=========== CROSSHAIRS ============
            With .Crosshairs
                '*** Color of crosshairs
                .Color = Color.Red

                '*** Background color of X, Y position coord
                .CoordsBackcolor = Color.Yellow

                '*** Width of lines
                .Width = WidthOptions.Medium

                '*** Horizontal crosshair visibility
                .HorizontalVisible = True
                '*** Vertical crosshair visibility
                .VerticalVisible = True
                ' UpdateCheckboxStatus maps this setting onto chkProfileValuesInLegend, and
                ' chkProfileValuesInLegend_MouseUp writes it back.
                .YCoordInLegend = True
            End With

            '=========== GRADIENT ============
            With .Gradient
                '*** Fill Active
                .GradientOption = GradientOptions.VerticalGradient
                '*** Orientation
                .Orientation = OrientationOptions.Radial
                '*** Color
                .StartColor = Color.Lavender
                '*** Color
                .EndColor = Color.LightSteelBlue
            End With

            '=========== TITLE ===========
            With .Title
                ' The title font comes from the form field fArial14BoldFont, so the title takes on
                ' any change made to that shared font.
                .Label = "Title"

                '*** Font of title text
                .Font = fArial14BoldFont
            End With

            '=========== XSCALE ============
            '=========== X0 ============
            With .XAxis(0)
                '*** X0 Grid
                With .Grid
                    '*** Line type
                    .LineOption = LineOptions.On
                    '*** Line style
                    .LineStyle = StyleOptions.Solid
                    '*** Color of line
                    .LineColor = Color.MediumBlue
                End With

                '*** X0 Scale
                With .Scale
                    '*** Axis label
                    .Label = "X0 Label"
                    '*** Color of ticks
                    .TicksColor = Color.Black
                    '*** Color of axis label
                    .LabelColor = Color.Black
                    '*** 1 = manual scale
                    .ScaleMode = ScaleModes.Manual

                    '*** Set scale allocation
                    .ScaleManualMin = -1
                    ' Every profile's data below uses x = -1 and x = 1, so with this manual range
                    ' the lines reach exactly from the left edge to the right edge.
                    .ScaleManualMax = 1
                    .Visible = True
                End With
            End With

            '=========== X1 ============
            With .XAxis(1)
                '*** X1 Grid
                With .Grid
                    '*** Line type
                    .LineOption = LineOptions.On
                    '*** Line style
                    .LineStyle = StyleOptions.Dot
                    '*** Color of line
                    .LineColor = Color.Black
                End With

                '*** X1 Scale
                With .Scale
                    '*** Axis label
                    .Label = "X1 Label"
                    '*** Color of ticks
                    .TicksColor = Color.Black
                    '*** Color of axis label
                    .LabelColor = Color.Black
                    '*** 1 = manual scale
                    .ScaleMode = ScaleModes.Manual

                    '*** Set scale allocation
                    .ScaleManualMin = -2
                    ' X1 is twice as wide as X0, so the same x values would fill only the middle
                    ' half of this axis.
                    .ScaleManualMax = 2
                    .Visible = True
                    ' Top places this axis opposite X0; the description text puts X1 on
                    ' top.
                    .Position = ScalePositionOptions.Top
                End With
            End With

            '=========== YSCALE ============
            '=========== Y0 Left ============
            With .YAxis(0)
                '*** Y0 Grid
                With .Grid
                    '*** Line type
                    .LineOption = LineOptions.On
                    '*** Line style
                    .LineStyle = StyleOptions.Solid
                    '*** Color of line
                    .LineColor = Color.MediumBlue
                End With

                '*** Y0 Scale
                With .Scale
                    '*** Axis label
                    .Label = "Y0" & vbNewLine & "Label"
                    '*** Color of ticks
                    .TicksColor = Color.MediumBlue
                    '*** Color of axis label

                    .LabelColor = Color.MediumBlue


                    ' Each Y axis gets both a stacked two-line label and a vertical label, drawn
                    ' in the same color as its ticks so the eye can match an axis to its profiles.
                    .LabelVertical = "Y0 Vertical Label"
                    .LabelVerticalColor = Color.MediumBlue

                    '*** 1 = manual scale
                    .ScaleMode = ScaleModes.Manual

                    '*** Set scale allocation
                    .ScaleManualMin = -1
                    ' The Y ranges grow from ±1 through ±2 and ±3 to ±4 across YAxis 0 to 3. All
                    ' profile y values below are 0, the midpoint of each range, so every line sits
                    ' at the vertical center of its own scale.
                    .ScaleManualMax = 1
                    .Visible = True
                End With
            End With

            '=========== Y1 Left ============
            With .YAxis(1)
                '*** Y1 Grid
                With .Grid
                    '*** Line type
                    .LineOption = LineOptions.On
                    '*** Line style
                    .LineStyle = StyleOptions.Dot
                    '*** Color of line
                    .LineColor = Color.MediumBlue
                End With

                '*** Y1 Scale
                With .Scale
                    '*** Axis label
                    .Label = "Y1" & vbNewLine & "Label"
                    '*** Color of ticks

                    .TicksColor = Color.MediumVioletRed
                    '*** Color of axis label

                    .LabelColor = Color.MediumVioletRed


                    .LabelVertical = "Y1 Vertical Label"
                    .LabelVerticalColor = Color.MediumVioletRed

                    '*** 1 = manual scale
                    .ScaleMode = ScaleModes.Manual

                    '*** Set scale allocation
                    .ScaleManualMin = -2
                    .ScaleManualMax = 2
                    .Visible = True
                End With
            End With

            '=========== Y2 Right ============
            With .YAxis(2)
                '*** Y2 Grid
                With .Grid
                    '*** Line type
                    .LineOption = LineOptions.On
                    '*** Line style
                    .LineStyle = StyleOptions.Dot
                    '*** Color of line
                    .LineColor = Color.MediumBlue
                End With

                '*** Y2 Scale
                With .Scale
                    '*** Axis label
                    .Label = "Y2" & vbNewLine & "Label"
                    '*** Color of ticks

                    .TicksColor = Color.Teal
                    '*** Color of axis label

                    .LabelColor = Color.Teal


                    .LabelVertical = "Y2 Vertical Label"
                    .LabelVerticalColor = Color.Teal

                    '*** 1 = manual scale
                    .ScaleMode = ScaleModes.Manual

                    '*** Set scale allocation
                    .ScaleManualMin = -3
                    .ScaleManualMax = 3
                    .Visible = True
                    ' Right moves Y2 and Y3 to the right side; Y0 and Y1 keep the default
                    ' left side.
                    .Position = ScalePositionOptions.Right
                End With
            End With

            '=========== Y3 Right ============
            With .YAxis(3)
                '*** Y3 Grid
                With .Grid
                    '*** Line type
                    .LineOption = LineOptions.On
                    '*** Line style
                    .LineStyle = StyleOptions.Dot
                    '*** Color of line
                    .LineColor = Color.MediumBlue
                End With

                '*** Y3 Scale
                With .Scale
                    '*** Axis label
                    .Label = "Y3" & vbNewLine & "Label"
                    '*** Color of ticks
                    .TicksColor = Color.Purple
                    '*** Color of axis label

                    .LabelColor = Color.Purple


                    .LabelVertical = "Y3 Vertical Label"
                    .LabelVerticalColor = Color.Purple

                    '*** 1 = manual scale
                    .ScaleMode = ScaleModes.Manual

                    '*** Set scale allocation
                    .ScaleManualMin = -4
                    .ScaleManualMax = 4
                    .Visible = True
                    ' Y3 is also placed on the right, which gives the two-left and two-right
                    ' layout described in txtDescription.
                    .Position = ScalePositionOptions.Right
                End With
            End With

            '=========== PROFILE VALUES ============
            For i = 0 To (.NumProfiles - 1)
                ' The YScale set here is a default that the banding test further down overrides.
                With .Profile(i)
                    '*** Y0 profile is using Y0 scale (default of 0 is ok)
                    .YScale = 0

                    ' Two samples give each profile a start point and an end point. The data loop
                    ' below reads Profile(0).NumSamples, so every profile must keep the same
                    ' sample count as profile 0.
                    .NumSamples = 2

                    '*** Label
                    .Label = "Profile" & CStr(i)

                    '*** Line type
                    .LineOption = LineOptions.On

                    '*** Width of profile
                    .LineWidth = WidthOptions.Thin

                    '*** Style of profile
                    .LineStyle = StyleOptions.Solid

                    '*** Marker option
                    .MarkerOption = LineOptions.Off

                    '*** Line color
                    .LineColor = ColorTranslator.FromOle(RGB(255 * Rnd(), 255 * Rnd(), 255 * Rnd()))

                    '*** Assign each profile to a YScale
                    If i <= 9 Then
                        ' Profiles are assigned to Y scales in bands of ten. For example, i = 15
                        ' fails i <= 9 and passes i <= 19, so it gets YScale 1. The last test, i
                        ' <= 39, covers everything left only while NumProfiles is 40. If
                        ' NumProfiles were raised, profiles 40 and above would keep the YScale 0
                        ' set at the top of the loop.
                        .YScale = 0
                    Else
                        If i <= 19 Then
                            .YScale = 1
                        Else
                            If i <= 29 Then
                                .YScale = 2
                            Else
                                If i <= 39 Then
                                    .YScale = 3
                                End If
                            End If
                        End If
                    End If
                End With
            Next

            ' Row selects the sample and Column selects the cell; Data then writes that cell, so
            ' Row and Column must both be set before each Data write. Profile i stores x in column
            ' 2i and y in column 2i+1. For i = 3 that means columns 6 and 7, with row 0 = (-1, 0)
            ' and row 1 = (1, 0), a flat line at y = 0.
            For i = 0 To (.NumProfiles - 1)
                '*** For each of the samples
                For j = 0 To (.Profile(0).NumSamples - 1)
                    '*** First sample/row (scales and valid data)
                    .Row = j
                    ' The two branches differ only in x, -1 for the first row and 1 for the
                    ' second. The y value is always 0.
                    If j = 0 Then
                        '*** X
                        .Column = i * 2
                        '*** Valid point
                        .Data = -1

                        '*** y
                        .Column = (i * 2) + 1
                        '*** 0
                        .Data = 0
                    Else
                        '*** X
                        .Column = i * 2
                        '*** Valid point
                        .Data = 1

                        '*** y
                        .Column = (i * 2) + 1
                        '*** 0
                        .Data = 0
                    End If
                Next j
            Next i

            '*** Make sure to refresh or just plain data won't show
            .Refresh()

            ' This runs after every property above is set, so each checkbox shows the chart's new
            ' state. For example, HorizontalVisible = True leaves chkHorzVisible checked.
            UpdateCheckboxStatus()
        End With

        '*** Reset instructional text
        txtDescription.Text = "Overview of the key elements in XY Chart .NET" & vbNewLine & vbNewLine & _
            "- 2 Y Scales on left (side by side)" & vbNewLine & _
            "- 2 Y Scales on right (side by side)" & vbNewLine & _
            "- 1 X Scale on bottom" & vbNewLine & _
            "- 1 X Scale on top"

        ' Without this exit, the normal path would fall through into the error handler and report
        ' an error that never happened.
        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' Resume Next goes back to the statement after the one that failed, not to the start of
        ' the procedure.
        Resume Next
    End Sub

    Private Sub cbTrendUpdateTime_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbTrendUpdateTime.SelectedIndexChanged
        On Error GoTo ErrorHandler

        If Timer1.Enabled = True Then
            ' PerformClick runs btnStartTrend_Click again, which re-reads the text and applies it
            ' to the running timer. A stopped trend is not started by a new selection. In the
            ' batch case of Timer1_Tick the interval also sets how many rows each tick adds, so a
            ' new selection changes that too.
            btnStartTrend.PerformClick()
        End If

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub btnStartTrend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStartTrend.Click
        On Error GoTo ErrorHandler

        XyChartNETCtl1.Trend.Enable = True

        ' Text that is not a number is replaced by a 1000 ms default. Writing it back into the
        ' combo makes the box show the interval that is actually used.
        If IsNumeric(cbTrendUpdateTime.Text) = False Then
            cbTrendUpdateTime.Text = CStr(1000)
        End If

        ' A zero or negative value also falls back to 1000. For example, "-5" becomes "1000", so
        ' the interval handed to the timer is at least 1.
        If CShort(cbTrendUpdateTime.Text) < 1 Then
            cbTrendUpdateTime.Text = CStr(1000)
        End If

        With Timer1
            ' The interval is in milliseconds. In the batch case of Timer1_Tick, half of it is
            ' also the number of rows added per tick, so 1000 gives 500 rows.
            .Interval = CInt(cbTrendUpdateTime.Text)
            .Enabled = True
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub btnStopTrend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStopTrend.Click
        On Error GoTo ErrorHandler

        ' The timer is stopped before trending is switched off, so no tick can add data after
        ' Trend.Enable is False. The Refresh then redraws the chart in its non-trending state.
        Timer1.Enabled = False
        With XyChartNETCtl1
            .Trend.Enable = False
            .Refresh()
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' This handler and the other Popup handlers forward to the matching Click handler, so opening
    ''' the menu item acts the same as clicking it.
    ''' </summary>
    Private Sub mnu_About_Demo_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_About_Demo.Popup
        On Error GoTo ErrorHandler

        mnu_About_Demo_Click(eventSender, eventArgs)

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnu_About_Demo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_About_Demo.Click
        On Error GoTo ErrorHandler

        ' ShowDialog is modal, so the main form waits until the About form is closed.
        frmAbout.DefInstance.ShowDialog()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnu_About_Control_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_About_Control.Popup
        On Error GoTo ErrorHandler

        mnu_About_Control_Click(eventSender, eventArgs)

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnu_About_Control_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_About_Control.Click
        On Error GoTo ErrorHandler

        ' This shows the chart control's own About box, which is separate from the demo's
        ' frmAbout.
        XyChartNETCtl1.ShowAboutBox()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnu_Exit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_Exit.Popup
        On Error GoTo ErrorHandler

        mnu_Exit_Click(eventSender, eventArgs)

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' End stops the program at once. It does not close the forms in order first, and this handler
    ''' has no error trap of its own.
    ''' </summary>
    Private Sub mnu_Exit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_Exit.Click
        End
    End Sub

    Private Sub mnu_ViewCodeChart_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_ViewCodeChart.Popup
        On Error GoTo ErrorHandler

        mnu_ViewCodeChart_Click(eventSender, eventArgs)

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' The three view items act as one radio group: each Click handler checks its own item and
    ''' clears the other two. The checks are set before Resize_Form runs, so the layout is applied
    ''' with the new selection already in place.
    ''' </summary>
    Private Sub mnu_ViewCodeChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_ViewCodeChart.Click
        On Error GoTo ErrorHandler

        mnu_ViewCodeChart.Checked = True
        mnuViewCode.Checked = False
        mnuViewChart.Checked = False

        Resize_Form()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnuViewCode_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewCode.Popup
        On Error GoTo ErrorHandler

        mnuViewCode_Click(eventSender, eventArgs)

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnuViewCode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewCode.Click
        On Error GoTo ErrorHandler

        mnu_ViewCodeChart.Checked = False
        mnuViewCode.Checked = True
        mnuViewChart.Checked = False

        Resize_Form()

        With TreeView
            .Focus()

            ' This assumes the TreeView has at least one root node with at least one child.
            ' Otherwise the index fails, and the error goes to the handler below.
            .Nodes(0).Expand()
            .SelectedNode = .Nodes(0).Nodes(0)
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnuViewChart_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewChart.Popup
        On Error GoTo ErrorHandler

        mnuViewChart_Click(eventSender, eventArgs)

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub mnuViewChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewChart.Click
        On Error GoTo ErrorHandler

        mnu_ViewCodeChart.Checked = False
        mnuViewCode.Checked = False
        mnuViewChart.Checked = True

        Resize_Form()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub


    ''' <summary>
    ''' PlotData is laid out as rows by columns, with x and y column pairs for each profile, the
    ''' same layout as the chart grid. SampleChart chooses the generator; if it matches no case, the
    ''' tick does nothing. TrendSample is the shared running counter that serves as x or row index.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrorHandler
        Dim PlotData(,) As Double
        Dim iTempVal As Double
        Dim i As Integer
        Dim j As Integer

        Select Case SampleChart
            Case cTV_CHILD1_NODE_TRENDING_IDX + 0
                ' Three profiles share x = TrendSample. Since Rnd returns values from 0 up to but
                ' not including 1, the y values fall in separate bands: 70 to 100, 40 to 70 and 10
                ' to 40. For example, Rnd = 0.5 gives 85, 55 and 25.
                ReDim PlotData(0, 5)
                PlotData(0, 0) = TrendSample
                PlotData(0, 1) = 30 * Rnd() + 70
                PlotData(0, 2) = TrendSample
                PlotData(0, 3) = 30 * Rnd() + 40
                PlotData(0, 4) = TrendSample
                PlotData(0, 5) = 30 * Rnd() + 10

                With XyChartNETCtl1
                    .Trend.AddData(1, PlotData)
                    .Refresh()
                End With

                TrendSample = TrendSample + 1
            Case cTV_CHILD1_NODE_TRENDING_IDX + 1
                ReDim PlotData(0, 5)
                PlotData(0, 0) = TrendSample
                ' All three profiles draw y from the same band, 10 to 90, so unlike the previous
                ' case their lines cross each other.
                PlotData(0, 1) = 80 * Rnd() + 10
                PlotData(0, 2) = TrendSample
                PlotData(0, 3) = 80 * Rnd() + 10
                PlotData(0, 4) = TrendSample
                PlotData(0, 5) = 80 * Rnd() + 10

                With XyChartNETCtl1
                    .Trend.AddData(1, PlotData)
                    .Refresh()
                End With

                TrendSample = TrendSample + 1
            Case cTV_CHILD1_NODE_TRENDING_IDX + 2
                ' Precomputed rows from Data083 are replayed one row per tick, across all
                ' NumProfiles times 2 columns.
                ReDim PlotData(0, XyChartNETCtl1.NumProfiles * 2 - 1)

                '*** Out of data, so stop trend
                If TrendSample > (XyChartNETCtl1.Profile(0).NumSamples - 1) Then
                    Timer1.Enabled = False
                    XyChartNETCtl1.Trend.Enable = False
                Else
                    '*** Add 1 sample
                    For j = 0 To 0
                        For i = 0 To (XyChartNETCtl1.NumProfiles * 2 - 1)
                            PlotData(j, i) = Data083(TrendSample + j, i)
                        Next i
                    Next j

                    With XyChartNETCtl1
                        .Trend.AddData(1, PlotData)
                        .Refresh()
                    End With

                    TrendSample = TrendSample + 1
                End If
            Case cTV_CHILD1_NODE_TRENDING_IDX + 3
                ' The batch size is Timer1.Interval / 2 rows, so an interval of 1000 gives rows 0
                ' to 499. A new interval chosen in the combo changes the batch size from the next
                ' tick on.
                ReDim PlotData(Timer1.Interval / 2 - 1, XyChartNETCtl1.NumProfiles * 2 - 1)

                '*** Out of data, so stop trend
                If TrendSample + (Timer1.Interval / 2) > XyChartNETCtl1.Profile(0).NumSamples Then
                    Timer1.Enabled = False
                    XyChartNETCtl1.Trend.Enable = False
                Else
                    '*** Add multiple samples at a time for performance
                    For j = 0 To (Timer1.Interval / 2 - 1)
                        For i = 0 To (XyChartNETCtl1.NumProfiles * 2 - 1)
                            PlotData(j, i) = Data084(TrendSample + j, i)
                        Next i
                    Next j

                    With XyChartNETCtl1
                        ' The row count passed here matches the first dimension of PlotData, so
                        ' the whole batch goes to the chart in one call.
                        .Trend.AddData(Timer1.Interval / 2, PlotData)
                        .Refresh()
                    End With

                    ' The counter moves forward by the full batch, so the next tick starts reading
                    ' right after the last row sent.
                    TrendSample = TrendSample + (Timer1.Interval / 2)
                End If
            Case cTV_CHILD1_NODE_TRENDING_IDX + 4
                ReDim PlotData(0, 3)
                ' ToOADate gives the current time as an OLE Automation date, a Double that counts
                ' days with the time of day as the fraction. Both profiles share this x, with y
                ' values from 70 to 90 and from 20 to 40.
                PlotData(0, 0) = Now.ToOADate() '*** using time for x coordinate
                PlotData(0, 1) = 20 * Rnd() + 70
                PlotData(0, 2) = PlotData(0, 0)
                PlotData(0, 3) = 20 * Rnd() + 20

                With XyChartNETCtl1
                    .Trend.AddData(1, PlotData)
                    .Refresh()
                End With

                TrendSample = TrendSample + 1
            Case cTV_CHILD1_NODE_TRENDING_IDX + 5
                ReDim PlotData(0, 3)
                PlotData(0, 0) = TrendSample
                ' Profile 1's x is twice profile 0's, so it moves along the X axis twice as fast.
                ' Its y band, 300 to 550, is far from profile 0's band of 65 to 90.
                PlotData(0, 1) = 25 * Rnd() + 65
                PlotData(0, 2) = TrendSample * 2
                PlotData(0, 3) = 250 * Rnd() + 300

                With XyChartNETCtl1
                    .Trend.AddData(1, PlotData)
                    .Refresh()
                End With


                TrendSample = TrendSample + 1
            Case cTV_CHILD1_NODE_TRENDING_IDX + 6
                ReDim PlotData(0, 1)
                PlotData(0, 0) = Now.ToOADate() '*** using time for x coordinate

                '*** Copy the old last point to new first point
                With XyChartNETCtl1
                    ' Profiles 2 and 3 are rewritten as two-row segments. Each x runs from the
                    ' value read at row 1, column 0 to the current time, written into x columns 4
                    ' and 6. Their y columns, 5 and 7, are not touched here.
                    .Row = 1
                    .Column = 0
                    iTempVal = .Data
                    .Row = 0
                    .Column = 4
                    .Data = iTempVal
                    .Row = 1
                    .Column = 4
                    .Data = PlotData(0, 0)
                    .Row = 0
                    .Column = 6
                    .Data = iTempVal
                    .Row = 1
                    .Column = 6
                    .Data = PlotData(0, 0)

                    '*** temperature
                    PlotData(0, 1) = Rnd() + 21.5 - iFanOn
                    .Trend.AddDataSingleProfile(0, 1, PlotData)

                    '*** fan speed
                    PlotData(0, 0) = PlotData(0, 0)
                    ' Profile 1 gets the fan state, 0 or 1, at the same time x, so the fan trace
                    ' lines up with the temperature drops.
                    PlotData(0, 1) = iFanOn
                    .Trend.AddDataSingleProfile(1, 1, PlotData)

                    .Refresh()
                End With

                ' The counter still goes up here, though this case takes its x from the clock and
                ' not from TrendSample.
                TrendSample = TrendSample + 1
        End Select

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        On Error GoTo ErrorHandler

        '*** Data for chart 212
        If iFanOn = 1 Then
            ' The fan state flips on every Timer2 tick. Case 6 of Timer1_Tick reads iFanOn on its
            ' own ticks.
            iFanOn = 0
        Else
            iFanOn = 1
        End If

        ' Because Rnd returns values from 0 up to but not including 1, the next switch comes after
        ' 5000 to 15000 ms. For example, Rnd = 0.3 gives 8000.
        Timer2.Interval = (Rnd() * 10000) + 5000

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub


    '==========================================================================
    ' Description: update checkboxes to represent properties
    '==========================================================================
    Private Sub UpdateCheckboxStatus()
        ' Only the chart's properties are read here, and the checkboxes are set from them, never
        ' the other way round. Any caller can run it after changing the chart so the controls
        ' match.
        On Error GoTo ErrorHandler

        With XyChartNETCtl1
            '*** Crosshairs check boxes
            If .Crosshairs.HorizontalVisible = True Then
                chkHorzVisible.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkHorzVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .Crosshairs.VerticalVisible = True Then
                chkVertVisible.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkVertVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            '*** Legend check box
            If .Legend.Visible = True Then
                chkLegendVisible.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkLegendVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            '*** Profile values in legend
            If .Crosshairs.YCoordInLegend = True Then
                chkProfileValuesInLegend.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkProfileValuesInLegend.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            '*** Scrollbar check boxes
            If .Scrollbars.HorizontalVisible = True Then
                chkHorizScrollbarVisible.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkHorizScrollbarVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            If .Scrollbars.VerticalVisible = True Then
                chkVertScrollbarVisible.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkVertScrollbarVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

            '*** All
            If (.Scrollbars.HorizontalVisible = True) And (.Scrollbars.VerticalVisible = True) Then
                ' The master scrollbar box is tri-state. It is checked when both scrollbars show,
                ' unchecked when neither shows, and indeterminate when only one shows.
                chkScrollbarsVisible.CheckState = System.Windows.Forms.CheckState.Checked
                '*** None
            ElseIf (.Scrollbars.HorizontalVisible = False) And (.Scrollbars.VerticalVisible = False) Then
                chkScrollbarsVisible.CheckState = System.Windows.Forms.CheckState.Unchecked
            Else '*** Some
                chkScrollbarsVisible.CheckState = System.Windows.Forms.CheckState.Indeterminate
            End If
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' This handler reads the checkbox's CheckState when the mouse button is released and copies it
    ''' into the chart. Setting CheckState from code, as UpdateCheckboxStatus does, raises no
    ''' MouseUp, so those updates do not write back to the chart.
    ''' </summary>
    Private Sub chkVertVisible_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkVertVisible.MouseUp
        On Error GoTo ErrorHandler

        With XyChartNETCtl1
            If chkVertVisible.CheckState = System.Windows.Forms.CheckState.Checked Then
                '*** Show vertical crosshair bar
                .Crosshairs.VerticalVisible = True
            Else
                '*** Hide vertical crosshair bar
                .Crosshairs.VerticalVisible = False
            End If
            '*** Always "refresh" after an action is complete
            .Refresh()
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' This handler works the same way as the vertical one, but for the horizontal crosshair line.
    ''' </summary>
    Private Sub chkHorzVisible_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkHorzVisible.MouseUp
        On Error GoTo ErrorHandler

        With XyChartNETCtl1
            If chkHorzVisible.CheckState = System.Windows.Forms.CheckState.Checked Then
                '*** Show Horizontal crosshair bar
                .Crosshairs.HorizontalVisible = True
            Else
                '*** Hide Horizontal crosshair bar
                .Crosshairs.HorizontalVisible = False
            End If
            '*** Always "refresh" after an action is complete
            .Refresh()
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub chkProfileValuesInLegend_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkProfileValuesInLegend.MouseUp
        On Error GoTo ErrorHandler

        With XyChartNETCtl1
            ' This handler mirrors the YCoordInLegend setting made in Display203, so unchecking
            ' the box stops the crosshair's Y coordinate being shown in the legend.
            If chkProfileValuesInLegend.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Crosshairs.YCoordInLegend = True
            Else
                .Crosshairs.YCoordInLegend = False
            End If

            '*** Always "refresh" after an action is complete
            .Refresh()
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

End Class
