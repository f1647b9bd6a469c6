' Stand-in for the vibration meter on the serial line, which is not to be had here. It holds
' stored records in memory, read at its start from a text file (one record a line), and answers
' what the program speaks on its end of the line, at the meter's pace:
'   ENQ                  ACK "READY" CR LF
'   "DOR?" CR LF         the first record CR LF, the next one after each ACK; the last one has
'                        EOT before its CR LF; with nothing stored, EOT CR LF alone
'   "MCL" CR LF          empties the memory
' Use: Meter.exe <its end of the line> <records file>
Imports System.IO

Module Meter

    Private ReadOnly records As New List(Of String)
    Private output As FileStream

    Sub Main(ByVal args() As String)
        records.AddRange(File.ReadAllLines(args(1)).Where(Function(line) line <> ""))
        Using input As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            output = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Console.WriteLine("ready")
            Dim command As String = ""
            Dim sent As Integer = -1            ' the record last sent in a read, -1 when none
            Do
                Dim received As Integer = input.ReadByte()
                Select Case received
                    Case -1
                        Exit Do
                    Case 5
                        sent = -1
                        Send(Chr(6) & "READY" & vbCrLf)
                    Case 6
                        If sent >= 0 Then sent = SendRecord(sent + 1)
                    Case 10
                        Select Case command.TrimEnd(vbCr)
                            Case "DOR?"
                                sent = SendRecord(0)
                            Case "MCL"
                                records.Clear()
                        End Select
                        command = ""
                    Case Else
                        command &= Chr(received)
                End Select
            Loop
        End Using
    End Sub

    ''' <summary>Sends record i; returns i, or -1 once the last one (or EOT alone) is sent.</summary>
    Private Function SendRecord(ByVal i As Integer) As Integer
        If i >= records.Count - 1 Then
            Send(If(i < records.Count, records(i), "") & Chr(4) & vbCrLf)
            Return -1
        End If
        Send(records(i) & vbCrLf)
        Return i
    End Function

    ''' <summary>Sends a character every 2 ms or so, as the meter does at 4800 bps.</summary>
    Private Sub Send(ByVal text As String)
        For Each c As Char In text
            output.WriteByte(AscW(c))
            output.Flush()
            Threading.Thread.Sleep(2)
        Next
    End Sub

End Module
