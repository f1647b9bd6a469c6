' Stand-in for the VB6 compatibility library, which is not to be had here: only the Format
' member that the program calls, doing VB6's work for a number or a date.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module FormatStandIn

        ''' <summary>
        ''' A number (or a string that is one) takes a numeric style; a date (or a string that is
        ''' one) takes a VB6 date style, whose letters may be of either case: m the month, n the
        ''' minute, h the hour. Anything else comes back as it was.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If IsNumeric(Expression) Then
                Return Strings.Format(CDbl(Expression), Style)
            ElseIf IsDate(Expression) Then
                Dim netStyle As String = LCase(Style).Replace("m", "M").Replace("n", "m").Replace("h", "H")
                Return CDate(Expression).ToString(netStyle)
            End If
            Return CStr(Expression)
        End Function

    End Module

End Namespace
