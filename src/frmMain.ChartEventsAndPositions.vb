' Handles the chart control's events for a sample-viewer form. Zoom events adjust the large-data
' sample step and the precision of date-time X labels. Plot mouse events snap crosshairs to data,
' draw new two-point line profiles, drag existing data points and drive data-point hover tooltips.
' Legend events toggle line width and show legend tooltips, and a list box with four radio buttons
' moves the title, toolbar, legend and scales. Mouse-down, mouse-move and mouse-up share the flags
' bDrawingLine and bMovingPoint and the grabbed point's profile and row, so a gesture begins on
' down, updates on move and ends on up. GetXY converts pixel positions to data values for the hit
' tests.
Option Strict Off
Option Explicit On

Imports XYChartNet
Imports System.Math
Imports System.Drawing
Imports System.Runtime.InteropServices

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Treeview Node Constants
    Private Const cTV_CHILD4_NODE_USER_INTERACTION_IDX As Integer = 124


    ''' <summary>
    ''' Every handler here follows one pattern: on a runtime error it calls ErrorHandler and then
    ''' Resume Next continues with the statement after the one that failed, so one bad step does not
    ''' abort the rest of the handler.
    ''' </summary>
    Private Sub XyChartNETCtl1_ZoomInComplete() Handles XyChartNETCtl1.ZoomInComplete
        On Error GoTo ErrorHandler
        ' After any zoom the visible X span changes, so the date-time label format is rechecked to
        ' add or drop millisecond digits.
        SetXScaleDateTimeFormat()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    Private Sub XyChartNETCtl1_ZoomOutAllComplete() Handles XyChartNETCtl1.ZoomOutAllComplete
        On Error GoTo ErrorHandler
        SetXScaleDateTimeFormat()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    Private Sub XyChartNETCtl1_ZoomOutComplete() Handles XyChartNETCtl1.ZoomOutComplete
        On Error GoTo ErrorHandler
        SetXScaleDateTimeFormat()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Zooming all the way out restores the sample step chosen in the combo box, but only for the
    ''' large-data sample. Other samples leave SampleStep alone.
    ''' </summary>
    Private Sub XyChartNETCtl1_ZoomOutAllSelected() Handles XyChartNETCtl1.ZoomOutAllSelected
        On Error GoTo ErrorHandler

        Select Case SampleChart
            Case cTV_CHILD1_NODE_LARGEDATA_IDX
                ' Non-numeric combo text leaves SampleStep unchanged. CInt rounds fractional text,
                ' so "2.5" becomes 2 under banker's rounding.
                If IsNumeric(cbSampleStep.Text) Then XyChartNETCtl1.Profile(0).SampleStep = CInt(cbSampleStep.Text)
        End Select

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' One handler serves both partial zoom directions, because in either case the decision between
    ''' full detail and the combo step depends only on the new visible span.
    ''' </summary>
    Private Sub XyChartNETCtl1_ZoomInSelected_ZoomOutSelected() Handles XyChartNETCtl1.ZoomInSelected, XyChartNETCtl1.ZoomOutSelected
        On Error GoTo ErrorHandler

        SetSampleStep()
        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub cbSampleStep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSampleStep.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' While bInitSampleStep is set, changes to the combo are ignored, so the chart is
        ' untouched when the combo changes under that flag.
        If bInitSampleStep Then Exit Sub

        Select Case SampleChart
            Case cTV_CHILD1_NODE_LARGEDATA_IDX
                With XyChartNETCtl1
                    If IsNumeric(cbSampleStep.Text) Then .Profile(0).SampleStep = CInt(cbSampleStep.Text)
                    ' The step is applied before Display101 is called with False, so that call
                    ' runs with the new step already in place.
                    Display101(False)
                End With
        End Select

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    
    ''' <summary>
    ''' Picks the sample step for the large-data sample from the current zoom level. Example: full X
    ''' range 0 to 1000 zoomed to 100 to 250 gives a span of 150, which is at most 200, so every
    ''' point is drawn. At 100 to 400 (span 300) the combo value is used instead.
    ''' </summary>
    Private Sub SetSampleStep()
        On Error GoTo ErrorHandler

        Select Case SampleChart
            Case cTV_CHILD1_NODE_LARGEDATA_IDX
                With XyChartNETCtl1
                    ' Zoomed to 20% of the full X range or less, every point is drawn.
                    If .MaxXValue(0) - .MinXValue(0) <= 0.2 * (.AbsMaxXValue(0) - .AbsMinXValue(0)) Then
                        .Profile(0).SampleStep = 1
                    ElseIf IsNumeric(cbSampleStep.Text) Then
                        .Profile(0).SampleStep = CInt(cbSampleStep.Text)
                    End If
                End With
        End Select

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Switches X axis 0 labels between second and millisecond precision by editing the ":ss" part
    ''' of the existing date-time pattern. Nothing is done unless the axis is formatted as DateTime.
    ''' </summary>
    Private Sub SetXScaleDateTimeFormat()
        On Error GoTo ErrorHandler

        Dim strFormat As String

        With XyChartNETCtl1
            If .XAxis(0).Scale.FormatStyle = XYChartNETCtl.FormatStyles.DateTime Then
                strFormat = .XAxis(0).Scale.DateTimeFormat
                ' When the visible X span is at or below this threshold, the format gains ".fff".
                ' Example: "HH:mm:ss" becomes "HH:mm:ss.fff".
                If .MaxXValue(0) - .MinXValue(0) <= 0.00011574074074074073 Then
                    ' The InStr check stops repeated zoom-ins from appending ".fff" a second time.
                    If InStr(strFormat, ".fff") = 0 Then
                        strFormat = Replace(strFormat, ":ss", ":ss.fff")
                        .XAxis(0).Scale.DateTimeFormat = strFormat
                    End If
                Else
                    ' Above the threshold, any ".fff" after ":ss" is stripped. A pattern without
                    ' it passes through Replace unchanged.
                    strFormat = Replace(strFormat, ":ss.fff", ":ss")
                    .XAxis(0).Scale.DateTimeFormat = strFormat
                End If
                ' The chart is redrawn whenever the axis is DateTime, even if the pattern did not
                ' change.
                .Redraw()
            End If
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Hit-tests a pixel position against every profile's samples. It returns True with the
    ''' sample's X and Y on the first sample found inside a box about five pixels around the cursor,
    ''' scanning profiles in order and rows within each. The result is the first match, not the
    ''' closest one.
    ''' </summary>
    Private Function GetNearestDataPoint(ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer, ByRef Profile As Integer, ByRef XValue As Double, ByRef YValue As Double) As Boolean
        On Error GoTo ErrorHandler

        Dim lRow As Long
        Dim Data(,) As Double
        Data = New Double(0, 1) {}

        Dim dXMin As Double
        Dim dXMax As Double
        Dim dYMin As Double
        Dim dYMax As Double
        Dim bFound As Boolean

        Dim lXPad As Integer
        Dim lYPad As Integer

        'get the x,y range based on actual x,y coordinate
        lXPad = 5
        lYPad = 5
        ' Screen Y grows downward, so the lower pixel (yPos + 5) gives the smaller data Y. The two
        ' corners therefore give the minimum and maximum of the search box in data units.
        GetXY(Index, xPos - lXPad, yPos + lYPad, dXMin, dYMin)
        GetXY(Index, xPos + lXPad, yPos - lYPad, dXMax, dYMax)

        With XyChartNETCtl1
            ' The incoming Profile value is not used; the loop counter returns the profile of the hit.
            For Profile = 0 To .NumProfiles - 1
                Data = New Double(.Profile(Profile).NumSamples - 1, 1) {}
                Data = .ProfileData(Profile)
                ' Both loops leave through Exit For right after a match, so Data still holds the
                ' matching profile's samples and lRow the matching row when the values are read
                ' below.
                For lRow = 0 To .Profile(Profile).NumSamples - 1
                    If Data(lRow, 0) >= dXMin And Data(lRow, 0) <= dXMax Then
                        If Data(lRow, 1) >= dYMin And Data(lRow, 1) <= dYMax Then
                            bFound = True
                            Exit For
                        End If
                    End If
                Next
                If bFound Then Exit For
            Next
        End With

        ' XValue and YValue are written only on a hit. On a miss they keep whatever the caller
        ' passed in.
        If bFound Then
            XValue = Data(lRow, 0)
            YValue = Data(lRow, 1)
        End If

        GetNearestDataPoint = bFound
        Exit Function
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Function

    ''' <summary>
    ''' Converts a plot pixel to data coordinates by linear interpolation across the plot area,
    ''' using the logarithm of the bounds for log axes. Example, linear: Left 50, Width 400, X range
    ''' 0 to 100, xPos 250 gives (200 / 400) * 100 = 50. Log: X range 1 to 1000 at the same pixel
    ''' gives 10 ^ (0.5 * 3) ≈ 31.6.
    ''' </summary>
    Private Sub GetXY(ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer, ByRef dXValue As Double, ByRef dYValue As Double)
        On Error GoTo ErrorHandler

        Dim iXAxis As Integer
        Dim iYAxis As Integer
        Dim iYStack As Integer

        With XyChartNETCtl1
            iXAxis = 0
            ' With Y stacking, each stack has its own Y axis and its own area, so Index picks both
            ' of them. Without stacking, everything maps to Y axis 0 and stack 0.
            If .YStacking Then
                iYAxis = Index
                iYStack = iYAxis
            Else
                iYAxis = 0
                iYStack = 0
            End If

            If .XAxis(iXAxis).Scale.ScaleType = XYChartNETCtl.ScaleTypes.Linear Then
                ' The X position is always measured against stack 0's Left and Width, because
                ' stacks share the same horizontal extent and X axis 0.
                dXValue = ((xPos - .YStack(0).Left) / .YStack(0).Width) * (.MaxXValue(iXAxis) - .MinXValue(iXAxis)) + .MinXValue(iXAxis)
            Else
                dXValue = 10 ^ (((xPos - .YStack(0).Left) / .YStack(0).Width) * (Log10(.MaxXValue(iXAxis)) - Log10(.MinXValue(iXAxis))) + Log10(.MinXValue(iXAxis)))
            End If

            If .YAxis(iYAxis).Scale.ScaleType = XYChartNETCtl.ScaleTypes.Linear Then
                ' Y is measured down from the top, so it is subtracted from the maximum. Example:
                ' Top 20, Height 200, Y range 0 to 10, yPos 70 gives 10 - (50 / 200) * 10 = 7.5.
                dYValue = .MaxYValue(iYAxis) - ((yPos - .YStack(iYStack).Top) / .YStack(iYStack).Height) * (.MaxYValue(iYAxis) - .MinYValue(iYAxis))
            Else
                dYValue = 10 ^ (Log10(.MaxYValue(iYAxis)) - ((yPos - .YStack(iYStack).Top) / .YStack(iYStack).Height) * (Log10(.MaxYValue(iYAxis)) - Log10(.MinYValue(iYAxis))))
            End If
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    
    ''' <summary>
    ''' Starts one of several mouse gestures. A right click with the crosshairs button pressed snaps
    ''' the crosshairs to data. Otherwise, with no toolbar mode active and crosshairs not selected,
    ''' it either begins drawing a new line or grabs an existing data point. Mouse-move and mouse-up
    ''' finish these gestures through the shared flags set here.
    ''' </summary>
    Private Sub XyChartNETCtl1_PlotMouseDown(ByVal Button As System.Windows.Forms.MouseButtons, ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.PlotMouseDown
        On Error GoTo ErrorHandler

        Dim lRow As Integer
        Dim lProfile As Integer
        Dim Data(,) As Double
        Data = New Double(0, 1) {}

        Dim dXMin As Double
        Dim dXMax As Double
        Dim dYMin As Double
        Dim dYMax As Double

        Dim lXPad As Integer
        Dim lYPad As Integer

        With XyChartNETCtl1
            ' Right-click snapping takes priority over the drawing and moving modes. The profile
            ' values are refreshed so the list matches the new crosshair position.
            If Button = Windows.Forms.MouseButtons.Right And .Toolbar.Buttons.CrosshairsPressed = True Then
                modXYChart.PositionCrosshairsAtNearestDataPoint(Index, xPos, yPos, XyChartNETCtl1)
                UpdateProfileValues()
            Else
                If .Toolbar.Buttons.CrosshairsPressed = False And .Toolbar.Buttons.ZoomInOutPressed = False And .Toolbar.Buttons.PanPressed = False Then
                    If CrosshairsSelected = False Then

                        If bDrawLineEnabled = True Then
                            ' Each drawn line becomes a new profile with exactly two samples: row
                            ' 0 is the press point and row 1 follows the mouse until release.
                            .NumProfiles = .NumProfiles + 1
                            lProfile = .NumProfiles - 1
                            With .Profile(lProfile)
                                .YScale = 0
                                .NumSamples = 2
                                .LineOption = XYChartNETCtl.LineOptions.On
                                .LineWidth = XYChartNETCtl.WidthOptions.Medium
                                .LineStyle = XYChartNETCtl.StyleOptions.Solid
                                .MarkerOption = XYChartNETCtl.LineOptions.Off
                                ' Each RGB channel is a random value from 0 to 255, so successive
                                ' lines usually differ in color.
                                .LineColor = ColorTranslator.FromOle(RGB(CInt(255 * Rnd()), CInt(255 * Rnd()), CInt(255 * Rnd())))
                                .Label = "Line " & CStr(lProfile)
                            End With

                            ' Profile p keeps X in data column p * 2 and Y in column p * 2 + 1.
                            ' Both rows start with X set to NULL_DATA_VALUE and Y set to 0 before
                            ' the press point is filled in.
                            For lRow = 0 To .Profile(lProfile).NumSamples - 1
                                .Row = lRow
                                .Column = lProfile * 2
                                .Data = NULL_DATA_VALUE
                                .Column = (lProfile * 2) + 1
                                .Data = 0
                            Next

                            .Row = 0
                            .Column = lProfile * 2
                            ' This conversion always uses stack 0, axis 0 and the linear formula,
                            ' whatever Index or the scale type may be.
                            .Data = ((xPos - .YStack(0).Left) / .YStack(0).Width) * (.MaxXValue(0) - .MinXValue(0)) + .MinXValue(0)
                            .Column = (lProfile * 2) + 1
                            .Data = .MaxYValue(0) - ((yPos - .YStack(0).Top) / .YStack(0).Height) * (.MaxYValue(0) - .MinYValue(0))
                            ' Setting bDrawingLine makes mouse-move stretch row 1 to the cursor
                            ' and mouse-up finish the line.
                            bDrawingLine = True

                        ElseIf bMovePointEnabled = True Then
                            'get the x,y range based on actual x,y coordinate
                            lXPad = 5
                            lYPad = 5
                            GetXY(Index, xPos - lXPad, yPos + lYPad, dXMin, dYMin)
                            GetXY(Index, xPos + lXPad, yPos - lYPad, dXMax, dYMax)
                            ' A value of -1 in both fields means nothing is grabbed. The loop
                            ' below replaces them with the profile and row under the cursor.
                            iMovingPointProfile = -1
                            lMovingPointRow = -1
                            'loop through all the data points in each profile, process out the user interaction profile, and see if the click point
                            'is within 5 pixels of the actual data point
                            For lProfile = 0 To .NumProfiles - 2
                                Data = New Double(.Profile(lProfile).NumSamples - 1, 1) {}
                                Data = .ProfileData(lProfile)
                                For lRow = 0 To .Profile(lProfile).NumSamples - 1
                                    If Data(lRow, 0) >= dXMin And Data(lRow, 0) <= dXMax Then
                                        If Data(lRow, 1) >= dYMin And Data(lRow, 1) <= dYMax Then
                                            iMovingPointProfile = lProfile
                                            lMovingPointRow = lRow
                                            Exit For
                                        End If
                                    End If
                                Next
                                If iMovingPointProfile >= 0 Then Exit For
                            Next
                            ' The last profile is the highlight marker. Its row 0 is placed on the
                            ' grabbed sample, and it is hidden when the click misses every point.
                            lProfile = .NumProfiles - 1
                            If iMovingPointProfile = -1 Then
                                .Profile(lProfile).Visible = False
                            Else
                                .Profile(lProfile).Visible = True
                                .Row = 0
                                .Column = lProfile * 2
                                ' Data still holds the grabbed profile's samples here, because
                                ' both search loops exited as soon as the match was found.
                                .Data = Data(lMovingPointRow, 0)
                                .Column = (lProfile * 2) + 1
                                .Data = Data(lMovingPointRow, 1)
                                .Redraw()
                                ' bMovingPoint makes mouse-move drag the grabbed sample and
                                ' mouse-up hide the marker.
                                bMovingPoint = True
                            End If
                        End If
                    End If
                End If
            End If
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Continues the gesture begun on mouse-down. It snaps crosshairs on a right drag, stretches a
    ''' line being drawn or drags a grabbed point. In move-point mode with nothing grabbed, it shows
    ''' the marker on the point under the cursor. Otherwise, in hover mode, it arms the data-point
    ''' tooltip timer.
    ''' </summary>
    Private Sub XyChartNETCtl1_PlotMouseMove(ByVal Button As System.Windows.Forms.MouseButtons, ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.PlotMouseMove
        On Error GoTo ErrorHandler

        Dim lProfile As Integer
        Dim dX As Double
        Dim dY As Double

        ' Tooltips are reset on every move, before any branch runs.
        ResetTooltips()

        With XyChartNETCtl1
            If Button = Windows.Forms.MouseButtons.Right And .Toolbar.Buttons.CrosshairsPressed = True Then
                modXYChart.PositionCrosshairsAtNearestDataPoint(Index, xPos, yPos, XyChartNETCtl1)
                UpdateProfileValues()
            Else
                If bDrawingLine Then
                    lProfile = .NumProfiles - 1
                    ' Only row 1 of the newest profile follows the cursor, so the line stretches
                    ' from the fixed press point to the mouse on each redraw.
                    .Row = 1
                    .Column = lProfile * 2
                    .Data = ((xPos - .YStack(0).Left) / .YStack(0).Width) * (.MaxXValue(0) - .MinXValue(0)) + .MinXValue(0)
                    .Column = (lProfile * 2) + 1
                    .Data = .MaxYValue(0) - ((yPos - .YStack(0).Top) / .YStack(0).Height) * (.MaxYValue(0) - .MinYValue(0))
                    .Redraw()

                ElseIf bMovePointEnabled = True Then
                    lProfile = .NumProfiles - 1
                    If bMovingPoint Then
                        ' Unlike line drawing, dragging uses GetXY, so it respects log scales and
                        ' the Y axis of a stacked chart.
                        GetXY(Index, xPos, yPos, dX, dY)
                        .Row = lMovingPointRow
                        .Column = (iMovingPointProfile * 2)
                        ' The grabbed sample and the marker's row 0 get the same value, so the
                        ' highlight moves together with the point.
                        .Data = dX
                        .Column = (iMovingPointProfile * 2) + 1
                        .Data = dY
                        .Row = 0
                        .Column = lProfile * 2
                        .Data = dX
                        .Column = (lProfile * 2) + 1
                        .Data = dY
                        .Redraw()

                    Else
                        If .Toolbar.Buttons.CrosshairsPressed = False And .Toolbar.Buttons.PanPressed = False And .Toolbar.Buttons.ZoomInOutPressed = False Then
                            ' Reset before the hit test. GetNearestDataPoint overwrites
                            ' iMovingPointProfile with the profile it reaches.
                            iMovingPointProfile = 0
                            lMovingPointRow = 0
                            ' Highlights the point under the cursor without grabbing it. A miss
                            ' hides the marker so no stale highlight is left.
                            If GetNearestDataPoint(Index, xPos, yPos, iMovingPointProfile, dX, dY) = True Then
                                .Profile(lProfile).Visible = True
                                .Row = 0
                                .Column = lProfile * 2
                                .Data = dX
                                .Column = (lProfile * 2) + 1
                                .Data = dY
                                .Redraw()
                            Else
                                .Profile(lProfile).Visible = False
                                .Redraw()
                            End If
                        End If

                    End If
                ElseIf bDataPointHover = True Then
                    If .Toolbar.Buttons.CrosshairsPressed = False And .Toolbar.Buttons.PanPressed = False And .Toolbar.Buttons.ZoomInOutPressed = False Then
                        iMouseXPos = xPos
                        ' The tooltip is placed 14 pixels below the cursor.
                        iMouseYPos = yPos + 14
                        If GetNearestDataPoint(Index, xPos, yPos, iMovingPointProfile, dX, dY) = True Then
                            tmrDataPointTooltip.Enabled = True
                            ' Hover values are captured only while the tooltip is hidden, so
                            ' values already on screen do not change as the mouse moves.
                            If txtTooltip.Visible = False Then
                                iDataPointHoverProfile = iMovingPointProfile
                                dDataPointHoverXValue = dX
                                dDataPointHoverYValue = dY
                            End If
                        Else
                            ' Leaving all points disables the timer.
                            tmrDataPointTooltip.Enabled = False
                        End If
                    End If
                End If
            End If
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Ends the current gesture. A drawn line is normalized so its left endpoint is stored first,
    ''' and a point drag hides the highlight marker. The sample values themselves are kept.
    ''' </summary>
    Private Sub XyChartNETCtl1_PlotMouseUp(ByVal Button As System.Windows.Forms.MouseButtons, ByVal Index As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.PlotMouseUp
        On Error GoTo ErrorHandler

        Dim lProfile As Integer
        Dim dX_1 As Double
        Dim dY_1 As Double
        Dim dX_2 As Double
        Dim dY_2 As Double

        If bDrawingLine = True Then
            bDrawingLine = False
            With XyChartNETCtl1
                lProfile = .NumProfiles - 1
                .Row = 0
                .Column = lProfile * 2
                dX_1 = .Data
                .Column = (lProfile * 2) + 1
                dY_1 = .Data
                .Row = 1
                .Column = lProfile * 2
                dX_2 = .Data
                .Column = (lProfile * 2) + 1
                dY_2 = .Data

                ' Swapping keeps row 0 as the smaller X. Example: a line drawn right to left from
                ' X 8 to X 3 is stored as row 0 = 3 and row 1 = 8, each with its own Y.
                If dX_1 > dX_2 Then
                    .Row = 0
                    .Column = lProfile * 2
                    .Data = dX_2
                    .Column = (lProfile * 2) + 1
                    .Data = dY_2
                    .Row = 1
                    .Column = lProfile * 2
                    .Data = dX_1
                    .Column = (lProfile * 2) + 1
                    .Data = dY_1

                    dX_2 = dX_1
                    dY_2 = dY_1
                End If
                .Redraw()

            End With
        ElseIf bMovingPoint = True Then
            bMovingPoint = False
            With XyChartNETCtl1
                ' Only the marker is hidden. The moved sample keeps the position it was dragged
                ' to.
                .Profile(.NumProfiles - 1).Visible = False
                .Redraw()
            End With
        End If

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' A left click on a legend entry toggles that profile's line width between iLastLineWidth and
    ''' a wider width capped at 5. Example: with iLastLineWidth 2, a click gives 4 and the next
    ''' click, seeing 4, restores 2. With iLastLineWidth 4, 4 + 2 exceeds 5, so the width becomes 5.
    ''' </summary>
    Private Sub XyChartNETCtl1_LegendClick(ByVal Button As System.Windows.Forms.MouseButtons, ByVal Profile As Integer, ByVal YScaleLabel As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.LegendClick
        On Error GoTo ErrorHandler

        ' Both line-style samples are excluded from width toggling.
        If SampleChart = cTV_CHILD1_NODE_LINES_IDX Or SampleChart = cTV_CHILD2_NODE_LINES_IDX Then Exit Sub

        ' Clicks with a negative Profile are ignored, since they do not refer to a profile entry.
        If Button = Windows.Forms.MouseButtons.Left And Profile >= 0 Then
            With XyChartNETCtl1
                If .Profile(Profile).LineWidth = iLastLineWidth Then
                    If .Profile(Profile).LineWidth + 2 <= 5 Then
                        .Profile(Profile).LineWidth = .Profile(Profile).LineWidth + 2
                    Else
                        .Profile(Profile).LineWidth = 5
                    End If
                Else
                    .Profile(Profile).LineWidth = iLastLineWidth
                End If
                .Refresh()
            End With
        End If

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' In the user-interaction sample, the first moves over the legend start tmrLegendTooltip. Once
    ''' bLegendTooltipTimerDone is set, later moves show the profile label. The tooltip position is
    ''' updated on every move.
    ''' </summary>
    Private Sub XyChartNETCtl1_LegendMouseMove(ByVal Button As System.Windows.Forms.MouseButtons, ByVal Profile As Integer, ByVal YScaleLabel As Integer, ByVal xPos As Integer, ByVal yPos As Integer) Handles XyChartNETCtl1.LegendMouseMove
        On Error GoTo ErrorHandler

        If SampleChart = cTV_CHILD4_NODE_USER_INTERACTION_IDX Then
            iMouseXPos = xPos
            iMouseYPos = yPos
            If bLegendTooltipTimerDone = True Then
                strTooltipText = "Tooltip: " & XyChartNETCtl1.Profile(Profile).Label
                ' Passes whether the label text differs from what txtTooltip already shows.
                DisplayTooltip(txtTooltip.Text <> strTooltipText)
            Else
                tmrLegendTooltip.Enabled = True
            End If
        End If

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Clearing CrosshairsSelected lets mouse-down begin line drawing and point moving again, and
    ''' the profile value list is hidden.
    ''' </summary>
    Private Sub XyChartNETCtl1_CrossHairsNotSelected() Handles XyChartNETCtl1.CrossHairsNotSelected
        On Error GoTo ErrorHandler

        CrosshairsSelected = False
        CrosshairsListView.Visible = False

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    Private Sub XyChartNETCtl1_CrossHairsSelected() Handles XyChartNETCtl1.CrossHairsSelected
        On Error GoTo ErrorHandler

        ' Setting CrosshairsSelected blocks drawing and point moving on mouse-down. The value list
        ' is filled at once.
        CrosshairsSelected = True
        UpdateProfileValues()

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    Private Sub XyChartNETCtl1_CrossHairsMove() Handles XyChartNETCtl1.CrossHairsMove
        On Error GoTo ErrorHandler
        UpdateProfileValues()
        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Toggling stacking also changes GetXY: with stacking, each Y stack index maps to its own Y
    ''' axis, and without it everything maps to axis 0.
    ''' </summary>
    Private Sub chkYStacking_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkYStacking.CheckedChanged
        On Error GoTo ErrorHandler

        With XyChartNETCtl1
            .YStacking = chkYStacking.Checked
            .Refresh()
        End With

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub LBObjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBObjects.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' Each list entry selects which object the radio buttons control, and for scales which
        ' axis index. The text explains the matching chart property.
        Select Case LBObjects.SelectedIndex
            Case cLB_TITLE
                SetListBoxRadioButtons(True, False, False, False, False, 0)
                lblLBDescription.Text = "Title can be repositioned by setting the Title Position property."
            Case cLB_TOOLBAR
                SetListBoxRadioButtons(False, True, False, False, False, 0)
                lblLBDescription.Text = "Toolbar can be repositioned by setting the Toolbar Dock property."
            Case cLB_LEGEND
                SetListBoxRadioButtons(False, False, True, False, False, 0)
                lblLBDescription.Text = "Legend can be repositioned by setting the Legend Position property."
            Case cLB_X0SCALE
                SetListBoxRadioButtons(False, False, False, True, False, 0)
                lblLBDescription.Text = "X-Axis scale can be repositioned by setting the XAxis(0).Scale Position property."
            Case cLB_X1SCALE
                SetListBoxRadioButtons(False, False, False, True, False, 1)
                lblLBDescription.Text = "X-Axis scale can be repositioned by setting the XAxis(1).Scale Position property."
            Case cLB_Y0SCALE
                SetListBoxRadioButtons(False, False, False, False, True, 0)
                lblLBDescription.Text = "Y-Axis scale can be repositioned by setting the YAxis(0).Scale Position property."
            Case cLB_Y1SCALE
                SetListBoxRadioButtons(False, False, False, False, True, 1)
                lblLBDescription.Text = "Y-Axis scale can be repositioned by setting the YAxis(1).Scale Position property."
            Case cLB_Y2SCALE
                SetListBoxRadioButtons(False, False, False, False, True, 2)
                lblLBDescription.Text = "Y-Axis scale can be repositioned by setting the YAxis(2).Scale Position property."
            Case cLB_Y3SCALE
                SetListBoxRadioButtons(False, False, False, False, True, 3)
                lblLBDescription.Text = "Y-Axis scale can be repositioned by setting the YAxis(3).Scale Position property."
            Case cLB_Y4SCALE
                SetListBoxRadioButtons(False, False, False, False, True, 4)
                lblLBDescription.Text = "Y-Axis scale can be repositioned by setting the YAxis(4).Scale Position property."
        End Select

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows only the radio buttons that are valid for the chosen object: all four for title and
    ''' toolbar, Left and Right for the legend and Y scales, and Top and Bottom for X scales. Then
    ''' it checks the one matching the current chart setting. The first True flag wins.
    ''' </summary>
    Private Sub SetListBoxRadioButtons(ByVal bTitle As Boolean, ByVal bToolbar As Boolean, ByVal bLegend As Boolean, ByVal bXScale As Boolean, ByVal bYScale As Boolean, ByVal iScaleIndex As Integer)
        On Error GoTo ErrorHandler

        If bTitle Then
            RBTop.Visible = True
            RBLeft.Visible = True
            RBRight.Visible = True
            RBBottom.Visible = True
            With XyChartNETCtl1
                ' All four are cleared before the current setting is checked. The Checked change
                ' makes that button's handler write the same position back to the chart and
                ' refresh it.
                RBTop.Checked = False
                RBLeft.Checked = False
                RBRight.Checked = False
                RBBottom.Checked = False
                Select Case .Title.Position
                    Case XyChartNETCtl.PositionOptions.Top
                        RBTop.Checked = True
                    Case XyChartNETCtl.PositionOptions.Left
                        RBLeft.Checked = True
                    Case XyChartNETCtl.PositionOptions.Right
                        RBRight.Checked = True
                    Case XyChartNETCtl.PositionOptions.Bottom
                        RBBottom.Checked = True
                End Select
            End With

        ElseIf bToolbar Then
            RBTop.Visible = True
            RBLeft.Visible = True
            RBRight.Visible = True
            RBBottom.Visible = True
            With XyChartNETCtl1
                RBTop.Checked = False
                RBLeft.Checked = False
                RBRight.Checked = False
                RBBottom.Checked = False
                Select Case .Toolbar.Dock
                    Case XyChartNETCtl.PositionOptions.Top
                        RBTop.Checked = True
                    Case XyChartNETCtl.PositionOptions.Left
                        RBLeft.Checked = True
                    Case XyChartNETCtl.PositionOptions.Right
                        RBRight.Checked = True
                    Case XyChartNETCtl.PositionOptions.Bottom
                        RBBottom.Checked = True
                End Select
            End With

        ElseIf bLegend Then
            RBTop.Visible = False
            RBLeft.Visible = True
            RBRight.Visible = True
            RBBottom.Visible = False
            With XyChartNETCtl1
                RBTop.Checked = False
                RBLeft.Checked = False
                RBRight.Checked = False
                RBBottom.Checked = False
                ' The legend has only left and right positions, so Top and Bottom stay hidden and
                ' unchecked.
                Select Case .Legend.Position
                    Case XyChartNETCtl.RLPositionOptions.Left
                        RBLeft.Checked = True
                    Case XyChartNETCtl.RLPositionOptions.Right
                        RBRight.Checked = True
                End Select
            End With

        ElseIf bXScale Then
            RBTop.Visible = True
            RBLeft.Visible = False
            RBRight.Visible = False
            RBBottom.Visible = True
            With XyChartNETCtl1
                RBTop.Checked = False
                RBLeft.Checked = False
                RBRight.Checked = False
                RBBottom.Checked = False
                Select Case .XAxis(iScaleIndex).Scale.Position
                    Case XyChartNETCtl.ScalePositionOptions.Top
                        RBTop.Checked = True
                    Case XyChartNETCtl.ScalePositionOptions.Bottom
                        RBBottom.Checked = True
                End Select
            End With

        ElseIf bYScale Then
            RBTop.Visible = False
            RBLeft.Visible = True
            RBRight.Visible = True
            RBBottom.Visible = False
            With XyChartNETCtl1
                RBTop.Checked = False
                RBLeft.Checked = False
                RBRight.Checked = False
                RBBottom.Checked = False
                Select Case .YAxis(iScaleIndex).Scale.Position
                    Case XyChartNETCtl.ScalePositionOptions.Right
                        RBRight.Checked = True
                    Case XyChartNETCtl.ScalePositionOptions.Left
                        RBLeft.Checked = True
                End Select
            End With
        End If

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Acts only when the button becomes checked, and applies Top to whatever LBObjects selects.
    ''' Legend and Y scales have no top position, so their cases do nothing. The chart is refreshed
    ''' in every case.
    ''' </summary>
    Private Sub RBTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBTop.CheckedChanged
        On Error GoTo ErrorHandler

        If RBTop.Checked Then
            With XyChartNETCtl1
                Select Case LBObjects.SelectedIndex
                    Case cLB_TITLE
                        .Title.Position = XyChartNETCtl.PositionOptions.Top
                    Case cLB_TOOLBAR
                        .Toolbar.Dock = XyChartNETCtl.PositionOptions.Top
                    Case cLB_LEGEND

                    Case cLB_X0SCALE
                        .XAxis(0).Scale.Position = XyChartNETCtl.ScalePositionOptions.Top
                    Case cLB_X1SCALE
                        .XAxis(1).Scale.Position = XyChartNETCtl.ScalePositionOptions.Top
                    Case cLB_Y0SCALE

                    Case cLB_Y1SCALE

                    Case cLB_Y2SCALE

                    Case cLB_Y3SCALE

                    Case cLB_Y4SCALE

                End Select
                .Refresh()
            End With
        End If

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Same pattern as the Top handler for Left. X scales have no left position, so their cases
    ''' leave the chart unchanged apart from the refresh.
    ''' </summary>
    Private Sub RBLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBLeft.CheckedChanged
        On Error GoTo ErrorHandler

        If RBLeft.Checked Then
            With XyChartNETCtl1
                Select Case LBObjects.SelectedIndex
                    Case cLB_TITLE
                        .Title.Position = XyChartNETCtl.PositionOptions.Left
                    Case cLB_TOOLBAR
                        .Toolbar.Dock = XyChartNETCtl.PositionOptions.Left
                    Case cLB_LEGEND
                        .Legend.Position = XyChartNETCtl.RLPositionOptions.Left
                    Case cLB_Y0SCALE
                        .YAxis(0).Scale.Position = XyChartNETCtl.ScalePositionOptions.Left
                    Case cLB_Y1SCALE
                        .YAxis(1).Scale.Position = XyChartNETCtl.ScalePositionOptions.Left
                    Case cLB_Y2SCALE
                        .YAxis(2).Scale.Position = XyChartNETCtl.ScalePositionOptions.Left
                    Case cLB_Y3SCALE
                        .YAxis(3).Scale.Position = XyChartNETCtl.ScalePositionOptions.Left
                    Case cLB_Y4SCALE
                        .YAxis(4).Scale.Position = XyChartNETCtl.ScalePositionOptions.Left
                    Case cLB_X0SCALE

                    Case cLB_X1SCALE

                End Select
                .Refresh()
            End With
        End If

        Exit Sub
ErrorHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

End Class
