''' <summary>Every sample of the tree sets up its chart with no "Error:" on the console.</summary>
Public Class SampleTests

    <Fact>
    Public Sub EverySampleRunsWithoutError()
        Harness.Run(Sub(h)
                        Dim count = 0
                        For Each folder As TreeNode In h.Form.TreeView.Nodes
                            For Each node As TreeNode In folder.Nodes
                                h.Form.TreeView.SelectedNode = node
                                Harness.Pump(10)
                                ' Both timers are switched off, so no sample keeps running into
                                ' the next sample's check.
                                h.Form.Timer1.Enabled = False
                                h.Form.Timer2.Enabled = False
                                ' The console text covers all samples run so far, so the first
                                ' sample that writes an error fails the test and is named.
                                Assert.True(h.Errors().Length = 0, folder.Text & " > " & node.Text & vbLf & h.Output)
                                count += 1
                            Next
                        Next
                        ' Fourteen folders holding 75 samples show that the loop reached every
                        ' node of the tree.
                        Assert.Equal(14, h.Form.TreeView.Nodes.Count)
                        Assert.Equal(75, count)
                    End Sub)
    End Sub

End Class
