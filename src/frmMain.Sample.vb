' Sets up each chart sample chosen from the form's tree view and builds the first of those
' samples. Sample first puts the form's controls and the chart control back into one common state.
' It then picks a display routine from the root node and sample indexes, and reads a data file
' into a form-level array the first time a sample needs it. After the display routine returns,
' Sample reads the line width it left on profile 0, colours the description text it wrote, resizes
' the form and updates the status bar. Display1 is one such routine: it builds a five-profile
' chart over four stacked Y areas and writes its own description text.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    '========================================================================================
    'Set up constants for tree view
    '========================================================================================
    Private Const cTV_CHILD1_NODE_BARS_IDX As Integer = 21     'Bars parent node
    ''' <summary>
    ''' Sample matches this base plus offsets 0 to 5, so Gradients indexes run from 31 to 36. Every
    ''' other group is used the same way. Bars runs 21 to 24, Scales 41 to 59, Crosshairs 71 to 72,
    ''' Trending 81 to 87, Interpolation 91 to 92 and Hatching 95 to 96.
    ''' </summary>
    Private Const cTV_CHILD1_NODE_GRADIENTS_IDX As Integer = 31 '(CHILD1) Gradients in parent node = Grouping in .frm file
    Private Const cTV_CHILD2_NODE_GRADIENTS_IDX As Integer = 32 '(CHILD2) Gradients in child node for some pages
    ''' <summary>
    ''' Scales cases go up to +18, which is index 59. Each group's Select sits under its own
    ''' RootNodeIdx case, so values only have to stay distinct within one group, not across groups.
    ''' </summary>
    Private Const cTV_CHILD1_NODE_SCALES_IDX As Integer = 41
    Private Const cTV_CHILD1_NODE_INTERPOLATION_IDX As Integer = 91
    Private Const cTV_CHILD1_NODE_CROSSHAIRS_IDX As Integer = 71
    Private Const cTV_CHILD1_NODE_TRENDING_IDX As Integer = 81
    ''' <summary>
    ''' Financial uses 161 and 162, User interaction 121 to 128 and Miscellaneous 201 to 203, each
    ''' as this kind of base plus an offset.
    ''' </summary>
    Private Const cTV_CHILD1_NODE_FINANCIAL_IDX As Integer = 161
    Private Const cTV_CHILD1_NODE_HATCHING_IDX As Integer = 95
    Private Const cTV_CHILD6_NODE_LANGUAGESANDUNICODE_IDX As Integer = 146
    Private Const cTV_CHILD1_NODE_LARGEDATA_IDX As Integer = 101
    Private Const cTV_CHILD1_NODE_USER_INTERACTION_IDX As Integer = 121
    Private Const cTV_CHILD1_NODE_MISCELLANEOUS_IDX As Integer = 201

    '========================================================================================
    'Set up constants for toolbar
    '========================================================================================
    Private Const TREND_TOOLBAR_LEFT As Integer = 300

    ''' <summary>
    ''' Dispatches on the tree position. RootNodeIdx selects the group and SampleIdx is matched
    ''' within it against the Tag constants, in most groups as a group base constant plus an offset
    ''' elsewhere. A combination with no matching case leaves the chart in the reset state set up
    ''' below.
    ''' </summary>
    Private Sub Sample(ByVal RootNodeIdx As Integer, ByVal SampleIdx As Integer)
        'Used when user selects different samples in tree control.  Must execute sample
        'code for each sample on this form.
        On Error GoTo ErrorHandler

        ' This is stored before any reset or dispatch. Because the handler resumes at the next
        ' statement, SampleChart holds the new index even if a later step fails.
        SampleChart = SampleIdx
        Call ResetTooltips()
        bDataPointHover = False
        bDisplayDataPoints = False
        tlpScrollbars.Visible = True
        bDrawLineEnabled = False
        bMovePointEnabled = False
        ' Both timers are stopped here and nothing else in Sample starts them. Any sample that
        ' needs a timer has to enable it inside its own display routine.
        Timer1.Enabled = False
        Timer2.Enabled = False
        ' The update-time controls and the scrollbar panel are shown by default here, and each
        ' display routine may hide them again.
        lblUpdateTime.Visible = True
        cbTrendUpdateTime.Visible = True
        lblUpdateTimeUnits.Visible = True
        PnlPositions.Visible = False
        ToolBar1.Visible = False
        chkCopyDataToClipboard.Checked = False
        chkSaveImageToClipboard.Checked = False
        btnSwapScales.Visible = False
        tlpSampleStep.Visible = False

        ' These assignments come after RestoreDefaults, so every sample starts with one X scale,
        ' one unstacked Y scale, the toolbar in the form's colour, no X label and an empty,
        ' disabled event log.
        With XyChartNETCtl1
            .RestoreDefaults()
            .NumYScales = 1
            .NumXScales = 1
            .YStacking = False
            .get_YStack(0).NumYScales = 1
            .Toolbar.BackColor = MyBase.BackColor
            .get_XAxis(0).Scale.Label = ""
            .LogEvent.Clear()
            .LogEvent.Enable = False
            .LogEvent.DisplayErrorMsg = False
        End With

        ' The outer Select picks the tree group and the inner Select picks the sample within it.
        ' When no inner case matches, only the reset above and the closing steps below run.
        Select Case RootNodeIdx
            Case cTV_NODE_INTRODUCTION_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_INTRODUCTION_IDX : Call Display1()
                    Case cTV_CHILD2_NODE_INTRODUCTION_IDX
                        ' The flag makes each file load once per form lifetime, and later visits
                        ' reuse the array already filled. If an error from the load reaches this
                        ' procedure's handler, Resume Next carries on to the flag assignment, so
                        ' the load is not tried again.
                        If (bData002 = False) Then
                            ' The same file is loaded at USER_INTERACTION+3 with the same
                            ' arguments, and whichever sample opens first fills Data002 for both.
                            Call GetDataFromFile(Data002, "002.txt", _
                                                 146, 6)
                            bData002 = True
                        End If
                        Call Display2()
                    Case cTV_CHILD3_NODE_INTRODUCTION_IDX
                        If (bData003 = False) Then
                            Call GetDataFromFile(Data003, "003.txt", _
                                                   73, 100)
                            bData003 = True
                        End If
                        Call Display3()
                    Case cTV_CHILD4_NODE_INTRODUCTION_IDX
                        ' Data066 is also loaded at SCALES+5 and USER_INTERACTION+2 with the same
                        ' arguments. Whichever of the three samples runs first fills it for the
                        ' other two.
                        If (bData066 = False) Then
                            Call GetDataFromFile(Data066, "066.txt", _
                                                  600, 10)
                            bData066 = True
                        End If
                        Call Display4()
                    ' Calls the same routine as USER_INTERACTION+6, so both nodes show the Use
                    ' Your Own Toolbar sample.
                    Case cTV_CHILD5_NODE_INTRODUCTION_IDX : Call Display127()
                End Select
            Case cTV_NODE_LINES_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_LINES_IDX
                        If (bData011 = False) Then
                            Call GetDataFromFile(Data011, "011.txt", _
                                                   31, 10)
                            bData011 = True
                        End If
                        Call Display11()
                    Case cTV_CHILD2_NODE_LINES_IDX
                        If (bData012 = False) Then
                            Call GetDataFromFile(Data012, "012.txt", _
                                                   31, 10)
                            bData012 = True
                        End If
                        Call Display12()
                    Case cTV_CHILD3_NODE_LINES_IDX
                        If (bData013 = False) Then
                            Call GetDataFromFile(Data013, "013.txt", _
                                                  64, 8)
                            bData013 = True
                        End If
                        Call Display13()
                    Case cTV_CHILD4_NODE_LINES_IDX
                        If (bData014 = False) Then
                            Call GetDataFromFile(Data014, "014.txt", 11, 10)
                            bData014 = True
                        End If
                        Call Display14()
                    ' Display15, like Display17 below, is called without any file load here.
                    Case cTV_CHILD5_NODE_LINES_IDX : Call Display15()
                    Case cTV_CHILD6_NODE_LINES_IDX
                        If (bData016 = False) Then
                            Call GetDataFromFile(Data016, "016.txt", _
                                                  1, 16000)
                            bData016 = True
                        End If
                        Call Display16()
                    Case cTV_CHILD7_NODE_LINES_IDX : Call Display17()
                End Select
            Case cTV_NODE_BARS_IDX
                Select Case SampleIdx
                    ' Each Bars node maps one-to-one to a display routine: index 21 calls
                    ' Display21 and index 24 calls Display24.
                    Case cTV_CHILD1_NODE_BARS_IDX + 0 : Call Display21()
                    Case cTV_CHILD1_NODE_BARS_IDX + 1 : Call Display22()
                    Case cTV_CHILD1_NODE_BARS_IDX + 2 : Call Display23()
                    Case cTV_CHILD1_NODE_BARS_IDX + 3 : Call Display24()
                End Select
            Case cTV_NODE_GRADIENTS_IDX
                Select Case SampleIdx
                    ' All six Gradients nodes share Display31 and differ only in its argument. The
                    ' first two nodes swap values: index 31 passes 1 and index 32 passes 0.
                    ' Indexes 33 to 36 pass the same number as their offset.
                    Case cTV_CHILD1_NODE_GRADIENTS_IDX + 0 : Call Display31(1)
                    Case cTV_CHILD1_NODE_GRADIENTS_IDX + 1 : Call Display31(0)
                    Case cTV_CHILD1_NODE_GRADIENTS_IDX + 2 : Call Display31(2)
                    Case cTV_CHILD1_NODE_GRADIENTS_IDX + 3 : Call Display31(3)
                    Case cTV_CHILD1_NODE_GRADIENTS_IDX + 4 : Call Display31(4)
                    Case cTV_CHILD1_NODE_GRADIENTS_IDX + 5 : Call Display31(5)
                End Select
            Case cTV_NODE_CROSSHAIRS_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_CROSSHAIRS_IDX + 0
                        ' Data041 is also loaded with the same arguments at SCALES+18 for
                        ' Display79. Either sample may be the one that reads the file.
                        If (bData041 = False) Then
                            Call GetDataFromFile(Data041, "041.txt", _
                                                  112, 8)
                            bData041 = True
                        End If
                        Call Display41()
                    Case cTV_CHILD1_NODE_CROSSHAIRS_IDX + 1
                        If (bData042 = False) Then
                            Call GetDataFromFile(Data042, "042.txt", _
                                                  112, 16)
                            bData042 = True
                        End If
                        Call Display42()
                End Select
            Case cTV_NODE_SCALES_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_SCALES_IDX + 0
                        If (bData061 = False) Then
                            Call GetDataFromFile(Data061, "061.txt", _
                                                  73, 8)
                            bData061 = True
                        End If
                        Call Display61()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 1
                        If (bData062 = False) Then
                            Call GetDataFromFile(Data062, "062.txt", _
                                                   73, 8)
                            bData062 = True
                        End If
                        Call Display62()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 2
                        If (bData063 = False) Then
                            Call GetDataFromFile(Data063, "063.txt", _
                                                   32, 6)
                            bData063 = True
                        End If
                        Call Display63()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 3
                        If (bData064 = False) Then
                            Call GetDataFromFile(Data064, "064.txt", _
                                                  600, 6)
                            bData064 = True
                        End If
                        Call Display64()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 4
                        ' SCALES+3 and SCALES+4 share Data064 and its flag, so Display64 and
                        ' Display65 draw from the same loaded array.
                        If (bData064 = False) Then
                            Call GetDataFromFile(Data064, "064.txt", _
                                                  600, 6)
                            bData064 = True
                        End If
                        Call Display65()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 5
                        If (bData066 = False) Then
                            Call GetDataFromFile(Data066, "066.txt", _
                                                  600, 10)
                            bData066 = True
                        End If
                        Call Display66()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 6 : Call Display67()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 7
                        ' Data068 is shared in the same way with USER_INTERACTION+7 and
                        ' Display128.
                        If (bData068 = False) Then
                            Call GetDataFromFile(Data068, "068.txt", _
                                                  288, 2)
                            bData068 = True
                        End If
                        Call Display68()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 8
                        If (bData069 = False) Then
                            Call GetDataFromFile(Data069, "069.txt", _
                                                  12, 4)
                            bData069 = True
                        End If
                        Call Display69()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 9 : Call Display70()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 10 : Call Display71()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 11 : Call Display72()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 12 : Call Display73()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 13 : Call Display74()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 14 : Call Display75()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 15
                        If (bData076 = False) Then
                            Call GetDataFromFile(Data076, "076.txt", _
                                                  31, 6)
                            bData076 = True
                        End If
                        Call Display76()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 16
                        If (bData077 = False) Then
                            Call GetDataFromFile(Data077, "077.txt", _
                                                  300, 8)
                            bData077 = True
                        End If
                        Call Display77()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 17 : Call Display78()
                    Case cTV_CHILD1_NODE_SCALES_IDX + 18
                        ' This Scales sample reuses the crosshairs data array rather than loading
                        ' its own file.
                        If (bData041 = False) Then
                            Call GetDataFromFile(Data041, "041.txt", _
                                                  112, 8)
                            bData041 = True
                        End If
                        Call Display79()
                End Select
            Case cTV_NODE_INTERPOLATION_IDX
                Select Case SampleIdx
                    ' Interpolation, Financial and Hatching samples need no file here; each calls
                    ' its display routine directly.
                    Case cTV_CHILD1_NODE_INTERPOLATION_IDX + 0 : Call Display91()
                    Case cTV_CHILD1_NODE_INTERPOLATION_IDX + 1 : Call Display92()
                End Select
            Case cTV_NODE_TRENDING_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_TRENDING_IDX + 0
                        Call Display81()
                    Case cTV_CHILD1_NODE_TRENDING_IDX + 1
                        Call Display82()
                    Case cTV_CHILD1_NODE_TRENDING_IDX + 2
                        If (bData083 = False) Then
                            Call GetDataFromFile(Data083, "083.txt", _
                                                  61, 8)
                            bData083 = True
                        End If
                        Call Display83()
                    Case cTV_CHILD1_NODE_TRENDING_IDX + 3
                        If (bData084 = False) Then
                            ' This call passes far larger arguments than the other loads. It runs
                            ' only on the first visit to TRENDING+3 because of the flag.
                            Call GetDataFromFile(Data084, "084.txt", _
                                                  5000, 16)
                            bData084 = True
                        End If
                        Call Display84()
                    Case cTV_CHILD1_NODE_TRENDING_IDX + 4
                        Call Display85()
                    Case cTV_CHILD1_NODE_TRENDING_IDX + 5
                        Call Display86()
                    Case cTV_CHILD1_NODE_TRENDING_IDX + 6
                        Call Display87()
                End Select
            Case cTV_NODE_FINANCIAL_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_FINANCIAL_IDX + 0 : Call Display161()
                    Case cTV_CHILD1_NODE_FINANCIAL_IDX + 1 : Call Display162()
                End Select
            Case cTV_NODE_HATCHING_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_HATCHING_IDX + 0 : Call Display95()
                    Case cTV_CHILD1_NODE_HATCHING_IDX + 1 : Call Display96()
                End Select
            Case cTV_NODE_LANGUAGESANDUNICODE_IDX
                ' This group has no inner Select. Every SampleIdx under this root goes straight to
                ' Display141To147, which has to do its own matching.
                Call Display141To147(SampleIdx)
            Case cTV_NODE_LARGEDATA_IDX
                Select Case SampleIdx
                    ' Only one Large data node is matched, and it passes True to Display101.
                    Case cTV_CHILD1_NODE_LARGEDATA_IDX : Call Display101(True)
                End Select
            Case cTV_NODE_USER_INTERACTION_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 0 : Call Display121()
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 1 : Call Display122()
                    ' This repeats the Data066 load used by the Introduction and Scales samples,
                    ' with the same arguments.
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 2
                        If (bData066 = False) Then
                            Call GetDataFromFile(Data066, "066.txt", _
                                                  600, 10)
                            bData066 = True
                        End If
                        Call Display123()
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 3
                        If (bData002 = False) Then
                            Call GetDataFromFile(Data002, "002.txt", _
                                                   146, 6)
                            bData002 = True
                        End If
                        Call Display124()
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 4 : Call Display125()
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 5 : Call Display126()
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 6 : Call Display127()
                    Case cTV_CHILD1_NODE_USER_INTERACTION_IDX + 7
                        If (bData068 = False) Then
                            Call GetDataFromFile(Data068, "068.txt", _
                                                  288, 2)
                            bData068 = True
                        End If
                        Call Display128()
                End Select
            Case cTV_NODE_MISCELLANEOUS_IDX
                Select Case SampleIdx
                    Case cTV_CHILD1_NODE_MISCELLANEOUS_IDX + 0 : Call Display201()
                    Case cTV_CHILD1_NODE_MISCELLANEOUS_IDX + 1 : Call Display202()
                    Case cTV_CHILD1_NODE_MISCELLANEOUS_IDX + 2 : Call Display203()
                End Select
        End Select

        ' This is read after dispatch, so it reflects the width the chosen sample gave profile 0
        ' (Thick for Display1). When no case matched, it is whatever RestoreDefaults left on
        ' profile 0.
        iLastLineWidth = CInt(XyChartNETCtl1.get_Profile(0).LineWidth)

        ' This has to run after dispatch because each display routine writes txtDescription.Text.
        ' The whole text is selected and coloured blue, then the selection start goes back to the
        ' first character.
        With txtDescription
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
            .SelectionColor = System.Drawing.Color.Blue
            .SelectionStart = 0
        End With

        ' The form is resized last so the layout accounts for the panels and toolbars that the
        ' reset and the sample just showed or hid.
        Call Resize_Form()

        ' The status bar text is built as the parent node text, a dash and the selected node text.
        ' This needs a selected node that has a parent. If either is missing, the access raises an
        ' error, the handler runs, and Resume Next continues to Exit Sub.
        txtStatusBarLabel.Text = TreeView.SelectedNode.Parent.Text & " - " & TreeView.SelectedNode.Text
        ' Exit Sub keeps normal flow from falling into the handler block.
        Exit Sub

ErrorHandler:
        ' Errors anywhere in this procedure are reported through the form's ErrorHandler routine.
        ' Resume Next then continues with the statement after the failing one, so one failed
        ' setting does not stop the rest of the setup.
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    ''' <summary>
    ''' Builds the profile-types sample: five profiles over four Y scales, each scale in its own
    ''' stack, with data filled from inline formulas and fixed tables.
    ''' </summary>
    Private Sub Display1()
        'Show multiple y-axes and profiles
        'NOTE: Access to the control is made inside a With statement in most 
        '      instances for VB6 to speed execution of VBA code.  The control
        '      can also be referenced directly via XyChartNETCtl1.
        On Error GoTo ErrorHandler

        Dim DataArr As Double(,)
        Dim i As Integer

        'Set up the scrollbar controls on the form.  This step must be performed before
        'changes to the properties in the next With/EndWith block which are dependent
        'on their values.  For example, changing the number of samples automatically
        'adjusts the VisibleSamples value.  This moves the thumb tracker in the Horizontal
        'Scrollbar and gives it the impression that it moved.  But this is only an impression
        'from the user perspective.  From within the control, the scrollbar object actually
        'remains the same, permanently fixed to the top left corner of the chart panel.  This 
        'way, the user is always able to reset the zoom factor by clicking on the scrollbar and
        'then dragging the thumb tracker back to the left.  This action simply adjusts the VisibleSamples
        'element of the chart canvas rectangle internally without affecting the VisiblePixels element 
        '(left corner position), otherwise it would not allow the user to reset the zoom factor by
        'dragging the thumb back to the left if you think about it.
        Call DisableTrendPanel()
        ' Profile value display is turned off and the scrollbar panel is shown again, whatever the
        ' previous sample left.
        Me.DisplayProfileValues = False
        Me.tlpScrollbars.Visible = True

        With XyChartNETCtl1
            ' Each profile's YScale below must be less than NumYScales. Profiles 0 and 1 share
            ' scale 0, and profiles 2, 3 and 4 take scales 1, 2 and 3.
            .NumProfiles = 5
            .NumYScales = 4
            .NumXScales = 1

            ' The four stacks are each given 25 percent, so together they fill the whole height.
            .YStacking = True
            .NumYStacks = 4
            .get_YStack(0).HeightPercentage = 25
            .get_YStack(1).HeightPercentage = 25
            .get_YStack(2).HeightPercentage = 25
            .get_YStack(3).HeightPercentage = 25
            .ZoomWindowColor = System.Drawing.Color.Yellow

            With .Gradient
                .GradientOption = XYChartNET.XYChartNETCtl.GradientOptions.Radial
                .StartColor = System.Drawing.Color.FromArgb(215, 224, 238) '&HEEE0D7
                .EndColor = System.Drawing.Color.SkyBlue
                .Orientation = XYChartNET.XYChartNETCtl.OrientationOptions.Vertical
            End With

            .Plot.Transparent = True
            .Plot.Border.LineOption = XYChartNET.XYChartNETCtl.LineOptions.Off

            .Toolbar.Visible = True
            ' This line reads StartColor, so it must stay after the Gradient block. It overrides
            ' the form colour Sample gave the toolbar, letting the toolbar match the gradient.
            .Toolbar.BackColor = .Gradient.StartColor
            .Toolbar.Dock = XYChartNET.XYChartNETCtl.PositionOptions.Top

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                ' Only the vertical crosshair is shown, with its Y coordinate reported in the
                ' legend rather than as a horizontal line.
                .YCoordInLegend = True
                .Color = System.Drawing.Color.Firebrick
                .Width = XYChartNET.XYChartNETCtl.WidthOptions.Thick
                .CoordsBackcolor = System.Drawing.Color.Yellow
                .HorizontalVisible = False
                .VerticalVisible = True
            End With

            'X Grids
            With .get_XAxis(0).Grid
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineColor = System.Drawing.Color.Green
            End With

            'Y Grids
            With .get_YAxis(0).Grid
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineColor = System.Drawing.Color.Green
            End With

            With .get_YAxis(1).Grid
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineColor = System.Drawing.Color.Green
            End With

            With .get_YAxis(2).Grid
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineColor = System.Drawing.Color.Green
            End With

            With .get_YAxis(3).Grid
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineColor = System.Drawing.Color.Green
            End With

            'X Scales
            With .get_XAxis(0).Scale
                .LabelColor = System.Drawing.Color.Black
                .TicksColor = System.Drawing.Color.Black
            End With

            'Y Scales
            With .get_YAxis(0).Scale
                .Visible = True
                .LabelColor = System.Drawing.Color.Black
                .TicksColor = System.Drawing.Color.Black
            End With

            With .get_YAxis(1).Scale
                .Visible = True
                .LabelColor = System.Drawing.Color.Black
                .TicksColor = System.Drawing.Color.Black
                ' Scales 1 to 3 force zero into their range, but scale 0 does not. Its sine and
                ' cosine data already spans from -95 to 95.
                .ForceZeroDisplay = True
            End With

            With .get_YAxis(2).Scale
                .Visible = True
                .LabelColor = System.Drawing.Color.Black
                .TicksColor = System.Drawing.Color.Black
                .ForceZeroDisplay = True
            End With

            With .get_YAxis(3).Scale
                .Visible = True
                .LabelColor = System.Drawing.Color.Black
                .TicksColor = System.Drawing.Color.Black
                .ForceZeroDisplay = True
            End With

            'Note: The following assignments are evaluated in the order they appear 
            '      below, so changes in NumSamples, LineWidth, etc. effect the output
            '      of all the following statements.  The VisibleSamples adjust accordingly
            '      by tracking the value itelf and does not require an assignment.
            With .get_Profile(0)
                .Label = "Line"
                .YScale = 0
                ' This value also sizes the data array and the loop below. Changing it changes
                ' both the array length and the x spacing.
                .NumSamples = 73
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                .LineColor = System.Drawing.Color.Blue
            End With

            With .get_Profile(1)
                .Label = "Line & Fill"
                .YScale = 0
                .NumSamples = 73
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                .LineColor = System.Drawing.Color.Red
                .FillEnabled = True
                ' The fill is drawn between this line and the value 0, so the cosine area above
                ' and below zero is shaded.
                .FillReference = 0
                .FillColor = System.Drawing.Color.LightSalmon
            End With

            With .get_Profile(2)
                .Label = "Stairmode"
                .YScale = 1
                ' Eight samples here match the eight hard-coded rows set further down.
                .NumSamples = 8
                .StairMode = True
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.Off
                .LineColor = System.Drawing.Color.DarkGreen
                .FillEnabled = True
                ' The stair profile fills toward 20, not 0, so steps at 10 shade downward to 20
                ' and steps at 50 shade up from 20.
                .FillReference = 20
                .FillColor = System.Drawing.Color.LightGoldenrodYellow
            End With

            With .get_Profile(3)
                .Label = "Bars Vert"
                .YScale = 2
                .NumSamples = 7
                ' Profile 3 uses tension 1 and profile 4 uses 0.4, so the two bar profiles show
                ' their connecting lines with different spline curvature.
                .SplineTension = 1
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Orange
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Square
                .MarkerSize = 5
                .MarkerBorderColor = System.Drawing.Color.Yellow
                .MarkerFillColor = System.Drawing.Color.Transparent
                .ChartFeatureType = XYChartNET.XYChartNETCtl.ChartFeatureOptions.Bar
                ' Vertical bars grow from 0. The horizontal bars in profile 4 use reference 3 with
                ' BarHorizontal set.
                .BarReference = 0
                .BarBorderWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thick
                .BarWidth = 0.5
                .BarBorderColor = System.Drawing.Color.Crimson
                .BarFillColor = System.Drawing.Color.DimGray
            End With

            With .get_Profile(4)
                .Label = "Bars Horiz"
                .YScale = 3
                .NumSamples = 7
                .SplineTension = 0.4
                .LineOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNET.XYChartNETCtl.WidthOptions.Medium
                .LineStyle = XYChartNET.XYChartNETCtl.StyleOptions.Dot
                .LineColor = System.Drawing.Color.MediumVioletRed
                .MarkerOption = XYChartNET.XYChartNETCtl.LineOptions.On
                .MarkerStyle = XYChartNET.XYChartNETCtl.MarkerStyleOptions.Circle
                .MarkerSize = 4
                .MarkerBorderColor = System.Drawing.Color.DarkKhaki
                .MarkerFillColor = System.Drawing.Color.Sienna
                .ChartFeatureType = XYChartNET.XYChartNETCtl.ChartFeatureOptions.Bar
                .BarReference = 3
                .BarHorizontal = True
                .BarBorderWidth = XYChartNET.XYChartNETCtl.WidthOptions.Thin
                .BarWidth = 0.5
                .BarBorderColor = System.Drawing.Color.DarkKhaki
                .BarFillColor = System.Drawing.Color.DarkOrchid
            End With

            ' Column 0 holds x and column 1 holds y. The rows run from 0 to NumSamples - 1, so the
            ' loop must use the same bound.
            ReDim DataArr(.get_Profile(0).NumSamples - 1, 1)
            For i = 0 To .get_Profile(0).NumSamples - 1
                ' VB's / is floating division, so i/N is not truncated. With N = 73, x goes from 0
                ' at i = 0 to 72/73 × 2π ≈ 6.197 at i = 72, stopping one step short of 2π, and y =
                ' 95 × sin(x).
                DataArr(i, 0) = (i / .get_Profile(0).NumSamples) * 2 * PI
                DataArr(i, 1) = 95 * Sin(i / .get_Profile(0).NumSamples * 2 * PI)
            Next
            .set_ProfileData(0, DataArr)

            ReDim DataArr(.get_Profile(1).NumSamples - 1, 1)
            For i = 0 To .get_Profile(1).NumSamples - 1
                ' Same x spacing as profile 0, but y = 95 × cos(x), so the first point is (0, 95).
                DataArr(i, 0) = i / .get_Profile(1).NumSamples * 2 * PI
                DataArr(i, 1) = 95 * Cos(i / .get_Profile(1).NumSamples * 2 * PI)
            Next
            .set_ProfileData(1, DataArr)

            ReDim DataArr(.get_Profile(2).NumSamples - 1, 1)
            ' Hard-coded stair points at x = 0 to 6. The last point repeats y = 30 at x ≈ 2π, so
            ' the final step stays flat out to where the sine curve ends.
            DataArr(0, 0) = 0 : DataArr(0, 1) = 50
            DataArr(1, 0) = 1 : DataArr(1, 1) = 10
            DataArr(2, 0) = 2 : DataArr(2, 1) = 35
            DataArr(3, 0) = 3 : DataArr(3, 1) = 10
            DataArr(4, 0) = 4 : DataArr(4, 1) = 50
            DataArr(5, 0) = 5 : DataArr(5, 1) = 40
            DataArr(6, 0) = 6 : DataArr(6, 1) = 30
            DataArr(7, 0) = 6.283185307 : DataArr(7, 1) = 30
            .set_ProfileData(2, DataArr)

            ' The seven rows written below must match NumSamples = 7. An index past the ReDim
            ' bound would raise an error that the handler skips over.
            ReDim DataArr(.get_Profile(3).NumSamples - 1, 1)
            DataArr(0, 0) = 0 : DataArr(0, 1) = 10
            DataArr(1, 0) = 1 : DataArr(1, 1) = 2
            DataArr(2, 0) = 2 : DataArr(2, 1) = 3
            DataArr(3, 0) = 3 : DataArr(3, 1) = 1
            DataArr(4, 0) = 4 : DataArr(4, 1) = 7
            DataArr(5, 0) = 5 : DataArr(5, 1) = 4
            DataArr(6, 0) = 6 : DataArr(6, 1) = 3
            .set_ProfileData(3, DataArr)

            ReDim DataArr(.get_Profile(4).NumSamples - 1, 1)
            DataArr(0, 0) = 0 : DataArr(0, 1) = 5
            DataArr(1, 0) = 1 : DataArr(1, 1) = 2
            DataArr(2, 0) = 2 : DataArr(2, 1) = 3
            DataArr(3, 0) = 3 : DataArr(3, 1) = 1
            DataArr(4, 0) = 4 : DataArr(4, 1) = 5
            DataArr(5, 0) = 5 : DataArr(5, 1) = 4
            DataArr(6, 0) = 6 : DataArr(6, 1) = 3
            .set_ProfileData(4, DataArr)

            ' The chart is redrawn once, after every profile has its settings and data.
            .Refresh()
        End With

        ' The form's checkboxes are synced only after the chart has been fully configured.
        Call UpdateCheckboxStatus()

        ' Sample colours this text blue after Display1 returns, so no colour is set here.
        txtDescription.Text = "Profile Types" & vbCrLf & vbCrLf & _
 "A sample of profile types are shown including a basic line, line with fill," & _
 " as well as stairmode and vertical and horizontal bar profiles.  The bar" & _
 " profiles also includes their line profiles with spline interpolation and" & _
 " markers." & vbCrLf & vbCrLf & _
 "Two objects are also drawn - a blue rectangle and a brown elipse.  The " & _
 "rectangle is drawn underneath the first profile, and is fixed.  The elipse" & _
 " on the other hand is drawn by coordinates on the third plot area, and therefore" & _
 " scrolls and pans with the chart, and adjusts in size as the chart is resized." & _
 "  Try resizing the chart." & vbCrLf & vbCrLf & _
 "1. Zoom In: Select the 'Zoom in/out' button in the chart toolbar.  Then" & _
 " left-click and drag to form the zoom window.  When the mouse button is" & _
 " released, the chart is zoomed in.  To zoom out fully, click the 'Zoom out" & _
 " all' button in the toolbar." & vbCrLf & vbCrLf & _
 "2. Navigation:" & vbCrLf & _
 "   a) Use the scrollbars to move the chart around." & vbCrLf & _
 "   b) Select the 'Pan' button in the toolbar, then click and drag the plot area." & vbCrLf & vbCrLf & _
 "3. Zoom Out:" & vbCrLf & _
 "   a) Right click anywhere in the plot area to zoom out incrementally." & vbCrLf & _
 "   b) Select the 'Zoom out all' button in the toolbar to redraw the entire" & _
 " chart at full scale." & vbCrLf
        ' Normal flow stops here so it does not run into the error handler below.
        Exit Sub

ErrorHandler:
        ' Errors are reported and execution resumes at the next statement, so a failed chart
        ' property does not stop the remaining setup or the description text.
        Call ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

End Class
