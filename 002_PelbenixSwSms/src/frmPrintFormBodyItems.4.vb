Option Strict Off
Option Explicit On


Partial Public Class frmPrintFormBodyItems
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a new Bitmap copied from a resource image, so each call hands the caller its own
    ''' image to draw with and dispose of. Type picks the print style and Character picks the glyph.
    ''' The result is Nothing when Type has no branch or when building the image throws.
    ''' </summary>
    Private Function GetBitmap(ByVal Character As Char, ByVal Type As Integer) As Bitmap
        ' Every branch, including each read from My.Resources, runs inside this one Try, so an
        ' exception from any style or character ends in the same Catch. GetBitmap is assigned only
        ' as the last step of a branch, after New Bitmap has finished, so a call never returns a
        ' partly built result: it returns either a complete copy or the default Nothing.
        Try

            ' Type 0 uses the _N images, 1 the _DH images, 2 the _DW images, 3 the _DWH images and
            ' 4 the barcode image. The cases are written in the order 0, 2, 1, 3, so match on the
            ' number and not on position. A value outside 0 to 4, such as -1 or 5, matches no case
            ' and leaves the result as Nothing, so callers must check for it before drawing.
            Select Case Type
                ' Style 0 has 51 labels before its blank fallback: the 26 letters, the 10 digits
                ' and 15 punctuation marks. For example, GetBitmap("q"c, 0) upper-cases to "Q" and
                ' returns a copy of char_Q_N. GetBitmap("é"c, 0) becomes "É", matches none of the
                ' 51 labels and returns a copy of Char_Space_N.
                Case 0
                    ' UCase$ makes the lookup ignore case, so "a" and "A" both give char_A_N.
                    ' UCase$ returns a one-character string, which is then compared with the
                    ' string labels below.
                    Select Case UCase(Character)
                        ' Each label is a distinct one-character string, so at most one label can
                        ' equal the upper-cased character. Reordering labels inside this block
                        ' therefore changes nothing, as long as Case Else stays last. A new glyph
                        ' needs a label here and a matching resource in the project, because a
                        ' label that names a resource property that does not exist will not
                        ' compile.
                        Case "A"
                            ' New Bitmap makes a separate copy of the resource image, so changes
                            ' the caller makes to the result do not reach the shared resource.
                            GetBitmap = New Bitmap(My.Resources.char_A_N)
                        Case "B"
                            GetBitmap = New Bitmap(My.Resources.char_B_N)
                        Case "C"
                            GetBitmap = New Bitmap(My.Resources.char_C_N)
                        Case "D"
                            GetBitmap = New Bitmap(My.Resources.char_D_N)
                        Case "E"
                            GetBitmap = New Bitmap(My.Resources.char_E_N)
                        Case "F"
                            GetBitmap = New Bitmap(My.Resources.char_F_N)
                        Case "G"
                            GetBitmap = New Bitmap(My.Resources.char_G_N)
                        Case "H"
                            GetBitmap = New Bitmap(My.Resources.char_H_N)
                        Case "I"
                            GetBitmap = New Bitmap(My.Resources.char_I_N)
                        Case "J"
                            GetBitmap = New Bitmap(My.Resources.char_J_N)
                        Case "K"
                            GetBitmap = New Bitmap(My.Resources.char_K_N)
                        Case "L"
                            GetBitmap = New Bitmap(My.Resources.char_L_N)
                        Case "M"
                            GetBitmap = New Bitmap(My.Resources.char_M_N)
                        ' The label "N" is the letter N. It selects char_N_N, where the first N is
                        ' the glyph and the _N suffix is the image set used by this whole block.
                        Case "N"
                            GetBitmap = New Bitmap(My.Resources.char_N_N)
                        Case "O"
                            GetBitmap = New Bitmap(My.Resources.char_O_N)
                        Case "P"
                            GetBitmap = New Bitmap(My.Resources.char_P_N)
                        Case "Q"
                            GetBitmap = New Bitmap(My.Resources.char_Q_N)
                        Case "R"
                            GetBitmap = New Bitmap(My.Resources.char_R_N)
                        Case "S"
                            GetBitmap = New Bitmap(My.Resources.char_S_N)
                        Case "T"
                            GetBitmap = New Bitmap(My.Resources.char_T_N)
                        Case "U"
                            GetBitmap = New Bitmap(My.Resources.char_U_N)
                        Case "V"
                            GetBitmap = New Bitmap(My.Resources.char_V_N)
                        Case "W"
                            GetBitmap = New Bitmap(My.Resources.char_W_N)
                        Case "X"
                            GetBitmap = New Bitmap(My.Resources.char_X_N)
                        Case "Y"
                            GetBitmap = New Bitmap(My.Resources.char_Y_N)
                        Case "Z"
                            GetBitmap = New Bitmap(My.Resources.char_Z_N)
                        ' Digits are not changed by UCase, so "7" is looked up as "7" and returns
                        ' char_7_N. Only the letter labels depend on the upper-casing.
                        Case "0"
                            GetBitmap = New Bitmap(My.Resources.char_0_N)
                        Case "1"
                            GetBitmap = New Bitmap(My.Resources.char_1_N)
                        Case "2"
                            GetBitmap = New Bitmap(My.Resources.char_2_N)
                        Case "3"
                            GetBitmap = New Bitmap(My.Resources.char_3_N)
                        Case "4"
                            GetBitmap = New Bitmap(My.Resources.char_4_N)
                        Case "5"
                            GetBitmap = New Bitmap(My.Resources.char_5_N)
                        Case "6"
                            GetBitmap = New Bitmap(My.Resources.char_6_N)
                        Case "7"
                            GetBitmap = New Bitmap(My.Resources.char_7_N)
                        Case "8"
                            GetBitmap = New Bitmap(My.Resources.char_8_N)
                        Case "9"
                            GetBitmap = New Bitmap(My.Resources.char_9_N)
                        ' From here on the labels cover punctuation. Each mark maps to a resource
                        ' named after the mark, for example "%" to char_Percent_N. This pairing of
                        ' label and resource name is the only link between a character and its
                        ' image, so renaming a resource means changing the label's line too.
                        Case "+"
                            GetBitmap = New Bitmap(My.Resources.char_Plus_N)
                        Case "-"
                            GetBitmap = New Bitmap(My.Resources.char_Minus_N)
                        Case "("
                            GetBitmap = New Bitmap(My.Resources.char_LBracket_N)
                        Case ")"
                            GetBitmap = New Bitmap(My.Resources.char_RBracket_N)
                        ' Select Case compares by equality, so "*" is an ordinary one-character
                        ' string here and matches only a literal asterisk, not any character as it
                        ' would with the Like operator.
                        Case "*"
                            GetBitmap = New Bitmap(My.Resources.char_Star_N)
                        Case "%"
                            GetBitmap = New Bitmap(My.Resources.char_Percent_N)
                        Case "$"
                            GetBitmap = New Bitmap(My.Resources.char_Dollar_N)
                        Case "#"
                            GetBitmap = New Bitmap(My.Resources.char_Sharp_N)
                        Case "@"
                            GetBitmap = New Bitmap(My.Resources.char_Ampersound_N)
                        ' The forward slash takes char_Backslash1_N and the next label, the
                        ' backslash, takes char_Backslash2_N. The two images differ only by the 1
                        ' and 2 in their names, so an edit to either label must keep this pairing.
                        Case "/"
                            GetBitmap = New Bitmap(My.Resources.char_Backslash1_N)
                        ' A Visual Basic string literal has no escape sequences, so "\" is a
                        ' one-character string that matches a real backslash.
                        Case "\"
                            GetBitmap = New Bitmap(My.Resources.char_Backslash2_N)
                        ' The point and the comma each have their own image, so text such as
                        ' "12.5" or "1,2" keeps its separators in style 0, unlike in style 2.
                        Case "."
                            GetBitmap = New Bitmap(My.Resources.char_Point_N)
                        Case ","
                            GetBitmap = New Bitmap(My.Resources.char_Comma_N)
                        Case ":"
                            GetBitmap = New Bitmap(My.Resources.char_Colon_N)
                        Case "?"
                            GetBitmap = New Bitmap(My.Resources.char_Question_N)
                        ' Any character not listed above gets the blank image, so an unsupported
                        ' character previews as a space instead of failing. This includes a space
                        ' itself, control characters and accented letters.
                        Case Else
                            ' This resource is spelled Char_Space_N with a capital C, while the
                            ' others begin with char_. Visual Basic identifiers ignore case, so
                            ' the spelling does not affect which property is read.
                            GetBitmap = New Bitmap(My.Resources.Char_Space_N)
                    End Select
                ' In this style only A to Z and 0 to 9 have their own images. Punctuation that has
                ' an image in styles 0 and 1, such as "+" or "?", falls through to the blank image
                ' here.
                Case 2
                    ' Style 2 has 36 labels, A to Z and 0 to 9, with _DW resources.
                    ' GetBitmap("k"c, 2) returns a copy of char_K_DW. Adding punctuation to this
                    ' style means adding labels between the digit block and Case Else, each with
                    ' its own _DW resource.
                    Select Case UCase(Character)
                        Case "A"
                            GetBitmap = New Bitmap(My.Resources.char_A_DW)
                        Case "B"
                            GetBitmap = New Bitmap(My.Resources.char_B_DW)
                        Case "C"
                            GetBitmap = New Bitmap(My.Resources.char_C_DW)
                        Case "D"
                            GetBitmap = New Bitmap(My.Resources.char_D_DW)
                        Case "E"
                            GetBitmap = New Bitmap(My.Resources.char_E_DW)
                        Case "F"
                            GetBitmap = New Bitmap(My.Resources.char_F_DW)
                        Case "G"
                            GetBitmap = New Bitmap(My.Resources.char_G_DW)
                        Case "H"
                            GetBitmap = New Bitmap(My.Resources.char_H_DW)
                        Case "I"
                            GetBitmap = New Bitmap(My.Resources.char_I_DW)
                        Case "J"
                            GetBitmap = New Bitmap(My.Resources.char_J_DW)
                        Case "K"
                            GetBitmap = New Bitmap(My.Resources.char_K_DW)
                        Case "L"
                            GetBitmap = New Bitmap(My.Resources.char_L_DW)
                        Case "M"
                            GetBitmap = New Bitmap(My.Resources.char_M_DW)
                        Case "N"
                            GetBitmap = New Bitmap(My.Resources.char_N_DW)
                        Case "O"
                            GetBitmap = New Bitmap(My.Resources.char_O_DW)
                        Case "P"
                            GetBitmap = New Bitmap(My.Resources.char_P_DW)
                        Case "Q"
                            GetBitmap = New Bitmap(My.Resources.char_Q_DW)
                        Case "R"
                            GetBitmap = New Bitmap(My.Resources.char_R_DW)
                        Case "S"
                            GetBitmap = New Bitmap(My.Resources.char_S_DW)
                        Case "T"
                            GetBitmap = New Bitmap(My.Resources.char_T_DW)
                        Case "U"
                            GetBitmap = New Bitmap(My.Resources.char_U_DW)
                        Case "V"
                            GetBitmap = New Bitmap(My.Resources.char_V_DW)
                        Case "W"
                            GetBitmap = New Bitmap(My.Resources.char_W_DW)
                        Case "X"
                            GetBitmap = New Bitmap(My.Resources.char_X_DW)
                        Case "Y"
                            GetBitmap = New Bitmap(My.Resources.char_Y_DW)
                        Case "Z"
                            GetBitmap = New Bitmap(My.Resources.char_Z_DW)
                        ' The digit labels follow the letters as in style 0. An item such as "305"
                        ' takes three calls, one per character, which return char_3_DW, char_0_DW
                        ' and char_5_DW in turn.
                        Case "0"
                            GetBitmap = New Bitmap(My.Resources.char_0_DW)
                        Case "1"
                            GetBitmap = New Bitmap(My.Resources.char_1_DW)
                        Case "2"
                            GetBitmap = New Bitmap(My.Resources.char_2_DW)
                        Case "3"
                            GetBitmap = New Bitmap(My.Resources.char_3_DW)
                        Case "4"
                            GetBitmap = New Bitmap(My.Resources.char_4_DW)
                        Case "5"
                            GetBitmap = New Bitmap(My.Resources.char_5_DW)
                        Case "6"
                            GetBitmap = New Bitmap(My.Resources.char_6_DW)
                        Case "7"
                            GetBitmap = New Bitmap(My.Resources.char_7_DW)
                        Case "8"
                            GetBitmap = New Bitmap(My.Resources.char_8_DW)
                        Case "9"
                            GetBitmap = New Bitmap(My.Resources.char_9_DW)
                        ' The double-width blank also takes every punctuation mark. For example,
                        ' "12.5" previews as 1, 2, blank, 5 in this style.
                        Case Else
                            GetBitmap = New Bitmap(My.Resources.char_Space_DW)
                    End Select
                ' This style covers the same characters as style 0, including the punctuation
                ' marks. A character that previews in style 0 therefore also previews here.
                Case 1
                    ' Select Case stops at the first Case whose value matches, and the values 0 to
                    ' 4 are all distinct. Moving this block above or below Case 2 therefore does
                    ' not change any result. The labels here match style 0 one for one, with _DH
                    ' in place of _N. A punctuation mark added to style 0 must also be added here,
                    ' or the two styles will stop covering the same characters.
                    Select Case UCase(Character)
                        Case "A"
                            GetBitmap = New Bitmap(My.Resources.char_A_DH)
                        Case "B"
                            GetBitmap = New Bitmap(My.Resources.char_B_DH)
                        Case "C"
                            GetBitmap = New Bitmap(My.Resources.char_C_DH)
                        Case "D"
                            GetBitmap = New Bitmap(My.Resources.char_D_DH)
                        Case "E"
                            GetBitmap = New Bitmap(My.Resources.char_E_DH)
                        Case "F"
                            GetBitmap = New Bitmap(My.Resources.char_F_DH)
                        Case "G"
                            GetBitmap = New Bitmap(My.Resources.char_G_DH)
                        Case "H"
                            GetBitmap = New Bitmap(My.Resources.char_H_DH)
                        Case "I"
                            GetBitmap = New Bitmap(My.Resources.char_I_DH)
                        Case "J"
                            GetBitmap = New Bitmap(My.Resources.char_J_DH)
                        Case "K"
                            GetBitmap = New Bitmap(My.Resources.char_K_DH)
                        Case "L"
                            GetBitmap = New Bitmap(My.Resources.char_L_DH)
                        Case "M"
                            GetBitmap = New Bitmap(My.Resources.char_M_DH)
                        Case "N"
                            GetBitmap = New Bitmap(My.Resources.char_N_DH)
                        Case "O"
                            GetBitmap = New Bitmap(My.Resources.char_O_DH)
                        Case "P"
                            GetBitmap = New Bitmap(My.Resources.char_P_DH)
                        Case "Q"
                            GetBitmap = New Bitmap(My.Resources.char_Q_DH)
                        Case "R"
                            GetBitmap = New Bitmap(My.Resources.char_R_DH)
                        Case "S"
                            GetBitmap = New Bitmap(My.Resources.char_S_DH)
                        Case "T"
                            GetBitmap = New Bitmap(My.Resources.char_T_DH)
                        Case "U"
                            GetBitmap = New Bitmap(My.Resources.char_U_DH)
                        Case "V"
                            GetBitmap = New Bitmap(My.Resources.char_V_DH)
                        Case "W"
                            GetBitmap = New Bitmap(My.Resources.char_W_DH)
                        Case "X"
                            GetBitmap = New Bitmap(My.Resources.char_X_DH)
                        Case "Y"
                            GetBitmap = New Bitmap(My.Resources.char_Y_DH)
                        Case "Z"
                            GetBitmap = New Bitmap(My.Resources.char_Z_DH)
                        Case "0"
                            GetBitmap = New Bitmap(My.Resources.char_0_DH)
                        Case "1"
                            GetBitmap = New Bitmap(My.Resources.char_1_DH)
                        Case "2"
                            GetBitmap = New Bitmap(My.Resources.char_2_DH)
                        Case "3"
                            GetBitmap = New Bitmap(My.Resources.char_3_DH)
                        Case "4"
                            GetBitmap = New Bitmap(My.Resources.char_4_DH)
                        Case "5"
                            GetBitmap = New Bitmap(My.Resources.char_5_DH)
                        Case "6"
                            GetBitmap = New Bitmap(My.Resources.char_6_DH)
                        Case "7"
                            GetBitmap = New Bitmap(My.Resources.char_7_DH)
                        Case "8"
                            GetBitmap = New Bitmap(My.Resources.char_8_DH)
                        Case "9"
                            GetBitmap = New Bitmap(My.Resources.char_9_DH)
                        ' For example, "(3%)" in style 1 takes four calls, which return
                        ' char_LBracket_DH, char_3_DH, char_Percent_DH and char_RBracket_DH, with
                        ' no blank among them. The same text in style 2 gives the blank,
                        ' char_3_DW, the blank and the blank.
                        Case "+"
                            GetBitmap = New Bitmap(My.Resources.char_Plus_DH)
                        Case "-"
                            GetBitmap = New Bitmap(My.Resources.char_Minus_DH)
                        Case "("
                            GetBitmap = New Bitmap(My.Resources.char_LBracket_DH)
                        Case ")"
                            GetBitmap = New Bitmap(My.Resources.char_RBracket_DH)
                        Case "*"
                            GetBitmap = New Bitmap(My.Resources.char_Star_DH)
                        Case "%"
                            GetBitmap = New Bitmap(My.Resources.char_Percent_DH)
                        Case "$"
                            GetBitmap = New Bitmap(My.Resources.char_Dollar_DH)
                        Case "#"
                            GetBitmap = New Bitmap(My.Resources.char_Sharp_DH)
                        Case "@"
                            GetBitmap = New Bitmap(My.Resources.char_Ampersound_DH)
                        Case "/"
                            GetBitmap = New Bitmap(My.Resources.char_Backslash1_DH)
                        Case "\"
                            GetBitmap = New Bitmap(My.Resources.char_Backslash2_DH)
                        Case "."
                            GetBitmap = New Bitmap(My.Resources.char_Point_DH)
                        Case ","
                            GetBitmap = New Bitmap(My.Resources.char_Comma_DH)
                        Case ":"
                            GetBitmap = New Bitmap(My.Resources.char_Colon_DH)
                        Case "?"
                            GetBitmap = New Bitmap(My.Resources.char_Question_DH)
                        ' Characters outside the list get the double-height blank, keeping the
                        ' line height the same as the other glyphs in this style.
                        Case Else
                            ' Styles 0 to 3 each end in Case Else, so for a Type from 0 to 3 the
                            ' function returns Nothing only through the Catch. With such a Type, a
                            ' Nothing result means the image could not be built, not that the
                            ' character was unknown.
                            GetBitmap = New Bitmap(My.Resources.char_Space_DH)
                    End Select
                ' Like style 2, this style has images only for letters and digits. All other
                ' characters come out as the double-size blank.
                Case 3
                    ' Style 3 has the same 36 labels as style 2, with _DWH resources.
                    ' GetBitmap("m"c, 3) returns a copy of char_M_DWH, while GetBitmap("m"c, 2)
                    ' returns char_M_DW, so Type alone chooses the image set for the same
                    ' character.
                    Select Case UCase(Character)
                        Case "A"
                            GetBitmap = New Bitmap(My.Resources.char_A_DWH)
                        Case "B"
                            GetBitmap = New Bitmap(My.Resources.char_B_DWH)
                        Case "C"
                            GetBitmap = New Bitmap(My.Resources.char_C_DWH)
                        Case "D"
                            GetBitmap = New Bitmap(My.Resources.char_D_DWH)
                        Case "E"
                            GetBitmap = New Bitmap(My.Resources.char_E_DWH)
                        Case "F"
                            GetBitmap = New Bitmap(My.Resources.char_F_DWH)
                        Case "G"
                            GetBitmap = New Bitmap(My.Resources.char_G_DWH)
                        Case "H"
                            GetBitmap = New Bitmap(My.Resources.char_H_DWH)
                        Case "I"
                            GetBitmap = New Bitmap(My.Resources.char_I_DWH)
                        Case "J"
                            GetBitmap = New Bitmap(My.Resources.char_J_DWH)
                        Case "K"
                            GetBitmap = New Bitmap(My.Resources.char_K_DWH)
                        Case "L"
                            GetBitmap = New Bitmap(My.Resources.char_L_DWH)
                        Case "M"
                            GetBitmap = New Bitmap(My.Resources.char_M_DWH)
                        Case "N"
                            GetBitmap = New Bitmap(My.Resources.char_N_DWH)
                        Case "O"
                            GetBitmap = New Bitmap(My.Resources.char_O_DWH)
                        Case "P"
                            GetBitmap = New Bitmap(My.Resources.char_P_DWH)
                        Case "Q"
                            GetBitmap = New Bitmap(My.Resources.char_Q_DWH)
                        Case "R"
                            GetBitmap = New Bitmap(My.Resources.char_R_DWH)
                        Case "S"
                            GetBitmap = New Bitmap(My.Resources.char_S_DWH)
                        Case "T"
                            GetBitmap = New Bitmap(My.Resources.char_T_DWH)
                        Case "U"
                            GetBitmap = New Bitmap(My.Resources.char_U_DWH)
                        Case "V"
                            GetBitmap = New Bitmap(My.Resources.char_V_DWH)
                        Case "W"
                            GetBitmap = New Bitmap(My.Resources.char_W_DWH)
                        Case "X"
                            GetBitmap = New Bitmap(My.Resources.char_X_DWH)
                        Case "Y"
                            GetBitmap = New Bitmap(My.Resources.char_Y_DWH)
                        Case "Z"
                            GetBitmap = New Bitmap(My.Resources.char_Z_DWH)
                        ' Digits are not changed by UCase, so "12-34" in this style gives
                        ' char_1_DWH, char_2_DWH, the blank, char_3_DWH and char_4_DWH in turn.
                        Case "0"
                            GetBitmap = New Bitmap(My.Resources.char_0_DWH)
                        Case "1"
                            GetBitmap = New Bitmap(My.Resources.char_1_DWH)
                        Case "2"
                            GetBitmap = New Bitmap(My.Resources.char_2_DWH)
                        Case "3"
                            GetBitmap = New Bitmap(My.Resources.char_3_DWH)
                        Case "4"
                            GetBitmap = New Bitmap(My.Resources.char_4_DWH)
                        Case "5"
                            GetBitmap = New Bitmap(My.Resources.char_5_DWH)
                        Case "6"
                            GetBitmap = New Bitmap(My.Resources.char_6_DWH)
                        Case "7"
                            GetBitmap = New Bitmap(My.Resources.char_7_DWH)
                        Case "8"
                            GetBitmap = New Bitmap(My.Resources.char_8_DWH)
                        Case "9"
                            GetBitmap = New Bitmap(My.Resources.char_9_DWH)
                        ' A "-" or "/" in a style 3 item previews as this blank.
                        Case Else
                            ' The fallback is a separate _DWH image, so a blank in a style 3 item
                            ' comes from the same image set as the glyphs beside it.
                            GetBitmap = New Bitmap(My.Resources.char_Space_DWH)
                    End Select
                ' Character is ignored here, so every barcode item previews with the same image
                ' whatever its content.
                Case 4 'untuk barcode - barkod
                    ' This branch makes no UCase call, so any Char, including a control character,
                    ' leads to the same resource. Each call still builds a fresh copy of Barcode,
                    ' so a preview with many barcode items creates one bitmap per call.
                    GetBitmap = New Bitmap(My.Resources.Barcode)
            End Select
        Catch ex As Exception
            ' A failure clears mOk and writes the error to the log instead of raising it. The
            ' function then returns Nothing, because the result is assigned only after New Bitmap
            ' succeeds.
            mOk = False
            ' GetBitmap clears mOk on failure and never sets it back to True. After a run of
            ' calls, mOk stays False if any one call failed. A caller that needs the status of a
            ' single call must reset mOk first or test the result for Nothing. The log receives
            ' the literal "FileName.vb", the method name, the machine name, the user name, two "0"
            ' arguments, and the exception's Source and Message. The exception object itself is
            ' not passed. An exception thrown by SaveErrLog is raised inside Catch, so it leaves
            ' GetBitmap.
            iLog.SaveErrLog("FileName.vb", "GetBitmap", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        Finally

        End Try

    End Function

End Class
