Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private bData001 As Boolean = False
    Private bData002 As Boolean = False
    Private bData003 As Boolean = False
    Private bData011 As Boolean = False
    Private bData012 As Boolean = False
    Private bData013 As Boolean = False
    Private bData014 As Boolean = False
    Private bData016 As Boolean = False
    Private bData041 As Boolean = False
    Private bData042 As Boolean = False
    Private bData061 As Boolean = False
    Private bData062 As Boolean = False
    Private bData063 As Boolean = False
    Private bData064 As Boolean = False
    Private bData066 As Boolean = False
    Private bData068 As Boolean = False
    Private bData069 As Boolean = False
    Private bData076 As Boolean = False
    Private bData077 As Boolean = False
    Private bData081 As Boolean = False
    Private bData082 As Boolean = False
    Private bData083 As Boolean = False
    Private bData084 As Boolean = False
    Private bData085 As Boolean = False
    Private Sample96Image As Image = Image.FromFile(System.IO.Path.Combine(Application.StartupPath, "Graphics", "NorthAmerica.bmp"))

    Public Sub New()
        InitializeComponent()
        fArial12BoldFont = New Font("Arial", 12.0F, FontStyle.Bold)
        fArial10BoldFont = New Font("Arial", 10.0F, FontStyle.Bold)
        fArial8BoldFont = New Font("Arial", 8.0F, FontStyle.Bold)
        fArial14BoldFont = New Font("Arial", 14.0F, FontStyle.Bold)
        fArial16BoldFont = New Font("Arial", 16.0F, FontStyle.Bold)
        fArial10Font = New Font("Arial", 10.0F)
    End Sub

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
            If Not fArial12BoldFont Is Nothing Then
                fArial12BoldFont.Dispose()
            End If
            If Not fArial10BoldFont Is Nothing Then
                fArial10BoldFont.Dispose()
            End If
            If Not fArial8BoldFont Is Nothing Then
                fArial8BoldFont.Dispose()
            End If
            If Not fArial14BoldFont Is Nothing Then
                fArial14BoldFont.Dispose()
            End If
            If Not fArial16BoldFont Is Nothing Then
                fArial16BoldFont.Dispose()
            End If
            If Not fArial10Font Is Nothing Then
                fArial10Font.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents spcTreeviewAndText As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

    '=========================================================================
    'Form Variables
    '=========================================================================
    Friend WithEvents cbSampleStep As System.Windows.Forms.ComboBox
    Friend WithEvents lblSampleStep As System.Windows.Forms.Label
    Friend WithEvents tlpSampleStep As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpScrollbars As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CrosshairsButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ZoomInOutButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ZoomLevel As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents SaveButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ExportButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents PageSetupButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents PrintPreviewButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents PrintButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents HelpButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents imlCustomToolbar As System.Windows.Forms.ImageList
    Public WithEvents tmrDataPointTooltip As System.Windows.Forms.Timer
    Public WithEvents tmrLegendTooltip As System.Windows.Forms.Timer
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents mnu_Exit As System.Windows.Forms.MenuItem
    Public WithEvents mnu_File As System.Windows.Forms.MenuItem
    Public WithEvents mnu_ViewCodeChart As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewCode As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewChart As System.Windows.Forms.MenuItem
    Public WithEvents mnu_View As System.Windows.Forms.MenuItem
    Public WithEvents mnu_About_Demo As System.Windows.Forms.MenuItem
    Public WithEvents mnu_About_Control As System.Windows.Forms.MenuItem
    Public WithEvents mnu_Help As System.Windows.Forms.MenuItem
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents txtDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlChartOptions As System.Windows.Forms.Panel
    Public WithEvents chkProfileValuesInLegend As System.Windows.Forms.CheckBox
    Public WithEvents chkVertVisible As System.Windows.Forms.CheckBox
    Public WithEvents chkHorzVisible As System.Windows.Forms.CheckBox
    Public WithEvents chkLegendVisible As System.Windows.Forms.CheckBox
    Public WithEvents chkScrollbarsVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lblView As System.Windows.Forms.Label
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents txtTooltip As System.Windows.Forms.Label
    Friend WithEvents CrosshairsListView As System.Windows.Forms.ListView
    Friend WithEvents LVLabelColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVCoordColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVUnitColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtStatusBarLabel As System.Windows.Forms.Label
    Friend WithEvents pnlTrend As System.Windows.Forms.Panel
    Public WithEvents btnStartTrend As System.Windows.Forms.Button
    Public WithEvents btnStopTrend As System.Windows.Forms.Button
    Public WithEvents cbTrendUpdateTime As System.Windows.Forms.ComboBox
    Public WithEvents lblUpdateTime As System.Windows.Forms.Label
    Public WithEvents lblUpdateTimeUnits As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
End Class
