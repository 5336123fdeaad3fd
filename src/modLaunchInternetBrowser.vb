''' <summary>
''' Opens a URL with its default Windows handler through ShellExecute and shows a message if that
''' fails.
''' </summary>
Module modLaunchInternetBrowser
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Public Sub LaunchWebSite(ByRef url As String)
        Dim retVal As Integer
        retVal = ShellExecute(0, "open", url, Nothing, Nothing, 1)
        ' ShellExecute returns 32 or less on failure.
        If retVal <= 32 Then
            MsgBox("Could not start browser!")
        End If

    End Sub

End Module
