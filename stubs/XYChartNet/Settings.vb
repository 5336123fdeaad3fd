' Stand-in for the commercial XYChartNet chart control: the setting objects the demo reaches
' through the control (profiles, axes, stacks, legend, toolbar, trend, annotations). They keep
' what they are given; XYChartNETCtl computes and draws from them.
Namespace XYChartNet

    Partial Public Class XYChartNETCtl

        Public Class C_Profile
            Friend Owner As XYChartNETCtl
            ' Rows of X and Y (a candle profile: X, open, high, low, close); Count rows are filled.
            Friend Data As Double(,) = New Double(-1, 1) {}
            Friend Count As Integer
            Friend XCol As Integer = 0
            Friend YCol As Integer = 1
            Private mNumSamples As Integer

            Public Property Label As String = ""
            Public Property XScale As Integer
            Public Property YScale As Integer
            Public Property Visible As Boolean = True
            Public Property DisplayInLegend As Boolean = True
            Public Property LineOption As LineOptions = LineOptions.On
            Public Property LineColor As Color = Color.Blue
            Public Property LineWidth As WidthOptions = WidthOptions.Thin
            Public Property LineStyle As StyleOptions = StyleOptions.Solid
            Public Property SplineTension As Single
            Public Property StairMode As Boolean
            Public Property FillEnabled As Boolean
            Public Property FillColor As Color = Color.LightGray
            Public Property FillReference As Double
            Public Property MarkerOption As LineOptions = LineOptions.Off
            Public Property MarkerStyle As MarkerStyleOptions = MarkerStyleOptions.Circle
            Public Property MarkerSize As Integer = 4
            Public Property MarkerBorderColor As Color = Color.Black
            Public Property MarkerFillColor As Color = Color.White
            Public Property SampleStep As Integer = 1
            Public Property XValuesAlwaysIncreasing As Boolean
            Public Property ChartFeatureType As ChartFeatureOptions
            Public Property BarReference As Double
            Public Property BarWidth As Double = 0.5
            Public Property BarHorizontal As Boolean
            Public Property BarFillColor As Color = Color.Gray
            Public Property BarBorderColor As Color = Color.Black
            Public Property BarBorderWidth As WidthOptions = WidthOptions.Thin
            Public Property BarFillGradientOption As GradientOptions
            Public Property BarFillGradientOrientation As OrientationOptions
            Public Property BarFillGradientStartColor As Color = Color.Empty
            Public Property BarFillGradientEndColor As Color = Color.Empty
            Public Property CandleBodyWidth As Integer = 8
            Public Property CandleShadowWidth As Integer = 1
            Public Property RecessionLimitsMode As RecessionModes
            Public Property BuySignal As SignalOptions
            Public Property BuySignalData As Double()
            Public Property BuySignalSize As Integer = 10
            Public Property BuySignalDisplayOffset As Integer
            Public Property BuySignalBorderColor As Color = Color.Blue
            Public Property BuySignalFillColor As Color = Color.Blue
            Public Property SellSignal As SignalOptions
            Public Property SellSignalData As Double()
            Public Property SellSignalSize As Integer = 10
            Public Property SellSignalDisplayOffset As Integer
            Public Property SellSignalBorderColor As Color = Color.Black
            Public Property SellSignalFillColor As Color = Color.Black
            Public Property NoteData As String()
            Public Property NoteDataDatetime As Double()
            Public Property NoteColor As Color = Color.Black
            Public Property NoteFont As Font
            Public Property NoteRotation As Single

            ' Rows the profile uses; in trend mode also the most rows it keeps.
            Public Property NumSamples As Integer
                Get
                    Return mNumSamples
                End Get
                Set(value As Integer)
                    mNumSamples = Math.Max(0, value)
                    If Count > mNumSamples Then Count = mNumSamples
                End Set
            End Property

            Friend ReadOnly Property Width As Integer
                Get
                    Return If(ChartFeatureType = ChartFeatureOptions.Candles, 5, 2)
                End Get
            End Property

            ' Rows drawn and ranged.
            Friend ReadOnly Property Used As Integer
                Get
                    Return Math.Min(Count, mNumSamples)
                End Get
            End Property

            Friend Function X(r As Integer) As Double
                Return Data(r, XCol)
            End Function

            Friend Function Y(r As Integer) As Double
                Return Data(r, If(Width = 5, 4, YCol))
            End Function

            ' Makes room for rows 0..rows-1, keeping what is there.
            Friend Sub EnsureRows(rows As Integer)
                If rows <= Data.GetLength(0) AndAlso Data.GetLength(1) = Width Then Return
                Dim n(Math.Max(rows, Data.GetLength(0)) - 1, Width - 1) As Double
                For r = 0 To Data.GetLength(0) - 1
                    For c = 0 To Math.Min(Width, Data.GetLength(1)) - 1
                        n(r, c) = Data(r, c)
                    Next
                Next
                Data = n
            End Sub
        End Class

        Public Class C_Grid
            Public Property LineOption As LineOptions
            Public Property LineColor As Color = Color.LightGray
            Public Property LineStyle As StyleOptions = StyleOptions.Solid
        End Class

        Public Class C_Scale
            Public Property Visible As Boolean = True
            Public Property Label As String = ""
            Public Property LabelColor As Color = Color.Black
            Public Property LabelFont As Font
            Public Property LabelVertical As String = ""
            Public Property LabelVerticalColor As Color = Color.Black
            Public Property LabelVerticalFont As Font
            Public Property TicksColor As Color = Color.Black
            Public Property TicksFont As Font
            Public Property NumericFormat As String = ""
            Public Property DateTimeFormat As String = ""
            Public Property FormatStyle As FormatStyles
            Public Property ScaleMode As ScaleModes
            Public Property ScaleManualMin As Double
            Public Property ScaleManualMax As Double = 100
            Public Property ScaleType As ScaleTypes
            Public Property ScaleInterval As Double
            Public Property TickLabelSpacing As Double
            Public Property ScaleFactor As Double = 1
            Public Property Invert As Boolean
            Public Property ForceZeroDisplay As Boolean
            Public Property CenterToDay As Boolean
            Public Property DateIncludeWeekends As Boolean = True
            Public Property Position As ScalePositionOptions
            ' Visible range in data units while zoomed, panned or scrolled; Nothing = full range.
            Friend ZoomMin, ZoomMax As Double?
            Friend ZoomHistory As New Stack(Of Double())
        End Class

        Public Class C_Axis
            Public ReadOnly Property Grid As New C_Grid
            Public ReadOnly Property Scale As New C_Scale
        End Class

        Public Class C_YStack
            Friend Bounds As Rectangle
            Public Property NumYScales As Integer = 1
            Public Property HeightPercentage As Single = 100
            Public ReadOnly Property Left As Integer
                Get
                    Return Bounds.Left
                End Get
            End Property
            Public ReadOnly Property Top As Integer
                Get
                    Return Bounds.Top
                End Get
            End Property
            Public ReadOnly Property Width As Integer
                Get
                    Return Bounds.Width
                End Get
            End Property
            Public ReadOnly Property Height As Integer
                Get
                    Return Bounds.Height
                End Get
            End Property
        End Class

        Public Class C_Border
            Public Property LineOption As LineOptions = LineOptions.On
            Public Property LineColor As Color = Color.Black
            Public Property LineStyle As StyleOptions = StyleOptions.Solid
            Public Property LineWidth As WidthOptions = WidthOptions.Thin
        End Class

        Public Class C_Plot
            Public Property BackColor As Color = Color.White
            Public Property Transparent As Boolean
            Public ReadOnly Property Border As New C_Border
        End Class

        Public Class C_Legend
            Public Property Visible As Boolean = True
            Public Property BorderVisible As Boolean = True
            Public Property YScaleVisible As Boolean
            Public Property Position As RLPositionOptions = RLPositionOptions.Right
        End Class

        Public Class C_Crosshairs
            Public Property Color As Color = Color.Red
            Public Property Width As WidthOptions = WidthOptions.Thin
            Public Property CoordsBackcolor As Color = Color.LightYellow
            Public Property HorizontalVisible As Boolean = True
            Public Property VerticalVisible As Boolean = True
            Public Property YCoordInLegend As Boolean
            Public Property CloseCoordInLegend As Boolean
        End Class

        Public Class C_Scrollbars
            Friend Owner As XYChartNETCtl
            Private mH, mV As Boolean
            Public Property HorizontalVisible As Boolean
                Get
                    Return mH
                End Get
                Set(value As Boolean)
                    mH = value : Owner.LayoutBars()
                End Set
            End Property
            Public Property VerticalVisible As Boolean
                Get
                    Return mV
                End Get
                Set(value As Boolean)
                    mV = value : Owner.LayoutBars()
                End Set
            End Property
        End Class

        Public Class C_Title
            Public Property Label As String = ""
            Public Property Font As Font = New Font("Arial", 10.0F, FontStyle.Bold)
            Public Property Color As Color = Color.Black
            Public Property Position As PositionOptions = PositionOptions.Top
        End Class

        Public Class C_ToolbarButtons
            Friend Owner As XYChartNETCtl
            Public Property ZoomVisible As Boolean = True
            Public Property PanVisible As Boolean = True
            Public Property ExportDataDestination As ExportDataOptions
            Public Property CrosshairsToolTipText As String = "Crosshairs"
            Public Property ZoomInOutToolTipText As String = "Zoom in/out"
            Public Property ZoomOutAllToolTipText As String = "Zoom out all"
            Public Property PanToolTipText As String = "Pan"
            Public Property SaveImageToolTipText As String = "Save image"
            Public Property ExportDataToolTipText As String = "Export data"
            Public Property PageSetupToolTipText As String = "Page setup"
            Public Property PrintPreviewToolTipText As String = "Print preview"
            Public Property PrintToolTipText As String = "Print"
            Public ReadOnly Property CrosshairsPressed As Boolean
                Get
                    Return Owner.Mode = ChartMode.Crosshairs
                End Get
            End Property
            Public ReadOnly Property ZoomInOutPressed As Boolean
                Get
                    Return Owner.Mode = ChartMode.Zoom
                End Get
            End Property
            Public ReadOnly Property PanPressed As Boolean
                Get
                    Return Owner.Mode = ChartMode.Pan
                End Get
            End Property
        End Class

        Public Class C_Toolbar
            Friend Owner As XYChartNETCtl
            Public Property Visible As Boolean
            Public Property BackColor As Color = SystemColors.Control
            Public Property Dock As PositionOptions = PositionOptions.Top
            Public ReadOnly Property Buttons As New C_ToolbarButtons
            Public ReadOnly Property Height As Integer
                Get
                    Return Owner.ToolStrip.Height
                End Get
            End Property
        End Class

        Public Class C_tbItem
            Friend Type As ToolbarItemTypes
            Friend Checked As Boolean
            Public Property Name As String = ""
            Public Property Enabled As Boolean = True
            Public Property ToolTipText As String = ""
        End Class

        Public Class C_tbButton
            Inherits C_tbItem
            Public Property Image As Image
        End Class

        Public Class C_tbCheckButton
            Inherits C_tbItem
            Public Property CheckedImage As Image
            Public Property UncheckedImage As Image
        End Class

        Public Class C_CustomToolbar
            Friend Items As New List(Of C_tbItem)
            Public Property BackColor As Color = SystemColors.Control
            Public Property Dock As CustomToolbarPositionOptions

            Public ReadOnly Property Type(Index As Integer) As CustomToolbarItemTypes
                Get
                    Return Items(Index).Type
                End Get
            End Property

            Public Function Add(ItemType As ToolbarItemTypes) As C_tbItem
                Dim item As C_tbItem
                Select Case ItemType
                    Case ToolbarItemTypes.tbButton : item = New C_tbButton
                    Case ToolbarItemTypes.tbCheckButton : item = New C_tbCheckButton
                    Case Else : item = New C_tbItem
                End Select
                item.Type = ItemType
                Items.Add(item)
                Return item
            End Function
        End Class

        Public Class C_Trend
            Friend Owner As XYChartNETCtl
            Public Property Enable As Boolean
            Public Property DisplayLength As Double = 100
            ' The window follows the newest X unless a sample asks for tsoLeft: "Trending starts
            ' from the left of the window. This is done by setting ... Trend.StartPosition".
            Public Property StartPosition As TrendStartOptions = TrendStartOptions.tsEndOfTrace

            ' Appends NumSamples rows shaped like ChartData to every profile.
            Public Sub AddData(NumSamples As Integer, Data As Double(,))
                For r = 0 To NumSamples - 1
                    Dim col = 0
                    For Each p In Owner.mProfiles
                        Dim row(p.Width - 1) As Double
                        For c = 0 To p.Width - 1
                            If col + c < Data.GetLength(1) Then row(c) = Data(r, col + c)
                        Next
                        Owner.AppendRow(p, row)
                        col += p.Width
                    Next
                Next
            End Sub

            ' Appends NumSamples X/Y rows to one profile.
            Public Sub AddDataSingleProfile(Profile As Integer, NumSamples As Integer, Data As Double(,))
                For r = 0 To NumSamples - 1
                    Owner.AppendRow(Owner.mProfiles(Profile), New Double() {Data(r, 0), Data(r, 1)})
                Next
            End Sub
        End Class

        Public Class C_Gradient
            Public Property GradientOption As GradientOptions
            Public Property Orientation As OrientationOptions
            Public Property StartColor As Color = Color.Empty
            Public Property EndColor As Color = Color.Empty
        End Class

        Public Class C_LogEvent
            Public Property Enable As Boolean
            Public Property DisplayErrorMsg As Boolean
            Public Property CTRLInstName As String = ""
            Public Property FormName As String = ""
            Public Sub Clear()
            End Sub
        End Class

        Public Class C_Annotation
            Public Property Visible As Boolean = True
            Public Property XScale As Integer
            Public Property YScale As Integer
            Public Property XVal As Double
            Public Property YVal As Double
        End Class

        Public Class C_anText
            Inherits C_Annotation
            Public Property Text As String = ""
            Public Property TextColor As Color = Color.Black
            Public Property TextFont As Font
        End Class

        Public Class C_anFill
            Public Property Visible As Boolean
            Public Property SolidColor As Color = Color.White
        End Class

        Public Class C_anEllipse
            Inherits C_Annotation
            Public Property Width As Double
            Public Property Height As Double
            Public Property LineColor As Color = Color.Black
            Public Property LineStyle As StyleOptions = StyleOptions.Solid
            Public Property LineWidth As WidthOptions = WidthOptions.Thin
            Public ReadOnly Property Fill As New C_anFill
        End Class

        Public Class C_Annotations
            Friend Items As New List(Of C_Annotation)
            Public Function Add(AnnotationType As AnnotationTypes) As C_Annotation
                Dim a As C_Annotation = If(AnnotationType = AnnotationTypes.Ellipse, New C_anEllipse, CType(New C_anText, C_Annotation))
                Items.Add(a)
                Return a
            End Function
        End Class

    End Class

End Namespace
