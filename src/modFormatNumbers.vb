''' <summary>
''' Formats a number with zero to three decimals, fewer as its magnitude grows, with a leading zero
''' and digit grouping; returns an empty string on error.
''' </summary>
Module modFormatNumbers

#Region "Format Numbers"
    Public Function FormatNumbers(ByRef Number As Double) As String
        Dim Count As Short

        Try
            'Find how many decimal pts.
            If Number <> 0 Then
                ' For 0.5, -log10(0.0005) is about 3.3, giving 3 decimals; 5000 gives -0.7, which
                ' rounds to -1 and is clamped to 0.
                Count = CShort(-System.Math.Log(System.Math.Abs(Number) * 0.001) / System.Math.Log(10))

                If Count < 0 Then Count = 0
                'the next Function said to have
                'a maximum of 1000.
            Else
                Count = 0
            End If

            If Count > 3 Then Count = 3

            FormatNumbers = FormatNumber(Number, Count, TriState.True, TriState.False, TriState.True)
        Catch ex As Exception
            FormatNumbers = ""
        End Try
    End Function
#End Region

End Module
