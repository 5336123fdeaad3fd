Imports System.Windows.Forms

Module modErrorHandler

    ''' <summary>
    ''' Must run while Err is still set, inside an On Error handler, or number 0 and an empty
    ''' description are written. A message box appears only when DisplayErrorMsg is not empty.
    ''' </summary>
    Public Sub ErrorHandler(Optional ByVal DisplayErrorMsg As String = "", Optional ByVal DisplayMsgBoxStyle As Microsoft.VisualBasic.MsgBoxStyle = vbOKOnly, Optional ByVal bDisplayMsgBox As Boolean = True)
        'Error handler
        '   Writes error message, and stack trace to console.
        '   If DispalyErrorMsg an error message will be displaed to the user unless this utility routine is called with
        '   bDisplayMsgBox set to False.  DisplayMsgBoxStyle sets the style of the MsgBox

        Dim ex As Exception
        ' Frame 1 skips ErrorHandler itself, so the reported method is the caller. Calling it
        ' through a wrapper would report the wrapper instead.
        Dim stackTrace1 As New System.Diagnostics.StackTrace(1)
        Dim stackFrame1 As System.Diagnostics.StackFrame = stackTrace1.GetFrame(0)
        Dim sErrMsg As String

        sErrMsg = "Error: " + stackFrame1.GetMethod.DeclaringType.FullName + "." + stackFrame1.GetMethod.Name
        ex = Microsoft.VisualBasic.Err.GetException()
        ' GetException returns Nothing when no exception is recorded, and the stack trace is
        ' then left out.
        If Not ex Is Nothing Then
            sErrMsg &= ex.StackTrace & vbCrLf
        End If
        sErrMsg &= "Error: " & Err.Number & "  " & Err.Description & vbCrLf
        Console.WriteLine(sErrMsg)
        If Microsoft.VisualBasic.Err.Number <> 0 Then
            Dim ErrNumber As Integer = Microsoft.VisualBasic.Err.Number
            System.Console.WriteLine(ErrNumber.ToString() & ": " & Microsoft.VisualBasic.Err.Description)
        End If


        If DisplayErrorMsg <> "" Then
            'want to display an error msg.
            If bDisplayMsgBox Then
                'user wants the message to display in a message box
                MsgBox(DisplayErrorMsg, DisplayMsgBoxStyle)
            Else
                'just write to the consol
                Console.WriteLine(DisplayErrorMsg)
            End If
        End If
    End Sub


End Module
