' Refreshes the direct-key view for the selected scale: it fills a list view with the articles for
' that scale, then sets one label per key from the Pelravio DirectKeys array and raises the panel
' that holds them. Data goes from EpCom's SelectedScale and Pelravio objects into form controls,
' and nothing is written back. The function returns a status code instead of a count, 0 on success
' and -1 on failure, and it also clears the form-level mOk flag on failure. Callers should check
' the return value, since errors are logged here and not rethrown.
Imports System.Data.OleDb
Imports System.Math
Imports Pelbenix.Sw.Sms.Communication
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Pelravio Direct Keys"

    '----------------------------
    ' Buttons on PELRAVIO
    '----------------------------
    Public Function ListPelravioDirectKeys() As Long
        ' Any exception from the list fill, an array read or a label update jumps to the Catch, so
        ' the panel is shown only when every step succeeds; labels already written before a
        ' failure keep their new text.
        Try

            ' The list view is filled for the scale identified by SelectedScale.Id; if
            ' SelectedScale is Nothing, reading Id throws a NullReferenceException and control
            ' goes straight to the Catch.
            EpCom.ListArticles_DirectKeys(lvArticlesDirectKeys, EpCom.SelectedScale.Id)

            ' Keys 1 to 32 map to the label with the same number. Element 0 of DirectKeys is never
            ' read.
            With EpCom.Pelravio
                ' A zero entry is treated as an empty key, and its label is blanked so text from
                ' an earlier refresh does not linger. Example: DirectKeys(1) = 1234 gives "PLU", a
                ' line break, then "1234"; DirectKeys(1) = 0 gives "".
                If .DirectKeys(1) <> 0 Then
                    ' The & operator turns the numeric entry into text with default formatting,
                    ' and vbNewLine puts the number on a second line inside the label.
                    lblPelravioKey1.Text = "PLU" & vbNewLine & .DirectKeys(1)
                Else
                    lblPelravioKey1.Text = ""
                End If
                If .DirectKeys(2) <> 0 Then
                    lblPelravioKey2.Text = "PLU" & vbNewLine & .DirectKeys(2)
                Else
                    lblPelravioKey2.Text = ""
                End If
                If .DirectKeys(3) <> 0 Then
                    lblPelravioKey3.Text = "PLU" & vbNewLine & .DirectKeys(3)
                Else
                    lblPelravioKey3.Text = ""
                End If
                If .DirectKeys(4) <> 0 Then
                    lblPelravioKey4.Text = "PLU" & vbNewLine & .DirectKeys(4)
                Else
                    lblPelravioKey4.Text = ""
                End If

                ' The same test and label update repeat for each key number, each key writing only
                ' to the label with its own number.
                If .DirectKeys(5) <> 0 Then
                    lblPelravioKey5.Text = "PLU" & vbNewLine & .DirectKeys(5)
                Else
                    lblPelravioKey5.Text = ""
                End If
                If .DirectKeys(6) <> 0 Then
                    lblPelravioKey6.Text = "PLU" & vbNewLine & .DirectKeys(6)
                Else
                    lblPelravioKey6.Text = ""
                End If
                If .DirectKeys(7) <> 0 Then
                    lblPelravioKey7.Text = "PLU" & vbNewLine & .DirectKeys(7)
                Else
                    lblPelravioKey7.Text = ""
                End If
                If .DirectKeys(8) <> 0 Then
                    lblPelravioKey8.Text = "PLU" & vbNewLine & .DirectKeys(8)
                Else
                    lblPelravioKey8.Text = ""
                End If
                If .DirectKeys(9) <> 0 Then
                    lblPelravioKey9.Text = "PLU" & vbNewLine & .DirectKeys(9)
                Else
                    lblPelravioKey9.Text = ""
                End If
                If .DirectKeys(10) <> 0 Then
                    lblPelravioKey10.Text = "PLU" & vbNewLine & .DirectKeys(10)
                Else
                    lblPelravioKey10.Text = ""
                End If
                If .DirectKeys(11) <> 0 Then
                    lblPelravioKey11.Text = "PLU" & vbNewLine & .DirectKeys(11)
                Else
                    lblPelravioKey11.Text = ""
                End If
                If .DirectKeys(12) <> 0 Then
                    lblPelravioKey12.Text = "PLU" & vbNewLine & .DirectKeys(12)
                Else
                    lblPelravioKey12.Text = ""
                End If
                If .DirectKeys(13) <> 0 Then
                    lblPelravioKey13.Text = "PLU" & vbNewLine & .DirectKeys(13)
                Else
                    lblPelravioKey13.Text = ""
                End If
                If .DirectKeys(14) <> 0 Then
                    lblPelravioKey14.Text = "PLU" & vbNewLine & .DirectKeys(14)
                Else
                    lblPelravioKey14.Text = ""
                End If
                If .DirectKeys(15) <> 0 Then
                    lblPelravioKey15.Text = "PLU" & vbNewLine & .DirectKeys(15)
                Else
                    lblPelravioKey15.Text = ""
                End If
                If .DirectKeys(16) <> 0 Then
                    lblPelravioKey16.Text = "PLU" & vbNewLine & .DirectKeys(16)
                Else
                    lblPelravioKey16.Text = ""
                End If
                If .DirectKeys(17) <> 0 Then
                    lblPelravioKey17.Text = "PLU" & vbNewLine & .DirectKeys(17)
                Else
                    lblPelravioKey17.Text = ""
                End If
                If .DirectKeys(18) <> 0 Then
                    lblPelravioKey18.Text = "PLU" & vbNewLine & .DirectKeys(18)
                Else
                    lblPelravioKey18.Text = ""
                End If
                If .DirectKeys(19) <> 0 Then
                    lblPelravioKey19.Text = "PLU" & vbNewLine & .DirectKeys(19)
                Else
                    lblPelravioKey19.Text = ""
                End If
                If .DirectKeys(20) <> 0 Then
                    lblPelravioKey20.Text = "PLU" & vbNewLine & .DirectKeys(20)
                Else
                    lblPelravioKey20.Text = ""
                End If
                If .DirectKeys(21) <> 0 Then
                    lblPelravioKey21.Text = "PLU" & vbNewLine & .DirectKeys(21)
                Else
                    lblPelravioKey21.Text = ""
                End If
                If .DirectKeys(22) <> 0 Then
                    lblPelravioKey22.Text = "PLU" & vbNewLine & .DirectKeys(22)
                Else
                    lblPelravioKey22.Text = ""
                End If
                If .DirectKeys(23) <> 0 Then
                    lblPelravioKey23.Text = "PLU" & vbNewLine & .DirectKeys(23)
                Else
                    lblPelravioKey23.Text = ""
                End If
                If .DirectKeys(24) <> 0 Then
                    lblPelravioKey24.Text = "PLU" & vbNewLine & .DirectKeys(24)
                Else
                    lblPelravioKey24.Text = ""
                End If
                If .DirectKeys(25) <> 0 Then
                    lblPelravioKey25.Text = "PLU" & vbNewLine & .DirectKeys(25)
                Else
                    lblPelravioKey25.Text = ""
                End If
                If .DirectKeys(26) <> 0 Then
                    lblPelravioKey26.Text = "PLU" & vbNewLine & .DirectKeys(26)
                Else
                    lblPelravioKey26.Text = ""
                End If
                If .DirectKeys(26) <> 0 Then
                    lblPelravioKey26.Text = "PLU" & vbNewLine & .DirectKeys(26)
                Else
                    lblPelravioKey26.Text = ""
                End If
                If .DirectKeys(27) <> 0 Then
                    lblPelravioKey27.Text = "PLU" & vbNewLine & .DirectKeys(27)
                Else
                    lblPelravioKey27.Text = ""
                End If
                If .DirectKeys(28) <> 0 Then
                    lblPelravioKey28.Text = "PLU" & vbNewLine & .DirectKeys(28)
                Else
                    lblPelravioKey28.Text = ""
                End If
                If .DirectKeys(29) <> 0 Then
                    lblPelravioKey29.Text = "PLU" & vbNewLine & .DirectKeys(29)
                Else
                    lblPelravioKey29.Text = ""
                End If
                If .DirectKeys(30) <> 0 Then
                    lblPelravioKey30.Text = "PLU" & vbNewLine & .DirectKeys(30)
                Else
                    lblPelravioKey30.Text = ""
                End If
                If .DirectKeys(31) <> 0 Then
                    lblPelravioKey31.Text = "PLU" & vbNewLine & .DirectKeys(31)
                Else
                    lblPelravioKey31.Text = ""
                End If
                ' Key 32 is the highest index read; if the array is shorter, an
                ' IndexOutOfRangeException goes to the Catch before the panel is made visible.
                If .DirectKeys(32) <> 0 Then
                    lblPelravioKey32.Text = "PLU" & vbNewLine & .DirectKeys(32)
                Else
                    lblPelravioKey32.Text = ""
                End If
                ' The panel is made visible only after every label has been set, so a failed
                ' refresh never reveals it.
                panelDirectKeysPelravio.Visible = True
                ' BringToFront puts the panel above sibling controls that share its area on the
                ' form, so it is not hidden behind another view.
                panelDirectKeysPelravio.BringToFront()

            End With
            ' 0 tells the caller that the list and every key label were updated.
            Return 0
        Catch ex As Exception
            ' mOk is only cleared here; this function never sets it back to True, so a value set
            ' elsewhere stays until other code resets it.
            mOk = False
            ' The log entry records the file and method names, the machine and user names, two
            ' fixed "0" values, the exception's source and its message; the exception itself is
            ' handled here.
            iLog.SaveErrLog("frmMain.vb", "ListPelravioDirectKeys", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ' -1 tells the caller the refresh failed; the panel keeps whatever visibility it had
            ' before this call.
            Return -1
        End Try
    End Function
#End Region

End Class
