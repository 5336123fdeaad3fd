' Builds two demonstration charts on the form's shared XyChartNETCtl1 control, each from
' hard-coded tables: a yearly home-price chart with shaded recession periods, and a daily candle
' chart with a volume bar profile beneath it. Both routines follow the same order: reset the trend
' panel and scrollbar state, fill local Double arrays, configure the control's profiles and axes,
' hand over the data, call Refresh, then update the checkboxes and the description text.
' Everything they change lives on the control and on the form's fields, so each routine sets every
' property its chart depends on rather than relying on what ran before.
Option Strict Off
Option Explicit On

Imports XYChartNet
Imports XYChartNET.XYChartNETCtl

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Const cTV_CHILD2_NODE_BARS_IDX As Integer = 22
    Private Const cTV_CHILD3_NODE_BARS_IDX As Integer = 23
    Private Const cTV_CHILD4_NODE_BARS_IDX As Integer = 24
    Private Const cTV_CHILD4_NODE_GRADIENTS_IDX As Integer = 34
    Private Const cTV_CHILD6_NODE_GRADIENTS_IDX As Integer = 36
    Private Const cTV_CHILD8_NODE_SCALES_IDX As Integer = 48
    Private Const cTV_CHILD4_NODE_TRENDING_IDX As Integer = 84
    ''' <summary>
    ''' Display161 uses this string as the label of its recession profile, not as a tree node name.
    ''' </summary>
    Private Const cTV_CHILD1_NODE_FINANCIAL As String = "Recession"
    Private Const cTV_CHILD2_NODE_HATCHING_IDX As Integer = 96
    Private Const cTV_CHILD4_NODE_LANGUAGESANDUNICODE_IDX As Integer = 144

    Private Const cTV_CHILD6_NODE_USER_INTERACTION_IDX As Integer = 126

    ''' <summary>
    ''' Fills three date/value tables and binds one to each of three profiles. Profile 0 carries the
    ''' recession dates, and profiles 1 and 2 draw price lines against one shared X and Y scale.
    ''' </summary>
    Private Sub Display161()
        On Error GoTo Display161_Error

        DisableTrendPanel()

        ' Display162 sets these two values the same way, so the form looks the same whichever
        ' chart was shown before.
        DisplayProfileValues = False
        tlpScrollbars.Visible = True

        Dim Rec1 As Double(,) = New Double(7, 1) {} 'First dimension is the index for the recl dates and values.
        Dim Rec2 As Double(,) = New Double(26, 1) {} 'Second dimension is whether its the x data or the y data.
        Dim Rec3 As Double(,) = New Double(16, 1) {}

        ' ToOADate turns each DateTime into a Double day count, the form that the Double arrays
        ' and the DateTime X scale take. Adding whole months keeps every X value on the first of a
        ' month.
        Dim dateStart As New DateTime(1980, 1, 1)
        Dim font1 As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim font2 As New System.Drawing.Font("Arial", 10, FontStyle.Bold)

        'Setup the recession period's starting dates.
        Rec1(0, 0) = dateStart.ToOADate()
        ' The eight dates are in ascending order at month offsets 0, 6, 18, 34, 126, 134, 262 and
        ' 274. Only column 0 is filled, so every Rec1(i, 1) keeps the Double default of 0.
        Rec1(1, 0) = dateStart.AddMonths(6).ToOADate()
        Rec1(2, 0) = dateStart.AddMonths(18).ToOADate()
        Rec1(3, 0) = dateStart.AddMonths(34).ToOADate()
        Rec1(4, 0) = dateStart.AddMonths(126).ToOADate()
        Rec1(5, 0) = dateStart.AddMonths(134).ToOADate()
        Rec1(6, 0) = dateStart.AddMonths(262).ToOADate()
        Rec1(7, 0) = dateStart.AddMonths(274).ToOADate()

        'Setup canton1 values
        Rec2(0, 0) = dateStart.ToOADate()
        ' Row i sits 12 * i months after the start, e.g. row 25 at 300 months.
        Rec2(0, 1) = 62748
        Rec2(1, 0) = dateStart.AddMonths(12).ToOADate()
        Rec2(1, 1) = 64896
        Rec2(2, 0) = dateStart.AddMonths(24).ToOADate()
        Rec2(2, 1) = 71080
        Rec2(3, 0) = dateStart.AddMonths(36).ToOADate()
        Rec2(3, 1) = 86245
        Rec2(4, 0) = dateStart.AddMonths(48).ToOADate()
        Rec2(4, 1) = 102084
        Rec2(5, 0) = dateStart.AddMonths(60).ToOADate()
        Rec2(5, 1) = 107306
        Rec2(6, 0) = dateStart.AddMonths(72).ToOADate()
        Rec2(6, 1) = 111643
        Rec2(7, 0) = dateStart.AddMonths(84).ToOADate()
        Rec2(7, 1) = 119612
        Rec2(8, 0) = dateStart.AddMonths(96).ToOADate()
        Rec2(8, 1) = 128434
        Rec2(9, 0) = dateStart.AddMonths(108).ToOADate()
        Rec2(9, 1) = 137455
        Rec2(10, 0) = dateStart.AddMonths(120).ToOADate()
        Rec2(10, 1) = 141438
        Rec2(11, 0) = dateStart.AddMonths(132).ToOADate()
        Rec2(11, 1) = 143361
        Rec2(12, 0) = dateStart.AddMonths(144).ToOADate()
        Rec2(12, 1) = 143868
        Rec2(13, 0) = dateStart.AddMonths(156).ToOADate()
        Rec2(13, 1) = 148129
        Rec2(14, 0) = dateStart.AddMonths(168).ToOADate()
        Rec2(14, 1) = 147543
        Rec2(15, 0) = dateStart.AddMonths(180).ToOADate()
        Rec2(15, 1) = 143193
        Rec2(16, 0) = dateStart.AddMonths(192).ToOADate()
        Rec2(16, 1) = 140534
        Rec2(17, 0) = dateStart.AddMonths(204).ToOADate()
        Rec2(17, 1) = 143873
        Rec2(18, 0) = dateStart.AddMonths(216).ToOADate()
        Rec2(18, 1) = 143953
        Rec2(19, 0) = dateStart.AddMonths(228).ToOADate()
        Rec2(19, 1) = 149650
        Rec2(20, 0) = dateStart.AddMonths(240).ToOADate()
        Rec2(20, 1) = 159511
        Rec2(21, 0) = dateStart.AddMonths(252).ToOADate()
        Rec2(21, 1) = 175971
        Rec2(22, 0) = dateStart.AddMonths(264).ToOADate()
        Rec2(22, 1) = 200711
        Rec2(23, 0) = dateStart.AddMonths(276).ToOADate()
        Rec2(23, 1) = 218692
        Rec2(24, 0) = dateStart.AddMonths(288).ToOADate()
        Rec2(24, 1) = 235678
        Rec2(25, 0) = dateStart.AddMonths(300).ToOADate()
        Rec2(25, 1) = 244531
        Rec2(26, 0) = dateStart.AddMonths(312).ToOADate()
        Rec2(26, 1) = 255889

        'Setup canton3 values
        Rec3(0, 0) = dateStart.ToOADate()
        Rec3(0, 1) = 75000
        ' Unlike Rec2, Rec3 is not evenly spaced: rows 0 to 4 fall at 0, 12, 60, 108 and 120
        ' months, then rows 5 to 16 step by 12 from 180 to 312. For example, row 9 falls at 228
        ' months.
        Rec3(1, 0) = dateStart.AddMonths(12).ToOADate()
        Rec3(1, 1) = 90203
        Rec3(2, 0) = dateStart.AddMonths(60).ToOADate()
        Rec3(2, 1) = 109000
        Rec3(3, 0) = dateStart.AddMonths(108).ToOADate()
        Rec3(3, 1) = 273000
        Rec3(4, 0) = dateStart.AddMonths(120).ToOADate()
        Rec3(4, 1) = 235983
        Rec3(5, 0) = dateStart.AddMonths(180).ToOADate()
        Rec3(5, 1) = 203028
        Rec3(6, 0) = dateStart.AddMonths(192).ToOADate()
        Rec3(6, 1) = 198150
        Rec3(7, 0) = dateStart.AddMonths(204).ToOADate()
        Rec3(7, 1) = 211307
        Rec3(8, 0) = dateStart.AddMonths(216).ToOADate()
        Rec3(8, 1) = 216815
        Rec3(9, 0) = dateStart.AddMonths(228).ToOADate()
        Rec3(9, 1) = 228372
        Rec3(10, 0) = dateStart.AddMonths(240).ToOADate()
        Rec3(10, 1) = 243255
        Rec3(11, 0) = dateStart.AddMonths(252).ToOADate()
        Rec3(11, 1) = 251508
        Rec3(12, 0) = dateStart.AddMonths(264).ToOADate()
        Rec3(12, 1) = 275371
        Rec3(13, 0) = dateStart.AddMonths(276).ToOADate()
        Rec3(13, 1) = 293067
        Rec3(14, 0) = dateStart.AddMonths(288).ToOADate()
        Rec3(14, 1) = 315231
        Rec3(15, 0) = dateStart.AddMonths(300).ToOADate()
        Rec3(15, 1) = 335907
        Rec3(16, 0) = dateStart.AddMonths(312).ToOADate()
        Rec3(16, 1) = 351941


        'Setup the chart
        With XyChartNETCtl1

            ' All three profiles use YScale 0, so the recession profile shares the price axis
            ' instead of needing its own scale.
            .NumProfiles = 3
            .NumXScales = 1
            .NumYScales = 1
            .Title.Label = "Home Sales"
            .Title.Font = font1
            .Toolbar.BackColor = Color.AliceBlue
            .Gradient.GradientOption = GradientOptions.VerticalLinear
            .Gradient.StartColor = Color.AliceBlue
            .Gradient.EndColor = Color.SteelBlue
            .Gradient.Orientation = OrientationOptions.TopLeft
            .Plot.Border.LineWidth = WidthOptions.Thickest
            .Plot.Border.LineOption = LineOptions.On
            .Plot.Border.LineColor = Color.Black

            ' The grid colors are set even though the grid lines are off, so turning LineOption on
            ' later gives green lines with no further change.
            .XAxis(0).Grid.LineOption = LineOptions.Off
            .XAxis(0).Grid.LineColor = Color.Green
            .YAxis(0).Grid.LineOption = LineOptions.Off
            .YAxis(0).Grid.LineColor = Color.Green

            .XAxis(0).Scale.LabelColor = Color.Black
            .XAxis(0).Scale.TicksColor = Color.Black
            .XAxis(0).Scale.FormatStyle = FormatStyles.DateTime
            ' The "yy" format shows only a two-digit year at each tick, which suits data sampled
            ' at most once a year.
            .XAxis(0).Scale.DateTimeFormat = "yy"
            .XAxis(0).Scale.Label = ""

            With .YAxis(0).Scale
                .Visible = True
                .LabelColor = Color.Black
                .TicksColor = Color.Black
                .LabelVertical = "Average Sales Price"
                .LabelVerticalFont = font2
            End With

            ' The recession profile draws no line or markers and is hidden from the legend. It
            ' shows only as red fill, and Automatic mode makes the control work out each period's
            ' limits itself.
            With .Profile(0)
                .Label = cTV_CHILD1_NODE_FINANCIAL
                .YScale = 0
                ' This count matches the eight rows of Rec1 (indices 0 to 7).
                .NumSamples = 8
                .MarkerOption = LineOptions.Off
                .LineOption = LineOptions.Off
                .ChartFeatureType = ChartFeatureOptions.Recession
                .FillEnabled = True
                .FillColor = Color.Red
                .RecessionLimitsMode = RecessionModes.Automatic
                .DisplayInLegend = False
            End With

            With .Profile(1)
                .Label = "Ottawa"
                .YScale = 0
                ' A declared bound of 26 in VB gives 27 rows, 0 to 26, which is what this count
                ' matches.
                .NumSamples = 27
                .LineColor = Color.Blue
                .MarkerOption = LineOptions.Off
                .DisplayInLegend = True
            End With

            With .Profile(2)
                .Label = "Toronto"
                .YScale = 0
                ' Must equal the 17 rows of Rec3.
                .NumSamples = 17
                .LineColor = Color.Green
                .MarkerOption = LineOptions.Off
                .DisplayInLegend = True
            End With

            ' Each ProfileData index pairs with the Profile of the same index. The arrays are
            ' assigned after NumSamples is set, so the sample counts are already in place when the
            ' data arrives.
            .ProfileData(0) = Rec1
            .ProfileData(1) = Rec2
            .ProfileData(2) = Rec3

            ' Refresh comes after every property and data assignment, so the chart is drawn once
            ' with the complete setup.
            .Refresh()

        End With

        UpdateCheckboxStatus()

        txtDescription.Text = "Economic Chart Showing Recession Periods" & vbNewLine & vbNewLine & _
                             "This chart displays three profiles, one of which shows the recession periods.  The " & _
                             "recession profile is configured to use the automatic mode to define the start and end " & _
                             "values for each recession period."

        Exit Sub

' The error branch reports through ErrorHandler and then resumes at the statement after the one
' that failed. A failing property therefore does not stop the remaining setup, the Refresh or the
' description update.
Display161_Error:
        ErrorHandler("", vbOKOnly, True)
        Resume Next

    End Sub

    ''' <summary>
    ''' Sets up a two-stack chart: a candle profile with buy/sell markers and rotated notes above a
    ''' volume bar profile. Both profiles read from one shared 10-row table passed through
    ''' ChartData.
    ''' </summary>
    Private Sub Display162()
        On Error GoTo Display162_Error

        DisableTrendPanel()

        DisplayProfileValues = False
        tlpScrollbars.Visible = True

        ' Data1 has 10 rows and 7 columns. Column 0 is the sample date, columns 1 to 4 are prices,
        ' column 5 repeats the date and column 6 is the volume. In every row, column 2 is the
        ' largest of columns 1 to 4 and column 3 the smallest.
        Dim Data1 As Double(,) = New Double(9, 6) {}
        ' A VB bound is the upper index, so SellData and BuyData each have indices 0 and 1, and
        ' NoteData and NoteDates have indices 0 to 2. Only the lower slots are filled below, so
        ' the others keep Nothing or 0.
        Dim SellData(1) As Double
        Dim BuyData(1) As Double
        Dim NoteData(2) As String
        Dim NoteDates(2) As Double
        Dim dateStart As New DateTime(2008, 7, 7)
        Dim font1 As New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        Dim font2 As New System.Drawing.Font("Arial", 12, FontStyle.Bold)


        ' Writing the date into both column 0 and column 5 keeps each row's two date columns
        ' equal.
        Data1(0, 0) = dateStart.ToOADate : Data1(0, 1) = 83.86 : Data1(0, 2) = 84.94 : Data1(0, 3) = 83.5 : Data1(0, 4) = 84.25 : Data1(0, 5) = dateStart.ToOADate : Data1(0, 6) = 272744
        Data1(1, 0) = dateStart.AddDays(1).ToOADate : Data1(1, 1) = 82.89 : Data1(1, 2) = 83.87 : Data1(1, 3) = 82.04 : Data1(1, 4) = 83.45 : Data1(1, 5) = dateStart.AddDays(1).ToOADate : Data1(1, 6) = 396129
        Data1(2, 0) = dateStart.AddDays(2).ToOADate : Data1(2, 1) = 84 : Data1(2, 2) = 85.38 : Data1(2, 3) = 82.68 : Data1(2, 4) = 82.86 : Data1(2, 5) = dateStart.AddDays(2).ToOADate : Data1(2, 6) = 140030
        Data1(3, 0) = dateStart.AddDays(3).ToOADate : Data1(3, 1) = 83.85 : Data1(3, 2) = 85.91 : Data1(3, 3) = 83.79 : Data1(3, 4) = 84.95 : Data1(3, 5) = dateStart.AddDays(3).ToOADate : Data1(3, 6) = 246776
        Data1(4, 0) = dateStart.AddDays(4).ToOADate : Data1(4, 1) = 87.82 : Data1(4, 2) = 89.24 : Data1(4, 3) = 87.74 : Data1(4, 4) = 88.9 : Data1(4, 5) = dateStart.AddDays(4).ToOADate : Data1(4, 6) = 867575
        ' The day offset jumps from 4 to 7. The start date is a Monday, so offsets 5 and 6 are the
        ' weekend, which the X scale leaves out.
        Data1(5, 0) = dateStart.AddDays(7).ToOADate : Data1(5, 1) = 89.06 : Data1(5, 2) = 91.72 : Data1(5, 3) = 88.1 : Data1(5, 4) = 91.42 : Data1(5, 5) = dateStart.AddDays(7).ToOADate : Data1(5, 6) = 355617
        Data1(6, 0) = dateStart.AddDays(8).ToOADate : Data1(6, 1) = 92.36 : Data1(6, 2) = 93.51 : Data1(6, 3) = 88.11 : Data1(6, 4) = 88.91 : Data1(6, 5) = dateStart.AddDays(8).ToOADate : Data1(6, 6) = 590973
        Data1(7, 0) = dateStart.AddDays(9).ToOADate : Data1(7, 1) = 88.84 : Data1(7, 2) = 89.84 : Data1(7, 3) = 86.11 : Data1(7, 4) = 87.14 : Data1(7, 5) = dateStart.AddDays(9).ToOADate : Data1(7, 6) = 249152
        Data1(8, 0) = dateStart.AddDays(10).ToOADate : Data1(8, 1) = 86.6 : Data1(8, 2) = 88.76 : Data1(8, 3) = 84.91 : Data1(8, 4) = 85.89 : Data1(8, 5) = dateStart.AddDays(10).ToOADate : Data1(8, 6) = 397455
        Data1(9, 0) = dateStart.AddDays(11).ToOADate : Data1(9, 1) = 85.69 : Data1(9, 2) = 86.52 : Data1(9, 3) = 84.94 : Data1(9, 4) = 85.45 : Data1(9, 5) = dateStart.AddDays(11).ToOADate : Data1(9, 6) = 115791

        ' Each signal lands on a sample date: the buy at day offset 3 matches Data1 row 3, and the
        ' sell at offset 10 matches row 8.
        BuyData(0) = dateStart.AddDays(3).ToOADate
        SellData(0) = dateStart.AddDays(10).ToOADate

        NoteData(0) = "First"
        NoteData(1) = "Second"
        ' The notes fall at offsets 4 and 7, the dates of Data1 rows 4 and 5. "First" and "Second"
        ' pair with them by array index.
        NoteDates(0) = dateStart.AddDays(4).ToOADate
        NoteDates(1) = dateStart.AddDays(7).ToOADate


        With XyChartNETCtl1
            .NumProfiles = 2
            .NumYScales = 2
            .NumXScales = 1
            ' Two Y stacks split the plot height 70/30, which adds up to 100. Profile 0 uses
            ' YScale 0 and profile 1 uses YScale 1, so price and volume get separate stacks.
            .YStacking = True
            .NumYStacks = 2
            .YStack(0).HeightPercentage = 70
            .YStack(1).HeightPercentage = 30
            .Toolbar.Visible = True
            .Toolbar.BackColor = Color.White
            .ZoomWindowColor = Color.DarkGreen
            .BackColor = Color.White
            .Plot.BackColor = Color.White
            .Plot.Border.LineOption = LineOptions.Off
            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With
            With .Crosshairs
                .YCoordInLegend = True
                .CloseCoordInLegend = True
                .Color = Color.LightGreen
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = Color.LightGreen
                .Width = WidthOptions.Thick
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.CustomLine
                    .LineColor = Color.LightGray
                End With
                With .Scale
                    .Label = "$"
                    .LabelFont = font2
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .Visible = True
                End With
            End With


            With .YAxis(1)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.CustomLine
                    .LineColor = Color.LightGray
                End With
                With .Scale
                    .Label = "Volume"
                    .LabelFont = font2
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .Visible = True
                    .ForceZeroDisplay = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = LineOptions.On
                    .LineStyle = StyleOptions.CustomLine
                    .LineColor = Color.LightGray
                End With
                With .Scale
                    ' The axis title is a fixed literal, so it does not follow dateStart if the
                    ' start date changes.
                    .Label = "2008"
                    .LabelFont = font2
                    .LabelColor = Color.Black
                    .TicksColor = Color.Black
                    .TickLabelSpacing = 1
                    .FormatStyle = FormatStyles.DateTime
                    ' With weekends excluded and labels centred on the day, the weekend gap
                    ' between offsets 4 and 7 takes no space on the axis.
                    .CenterToDay = True
                    .DateIncludeWeekends = False
                    .DateTimeFormat = "MMM d"
                    .ScaleMode = ScaleModes.Manual
                    .ScaleManualMin = dateStart.ToOADate
                    ' Adding 3 to the last sample's day count (offset 11) puts the manual maximum
                    ' at offset 14. This leaves room past the final candle, whose body is centred
                    ' on its day.
                    .ScaleManualMax = dateStart.AddDays(11).ToOADate + 3
                    .Visible = True
                End With
            End With

            ' Profile 0 is the candle series. Its signal and note arrays are matched to its
            ' samples by date value, not by row index.
            .Profile(0).YScale = 0
            .Profile(0).NumSamples = 10
            .Profile(0).Label = "Price"
            .Profile(0).ChartFeatureType = ChartFeatureOptions.Candles
            .Profile(0).CandleBodyWidth = 15
            .Profile(0).CandleShadowWidth = 1
            .Profile(0).SellSignalData = SellData ' Should be array
            .Profile(0).SellSignal = SignalOptions.Enabled
            .Profile(0).SellSignalSize = 14
            .Profile(0).SellSignalDisplayOffset = 5
            .Profile(0).SellSignalBorderColor = Color.Black
            .Profile(0).SellSignalFillColor = Color.Black
            .Profile(0).BuySignalData = BuyData ' Should be array
            .Profile(0).BuySignal = SignalOptions.Enabled
            .Profile(0).BuySignalSize = 14
            .Profile(0).BuySignalDisplayOffset = 6
            .Profile(0).BuySignalBorderColor = Color.Blue
            .Profile(0).BuySignalFillColor = Color.Blue
            .Profile(0).NoteData = NoteData
            .Profile(0).NoteDataDatetime = NoteDates
            .Profile(0).NoteColor = Color.Black
            ' A rotation of -45 tilts the note text, so notes on neighbouring candles are less
            ' likely to overlap.
            .Profile(0).NoteRotation = -45
            .Profile(0).NoteFont = font1

            ' The volume bars start from a reference of 0 on YScale 1. With ForceZeroDisplay set
            ' on that scale, the bar bases can show on the axis.
            .Profile(1).YScale = 1
            .Profile(1).NumSamples = 10
            .Profile(1).Label = "Volume"
            .Profile(1).LineOption = LineOptions.On
            .Profile(1).MarkerOption = LineOptions.On
            .Profile(1).ChartFeatureType = ChartFeatureOptions.Bar
            .Profile(1).BarReference = 0
            .Profile(1).BarBorderColor = Color.CadetBlue
            .Profile(1).BarFillColor = Color.LightBlue
            .Profile(1).BarWidth = 0.4R

            ' This chart passes one table to ChartData instead of a ProfileData array for each
            ' profile as Display161 does. Both profiles count the same 10 rows.
            .ChartData = Data1

            ' As in Display161, the chart is refreshed only after the data is set.
            .Refresh()
        End With

        UpdateCheckboxStatus()

        txtDescription.Text = "Candle profile with Buy/Sell signals and Notes for specific data points" & vbNewLine & vbNewLine & _
                              "This chart shows two profiles, one of which is a Candle profile.  The Candle profile " & _
                              "also displays some Buy and Sell signals as well as Notes for some specified data points." & _
                              "  The Legend is configured to only show the Close data, during Crosshairs mode, for the " & _
                              "Candle profile."

        Exit Sub

' This handler works the same way as Display161's: it reports the error and resumes at the next
' statement.
Display162_Error:
        ErrorHandler("", vbOKOnly, True)
        Resume Next

    End Sub

End Class
