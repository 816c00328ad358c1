' Stand-in for the maker's control library Pelbenix.Controls.AutoElipsis (not in this repository):
' a TextBox that shows a long text shortened with "..." at the start, the middle or the end while it
' does not have the focus. Text always gives the whole text.
Namespace Pelbenix.Controls.AutoElipsis

    Public Enum EllipsisFormat
        None
        Start
        Middle
        [End]
    End Enum

    Public Class TextBoxEllipsis
        Inherits System.Windows.Forms.TextBox

        Private mFullText As String = ""
        Private mShowing As Boolean

        Public Property AutoEllipsis As EllipsisFormat = EllipsisFormat.None

        Public Overrides Property Text As String
            Get
                Return If(mShowing, mFullText, MyBase.Text)
            End Get
            Set(ByVal value As String)
                mFullText = If(value, "")
                mShowing = False
                MyBase.Text = mFullText
                If Not Focused Then ShowShortened()
            End Set
        End Property

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            If mShowing Then
                mShowing = False
                MyBase.Text = mFullText
            End If
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            mFullText = MyBase.Text
            ShowShortened()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If mShowing OrElse Not Focused Then
                mShowing = False
                MyBase.Text = mFullText
                ShowShortened()
            End If
        End Sub

        Private Sub ShowShortened()
            If AutoEllipsis = EllipsisFormat.None OrElse mFullText.Length = 0 Then Return
            Dim shortened As String = mFullText
            Dim keep As Integer = mFullText.Length
            While keep > 0 AndAlso System.Windows.Forms.TextRenderer.MeasureText(shortened, Font).Width > ClientSize.Width
                keep -= 1
                Select Case AutoEllipsis
                    Case EllipsisFormat.Start
                        shortened = "..." & mFullText.Substring(mFullText.Length - keep)
                    Case EllipsisFormat.Middle
                        shortened = mFullText.Substring(0, keep \ 2) & "..." & mFullText.Substring(mFullText.Length - (keep - keep \ 2))
                    Case Else
                        shortened = mFullText.Substring(0, keep) & "..."
                End Select
            End While
            If shortened <> mFullText Then
                mShowing = True
                MyBase.Text = shortened
            End If
        End Sub

    End Class

End Namespace
