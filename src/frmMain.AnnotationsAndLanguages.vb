Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Display141To147 uses this as the title in its Case Else branch, so any SampleIdx that
    ''' matches none of the six language constants gets this English title.
    ''' </summary>
    Private Const cTV_CHILD1_NODE_LANGUAGESANDUNICODE As String = "English"

#Region " Annotations "
    ''' <summary>
    ''' Shows one day of demand as a single filled profile from Data068, with text and ellipse notes
    ''' at the morning and evening peaks.
    ''' </summary>
    Private Sub Display128()
        ' Any failing statement is reported through ErrorHandler, and execution resumes at the
        ' next statement. The chart may therefore end up partly configured rather than left
        ' unchanged.
        On Error GoTo ErrHandler

        ' This is called before any chart setting, as in the other non-trending samples, so that
        ' the trend panel Display81 turns on with EnableTrendPanel does not stay on screen for
        ' this static chart.
        Call DisableTrendPanel()
        DisplayProfileValues = False
        ' Display81 hides the scrollbar panel, so each static sample shows it again here.
        tlpScrollbars.Visible = True
        ' Every setting below goes to the one chart control that all the samples share. Properties
        ' this method does not set, such as NumXScales or YStacking, are left at whatever value
        ' the control already holds.
        With XyChartNETCtl1
            ' Indexes used below, such as YAxis(0) and Profile(0), must be less than these counts,
            ' so the counts are set first.
            .NumProfiles = 1
            ' One Y scale is enough because the single profile and all four annotations use Y
            ' scale index 0.
            .NumYScales = 1

            ' The toolbar carries the 'Select Annotation' button that the description text tells
            ' the user to click, so it must be visible for the annotations to be moved or edited.
            .Toolbar.Visible = True
            ' The zoom rectangle is drawn in white so it stands out against the DarkSlateGray
            ' background set next.
            .ZoomWindowColor = System.Drawing.Color.White
            .BackColor = System.Drawing.Color.DarkSlateGray

            ' The plot area gets the same DarkSlateGray as the chart and has its border turned
            ' off, so the two read as one surface.
            .Plot.BackColor = System.Drawing.Color.DarkSlateGray
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off


            With .Legend
                .Visible = True
                .BorderVisible = False
                ' The legend lists the profile without its Y scale. With one profile and one
                ' scale, there is nothing to tell apart.
                .YScaleVisible = False
            End With

            ' Only the vertical hair is shown, so the crosshair marks a time of day, and the Y
            ' value appears in the legend through YCoordInLegend.
            With .Crosshairs
                .YCoordInLegend = True
                .Color = System.Drawing.Color.White
                .VerticalVisible = True
                .HorizontalVisible = False
                .CoordsBackcolor = System.Drawing.Color.DarkSlateBlue
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
            End With

            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    ' MW is the unit of every Y value on this scale, including the YVal of each
                    ' annotation below.
                    .Label = "MW"
                    .LabelColor = System.Drawing.Color.White
                    .TicksColor = System.Drawing.Color.White
                    ' vbCrLf splits the vertical label into two lines.
                    .LabelVertical = "Ontario Demand Power" & vbCrLf & "for February 28, 2004"
                    .LabelVerticalColor = System.Drawing.Color.White
                    ' fArial10BoldFont is a shared font field that Display141To147 also uses for
                    ' its scale labels.
                    .LabelVerticalFont = fArial10BoldFont
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = System.Drawing.Color.Green
                End With
                With .Scale
                    ' The X scale has no label. The time-of-day tick labels and the date in the
                    ' vertical Y label stand in for it.
                    .Label = ""
                    .LabelColor = System.Drawing.Color.White
                    .TicksColor = System.Drawing.Color.White
                    .TickLabelSpacing = 0.1
                    ' TimeOnly drops the date part from the tick labels. Because the whole manual
                    ' range is one day, the date would be the same on every tick.
                    .FormatStyle = XYChartNet.XYChartNETCtl.FormatStyles.TimeOnly
                    ' hh is the 12-hour clock and tt is the AM/PM designator.
                    .DateTimeFormat = "hh:mm:ss tt"
                    ' Manual mode makes the control use ScaleManualMin and ScaleManualMax below
                    ' instead of choosing the scale range itself.
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    ' The manual range is exactly one unit wide, which on this date/time scale is
                    ' one day. Annotation XVal values must fall between these bounds to be
                    ' visible.
                    .ScaleManualMin = 38045
                    .ScaleManualMax = 38046
                    .Visible = True
                End With
            End With

            With .Profile(0)
                ' This binds the profile to Y scale index 0, the only one that NumYScales = 1
                ' provides.
                .YScale = 0
                ' 288 samples over one day gives one sample every 5 minutes (1440 / 288), provided
                ' the points in Data068 are evenly spaced.
                .NumSamples = 288
                ' The legend shows this label next to the red line.
                .Label = "Demand"
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Red
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
                ' With FillEnabled on, the area under the red line is painted in FillColor.
                .FillEnabled = True
                ' Alpha 190 leaves the fill partly see-through.
                .FillColor = Color.FromArgb(190, 250, 128, 114)
            End With

            ' Four annotations are added in order: a text and an ellipse for each peak. Each text
            ' is placed about 0.037 of a day (about 53 minutes) earlier and about 300 to 315 MW
            ' higher than its ellipse, so the text sits up and to the left of the ring it names.
            With .Annotations

                ' The cast must match the annotation type passed to Add, or an error is raised and
                ' goes to ErrHandler.
                With DirectCast(.Add(XYChartNet.XYChartNETCtl.AnnotationTypes.Text), XYChartNet.XYChartNETCtl.C_anText)
                    .Visible = True
                    .Text = "Morning Peak"
                    .TextColor = System.Drawing.Color.FromArgb(255, 225, 192)
                    .TextFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
                    ' XVal and YVal are placed on the scales chosen here, so changing those scale
                    ' ranges moves the annotation along with the data.
                    .XScale = 0
                    .YScale = 0
                    ' X values are date serials, where the whole part is the day and the fraction
                    ' is the time of day. Here 0.3319615913 × 24 ≈ 7.97 hours, about 07:58, which
                    ' lies inside the 38045 to 38046 range set on XAxis(0).
                    .XVal = 38045.3319615913
                    ' YVal is in MW on YAxis(0), the same units as the demand data.
                    .YVal = 19553.6616666666
                End With

                With DirectCast(.Add(XYChartNet.XYChartNETCtl.AnnotationTypes.Ellipse), XYChartNet.XYChartNETCtl.C_anEllipse)
                    .Visible = True
                    ' Both ellipses use this orange outline and the faint yellow fill below, so
                    ' the two peak markers look alike.
                    .LineColor = System.Drawing.Color.FromArgb(255, 168, 0)
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                    .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                    With .Fill
                        .Visible = True
                        ' Alpha 64 keeps the fill faint enough for the demand line to show
                        ' through.
                        .SolidColor = Color.FromArgb(64, 254, 255, 92)
                    End With
                    .XScale = 0
                    .YScale = 0
                    ' 0.3689986283 × 24 ≈ 8.86 hours, about 08:51. This ellipse therefore sits
                    ' about 53 minutes after the Morning Peak text at about 07:58.
                    .XVal = 38045.3689986283
                    ' 19239.40 MW is about 314 MW below the Morning Peak text's YVal of 19553.66.
                    .YVal = 19239.4027192981
                    ' Width is in X units, which are days here: 0.0631 × 24 ≈ 1.5 hours. Height is
                    ' in Y units, about 288 MW. Both ellipses use the same size.
                    .Width = 0.0631001371968077
                    .Height = 288.070701754388
                End With

                ' The evening text repeats the morning text's color, font and scales. Only Text,
                ' XVal and YVal differ.
                With DirectCast(.Add(XYChartNet.XYChartNETCtl.AnnotationTypes.Text), XYChartNet.XYChartNETCtl.C_anText)
                    .Visible = True
                    .Text = "Evening Peak"
                    .TextColor = System.Drawing.Color.FromArgb(255, 225, 192)
                    .TextFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
                    .XScale = 0
                    .YScale = 0
                    ' 0.718792867 × 24 ≈ 17.25 hours, about 17:15.
                    .XVal = 38045.718792867
                    ' 19972.67 MW is about 301 MW above the evening ellipse's YVal of 19671.51.
                    .YVal = 19972.6735964912
                End With

                ' The evening ellipse copies every setting of the morning one except XVal and
                ' YVal.
                With DirectCast(.Add(XYChartNet.XYChartNETCtl.AnnotationTypes.Ellipse), XYChartNet.XYChartNETCtl.C_anEllipse)
                    .Visible = True
                    .LineColor = System.Drawing.Color.FromArgb(255, 168, 0)
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                    .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Medium
                    With .Fill
                        .Visible = True
                        .SolidColor = Color.FromArgb(64, 254, 255, 92)
                    End With
                    .XScale = 0
                    .YScale = 0
                    ' 0.755829904 × 24 ≈ 18.14 hours, about 18:08, again about 53 minutes after
                    ' its text's XVal.
                    .XVal = 38045.755829904
                    .YVal = 19671.5087719297
                    .Width = 0.0631001371968077
                    .Height = 288.070701754388
                End With
            End With

            ' The data is assigned only after the profile, scales and annotations are set. Refresh
            ' then redraws the chart with all of them at once.
            .ChartData = Me.Data068
            .Refresh()
            Call UpdateCheckboxStatus()
        End With
        ' The description box repeats, for the user, how to move and edit the annotations through
        ' the toolbar.
        txtDescription.Text = "Annotations" & vbCrLf & vbCrLf & _
                               "Annotations can be created and positioned programatically as shown in the chart, where text and elipse annotations are used. The elipse annotations also use a semi-trasnparent file color." & vbCrLf & vbCrLf & _
                               "To move an annotation, first click the 'Select Annotation' button in the chart toolbar, and then click and drag on the annotation to move it." & vbCrLf & vbCrLf & _
                               "To edit an annotation, first click the 'Select Annotation' button in the chart toolbar, and then right-click and select 'Edit Properties' to edit the selected annotation."

        ' Keeps the normal path from running into the error handler.
        Exit Sub

ErrHandler:
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
#End Region


#Region " Languages and Unicode "
    ''' <summary>
    ''' Sets up a two-profile, two-stack chart whose texts depend on SampleIdx: 142 German, 143
    ''' French, 144 Italian, 145 Spanish, 146 Turkish, 147 Chinese, and any other value English.
    ''' </summary>
    Private Sub Display141To147(ByVal SampleIdx As Integer)
        ' The same report-and-continue handling as in Display128 covers this whole method,
        ' including the Select Case and the data loop.
        On Error GoTo ErrHandler

        ' Data is sized by ReDim further down, once Profile(0).NumSamples and NumProfiles have
        ' been set.
        Dim Data(,) As Double
        ' iSample is a Short, so a NumSamples above 32767 would overflow the loop counter.
        Dim iSample As Short

        ' Every branch of the Select Case below assigns all nine tooltip strings and all ten label
        ' strings. The code after it writes each one to the control with no further check, so a
        ' branch that skipped one would pass Nothing.
        Dim sToolbarButtonText_Crosshairs As String
        Dim sToolbarButtonText_ZoomOutAll As String
        Dim sToolbarButtonText_ZoomInOut As String
        Dim sToolbarButtonText_Pan As String
        Dim sToolbarButtonText_SaveImage As String
        Dim sToolbarButtonText_ExportData As String
        Dim sToolbarButtonText_PageSetup As String
        Dim sToolbarButtonText_PrintPreview As String
        Dim sToolbarButtonText_Print As String

        ' sUnitLabel is not shown on its own. It is appended to the NumericFormat of both Y
        ' scales.
        Dim sTitle As String
        Dim sYScale0Label As String
        Dim sYScale1Label As String
        Dim sYScale0LabelVertical As String
        Dim sYScale1LabelVertical As String
        Dim sXScale0Label As String
        Dim sXScale1Label As String
        Dim sProfile0Label As String
        Dim sProfile1Label As String
        Dim sUnitLabel As String

        Call DisableTrendPanel()
        DisplayProfileValues = False
        tlpScrollbars.Visible = True
        ' Each Case compares SampleIdx with a named index constant. Any value that matches none of
        ' them falls through to Case Else and gets the English texts.
        Select Case SampleIdx
            Case cTV_CHILD2_NODE_LANGUAGESANDUNICODE_IDX    'Labels for title, axes and profile are updated in different languages in this demo
                ' sTitle becomes the chart title, so the title names the language being shown.
                sTitle = "Deutsch"
                sYScale0Label = "Y0 Label"
                sYScale1Label = "Y1 Label"
                sYScale0LabelVertical = "Y0 Vertikal-Label"
                sYScale1LabelVertical = "Y1 Vertikal-Label"
                sXScale0Label = "X0 Label"
                sXScale1Label = "X1 Label"
                sProfile0Label = "Profil 0 Label"
                sProfile1Label = "Profil 1 Label"
                sUnitLabel = "°C"

                sToolbarButtonText_Crosshairs = "Fadenkreuz"
                sToolbarButtonText_ZoomInOut = "Zoom +/-"
                sToolbarButtonText_ZoomOutAll = "Originalgröße"
                sToolbarButtonText_Pan = "Schwenken"
                sToolbarButtonText_SaveImage = "Bild speichern"
                sToolbarButtonText_ExportData = "Daten exportieren"
                sToolbarButtonText_PageSetup = "Seite einrichten"
                sToolbarButtonText_PrintPreview = "Druckvorschau"
                sToolbarButtonText_Print = "Diagramm drucken"

            Case cTV_CHILD3_NODE_LANGUAGESANDUNICODE_IDX
                ' The French texts keep the English axis labels and change only the title, the
                ' profile labels and the tooltips.
                sTitle = "Français"
                sYScale0Label = "Y0 Label"
                sYScale1Label = "Y1 Label"
                sYScale0LabelVertical = "Y0 Vertical Label"
                sYScale1LabelVertical = "Y1 Vertical Label"
                sXScale0Label = "X0 Label"
                sXScale1Label = "X1 Label"
                sProfile0Label = "Profil 0 Label"
                sProfile1Label = "Profil 1 Label"
                sUnitLabel = "°C"

                sToolbarButtonText_Crosshairs = "Réticule"
                sToolbarButtonText_ZoomInOut = "Zoom dans/hors"
                sToolbarButtonText_ZoomOutAll = "Zoom hors tout"
                sToolbarButtonText_Pan = "Basculer"
                sToolbarButtonText_SaveImage = "Sauvegarder Image"
                sToolbarButtonText_ExportData = "Exporter Donnée"
                sToolbarButtonText_PageSetup = "Mise en page"
                sToolbarButtonText_PrintPreview = "Prévisualisation Impression"
                sToolbarButtonText_Print = "Imprimer tableau"

            Case cTV_CHILD4_NODE_LANGUAGESANDUNICODE_IDX
                ' Italian, like Spanish, Turkish and Chinese, translates every label, not just the
                ' profile labels and tooltips.
                sTitle = "Italiano"
                sYScale0Label = "Y0 Etichetta"
                sYScale1Label = "Y1 Etichetta"
                sYScale0LabelVertical = "Y0 Etichetta verticale"
                sYScale1LabelVertical = "Y1 Etichetta verticale"
                sXScale0Label = "X0 Etichetta"
                sXScale1Label = "X1 Etichetta"
                sProfile0Label = "Profilo 0 Etichetta"
                sProfile1Label = "Profilo 1 Etichetta"
                sUnitLabel = "°C"

                sToolbarButtonText_Crosshairs = "Reticolo"
                sToolbarButtonText_ZoomInOut = "Zoom +/-"
                sToolbarButtonText_ZoomOutAll = "Grandezza originale"
                sToolbarButtonText_Pan = "Orientare"
                sToolbarButtonText_SaveImage = "Salvare immagine"
                sToolbarButtonText_ExportData = "Esportare dati"
                sToolbarButtonText_PageSetup = "Imposta pagina"
                sToolbarButtonText_PrintPreview = "Anteprima di stampa"
                sToolbarButtonText_Print = "Stampare diagramma"

            Case cTV_CHILD5_NODE_LANGUAGESANDUNICODE_IDX
                sTitle = "Español"
                sYScale0Label = "Y0 Etiqueta"
                sYScale1Label = "Y1 Etiqueta"
                sYScale0LabelVertical = "Y0 Etiqueta vertical"
                sYScale1LabelVertical = "Y1 Etiqueta vertical"
                sXScale0Label = "X0 Etiqueta"
                sXScale1Label = "X1 Etiqueta"
                sProfile0Label = "Perfil 0 Etiqueta"
                sProfile1Label = "Perfil 1 Etiqueta"
                sUnitLabel = "°C"

                sToolbarButtonText_Crosshairs = "Mirillas"
                sToolbarButtonText_ZoomInOut = "Acercar/alejar"
                sToolbarButtonText_ZoomOutAll = "Alejar todos"
                sToolbarButtonText_Pan = "Panorámica"
                sToolbarButtonText_SaveImage = "Guardar imagen"
                sToolbarButtonText_ExportData = "Exportar datos"
                sToolbarButtonText_PageSetup = "Configurar página"
                sToolbarButtonText_PrintPreview = "Vista previa de impresión"
                sToolbarButtonText_Print = "Imprimir gráfico"

            Case cTV_CHILD6_NODE_LANGUAGESANDUNICODE_IDX
                sTitle = "Türkçe"
                sYScale0Label = "Y0 Etiket"
                sYScale1Label = "Y1 Etiket"
                sYScale0LabelVertical = "Y0 Dikey Etiket"
                sYScale1LabelVertical = "Y1 Dikey Etiket"
                sXScale0Label = "X0 Etiket"
                sXScale1Label = "X1 Etiket"
                sProfile0Label = "Profil 0 Etiket"
                sProfile1Label = "Profil 1 Etiket"
                sUnitLabel = "°C"

                ' These Turkish strings use characters from outside ASCII, such as İ and Ç, and
                ' the tooltips show them as they stand.
                sToolbarButtonText_Crosshairs = "İnce Artı İmleci"
                sToolbarButtonText_ZoomInOut = "Yakınlaştır"
                sToolbarButtonText_ZoomOutAll = "Uzaklaştır"
                sToolbarButtonText_Pan = "Pan"
                sToolbarButtonText_SaveImage = "Resmi Kaydet"
                sToolbarButtonText_ExportData = "Verileri Çıkar"
                sToolbarButtonText_PageSetup = "Sayfa Tertibat"
                sToolbarButtonText_PrintPreview = "Ön izlemeyi yazdır"
                sToolbarButtonText_Print = "Çizelge yazdır"

            Case cTV_CHILD7_NODE_LANGUAGESANDUNICODE_IDX
                sTitle = "中国"
                sYScale0Label = "Y0 标签"
                sYScale1Label = "Y1 标签"
                sYScale0LabelVertical = "Y0 垂直标签"
                sYScale1LabelVertical = "Y1 垂直标签"
                sXScale0Label = "X0 标签"
                sXScale1Label = "X1 标签"
                sProfile0Label = "轮廓 0 标签"
                sProfile1Label = "轮廓 1 标签"
                ' Unlike the other branches, this unit is a word rather than the °C sign, so every
                ' Y tick label ends with these characters after the number.
                sUnitLabel = "摄氏度"

                sToolbarButtonText_Crosshairs = "十字准线"
                sToolbarButtonText_ZoomInOut = "放大/缩小"
                sToolbarButtonText_ZoomOutAll = "缩小全部"
                sToolbarButtonText_Pan = "面板"
                sToolbarButtonText_SaveImage = "保存图像 "
                sToolbarButtonText_ExportData = "导出数据 "
                sToolbarButtonText_PageSetup = "页面设置"
                sToolbarButtonText_PrintPreview = "打印预览"
                sToolbarButtonText_Print = "打印图表"

            Case Else
                ' This is the only branch that takes its title from the constant at the top of the
                ' file rather than from a literal.
                sTitle = cTV_CHILD1_NODE_LANGUAGESANDUNICODE
                sYScale0Label = "Y0 Label"
                sYScale1Label = "Y1 Label"
                sYScale0LabelVertical = "Y0 Vertical Label"
                sYScale1LabelVertical = "Y1 Vertical Label"
                sXScale0Label = "X0 Label"
                sXScale1Label = "X1 Label"
                sProfile0Label = "Profile 0 Label"
                sProfile1Label = "Profile 1 Label"
                sUnitLabel = "°C"

                With XyChartNETCtl1.Toolbar.Buttons
                    ' The fallback reads the tooltip texts the toolbar holds at this moment and
                    ' writes them back unchanged below, so it does not itself switch them to
                    ' English.
                    sToolbarButtonText_Crosshairs = .CrosshairsToolTipText
                    sToolbarButtonText_ZoomInOut = .ZoomInOutToolTipText
                    sToolbarButtonText_ZoomOutAll = .ZoomOutAllToolTipText
                    sToolbarButtonText_Pan = .PanToolTipText
                    sToolbarButtonText_SaveImage = .SaveImageToolTipText
                    sToolbarButtonText_ExportData = .ExportDataToolTipText
                    sToolbarButtonText_PageSetup = .PageSetupToolTipText
                    sToolbarButtonText_PrintPreview = .PrintPreviewToolTipText
                    sToolbarButtonText_Print = .PrintToolTipText
                End With
        End Select

        With XyChartNETCtl1
            ' Two of each are needed before YAxis(1), XAxis(1) and Profile(1) are used below.
            .NumProfiles = 2
            .NumYScales = 2
            ' Two X scales let each profile have its own X range: 0 to 29 for profile 0 and 0 to
            ' 725 for profile 1, as set by the data below.
            .NumXScales = 2
            .Toolbar.Visible = True
            ' The Aquamarine zoom rectangle stands out against the LightSteelBlue chart background
            ' set below.
            .ZoomWindowColor = System.Drawing.Color.Aquamarine
            .Scrollbars.VerticalVisible = False
            .Scrollbars.HorizontalVisible = False
            .BackColor = System.Drawing.Color.LightSteelBlue
            ' A transparent plot area lets the chart's LightSteelBlue show through behind the
            ' grid.
            .Plot.BackColor = System.Drawing.Color.Transparent
            .Plot.Border.LineOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            .YStacking = True
            ' Two stacks with one Y scale each. The height percentages below add up to 100.
            .NumYStacks = 2
            ' Each stack holds one Y scale, so the two profiles, which use different Y scales, are
            ' drawn in separate halves rather than on top of each other.
            .YStack(0).NumYScales = 1
            .YStack(1).NumYScales = 1
            .YStack(0).HeightPercentage = 50
            .YStack(1).HeightPercentage = 50

            With .Legend
                .Visible = True
                .BorderVisible = False
                .YScaleVisible = False
            End With

            With .Crosshairs
                .YCoordInLegend = True
                .Color = System.Drawing.Color.Yellow
                .VerticalVisible = True
                ' Unlike Display128, both hairs are shown, so the pointer position can be read
                ' against both the X and the Y axis of whichever stack it is over.
                .HorizontalVisible = True
                .CoordsBackcolor = System.Drawing.Color.Yellow
                .Width = XYChartNet.XYChartNETCtl.WidthOptions.Medium
            End With

            ' The nine tooltip strings picked above are written here in one block. Apart from
            ' Toolbar.Visible above, this method changes no other toolbar setting.
            With .Toolbar.Buttons
                .CrosshairsToolTipText = sToolbarButtonText_Crosshairs
                .ZoomInOutToolTipText = sToolbarButtonText_ZoomInOut
                .ZoomOutAllToolTipText = sToolbarButtonText_ZoomOutAll
                .PanToolTipText = sToolbarButtonText_Pan
                .SaveImageToolTipText = sToolbarButtonText_SaveImage
                .ExportDataToolTipText = sToolbarButtonText_ExportData
                .PageSetupToolTipText = sToolbarButtonText_PageSetup
                .PrintPreviewToolTipText = sToolbarButtonText_PrintPreview
                .PrintToolTipText = sToolbarButtonText_Print
            End With

            With .Title
                ' The title is the language name chosen in the Select Case.
                .Label = sTitle
                .Font = fArial14BoldFont
                .Color = System.Drawing.Color.DarkGreen
            End With

            ' Scale 0 and profile 0 are drawn in Maroon, and scale 1 and profile 1 in DarkBlue,
            ' across grid, labels and ticks, so each line can be matched to its axes by color.
            With .YAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = System.Drawing.Color.Maroon
                End With
                With .Scale
                    .Label = sYScale0Label
                    .LabelVertical = sYScale0LabelVertical
                    .LabelFont = fArial10BoldFont
                    .LabelColor = System.Drawing.Color.Maroon
                    .LabelVerticalColor = System.Drawing.Color.Maroon
                    .LabelVerticalFont = fArial10BoldFont
                    .TicksColor = System.Drawing.Color.Maroon
                    .TicksFont = fArial10BoldFont
                    ' The unit text follows the format pattern, so every tick label on this scale
                    ' carries it. With .NET custom numeric formatting, 87.24 shows as "87.2°C".
                    ' Non-Latin units such as the Chinese one are appended the same way.
                    .NumericFormat = "###.#" & sUnitLabel
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    ' Fixed limits keep this scale from rescaling to each new set of random
                    ' values.
                    .ScaleManualMax = 200
                    .Visible = True
                End With
            End With

            ' YAxis(1) is built the same way as YAxis(0) apart from the DarkBlue color and the 0
            ' to 1000 range, so a change to one axis usually needs the matching change in the
            ' other.
            With .YAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = System.Drawing.Color.DarkBlue
                End With
                With .Scale
                    .Label = sYScale1Label
                    .LabelVertical = sYScale1LabelVertical
                    .LabelColor = System.Drawing.Color.DarkBlue
                    .LabelFont = fArial10BoldFont
                    .LabelVerticalColor = System.Drawing.Color.DarkBlue
                    .LabelVerticalFont = fArial10BoldFont
                    .TicksColor = System.Drawing.Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .NumericFormat = "###.#" & sUnitLabel
                    .ScaleMode = XYChartNet.XYChartNETCtl.ScaleModes.Manual
                    .ScaleManualMin = 0
                    .ScaleManualMax = 1000
                    .Visible = True
                End With
            End With

            With .XAxis(0)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = System.Drawing.Color.Maroon
                End With
                With .Scale
                    .Label = sXScale0Label
                    .LabelColor = System.Drawing.Color.Maroon
                    .LabelFont = fArial10BoldFont
                    .TicksColor = System.Drawing.Color.Maroon
                    .TicksFont = fArial10BoldFont
                    ' X scale 0 sits at the top, while XAxis(1) sets no position here.
                    .Position = XYChartNet.XYChartNETCtl.ScalePositionOptions.Top
                    .Visible = True
                End With
            End With

            With .XAxis(1)
                With .Grid
                    .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                    .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Dash
                    .LineColor = System.Drawing.Color.DarkBlue
                End With
                With .Scale
                    .Label = sXScale1Label
                    .LabelColor = System.Drawing.Color.DarkBlue
                    .LabelFont = fArial10BoldFont
                    .TicksColor = System.Drawing.Color.DarkBlue
                    .TicksFont = fArial10BoldFont
                    .Visible = True
                End With
            End With

            ' Profile 0 is tied to YScale 0 and XScale 0, and profile 1 below to YScale 1 and
            ' XScale 1. This places them in different stacks with different X axes.
            With .Profile(0)
                .Label = sProfile0Label
                .YScale = 0
                .XScale = 0
                ' This count becomes the row count of Data in the ReDim below.
                .NumSamples = 30
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.Maroon
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            End With
            With .Profile(1)
                .Label = sProfile1Label
                .YScale = 1
                .XScale = 1
                .NumSamples = 30
                .LineOption = XYChartNet.XYChartNETCtl.LineOptions.On
                .LineWidth = XYChartNet.XYChartNETCtl.WidthOptions.Thick
                .LineStyle = XYChartNet.XYChartNETCtl.StyleOptions.Solid
                .LineColor = System.Drawing.Color.DarkBlue
                .MarkerOption = XYChartNet.XYChartNETCtl.LineOptions.Off
            End With

            ' Data holds one X column and one Y column per profile, so columns 2p and 2p+1 belong
            ' to profile p. With 30 samples and 2 profiles this is Data(29, 3). Both profiles are
            ' sized from Profile(0).NumSamples, so they must keep the same sample count.
            ReDim Data(.Profile(0).NumSamples - 1, 2 * .NumProfiles - 1)
            For iSample = 0 To .Profile(0).NumSamples - 1
                ' Profile 0 X runs from 0 to 29 in steps of 1, and profile 1 X runs from 0 to 725
                ' in steps of 25, so the two X scales cover different ranges.
                Data(iSample, 0) = iSample * 1
                ' Rnd() returns values in [0, 1), so profile 0 stays in [25, 175) inside its 0 to
                ' 200 scale, and profile 1 stays in [75, 975) inside its 0 to 1000 scale.
                Data(iSample, 1) = Rnd() * 150 + 25
                Data(iSample, 2) = iSample * 25
                Data(iSample, 3) = Rnd() * 900 + 75
            Next

            ' ChartData takes the whole array after the loop, so the control receives all 30 rows
            ' for both profiles at once.
            .ChartData = Data
            .Refresh()
            Call UpdateCheckboxStatus()
        End With
        ' The description lists what this method localizes: the title, the scale labels, the
        ' profile labels and the toolbar tooltips.
        txtDescription.Text = "Languages and Unicode" & vbCrLf & vbCrLf & _
                               "XY Chart NET allows for full customization for all languages including unicode languages such as Chinese." & vbCrLf & vbCrLf & _
                               "Full language customization includes the chart title, all scale labels, profile labels and the chart toolbar button tooltips."

        Exit Sub

ErrHandler:
        ' This is the same handler as in Display128. The error is reported, and Resume Next moves
        ' on to the following statement.
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
#End Region

End Class
