' Stand-in for the commercial XYChartNet chart control, which cannot be had here. It is written
' from the XYChartDemo program's calls only: the enums and the setting objects it reaches
' through XYChartNETCtl. Enum values that share a number are the program's aliases.
Namespace XYChartNet

    Partial Public Class XYChartNETCtl

        Public Enum AnnotationTypes
            Text = 0
            Ellipse = 1
        End Enum

        ' 0 is a plain line profile.
        Public Enum ChartFeatureOptions
            Bar = 1 : Bars = 1 : BarSimple = 1
            Candles = 2
            Recession = 3
        End Enum

        Public Enum ToolbarItemTypes
            tbButton = 0
            tbCheckButton = 1
            tbSeparator = 2
        End Enum

        Public Enum CustomToolbarItemTypes
            XYChartNET_CheckButton = ToolbarItemTypes.tbCheckButton
            XYChartNET_Separator = ToolbarItemTypes.tbSeparator
        End Enum

        Public Enum CustomToolbarPositionOptions
            xyCustomRight = 0
        End Enum

        Public Enum ExportDataOptions
            SaveToDisk = 0
            CopyToClipboard = 1
        End Enum

        ' 0 is a numeric scale.
        Public Enum FormatStyles
            [Date] = 1
            DateTime = 2 : fsDateTime = 2
            TimeOnly = 3
        End Enum

        Public Enum GradientOptions
            Fill = 0
            Color = 1
            VerticalLinear = 2
            VerticalGradient = 3
            grVerticalCenterStart = 4
            DoubleGradient = 5
            Radial = 6
            gtTRANSVERSE = 7
            xyShade = 8
            cFULL_GRADIENT = 9
        End Enum

        Public Enum LineOptions
            lnOptionOff = 0 : lsNone = 0 : Off = 0 : loNoLine = 0 : eOff = 0 : loOff = 0 : lnNONE = 0 : xyNoLine = 0
            None = 0 : NoLine = 0 : LineOptionNone = 0 : LINENOLINE = 0 : LineNotVisible = 0 : cNONE = 0 : cEMPTY = 0 : lnNoline = 0
            lnOptionSolid = 1 : lsMajor = 1 : Major = 1 : loSolid = 1 : eSelect = 1 : loOn = 1 : lnAUTO = 1 : [On] = 1 : xySolid = 1
            SolidLine = 1 : LineOptionSolid = 1 : LINESOLID = 1 : LineVisible = 1 : Line = 1 : cMAJOR = 1 : lnSolid = 1
            Left = 2
        End Enum

        Public Enum MarkerStyleOptions
            Circle = 1 : xyCircleMarker = 1
            Square = 2
            Diamond = 3
            X_Symbol = 4
            Dot = 5
            Dash = 6
            NoteHead = 7
            msFilled = 8
        End Enum

        Public Enum OrientationOptions
            Horizontal = 0 : xyHorz = 0
            Vertical = 1 : ogVertical = 1
            DIAGONAL = 2
            TopLeft = 3
            toBOTH = 4
            Radial = 5
        End Enum

        Public Enum PositionOptions
            Top = 0 : poTOP = 0
            Left = 1 : poLEFT = 1
            Right = 2
            Bottom = 3
        End Enum

        Public Enum RLPositionOptions
            Left = 0
            Right = 1
        End Enum

        Public Enum RecessionModes
            Automatic = 0
        End Enum

        ' 0 is an automatic scale, ranged from the data.
        Public Enum ScaleModes
            Manual = 1 : ManualScale = 1 : ManuallyScaledMode = 1 : ScaleManual = 1 : cMANUAL_SCALE = 1
            eManual = 1 : modeMANUALmin_max = 1 : scFixed = 1 : smManual = 1 : xyManualMinMax = 1
        End Enum

        ' 0 is the default side (Y left, X bottom), 1 the opposite one.
        Public Enum ScalePositionOptions
            Left = 0 : Bottom = 0 : BelowAxis = 0
            Right = 1 : Top = 1 : RightOfAxis = 1 : spRight = 1 : Max = 1
        End Enum

        Public Enum ScaleTypes
            Linear = 0
            Log = 1 : sclLogarithmic = 1
        End Enum

        Public Enum SignalOptions
            Disabled = 0
            Enabled = 1
        End Enum

        Public Enum StyleOptions
            Solid = 1 : LineStyleSolid = 1 : cSOLID = 1 : eSolid = 1 : lsSolid = 1 : stSolid = 1 : styleSOLID = 1 : X1 = 1 : Style1 = 1
            Dash = 2 : LineStyleDash = 2 : cDASH = 2 : lsDashed = 2 : eDash1 = 2 : ShortDash = 2
            Dot = 3 : Dotted = 3 : LineStyleDot = 3 : stDot = 3 : xyDotLineStyle = 3 : X3 = 3 : Style3 = 3
            DashDot = 4 : LineStyleDashDot = 4 : cDASHDOT = 4 : stDashdot = 4 : eDash2 = 4
            DashDotDot = 5 : LineStyleDashDotDot = 5
            CustomLine = 6
        End Enum

        Public Enum TrendStartOptions
            tsoLeft = 0
            tsEndOfTrace = 1
        End Enum

        ' A width option is its pixel count.
        Public Enum WidthOptions
            One = 1 : W1 = 1 : Width1 = 1 : w1px = 1 : widthTHIN1 = 1 : xyVeryThin1 = 1 : Thin = 1 : wThin = 1 : wdThin = 1 : ThinWidth = 1 : cWIDTH_THIN = 1
            Two = 2 : W2 = 2 : Width2 = 2 : w2px = 2 : wd2Points = 2 : wdTwo = 2 : widthTHIN2 = 2 : xyVeryThin2 = 2 : Medium = 2 : wMedium = 2 : wdMedium = 2 : cWIDTH_MEDIUM = 2 : NormalWidth = 2 : wNormal = 2 : wdNormal = 2
            Three = 3 : W3 = 3 : Width3 = 3 : w3px = 3 : wd3Points = 3 : wdThree = 3 : widthTHIN3 = 3 : Thick = 3 : wThick = 3 : wdThick = 3 : ThickWidth = 3 : cWIDTH_THICK = 3
            Thickest = 4 : wdThickest = 4 : xyVeryThick = 4
        End Enum

    End Class

End Namespace
