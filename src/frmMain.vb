' Declares the main demo form's state: interaction flags and coordinates for the chart, a set of
' bold and regular fonts, two-dimensional Double arrays, integer codes for toolbar buttons and
' list box entries, caption and index constants for the tree of demos, and the control fields.
' None of it runs code. Each Const is fixed at compile time, and each plain field starts at its
' type default (False, 0 or Nothing) until something assigns it. The WithEvents control fields let
' handlers attach through Handles clauses.
#Region "Imports"
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports XYChartNet

#End Region

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Constants & variables"

	''' <summary>
	''' Both names are Boolean, because in VB.NET a type clause after a comma-separated list applies
	''' to every name in it. Both start False.
	''' </summary>
	Dim bInitSampleStep, DisplayProfileValues As Boolean
	Dim CrosshairsSelected As Boolean
	''' <summary>
	''' As on the Boolean line above, both names are Integer and start at 0.
	''' </summary>
	Dim xSample, SampleChart As Integer

#Region "Toolbar constants"

	''' <summary>
	''' Eleven codes, 0 through 10 with no gaps, one for each of the eleven ToolBarButton fields
	''' declared further down. The field declaration order differs from the code order (the zoom
	''' level button is declared after print), so the constant values, not field order, carry the
	''' numbering.
	''' </summary>
	Const BTN_CROSSHAIRS As Integer = 0
	Const BTN_ZOOM_IN_OUT As Integer = 1
	Const BTN_ZOOM_LEVEL As Integer = 2
	Const BTN_ZOOM_OUT_ALL As Integer = 3
	Const BTN_PAN As Integer = 4
	Const BTN_SAVE As Integer = 5
	Const BTN_EXPORT As Integer = 6
	Const BTN_PAGE_SETUP As Integer = 7
	Const BTN_PRINT_PREVIEW As Integer = 8
	Const BTN_PRINT As Integer = 9
	Const BTN_HELP As Integer = 10

	Const FLX_GRID_OFFSET As Integer = 15
#End Region


	Dim TrendSample As Double

	Dim myUnitPopup As UnitPopupTarget

	Dim iLastLineWidth As Integer

	'TOOLBAR BUTTONS variables & Const
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Read these four as a unit: a flag, a profile number and an X,Y pair. The numbers start at 0
	''' while the flag starts False, so a zero pair cannot be told apart from "no hover" without
	''' checking bDataPointHover.
	''' </summary>
	Dim bDataPointHover As Boolean
	Dim iDataPointHoverProfile As Integer
	Dim dDataPointHoverXValue As Double
	Dim dDataPointHoverYValue As Double
	''' <summary>
	''' Each interaction mode has an "enabled" flag and an "in progress" flag. All four start False.
	''' </summary>
	Dim bDrawLineEnabled As Boolean
	Dim bDrawingLine As Boolean
	Dim bMovePointEnabled As Boolean
	Dim bMovingPoint As Boolean
	Dim iMovingPointProfile As Integer
	Dim lMovingPointRow As Integer
	''' <summary>
	''' Starts as Nothing rather than as a String instance, so calling string members on it before
	''' it is assigned would raise a NullReferenceException.
	''' </summary>
	Dim strTooltipText As String
	Dim bLegendTooltipTimerDone As Boolean
	Dim iFanOn As Integer
	Dim iMouseXPos As Integer
	Dim iMouseYPos As Integer

	''' <summary>
	''' Font is IDisposable. These fields hold Nothing until assigned, so anything that draws with
	''' them depends on their being created first.
	''' </summary>
	Dim fArial16BoldFont As Font
	Dim fArial14BoldFont As Font
	Dim fArial12BoldFont As Font
	Dim fArial10BoldFont As Font
	Dim fArial8BoldFont As Font
	Dim fArial10Font As Font

#Region "DATA arrays"

	''' <summary>
	''' Each is a rank-2 Double array declared without bounds, so it is Nothing until a ReDim or
	''' assignment sizes it. Calling GetUpperBound or indexing before then throws.
	''' </summary>
	Dim Data001(,) As Double
	Dim Data002(,) As Double
	Dim Data003(,) As Double
	Dim Data011(,) As Double
	Dim Data012(,) As Double
	Dim Data013(,) As Double
	Dim Data014(,) As Double
	Dim Data016(,) As Double
	Dim Data041(,) As Double
	Dim Data042(,) As Double
	Dim Data061(,) As Double
	Dim Data062(,) As Double
	Dim Data063(,) As Double
	Dim Data064(,) As Double
	Dim Data066(,) As Double
	Dim Data068(,) As Double
	Dim Data069(,) As Double
	Dim Data076(,) As Double
	Dim Data077(,) As Double
	Dim Data081(,) As Double
	Dim Data082(,) As Double
	Dim Data083(,) As Double
	Dim Data084(,) As Double
	Dim Data085(,) As Double
#End Region

	Dim bDisplayDataPoints As Boolean

#End Region

#Region "TREE VIEW menu items"

	' some TV constants so we can select the proper node from the LB as well as the
	' proper Demo as well as the corresponding picture
	Const cTV_NODE_INTRODUCTION As String = "Introduction"
	''' <summary>
	''' Top-level indices run 0 to 13 in tree order. Each child index is a per-group base plus the
	''' child number: Lines uses base 10 (child 6 gives 16), Trending 80, User Interaction 120,
	''' Languages 140 and Miscellaneous 200. Introduction uses base 0, so its children 1 to 5 share
	''' values with top-level nodes 1 to 5. A single lookup that mixes both levels cannot tell them
	''' apart.
	''' </summary>
	Const cTV_NODE_INTRODUCTION_IDX As Integer = 0

	Const cTV_CHILD1_NODE_INTRODUCTION As String = "Profile Types"
	''' <summary>
	''' This caption is identical to cTV_CHILD7_NODE_USER_INTERACTION, so matching a node by caption
	''' text alone finds two candidates.
	''' </summary>
	Const cTV_CHILD4_NODE_INTRODUCTION As String = "Layout"
	Const cTV_CHILD5_NODE_INTRODUCTION As String = "Use Your Own Toolbar"
	Const cTV_CHILD1_NODE_INTRODUCTION_IDX As Integer = 1
	Const cTV_CHILD2_NODE_INTRODUCTION_IDX As Integer = 2
	Const cTV_CHILD3_NODE_INTRODUCTION_IDX As Integer = 3
	Const cTV_CHILD4_NODE_INTRODUCTION_IDX As Integer = 4
	Const cTV_CHILD5_NODE_INTRODUCTION_IDX As Integer = 5

	Const cTV_NODE_LINES As String = "Lines, Markers, Null Data, Labels"
	Const cTV_NODE_LINES_IDX As Integer = 1

	Const cTV_CHILD1_NODE_LINES As String = "Lines"
	Const cTV_CHILD2_NODE_LINES As String = "Lines & Markers"
	Const cTV_CHILD3_NODE_LINES As String = "Markers"
	Const cTV_CHILD4_NODE_LINES As String = "More Markers"
	Const cTV_CHILD5_NODE_LINES As String = "Null Data Points"
	Const cTV_CHILD6_NODE_LINES As String = "8,000 Data Points"
	Const cTV_CHILD7_NODE_LINES As String = "Data Points Labels"
	Const cTV_CHILD1_NODE_LINES_IDX As Integer = 11
	Const cTV_CHILD2_NODE_LINES_IDX As Integer = 12
	Const cTV_CHILD3_NODE_LINES_IDX As Integer = 13
	Const cTV_CHILD5_NODE_LINES_IDX As Integer = 15
	Const cTV_CHILD6_NODE_LINES_IDX As Integer = 16

	Const cTV_NODE_BARS As String = "Bars"
	Const cTV_NODE_BARS_IDX As Integer = 2

	''' <summary>
	''' The child caption equals the parent caption cTV_NODE_BARS, so caption text alone does not
	''' say which level was picked.
	''' </summary>
	Const cTV_CHILD1_NODE_BARS As String = "Bars"
	Const cTV_CHILD4_NODE_BARS As String = "Bars Horizontal"

	Const cTV_NODE_GRADIENTS_IDX As Integer = 3

	Const cTV_CHILD1_NODE_GRADIENTS As String = "Vertical"
	Const cTV_CHILD2_NODE_GRADIENTS As String = "Horizontal"
	Const cTV_CHILD3_NODE_GRADIENTS As String = "Forward Diagonal"
	''' <summary>
	''' Base 30 plus child number 3. The Gradients parent index is 3.
	''' </summary>
	Const cTV_CHILD3_NODE_GRADIENTS_IDX As Integer = 33
	Const cTV_CHILD4_NODE_GRADIENTS As String = "Backward Diagonal"
	Const cTV_CHILD5_NODE_GRADIENTS As String = "Rectangular"
	Const cTV_CHILD6_NODE_GRADIENTS As String = "Circular"

	Const cTV_NODE_SCALES As String = "Scales"
	Const cTV_NODE_SCALES_IDX As Integer = 4

	Const cTV_CHILD1_NODE_SCALES As String = "Auto"
	Const cTV_CHILD2_NODE_SCALES As String = "Manual"
	Const cTV_CHILD3_NODE_SCALES As String = "3 Y Scales - 2 Left & 1 Right"
	Const cTV_CHILD4_NODE_SCALES As String = "3 Y Scales - Side by Side"
	Const cTV_CHILD5_NODE_SCALES As String = "3 Y Scales - Stacked, % Height"
	Const cTV_CHILD6_NODE_SCALES As String = "5 Y Scales - 3x2 Stacked"
	Const cTV_CHILD7_NODE_SCALES As String = "2 Y Scales, 2 X Scales"
	Const cTV_CHILD8_NODE_SCALES As String = "DateTime 1"
	Const cTV_CHILD9_NODE_SCALES As String = "DateTime 2"
	Const cTV_CHILD10_NODE_SCALES As String = "Extended DateTime"
	Const cTV_CHILD11_NODE_SCALES As String = "Y Log, X Linear"
	Const cTV_CHILD12_NODE_SCALES As String = "Y Log, X Log"
	Const cTV_CHILD13_NODE_SCALES As String = "Y Log & Linear, X Log & Linear"
	Const cTV_CHILD14_NODE_SCALES As String = "Suffix & Prefix"
	Const cTV_CHILD15_NODE_SCALES As String = "Scientific Notation"
	Const cTV_CHILD17_NODE_SCALES As String = "Boolean"
	Const cTV_CHILD18_NODE_SCALES As String = "Inverted"
	Const cTV_CHILD19_NODE_SCALES As String = "Swap Scales"
	''' <summary>
	''' Base 40 plus the child number. For example, child 2 gives 42 and child 19 gives 59.
	''' Two-digit child numbers carry into the tens digit (child 14 gives 54).
	''' </summary>
	Const cTV_CHILD2_NODE_SCALES_IDX As Integer = 42
	Const cTV_CHILD3_NODE_SCALES_IDX As Integer = 43
	Const cTV_CHILD4_NODE_SCALES_IDX As Integer = 44
	Const cTV_CHILD6_NODE_SCALES_IDX As Integer = 46
	Const cTV_CHILD7_NODE_SCALES_IDX As Integer = 47
	Const cTV_CHILD11_NODE_SCALES_IDX As Integer = 51
	Const cTV_CHILD12_NODE_SCALES_IDX As Integer = 52
	Const cTV_CHILD13_NODE_SCALES_IDX As Integer = 53
	Const cTV_CHILD14_NODE_SCALES_IDX As Integer = 54
	Const cTV_CHILD15_NODE_SCALES_IDX As Integer = 55
	Const cTV_CHILD16_NODE_SCALES_IDX As Integer = 56
	Const cTV_CHILD17_NODE_SCALES_IDX As Integer = 57
	Const cTV_CHILD18_NODE_SCALES_IDX As Integer = 58
	Const cTV_CHILD19_NODE_SCALES_IDX As Integer = 59

	Const cTV_NODE_INTERPOLATION As String = "Interpolation"
	Const cTV_NODE_INTERPOLATION_IDX As Integer = 5

	Const cTV_CHILD1_NODE_INTERPOLATION As String = "Splines"
	Const cTV_CHILD2_NODE_INTERPOLATION As String = "Stair Mode"
	''' <summary>
	''' Base 90 plus child 2. The base is not derived from the parent index 5, so each group's base
	''' has to be read from its constants rather than computed.
	''' </summary>
	Const cTV_CHILD2_NODE_INTERPOLATION_IDX As Integer = 92

	Const cTV_NODE_CROSSHAIRS As String = "Crosshairs"
	Const cTV_NODE_CROSSHAIRS_IDX As Integer = 6

	Const cTV_CHILD1_NODE_CROSSHAIRS As String = "Crosshairs 1"
	Const cTV_CHILD2_NODE_CROSSHAIRS As String = "Crosshairs 2"

	Const cTV_NODE_TRENDING As String = "Trending"
	Const cTV_NODE_TRENDING_IDX As Integer = 7

	Const cTV_CHILD1_NODE_TRENDING As String = "3 Random"
	Const cTV_CHILD2_NODE_TRENDING As String = "3 Random with Y Stacking"
	Const cTV_CHILD3_NODE_TRENDING As String = "Capture"
	Const cTV_CHILD4_NODE_TRENDING As String = "40,000 Data Points"
	Const cTV_CHILD5_NODE_TRENDING As String = "DateTime X Scale"
	Const cTV_CHILD6_NODE_TRENDING As String = "2 X Scales"
	Const cTV_CHILD7_NODE_TRENDING As String = "Analog and Boolean"
	Const cTV_CHILD2_NODE_TRENDING_IDX As Integer = 82
	Const cTV_CHILD3_NODE_TRENDING_IDX As Integer = 83
	Const cTV_CHILD5_NODE_TRENDING_IDX As Integer = 85
	Const cTV_CHILD6_NODE_TRENDING_IDX As Integer = 86
	Const cTV_CHILD7_NODE_TRENDING_IDX As Integer = 87

	Const cTV_NODE_FINANCIAL As String = "Financial"
	Const cTV_NODE_FINANCIAL_IDX As Integer = 8

	Const cTV_CHILD2_NODE_FINANCIAL As String = "Candle"
	''' <summary>
	''' Base 160 plus child 2, under parent index 8. This is another base chosen per group.
	''' </summary>
	Const cTV_CHILD2_NODE_FINANCIAL_IDX As Integer = 162

	Const cTV_NODE_HATCHING As String = "Hatching & Background Images"
	Const cTV_NODE_HATCHING_IDX As Integer = 9

	Const cTV_CHILD1_NODE_HATCHING As String = "Hatched Elipse & Rectangle"
	Const cTV_CHILD2_NODE_HATCHING As String = "Background Image"

	Const cTV_NODE_LANGUAGESANDUNICODE As String = "Languages and Unicode"
	Const cTV_NODE_LANGUAGESANDUNICODE_IDX As Integer = 10

	Const cTV_CHILD2_NODE_LANGUAGESANDUNICODE As String = "German"
	Const cTV_CHILD3_NODE_LANGUAGESANDUNICODE As String = "French"
	Const cTV_CHILD4_NODE_LANGUAGESANDUNICODE As String = "Italian"
	Const cTV_CHILD5_NODE_LANGUAGESANDUNICODE As String = "Spanish"
	Const cTV_CHILD6_NODE_LANGUAGESANDUNICODE As String = "Turkish"
	Const cTV_CHILD7_NODE_LANGUAGESANDUNICODE As String = "Chinese"
	Const cTV_CHILD1_NODE_LANGUAGESANDUNICODE_IDX As Integer = 141
	Const cTV_CHILD2_NODE_LANGUAGESANDUNICODE_IDX As Integer = 142
	Const cTV_CHILD3_NODE_LANGUAGESANDUNICODE_IDX As Integer = 143
	Const cTV_CHILD5_NODE_LANGUAGESANDUNICODE_IDX As Integer = 145
	Const cTV_CHILD7_NODE_LANGUAGESANDUNICODE_IDX As Integer = 147

	Const cTV_NODE_LARGEDATA As String = "Large Data"
	Const cTV_NODE_LARGEDATA_IDX As Integer = 11

	Const cTV_CHILD1_NODE_LARGEDATA As String = "1 million points"

	Const cTV_NODE_USER_INTERACTION As String = "User Interaction"
	Const cTV_NODE_USER_INTERACTION_IDX As Integer = 12

	Const cTV_CHILD1_NODE_USER_INTERACTION As String = "Draw Lines"
	Const cTV_CHILD2_NODE_USER_INTERACTION As String = "Move Data Points"
	Const cTV_CHILD3_NODE_USER_INTERACTION As String = "Change Scale Units"
	Const cTV_CHILD5_NODE_USER_INTERACTION As String = "Hover Display X,Y Values"
	Const cTV_CHILD6_NODE_USER_INTERACTION As String = "Custom Toolbar Buttons"
	Const cTV_CHILD7_NODE_USER_INTERACTION As String = "Use Your Own Toolbar"
	Const cTV_CHILD8_NODE_USER_INTERACTION As String = "Annotations"
	Const cTV_CHILD2_NODE_USER_INTERACTION_IDX As Integer = 122
	Const cTV_CHILD3_NODE_USER_INTERACTION_IDX As Integer = 123
	Const cTV_CHILD5_NODE_USER_INTERACTION_IDX As Integer = 125
	Const cTV_CHILD7_NODE_USER_INTERACTION_IDX As Integer = 127

	Const cTV_NODE_MISCELLANEOUS As String = "Miscellaneous"
	Const cTV_NODE_MISCELLANEOUS_IDX As Integer = 13

	Const cTV_CHILD1_NODE_MISCELLANEOUS As String = "Overview Y Side by Side"
	Const cTV_CHILD2_NODE_MISCELLANEOUS As String = "Overview Y Stacked"
	Const cTV_CHILD3_NODE_MISCELLANEOUS As String = "Overview Scales All Around"
	Const cTV_CHILD2_NODE_MISCELLANEOUS_IDX As Integer = 202
	Const cTV_CHILD3_NODE_MISCELLANEOUS_IDX As Integer = 203
#End Region

#Region "LIST BOX constants"

	''' <summary>
	''' Ten consecutive codes, 0 through 9. The scales are contiguous, so scale n maps to
	''' cLB_X0SCALE + n for X or cLB_Y0SCALE + n for Y. For example, Y3 gives 5 + 3 = 8 and X1 gives
	''' 3 + 1 = 4.
	''' </summary>
	Const cLB_TITLE As Integer = 0
	Const cLB_TOOLBAR As Integer = 1
	Const cLB_LEGEND As Integer = 2
	Const cLB_X0SCALE As Integer = 3
	Const cLB_X1SCALE As Integer = 4
	Const cLB_Y0SCALE As Integer = 5
	Const cLB_Y1SCALE As Integer = 6
	Const cLB_Y2SCALE As Integer = 7
	Const cLB_Y3SCALE As Integer = 8
	Const cLB_Y4SCALE As Integer = 9
#End Region

	''' <summary>
	''' ToolTip1 and MainMenu1 are plain Public fields, not WithEvents. Handles clauses cannot
	''' target them, and any event wiring for them has to use AddHandler.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents lblLBDescription As System.Windows.Forms.Label
	Friend WithEvents LBObjects As System.Windows.Forms.ListBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents RBBottom As System.Windows.Forms.RadioButton
	Friend WithEvents RBRight As System.Windows.Forms.RadioButton
	Friend WithEvents RBLeft As System.Windows.Forms.RadioButton
	Friend WithEvents RBTop As System.Windows.Forms.RadioButton
	Friend WithEvents chkYStacking As System.Windows.Forms.CheckBox
	Friend WithEvents PnlPositions As System.Windows.Forms.Panel
	Friend WithEvents ToolbarImageList As System.Windows.Forms.ImageList
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents tbbCrosshairsButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbZoomInOutButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents ZoomOutAllButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbPanButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbSaveButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbExportButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbPageSetupButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbPrintPreviewButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbPrintButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbZoomLevel As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbbHelpButton As System.Windows.Forms.ToolBarButton
	Friend WithEvents ZoomLevelContextMenu As System.Windows.Forms.ContextMenu
	''' <summary>
	''' Chart control type from the XYChartNet library imported at the top. Declaring it WithEvents
	''' lets its events bind through Handles clauses.
	''' </summary>
	Friend WithEvents XyChartNETCtl1 As XYChartNet.XYChartNETCtl
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents lblDataPoints As System.Windows.Forms.Label
	Friend WithEvents btnSwapScales As System.Windows.Forms.Button

End Class
