Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main form as a user has it: shown, on one UI thread, with the console
''' (where ErrorHandler writes its "Error:" lines) captured.
''' </summary>
Friend Class Harness
    Implements IDisposable

    Friend ReadOnly Form As XYChartDemo.frmMain
    Private ReadOnly mConsole As New StringWriter
    Private ReadOnly mOldOut As TextWriter

    Friend Sub New()
        mOldOut = Console.Out
        Console.SetOut(mConsole)
        Form = New XYChartDemo.frmMain
        Form.Show()
        Pump()
    End Sub

    Friend ReadOnly Property Chart As XYChartNet.XYChartNETCtl
        Get
            Return Form.XyChartNETCtl1
        End Get
    End Property

    ''' <summary>Console text since the form was made.</summary>
    Friend ReadOnly Property Output As String
        Get
            Return mConsole.ToString()
        End Get
    End Property

    Friend Function Errors() As String()
        Return Output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("Error:")).ToArray()
    End Function

    Friend Shared Sub Pump(Optional ms As Integer = 50)
        Dim t = Environment.TickCount
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Environment.TickCount - t < ms
    End Sub

    ''' <summary>Selects a sample node of the tree, as a click on it does.</summary>
    Friend Sub SelectSample(folder As String, sample As String)
        Dim parent = Form.TreeView.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = folder)
        Form.TreeView.SelectedNode = parent.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = sample)
        Pump()
    End Sub

    ''' <summary>
    ''' Answers the next modal window that opens (message box or dialog) from a timer, since
    ''' ShowDialog does not return until then; returns what the answer returned.
    ''' </summary>
    Friend Shared Function OnNextDialog(answer As Func(Of Form, String)) As Func(Of String)
        Dim seen As String = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal Then
                                           timer.Stop()
                                           seen = answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return Function() seen
    End Function

    ''' <summary>
    ''' Closes the next modal window and returns its title, texts and type name. Mono's message box
    ''' draws its message itself (no label), so the box's own string fields are read too.
    ''' </summary>
    Friend Shared Function CloseNextDialog() As Func(Of String)
        Return OnNextDialog(Function(f)
                                Dim fields = f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(fi) fi.FieldType Is GetType(String))
                                Dim texts = f.Text & "|" & String.Join("|", AllControls(f).Select(Function(c) c.Text).Concat(fields.Select(Function(fi) CStr(fi.GetValue(f))))) & "|" & f.GetType().Name
                                f.Close()
                                Return texts
                            End Function)
    End Function

    ''' <summary>
    ''' Runs a print and waits up to 20 s for the PDF printer (cups-pdf, README) to write a new,
    ''' non-empty PDF into its output folder ~/PDF.
    ''' </summary>
    Friend Shared Function PrintsAPdf(print As Action) As Boolean
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim start = Date.Now.AddSeconds(-1)
        print()
        Dim t = Environment.TickCount
        Do
            Pump(200)
            If Directory.Exists(folder) AndAlso New DirectoryInfo(folder).GetFiles("*.pdf").Any(Function(f) f.LastWriteTime >= start AndAlso f.Length > 0) Then Return True
        Loop While Environment.TickCount - t < 20000
        Return False
    End Function

    Friend Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each grand In AllControls(child)
                Yield grand
            Next
        Next
    End Function

    ''' <summary>Sends a real mouse message to the chart at a client point.</summary>
    Friend Sub Mouse(kind As String, button As MouseButtons, x As Integer, y As Integer, Optional clicks As Integer = 1)
        Dim e As New MouseEventArgs(button, clicks, x, y, 0)
        Dim name = "OnMouse" & kind
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Chart, {e})
        Pump(10)
    End Sub

    ''' <summary>Clicks a button of the chart's own toolbar, found by its text.</summary>
    Friend Sub ClickChartButton(text As String)
        Dim bar = Chart.Controls.OfType(Of ToolStrip)().Single()
        Assert.True(bar.Visible, "chart toolbar hidden")
        bar.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = text).PerformClick()
        Pump()
    End Sub

    ''' <summary>A left-button drag on the chart from a to b, through the point between.</summary>
    Friend Sub Drag(a As Point, b As Point)
        Mouse("Down", MouseButtons.Left, a.X, a.Y)
        Mouse("Move", MouseButtons.Left, (a.X + b.X) \ 2, (a.Y + b.Y) \ 2)
        Mouse("Move", MouseButtons.Left, b.X, b.Y)
        Mouse("Up", MouseButtons.Left, b.X, b.Y)
    End Sub

    ''' <summary>The chart's drawn image after a refresh.</summary>
    Friend Function ChartImage() As Bitmap
        Chart.Refresh()
        Pump(100)
        Return New Bitmap(Chart.BackgroundImage)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Timer1.Enabled = False
        Form.Dispose()
        Console.SetOut(mOldOut)
        Pump(10)
    End Sub

    ''' <summary>Runs a test body on a single-threaded apartment thread, as WinForms wants.</summary>
    Friend Shared Sub Run(body As Action(Of Harness))
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    Using h As New Harness
                                        body(h)
                                    End Using
                                Catch ex As Exception
                                    failure = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub
End Class
