Module modXYChart
    Public Const PI As Double = 3.14159265358979
    ' Define some constants.
    Public Const NULL_DATA_VALUE As Double = 1.79E+308 ' NULL data
    Public Enum eShape
        Rectangle
        Elipse
    End Enum
    'simple nearest datapint
    Public Sub PositionCrosshairsAtNearestDataPoint(ByVal Index As Integer, ByVal xPos As Double, ByVal yPos As Double, ByRef XYChart As XYChartNet.XYChartNETCtl)
        ' Find the data point that is closest to the given point.
        Try
            Dim Found As Boolean
            Dim FoundProfile As Integer, FoundRow As Long, FoundXValue As Double, FoundYValue As Double
            Dim xScale As Integer, yScale As Integer

            ' Index selects the y stack to search, but only when YStacking is on.
            Found = GetNearestDataPoint(Index, xPos, yPos, FoundProfile, FoundRow, FoundXValue, FoundYValue, XYChart)
            If Found Then
                With XYChart
                    xScale = .Profile(FoundProfile).XScale
                    yScale = .Profile(FoundProfile).YScale
                    ' If the nearest point already matches what XYChart reports for these scales
                    ' to 16 decimals, leave the crosshair where it is.
                    If (FormatNumber(FoundXValue, 16) = FormatNumber(CDbl(.XCoordinate(xScale, False)), 16)) And _
                        (FormatNumber(FoundYValue, 16) = FormatNumber(CDbl(.YCoordinate(yScale, False)), 16)) Then
                        Return
                    Else
                        ' Move the crosshair only if the point lies inside the current min and max
                        ' of both scales.
                        Found = (FoundXValue >= .MinXValue(xScale)) And (FoundXValue <= .MaxXValue(xScale)) And _
                        (FoundYValue >= .MinYValue(yScale)) And (FoundYValue <= .MaxYValue(yScale))
                        If Found Then
                            ' Puts the crosshir at the given data point
                            .SetCrosshairsPosition(FoundXValue, FoundYValue, xScale, yScale)
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Distances are measured in pixels, so points on scales with very different value ranges
    ''' compare fairly. Returns False if no visible profile on the stack has samples, or on any
    ''' exception.
    ''' </summary>
    Private Function GetNearestDataPoint(ByVal Index As Integer, ByVal xPos As Double, ByVal yPos As Double, ByRef FoundProfile As Integer, ByRef FoundRow As Long, ByRef FoundXValue As Double, ByRef FoundYValue As Double, ByRef XYChart As XYChartNet.XYChartNETCtl) As Boolean
        ' Find the data point that is closest to the given point. Returns true if the an nearest point has been found

        Dim x As Double, y As Double, dist As Double, minDist As Double
        Dim ProfileValues(,) As Double, k As Integer
        Dim r As Long
        Dim xScale As Integer, yScale As Integer
        Dim xVal As Double, yVal As Double
        Dim xFactor As Double, yFactor As Double
        Dim YStackIndex As Integer

        Try

            ' Any real pixel distance is below this start value. Because the test is strictly less
            ' than, the first point found at a tied distance wins.
            minDist = 1.0E+300
            foundProfile = -1


            For k = 0 To XYChart.NumProfiles - 1
                If XYChart.YStacking Then
                    YStackIndex = Index
                Else
                    YStackIndex = 0
                End If
                If XYChart.Profile(k).Visible Then
                    xScale = XYChart.Profile(k).XScale
                    yScale = XYChart.Profile(k).YScale
                    ' Only profiles whose y scale sits on the chosen stack are searched.
                    If YScaleInYStack(XYChart, yScale, YStackIndex) Then
                        ReDim ProfileValues(XYChart.Profile(k).NumSamples - 1, 1)
                        ProfileValues = XYChart.ProfileData(k)
                        xFactor = XYChart.XAxis(xScale).Scale.ScaleFactor
                        yFactor = XYChart.YAxis(yScale).Scale.ScaleFactor
                        For r = 0 To XYChart.Profile(k).NumSamples - 1
                            ' it is assumed that the data points are sorted by ascending x value
                            xVal = ProfileValues(r, 0) * xFactor
                            yVal = ProfileValues(r, 1) * yFactor
                            ' Use Pythagoras to compute distance between point and current data point
                            Call GetPos(yScale, YStackIndex, xScale, x, y, xVal, yVal, XYChart)
                            ' Both points are in pixels here.
                            dist = Math.Sqrt((y - yPos) ^ 2 + (x - xPos) ^ 2)

                            If dist < minDist Then
                                ' the distance to the cirrent datapoint is smaller than to the points previously found.
                                ' so remember this point
                                FoundProfile = k
                                foundRow = r
                                foundXValue = xval
                                foundYValue = yval
                                minDist = dist
                            End If
                        Next r
                    End If
                End If
            Next k


            Return FoundProfile >= 0
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Y scales are numbered straight through all stacks. With stacks holding 2 and 3 scales, stack
    ''' 1 holds scales 2, 3 and 4. Without stacking, every scale counts as on every stack. Returns
    ''' False on an exception.
    ''' </summary>
    Private Function YScaleInYStack(ByRef XYChart As XYChartNet.XYChartNETCtl, ByVal YScale As Integer, ByVal YStack As Integer) As Boolean
        Try
            ' Check if the y scale does have its y ayis on the desired y stack
            YScaleInYStack = False

            Dim j As Integer, firstYScale As Integer = 0
            If Not XYChart.YStacking Then
                YScaleInYStack = True
            Else
                ' Earlier stacks only add their scale counts to find where the requested stack's
                ' range begins.
                For j = 0 To YStack
                    If j = YStack And (YScale >= firstYScale) And _
                        (YScale < firstYScale + XYChart.YStack(j).NumYScales) Then
                        ' This Y axis has its y axis represented on the ystack reauetsed
                        YScaleInYStack = True
                        Exit For
                    End If
                    firstYScale = firstYScale + XYChart.YStack(j).NumYScales
                Next j
            End If
        Catch ex As Exception

        End Try

    End Function
    ' Converts chart position into pixel informations
    Public Sub GetPos(ByVal YScale As Integer, ByVal YStack As Integer, ByVal XScale As Integer, ByRef xPos As Double, ByRef yPos As Double, ByVal dXValue As Double, ByVal dYValue As Double, ByRef XYChart As XYChartNet.XYChartNETCtl)
        ' Converts X Y into pixel information
        Try
            With XYChart
                If .XAxis(XScale).Scale.ScaleType = XYChartNet.XYChartNETCtl.ScaleTypes.Linear Then
                    ' Linear example: min 0, max 100, value 25, width 400, left 50 gives 25 / 100
                    ' * 400 + 50 - 1 = 149. X always uses the width and left of stack 0, so all
                    ' stacks share one horizontal extent.
                    xPos = (dXValue - .MinXValue(XScale)) / (.MaxXValue(XScale) - .MinXValue(XScale)) * .YStack(0).Width + .YStack(0).Left - 1
                Else
                    ' Log scale in base 10. The value and both limits must be above zero.
                    xPos = (Math.Log(dXValue) / Math.Log(10) - Math.Log(.MinXValue(XScale)) / Math.Log(10)) / (Math.Log(.MaxXValue(XScale)) / Math.Log(10) - Math.Log(.MinXValue(XScale)) / Math.Log(10)) * .YStack(0).Width + .YStack(0).Left - 1
                End If
                If .YAxis(YScale).Scale.ScaleType = XYChartNet.XYChartNETCtl.ScaleTypes.Linear Then
                    ' Pixel y grows downwards, so the maximum maps to Top and the minimum to Top +
                    ' Height. Example: min 0, max 10, value 5, Top 20, Height 200 gives 20 + 0.5 *
                    ' 200 = 120.
                    yPos = .YStack(YStack).Top - (dYValue - .MaxYValue(YScale)) / (.MaxYValue(YScale) - .MinYValue(YScale)) * .YStack(YStack).Height
                Else
                    yPos = .YStack(YStack).Top - (Math.Log(dYValue) / Math.Log(10) - Math.Log(.MaxYValue(YScale)) / Math.Log(10)) / (Math.Log(.MaxYValue(YScale)) / Math.Log(10) - Math.Log(.MinYValue(YScale)) / Math.Log(10)) * .YStack(YStack).Height
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    ' Converts pixel information into chart position
    Public Sub GetXY(ByVal YScale As Integer, ByVal YStack As Integer, ByVal XScale As Integer, ByVal xPos As Double, ByVal yPos As Double, ByRef dXValue As Double, ByRef dYValue As Double, ByRef XYChart As XYChartNet.XYChartNETCtl)
        ' Converts X Y Ppie
        Try
            With XYChart
                If .XAxis(XScale).Scale.ScaleType = XYChartNet.XYChartNETCtl.ScaleTypes.Linear Then
                    ' This is the inverse of GetPos, and the + 1 undoes its - 1.
                    dXValue = (xPos + 1 - .YStack(0).Left) / .YStack(0).Width * (.MaxXValue(XScale) - .MinXValue(XScale)) + .MinXValue(XScale)
                Else
                    dXValue = 10 ^ ((xPos + 1 - .YStack(0).Left) / .YStack(0).Width * (Math.Log(.MaxXValue(XScale)) / Math.Log(10) - Math.Log(.MinXValue(XScale)) / Math.Log(10)) + Math.Log(.MinXValue(XScale)) / Math.Log(10))
                End If
                If .YAxis(YScale).Scale.ScaleType = XYChartNet.XYChartNETCtl.ScaleTypes.Linear Then
                    ' Inverse of the GetPos y mapping. Top gives the maximum and Top + Height
                    ' gives the minimum.
                    dYValue = (.MaxYValue(YScale)) - (yPos - .YStack(YStack).Top) / .YStack(YStack).Height * (.MaxYValue(YScale) - .MinYValue(YScale))
                Else
                    dYValue = 10 ^ (Math.Log(.MaxYValue(YScale)) / Math.Log(10) - (yPos - .YStack(YStack).Top) / .YStack(YStack).Height * (Math.Log(.MaxYValue(YScale)) / Math.Log(10) - Math.Log(.MinYValue(YScale)) / Math.Log(10)))
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ' Draws a FilledBox in units or pixel
    Public Sub DrawShapeOnCanvas(ByRef gCanvas As System.Drawing.Graphics, ByVal XYChart As XYChartNet.XYChartNETCtl, ByVal YScale As Integer, ByVal XScale As Integer, _
        ByVal MinXValue As Double, ByVal MaxXValue As Double, ByVal MinYValue As Double, ByVal MaxYValue As Double, _
        ByVal Shape As eShape, ByVal bIncludeHatch As Boolean, ByVal BackColor As System.Drawing.Color, ByVal DrawBorder As Boolean, ByVal BorderColor As System.Drawing.Color, ByVal BorderWidth As Single, _
        ByVal HatchStyle As System.Drawing.Drawing2D.HatchStyle, ByVal HatchColor As System.Drawing.Color)

        ' To draw the filled box, we need to compute the x and y coordinates in pixels of the bounding rectangle.
        Dim F1xPos As Double, F1yPos As Double, F2xPos As Double, F2yPos As Double
        Dim sngX1 As Double, sngX2 As Double, sngY1 As Double, sngY2 As Double
        Dim rc As System.Drawing.Rectangle, k As Integer
        Dim hBrush As System.Drawing.SolidBrush

        Try
            ' First we need the Ystack index for a given yscale
            For k = 0 To XYChart.NumYStacks
                If YScaleInYStack(XYChart, YScale, k) Then
                    Exit For
                End If
            Next k
            ' Convert the from position!
            With XYChart
                ' The minimum y maps to the lower pixel edge, so it goes into sngY2 and the
                ' maximum into sngY1.
                Call GetPos(YScale, k, XScale, sngX1, sngY2, .MinXValue(XScale), .MinYValue(YScale), XYChart)
                Call GetPos(YScale, k, XScale, sngX2, sngY1, .MaxXValue(XScale), .MaxYValue(YScale), XYChart)
            End With

            ' I usualy always set a client area to avoid writing outside a YStack
            gCanvas.SetClip(New System.Drawing.Rectangle(sngX1, sngY1, sngX2 - sngX1, sngY2 - sngY1))

            ' And then we compute the FilledBox area
            Call GetPos(YScale, k, XScale, F1xPos, F1yPos, MinXValue, MinYValue, XYChart)
            Call GetPos(YScale, k, XScale, F2xPos, F2yPos, MaxXValue, MaxYValue, XYChart)
            ' Maximum y is the top edge on screen. The Double pixels are rounded to whole pixels
            ' by the Integer Rectangle constructor.
            rc = New System.Drawing.Rectangle(F1xPos, F2yPos, F2xPos - F1xPos, F1yPos - F2yPos)
            hBrush = New System.Drawing.SolidBrush(BackColor)

            Select Case Shape
                Case eShape.Elipse
                    'Fill the filled ellipse
                    If bIncludeHatch Then gCanvas.FillEllipse(New System.Drawing.Drawing2D.HatchBrush(HatchStyle, HatchColor, BackColor), rc) Else gCanvas.FillEllipse(hBrush, rc)
                    ' Draw a border
                    If DrawBorder Then gCanvas.DrawEllipse(New System.Drawing.Pen(BorderColor, BorderWidth), rc)

                Case eShape.Rectangle
                    'Fill the filled rectangle
                    If bIncludeHatch Then gCanvas.FillRectangle(New System.Drawing.Drawing2D.HatchBrush(HatchStyle, HatchColor, BackColor), rc) Else gCanvas.FillRectangle(hBrush, rc)
                    ' Draw a border
                    If DrawBorder Then gCanvas.DrawRectangle(New System.Drawing.Pen(BorderColor, BorderWidth), rc)

            End Select

            ' The clip was set on the caller's Graphics, so it is cleared on both the normal path
            ' and the exception path.
            gCanvas.ResetClip()
            Return
        Catch ex As Exception
            ' Clear the clip even after a failure.
            gCanvas.ResetClip()
            Exit Sub
        End Try
    End Sub
    ' Draws an image in units or pixel
    Public Sub DrawImageOnCanvas(ByRef gCanvas As System.Drawing.Graphics, ByRef Image As System.Drawing.Image, ByVal XYChart As XYChartNet.XYChartNETCtl, ByVal YScale As Integer, ByVal XScale As Integer, _
        ByVal MinXValue As Double, ByVal MaxXValue As Double, ByVal MinYValue As Double, ByVal MaxYValue As Double)
        ' To draw the image, we need to compute the x and y coordinates in pixels of the bounding rectangle.
        Dim F1xPos As Double, F1yPos As Double, F2xPos As Double, F2yPos As Double
        Dim sngX1 As Double, sngX2 As Double, sngY1 As Double, sngY2 As Double
        Dim k As Integer

        Try
            ' First we need the Ystack index for a given yscale
            For k = 0 To XYChart.NumYStacks
                If YScaleInYStack(XYChart, YScale, k) Then
                    Exit For
                End If
            Next k
            ' Convert the from position!
            With XYChart
                ' The minimum y is the lower pixel edge, so it fills sngY2.
                Call GetPos(YScale, k, XScale, sngX1, sngY2, .MinXValue(XScale), .MinYValue(YScale), XYChart)
                Call GetPos(YScale, k, XScale, sngX2, sngY1, .MaxXValue(XScale), .MaxYValue(YScale), XYChart)
            End With

            ' I usualy always set a client area to avoid writing outside a YStack
            gCanvas.SetClip(New System.Drawing.Rectangle(sngX1, sngY1, sngX2 - sngX1, sngY2 - sngY1))

            ' And then we compute the image area
            Call GetPos(YScale, k, XScale, F1xPos, F1yPos, MinXValue, MinYValue, XYChart)
            ' F2yPos is the top edge, because maximum y is higher on screen.
            Call GetPos(YScale, k, XScale, F2xPos, F2yPos, MaxXValue, MaxYValue, XYChart)
            ' Draw the image into the rectangle
            gCanvas.DrawImage(Image, New System.Drawing.Rectangle(F1xPos, F2yPos, F2xPos - F1xPos, F1yPos - F2yPos))
            ' Reste the clip area
            gCanvas.ResetClip()
            Return
        Catch ex As Exception
            gCanvas.ResetClip()
            Exit Sub
        End Try
    End Sub

End Module
