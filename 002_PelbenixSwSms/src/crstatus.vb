''' <summary>
''' Shows progress by putting the percentage on the bar and a label reading description, percent and
''' count.
''' </summary>
Public Class crstatus

    Public Function SetProgressValue(ByVal Description As String, ByVal Percentual As Integer, ByVal Absolute As Long, Max As Long) As Long
        Try
            ' Out-of-range values throw, giving -1.
            ProgressBar1.Value = Percentual
            prgstatus.Text = "[" & Description & "] " & Percentual.ToString & "% [" & Absolute.ToString & "/" & Max.ToString & "]"

            Return 0
        Catch ex As Exception
            Return -1
        Finally

        End Try

    End Function

End Class
