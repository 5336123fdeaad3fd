Friend Class frmAbout
    ' About Form for XY Chart .NET Demo

#Region "Private Win32API functions"
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

#End Region
#Region " Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmAbout
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmAbout
        Get
            ' A disposed form is replaced by a fresh one on the next access instead of being
            ' handed back.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag tells the constructor it is being built for the default slot, so it
                ' stores itself there before the getter assigns the same object.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmAbout()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmAbout)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Public Sub New()
        MyBase.New()
        ' Only the first instance created can claim the slot. Later instances leave it alone.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' EntryPoint is Nothing when the host has no entry point, and the empty Catch
                ' swallows that so the form still initializes.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType Is Me.GetType() Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo LocalErrHandler
        lblVersion.Text = "Demo Version " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        ' The end year is read from the clock, so the label advances each year without a rebuild.
        lblCopyright.Text = "Copyright 2005 - " & Date.Now.Year

        Exit Sub
LocalErrHandler:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next

    End Sub
    Private Sub imgXYChartLogo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles imgXYChartLogo.Click
        On Error GoTo LocalErrHandler
        LaunchRenlaNexWebSite()

        Exit Sub
LocalErrHandler:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub lblWebSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWebSite.LinkClicked
        On Error GoTo LocalErrHandler
        LaunchRenlaNexWebSite()

        Exit Sub
LocalErrHandler:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub

    Private Sub LaunchRenlaNexWebSite()
        Const SW_SHOWNORMAL As Integer = 1
        Dim hwnd As Integer
        Dim op, Cmd, DefaultDir As String

        On Error GoTo LocalErrHandler
        ' A zero handle means no owner window, and a null operation makes the shell use the
        ' target's default verb.
        hwnd = 0
        op = vbNullString
        Cmd = "www.renlanex.ca"
        DefaultDir = vbNullString

        hwnd = ShellExecute(hwnd, op, Cmd, DefaultDir, DefaultDir, SW_SHOWNORMAL)

        Exit Sub
LocalErrHandler:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
    Private Sub btnOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOk.Click
        On Error GoTo LocalErrHandler
        ' A form shown non-modally is disposed by Close, so the next DefInstance access builds a
        ' new one.
        Me.Close()
        Exit Sub
LocalErrHandler:
        Call modErrorHandler.ErrorHandler("", MsgBoxStyle.OkOnly, True)
        Resume Next
    End Sub
End Class
