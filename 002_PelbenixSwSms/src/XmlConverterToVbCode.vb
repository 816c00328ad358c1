Public Class XmlConverterToVbCode


    Private Sub ButtonConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvert.Click
        RichTextBoxOutput.Text = ConvertToVBExpression(RichTextBoxInput.Text)
    End Sub


    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click
        If RichTextBoxOutput.Text <> "" Then Clipboard.SetText(RichTextBoxOutput.Text)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    'The returned string will be a VB.NET Expression that can be used in VisualBasic Code
    'For example double quotes will by substituted with " & Chr(34) & " to make it possible to use them in Vb.Net expressions
    Private Function ConvertToVBExpression(ByVal Text As String) As String
        Dim DoubleQuote As String = """"   'Short cut for VB.NET in order to use double quotes as chars
        ' Example: a"b becomes "a" & Chr(34) & "b"; the outer quotes are added after replacing, so
        ' they stay literal.
        Dim Result As String = DoubleQuote & Text.Replace(DoubleQuote, DoubleQuote & " & Chr(34) & " & DoubleQuote) & DoubleQuote 'Substitute " with Chr(34)
        ' Must run after the quote step, or the quotes it inserts would also become Chr(34); each
        ' line break closes the literal and continues it on a new source line.
        Result = Result.Replace(vbCrLf, vbLf).Replace(vbLf, DoubleQuote & " & vbCrLf & _" & vbCrLf & DoubleQuote)
        Return Result
    End Function

End Class
