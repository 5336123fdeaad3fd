' Declares four public check box fields on the main form; WithEvents lets methods of this class
' handle their events through Handles clauses.
Imports XYChartNet
Imports System.Drawing.Drawing2D

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    Public WithEvents chkSaveImageToClipboard As System.Windows.Forms.CheckBox
    Public WithEvents chkCopyDataToClipboard As System.Windows.Forms.CheckBox
    Public WithEvents chkVertScrollbarVisible As System.Windows.Forms.CheckBox
    Public WithEvents chkHorizScrollbarVisible As System.Windows.Forms.CheckBox
End Class
