' Builds the demo's main window when it loads: it sizes the layout, sets up the chart control,
' labels the toolbar buttons, configures the crosshairs list and status-bar label, fills the demo
' tree, and only then shows the form. BuildTreeViewNodes fills the tree with top-level folders and
' their leaf nodes, and each leaf's Tag holds a demo index. GetDataFromFile reads a grid of
' numbers from a file under the Data folder into a two-dimensional Double array that the caller
' supplies. All three methods use the same error pattern: they pass the error to ErrorHandler and
' then Resume Next, so one failing statement does not stop the rest of the method.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. The form is kept hidden while its controls are set up, then
    ''' centred and shown at the end. Because of the On Error handler, a failure in one step, such
    ''' as a toolbar button that is missing, is reported and the next statement still runs, so the
    ''' form is still shown.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        ' Hiding first means the user does not see the controls being resized and filled. The
        ' matching Show comes after CenterToScreen near the end.
        Me.Hide()

        ' This is the first of two calls. The second, after the tree and status bar are set up,
        ' applies the layout again once every control below has been configured.
        Resize_Form()

        '--Set License Key
        With XyChartNETCtl1
            ' Anchoring to all four edges keeps the chart's distance to each side of its container
            ' fixed, so the chart stretches and shrinks as the form is resized.
            .Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
            ' The key is assigned here, before any other code in this handler touches the chart.
            .LicenseKey = "YOUR-LICENSE-KEY"
        End With

        '--Set ToolBar Buttons Text
        With ToolBar1
            ' Indices 0 to 10 must match the toolbar's button order; a missing button raises an
            ' error that goes through ErrHandler.
            .Buttons(BTN_CROSSHAIRS).Text = "Crosshairs"
            ' Only the button text is set here. The toolbar's click handling is expected to use
            ' the same BTN_ index constants.
            .Buttons(BTN_ZOOM_IN_OUT).Text = "Zoom"
            .Buttons(BTN_ZOOM_LEVEL).Text = "Zoom Level"
            .Buttons(BTN_ZOOM_OUT_ALL).Text = "Zoom Out All"
            .Buttons(BTN_PAN).Text = "Pan"
            .Buttons(BTN_SAVE).Text = "Save"
            .Buttons(BTN_EXPORT).Text = "Export"
            .Buttons(BTN_PAGE_SETUP).Text = "Page Setup"
            .Buttons(BTN_PRINT_PREVIEW).Text = "Preview"
            .Buttons(BTN_PRINT).Text = "Print"
            .Buttons(BTN_HELP).Text = "Help"
        End With

        '--Load Zoom Level menu on toolbar
        LoadZoomLevelMenu()

        With CrosshairsListView
            ' The list is made exactly as wide as its first three columns; for example, columns of
            ' 120, 80 and 80 give a width of 280. If there are fewer than three columns, the
            ' lookup raises an error, the handler reports it, and the width is left unchanged.
            .Width = .Columns(0).Width + .Columns(1).Width + .Columns(2).Width
            .BringToFront()
            ' The list starts hidden. BringToFront has already put it above the controls around
            ' it, so when it is made visible later it is not covered by them.
            .Visible = False

        End With

        ' This puts the tooltip text box above the other controls in the same container, so it is
        ' not hidden behind the chart.
        txtTooltip.BringToFront()


        '--Set form version and title
        Me.Text = "XYChart NET Demo v" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & " - Engineering and scientific charts for .NET developers"


        '--Set font name label on the status bar
        txtStatusBarLabel.Left = 1
        ' With Left set to 1 and the height one pixel less than the status bar, the label fits
        ' inside the status bar's area. BringToFront then draws it over the status bar instead of
        ' under it.
        txtStatusBarLabel.Height = StatusBar.Height - 1
        txtStatusBarLabel.BringToFront()

        ' At startup, the view menu shows the chart option as the one that is checked.
        mnu_ViewCodeChart.Checked = True

        '--Set the array with the Units of measure for each unit incase they want to change between units
        SetUnitsArray()

        '--Build Demo Tree Nodes
        BuildTreeViewNodes()

        ' This second layout pass runs after every control has its final size and content.
        Resize_Form()

        '--Show the form
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        ' The window state is set to Normal first so that CenterToScreen works on the normal-sized
        ' window and not a minimised or maximised one.
        Me.CenterToScreen()
        Me.Show()
        ' Exit Sub keeps normal execution from falling through into the error handler below.
        Exit Sub
ErrHandler:
        '----------------------------------------------------------------------------------------------------------
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' Resume Next goes back to the statement after the one that failed, so setup carries on
        ' after the error has been reported.
        Resume Next

    End Sub

    ''' <summary>
    ''' Fills the demo tree with fourteen top-level folders and seventy-five leaf nodes in total.
    ''' Each leaf's text comes from a cTV_CHILDn_NODE_ constant and its Tag from the matching _IDX
    ''' constant. Nodes are only added and never cleared, so the method expects an empty tree and is
    ''' called once, from the form's Load handler.
    ''' </summary>
    Private Sub BuildTreeViewNodes()
        On Error GoTo ErrHandler

        ' BeginUpdate stops the tree from repainting during the many Add calls, and EndUpdate
        ' below turns painting back on. Because errors resume at the next statement, EndUpdate is
        ' still reached after a failed Add.
        TreeView.BeginUpdate()
        ' One variable is reused for every leaf. Each New creates a separate node, so reassigning
        ' the variable does not change nodes that have already been added.
        Dim oNode As System.Windows.Forms.TreeNode

        With TreeView
            '------------------------------------------------------------------------------------------------
            '--Introduction Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_INTRODUCTION))                                   '--Level 1 Node

            ' The cTV_NODE_*_IDX items depend on the order folders are added: each folder must be added just
            ' before its With block, and inserting a folder shifts the index of every folder after
            ' it.
            With .Nodes.Item(cTV_NODE_INTRODUCTION_IDX).Nodes
                ' A child's position under its folder comes from the order of the Add calls, but
                ' its Tag comes from its own constant. Reordering these blocks therefore moves
                ' nodes on screen without changing the index stored in each Tag.
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_INTRODUCTION)
                oNode.Tag = cTV_CHILD1_NODE_INTRODUCTION_IDX                      '--Tag is the Tree Node Index used to be displayed in the Description Tab
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_INTRODUCTION)
                oNode.Tag = cTV_CHILD2_NODE_INTRODUCTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_INTRODUCTION)
                oNode.Tag = cTV_CHILD3_NODE_INTRODUCTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_INTRODUCTION)
                oNode.Tag = cTV_CHILD4_NODE_INTRODUCTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD5_NODE_INTRODUCTION)
                oNode.Tag = cTV_CHILD5_NODE_INTRODUCTION_IDX
                .Add(oNode)
            End With

            '------------------------------------------------------------------------------------------------
            '--Lines Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_LINES))                                    '--Level 1 Node

            ' This uses the same pattern as the Introduction folder. The Lines folder must already
            ' be the second top-level node for cTV_NODE_LINES_IDX to point at it.
            With .Nodes.Item(cTV_NODE_LINES_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_LINES)
                oNode.Tag = cTV_CHILD1_NODE_LINES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_LINES)
                oNode.Tag = cTV_CHILD2_NODE_LINES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_LINES)
                oNode.Tag = cTV_CHILD3_NODE_LINES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_LINES)
                oNode.Tag = cTV_CHILD4_NODE_LINES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD5_NODE_LINES)
                oNode.Tag = cTV_CHILD5_NODE_LINES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD6_NODE_LINES)
                oNode.Tag = cTV_CHILD6_NODE_LINES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD7_NODE_LINES)
                oNode.Tag = cTV_CHILD7_NODE_LINES_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Bars Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_BARS))                                       '--Level 1 Node

            ' The Bars folder has four leaves, tagged from cTV_CHILD1_NODE_BARS_IDX through
            ' cTV_CHILD4_NODE_BARS_IDX.
            With .Nodes.Item(cTV_NODE_BARS_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_BARS)
                oNode.Tag = cTV_CHILD1_NODE_BARS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_BARS)
                oNode.Tag = cTV_CHILD2_NODE_BARS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_BARS)
                oNode.Tag = cTV_CHILD3_NODE_BARS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_BARS)
                oNode.Tag = cTV_CHILD4_NODE_BARS_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Gradients Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_GRADIENTS))                                      '--Level 1 Node

            ' The Gradients folder has six leaves, and each one is tagged from its own constant in
            ' the same way.
            With .Nodes.Item(cTV_NODE_GRADIENTS_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_GRADIENTS)
                oNode.Tag = cTV_CHILD1_NODE_GRADIENTS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_GRADIENTS)
                oNode.Tag = cTV_CHILD2_NODE_GRADIENTS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_GRADIENTS)
                oNode.Tag = cTV_CHILD3_NODE_GRADIENTS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_GRADIENTS)
                oNode.Tag = cTV_CHILD4_NODE_GRADIENTS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD5_NODE_GRADIENTS)
                oNode.Tag = cTV_CHILD5_NODE_GRADIENTS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD6_NODE_GRADIENTS)
                oNode.Tag = cTV_CHILD6_NODE_GRADIENTS_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Scales Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_SCALES))                                        '--Level 1 Node

            ' Scales is the largest folder, with nineteen leaves. To add a twentieth, create a new
            ' name constant and a new index constant, then add one more three-line block at the
            ' end.
            With .Nodes.Item(cTV_NODE_SCALES_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_SCALES)
                oNode.Tag = cTV_CHILD1_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_SCALES)
                oNode.Tag = cTV_CHILD2_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_SCALES)
                oNode.Tag = cTV_CHILD3_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_SCALES)
                oNode.Tag = cTV_CHILD4_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD5_NODE_SCALES)
                oNode.Tag = cTV_CHILD5_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD6_NODE_SCALES)
                oNode.Tag = cTV_CHILD6_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD7_NODE_SCALES)
                oNode.Tag = cTV_CHILD7_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD8_NODE_SCALES)
                oNode.Tag = cTV_CHILD8_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD9_NODE_SCALES)
                oNode.Tag = cTV_CHILD9_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD10_NODE_SCALES)
                oNode.Tag = cTV_CHILD10_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD11_NODE_SCALES)
                oNode.Tag = cTV_CHILD11_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD12_NODE_SCALES)
                oNode.Tag = cTV_CHILD12_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD13_NODE_SCALES)
                oNode.Tag = cTV_CHILD13_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD14_NODE_SCALES)
                oNode.Tag = cTV_CHILD14_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD15_NODE_SCALES)
                oNode.Tag = cTV_CHILD15_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD16_NODE_SCALES)
                oNode.Tag = cTV_CHILD16_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD17_NODE_SCALES)
                oNode.Tag = cTV_CHILD17_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD18_NODE_SCALES)
                oNode.Tag = cTV_CHILD18_NODE_SCALES_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD19_NODE_SCALES)
                oNode.Tag = cTV_CHILD19_NODE_SCALES_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Interpolation Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_INTERPOLATION))                         '--Level 1 Node

            ' Interpolation, Crosshairs, Financial and Hatching each have two leaves, added in the
            ' same way.
            With .Nodes.Item(cTV_NODE_INTERPOLATION_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_INTERPOLATION)
                oNode.Tag = cTV_CHILD1_NODE_INTERPOLATION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_INTERPOLATION)
                oNode.Tag = cTV_CHILD2_NODE_INTERPOLATION_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Crosshairs Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_CROSSHAIRS))                    '--Level 1 Node

            With .Nodes.Item(cTV_NODE_CROSSHAIRS_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_CROSSHAIRS)
                oNode.Tag = cTV_CHILD1_NODE_CROSSHAIRS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_CROSSHAIRS)
                oNode.Tag = cTV_CHILD2_NODE_CROSSHAIRS_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Trending Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_TRENDING))                                '--Level 1 Node

            ' The Trending folder has seven leaves. Its folder index constant has to match its
            ' position as the eighth top-level node added.
            With .Nodes.Item(cTV_NODE_TRENDING_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_TRENDING)
                oNode.Tag = cTV_CHILD1_NODE_TRENDING_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_TRENDING)
                oNode.Tag = cTV_CHILD2_NODE_TRENDING_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_TRENDING)
                oNode.Tag = cTV_CHILD3_NODE_TRENDING_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_TRENDING)
                oNode.Tag = cTV_CHILD4_NODE_TRENDING_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD5_NODE_TRENDING)
                oNode.Tag = cTV_CHILD5_NODE_TRENDING_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD6_NODE_TRENDING)
                oNode.Tag = cTV_CHILD6_NODE_TRENDING_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD7_NODE_TRENDING)
                oNode.Tag = cTV_CHILD7_NODE_TRENDING_IDX
                .Add(oNode)
            End With

            '------------------------------------------------------------------------------------------------
            '--Financial Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_FINANCIAL))                            '--Level 1 Node

            With .Nodes.Item(cTV_NODE_FINANCIAL_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_FINANCIAL)
                oNode.Tag = cTV_CHILD1_NODE_FINANCIAL_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_FINANCIAL)
                oNode.Tag = cTV_CHILD2_NODE_FINANCIAL_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Hatching Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_HATCHING))                                '--Level 1 Node

            With .Nodes.Item(cTV_NODE_HATCHING_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_HATCHING)
                oNode.Tag = cTV_CHILD1_NODE_HATCHING_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_HATCHING)
                oNode.Tag = cTV_CHILD2_NODE_HATCHING_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Various Languages and Unicode Test Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_LANGUAGESANDUNICODE))                     '--Level 1 Node

            ' This folder holds seven leaves, and each one is tagged from its own index constant.
            With .Nodes.Item(cTV_NODE_LANGUAGESANDUNICODE_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_LANGUAGESANDUNICODE)
                oNode.Tag = cTV_CHILD1_NODE_LANGUAGESANDUNICODE_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_LANGUAGESANDUNICODE)
                oNode.Tag = cTV_CHILD2_NODE_LANGUAGESANDUNICODE_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_LANGUAGESANDUNICODE)
                oNode.Tag = cTV_CHILD3_NODE_LANGUAGESANDUNICODE_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_LANGUAGESANDUNICODE)
                oNode.Tag = cTV_CHILD4_NODE_LANGUAGESANDUNICODE_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD5_NODE_LANGUAGESANDUNICODE)
                oNode.Tag = cTV_CHILD5_NODE_LANGUAGESANDUNICODE_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD6_NODE_LANGUAGESANDUNICODE)
                oNode.Tag = cTV_CHILD6_NODE_LANGUAGESANDUNICODE_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD7_NODE_LANGUAGESANDUNICODE)
                oNode.Tag = cTV_CHILD7_NODE_LANGUAGESANDUNICODE_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--Large Data Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_LARGEDATA))                               '--Level 1 Node

            ' Large Data is the only folder with a single leaf.
            With .Nodes.Item(cTV_NODE_LARGEDATA_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_LARGEDATA)
                oNode.Tag = cTV_CHILD1_NODE_LARGEDATA_IDX
                .Add(oNode)
            End With
            '------------------------------------------------------------------------------------------------
            '--User Interaction Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_USER_INTERACTION))                        '--Level 1 Node

            ' The User Interaction folder has eight leaves, added in the same order as their
            ' numbered constants.
            With .Nodes.Item(cTV_NODE_USER_INTERACTION_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD1_NODE_USER_INTERACTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD2_NODE_USER_INTERACTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD3_NODE_USER_INTERACTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD4_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD4_NODE_USER_INTERACTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD5_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD5_NODE_USER_INTERACTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD6_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD6_NODE_USER_INTERACTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD7_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD7_NODE_USER_INTERACTION_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD8_NODE_USER_INTERACTION)
                oNode.Tag = cTV_CHILD8_NODE_USER_INTERACTION_IDX
                .Add(oNode)
            End With

            '------------------------------------------------------------------------------------------------
            '--Miscellaneous Folder
            '------------------------------------------------------------------------------------------------
            .Nodes.Add(New System.Windows.Forms.TreeNode(cTV_NODE_MISCELLANEOUS))                               '--Level 1 Node

            ' Miscellaneous is the last folder added, so its index constant must match the final
            ' top-level position.
            With .Nodes.Item(cTV_NODE_MISCELLANEOUS_IDX).Nodes
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD1_NODE_MISCELLANEOUS)
                oNode.Tag = cTV_CHILD1_NODE_MISCELLANEOUS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD2_NODE_MISCELLANEOUS)
                oNode.Tag = cTV_CHILD2_NODE_MISCELLANEOUS_IDX
                .Add(oNode)
                oNode = New System.Windows.Forms.TreeNode(cTV_CHILD3_NODE_MISCELLANEOUS)
                oNode.Tag = cTV_CHILD3_NODE_MISCELLANEOUS_IDX
                .Add(oNode)
            End With

            ' Only the Introduction folder is expanded at startup. Every other folder stays
            ' collapsed until the user opens it.
            .Nodes.Item(cTV_NODE_INTRODUCTION_IDX).Expand()
            ' This selects the first Introduction leaf. Setting SelectedNode raises the TreeView's
            ' selection events, so any handler for them runs here, while repainting is still
            ' suspended.
            .SelectedNode = .Nodes.Item(cTV_NODE_INTRODUCTION_IDX).Nodes.Item(0)

        End With '--TreeView

        ' Painting resumes and the finished tree is drawn in one pass.
        TreeView.EndUpdate()
        Exit Sub
ErrHandler:
        '----------------------------------------------------------------------------------------------------------
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' After an error is reported, building continues with the next statement, so the rest of
        ' the tree is still filled.
        Resume Next

    End Sub

    ''' <summary>
    ''' Reads Rows times Cols values from a file under the Data folder next to the executable,
    ''' filling the array one full row at a time. For example, with Rows 2 and Cols 3, the values go
    ''' into (0,0), (0,1), (0,2) and then (1,0), (1,1), (1,2). Although all the parameters are
    ''' ByRef, only DataArray is changed. The caller must pass the exact shape of the data it
    ''' expects.
    ''' </summary>
    Private Sub GetDataFromFile(ByRef DataArray(,) As Double, ByRef FileName As String, ByRef Rows As Integer, ByRef Cols As Integer)

        On Error GoTo ErrHandler
        Dim i, j As Integer

        ' The wait cursor covers the time spent reading the file. It is set back to Default after
        ' FileClose.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The path is built from the application's startup folder, so the Data folder must sit
        ' beside the executable, whatever the current working directory is.
        Dim sFilePath As String = System.Windows.Forms.Application.StartupPath & "\Data\" & FileName
        ' FreeFile returns a file number that is not in use at the moment. The same number is used
        ' for FileOpen, for every Input call and for FileClose.
        Dim hfile As Short = FreeFile()    'Get File ID

        ' Input mode reads values separated by commas or whitespace, one value for each Input
        ' call.
        FileOpen(hfile, sFilePath, OpenMode.Input) 'Open File for Input

        ' ReDim replaces whatever array the caller passed in and discards its contents. If Rows or
        ' Cols is zero, the upper bound becomes -1, so that dimension is empty and the loops below
        ' do not run.
        ReDim DataArray(Rows - 1, Cols - 1)

        '--Loop for filling up the array
        For j = 0 To Rows - 1
            ' The inner loop runs over columns, so each row is read to the end before the next row
            ' starts; the file's values must be laid out in the same row-major order.
            For i = 0 To Cols - 1
                ' Each call converts the next value in the file to Double and stores it in place.
                Input(hfile, DataArray(j, i))
            Next
        Next
        ' The file is closed as soon as the grid is filled, which frees the file number for the
        ' next call.
        FileClose(hfile)
        ' The cursor is set back to the default once reading has finished.
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub
        '----------------------------------------------------------------------------------------------------------------
ErrHandler:
        ' If FileOpen or an Input call fails, the error is reported, and the statement after it
        ' still runs.
        ErrorHandler("", MsgBoxStyle.OkOnly, True)
        ' Because each failed statement returns here and then moves on, execution still reaches
        ' FileClose and the cursor reset.
        Resume Next
    End Sub

End Class
