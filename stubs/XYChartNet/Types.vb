' Stand-in for the commercial XYChartNet chart control, which cannot be had here. It is written
' from the XYChartDemo program's calls only: the enums and the setting objects it reaches
' through XYChartNETCtl.
Namespace XYChartNet

    Partial Public Class XYChartNETCtl

        Public Enum AnnotationTypes
            Text = 0
            Ellipse = 1
        End Enum

        ' 0 is a plain line profile.
        Public Enum ChartFeatureOptions
            Bar = 1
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
            DateTime = 2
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
            Off = 0
            [On] = 1
            Left = 2
        End Enum

        Public Enum MarkerStyleOptions
            Circle = 1
            Square = 2
            Diamond = 3
            X_Symbol = 4
            Dot = 5
            Dash = 6
            NoteHead = 7
            msFilled = 8
        End Enum

        Public Enum OrientationOptions
            Horizontal = 0
            Vertical = 1
            DIAGONAL = 2
            TopLeft = 3
            toBOTH = 4
            Radial = 5
        End Enum

        Public Enum PositionOptions
            Top = 0
            Left = 1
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
            Manual = 1
        End Enum

        ' 0 is the default side (Y left, X bottom), 1 the opposite one.
        Public Enum ScalePositionOptions
            Left = 0 : Bottom = 0
            Right = 1 : Top = 1
        End Enum

        Public Enum ScaleTypes
            Linear = 0
            Log = 1
        End Enum

        Public Enum SignalOptions
            Disabled = 0
            Enabled = 1
        End Enum

        Public Enum StyleOptions
            Solid = 1
            Dash = 2
            Dot = 3
            DashDot = 4
            DashDotDot = 5
            CustomLine = 6
        End Enum

        Public Enum TrendStartOptions
            tsoLeft = 0
            tsEndOfTrace = 1
        End Enum

        ' A width option is its pixel count.
        Public Enum WidthOptions
            Thin = 1
            Medium = 2
            Thick = 3
            Thickest = 4
        End Enum

    End Class

End Namespace
