Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Globalization
Module PublicVariables

    Public DataStore As New cDatabase
    Public EpCom As New cApplication
    Public iSpecChar As String = "''"
    Public iLog As New Pelbenix.Application.Log.Ilog(ThisApplicationPath & "\" & EpCom.AppName & ".apl", ThisApplicationPath & "\" & EpCom.AppName & ".erl")
    Public AppUser = New User
    Public DigitTable(,) As Integer = {{0, 0, 0}, {2, 5, 5}, {4, 1, 9}, {6, 6, 4}, {8, 2, 8}, {9, 7, 3}, {1, 3, 7}, {3, 8, 2}, {5, 4, 6}, {7, 9, 1}}
    Public EanTable() As Integer = {1, 0, 2, 1, 0}
    Public Verify() As Integer = {0, 9, 7, 5, 3, 1, 8, 6, 4, 2}

    Enum eOrientation
        orientationPortrait = 1
        orientationLandscape
        orientationEqual
    End Enum

    Enum ScaleTypes
        EuroScale = 1
        Pelravio
        DallazaArgeo
        CT12
    End Enum

    Public Function Delay(ms As Long) As Long
        Dim TimeDiff As TimeSpan

        Try
            Dim StartTime As DateTime = Now

            Do
                TimeDiff = Now.Subtract(StartTime)
                ' This is measured on the wall clock. Because of Abs, a clock moved back by more
                ' than ms also ends the wait.
                If (Math.Abs(TimeDiff.TotalMilliseconds) < ms) Then
                    ' DoEvents keeps the form responsive, but queued events, clicks included, run
                    ' inside this wait.
                    System.Windows.Forms.Application.DoEvents()
                Else
                    Exit Do
                End If
            Loop

            Return 0
        Catch ex As Exception
            iLog.SaveErrLog("basMain.vb", "Delay", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
        Finally

        End Try

        Return -1

    End Function

    'tato funkcia nahradi ciarku za bodku. jej vyuzitie je pri necitani vaha database. kedze vaha posiela hodnotu s ciarkou, je nutne to zmenit na bodku
    Public Function ZamenCiarku(ByVal Retazec As String) As String
        On Error GoTo Err_

        ' Only the first comma is replaced, so "1,2,3" becomes "1.2,3".
        Dim Pozicia As Long = InStr(Retazec, "," & vbNullString)
        Dim t1 As String
        Dim t2 As String
        If Pozicia > 0 Then
            t1 = Left(Retazec, Pozicia - 1)
            t2 = Right(Retazec, Retazec.Length - Pozicia)
            Return t1 & "." & t2
        Else
            Return Retazec
        End If
Err_:
    End Function
    'tato funkcia nahradi bodku ciarkou. Jej vyuzitie je pri posielani hodnot do vah, kedy vaha potrebuje hodnotu s ciarkou
    Public Function ZamenBodku(ByVal Retazec As String) As String
        On Error GoTo Err_

        ' Only the first dot is replaced, so "1.2.3" becomes "1,2.3".
        Dim Pozicia As Long = InStr(Retazec, "." & vbNullString)
        Dim t1 As String
        Dim t2 As String
        If Pozicia > 0 Then
            t1 = Left(Retazec, Pozicia - 1)
            t2 = Right(Retazec, Retazec.Length - Pozicia)
            Return t1 & "," & t2
        Else
            Return Retazec
        End If
Err_:
    End Function
    'Tato funkcia vypocita kontrolny litrak. Vyuziva sa napriek verzii IS6. SMSko totiz podporuje aj IS6apext, takze je treba pocitat litraky
    Public Function Checksum(ByVal Command As String) As Integer
        Dim Znak As Char
        Dim Sucet As Integer

        Try
            For Each Znak In Command
                Sucet = Sucet Xor Asc(Znak)
            Next
            ' The length plus 2 is folded into the XOR along with every character code.
            Sucet = Sucet Xor (Command.Length + 2)
            Sucet = Sucet And 63
            ' Masking to 6 bits and setting bit 6 keeps the result between 64 and 127. For
            ' example, "A": 65 Xor 3 = 66, And 63 = 2, Or 64 = 66.
            Return (64 Or Sucet)
        Catch ex As Exception
            iLog.SaveErrLog("mPublicVariables.vb", " Checksum", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, vbNullString)
        Finally

        End Try


    End Function
    'toto konvertovanie je vyde sluzby na to, aby sme mali v databaze rovnake vicejazyne pismena s vahou. Inak v databaze su tieto retazce rozne.
    'Teraz sa s hodnotu v DB skonvertuje a zmeni sa na jazykovo neutralne znaky a porovnavanie je totozne. Vurobok ako aj surovinay su ulozene tiez na jazkovo neutralnych znakoch
    Public Function ConvertToScaleChars(ByVal TextToConvert As String) As String

        Dim CompatVersion As String

        Try
            ' FormD splits accented letters into a base letter plus a combining mark, so dropping
            ' nonspacing marks strips the accents. Letters with no decomposition stay as they are.
            CompatVersion = TextToConvert.Normalize(NormalizationForm.FormD)

            Dim StringBuilder = New StringBuilder()

            For indexCharacter As Integer = 0 To CompatVersion.Length - 1

                If CharUnicodeInfo.GetUnicodeCategory(CompatVersion.Chars(indexCharacter)) <> UnicodeCategory.NonSpacingMark Then

                    StringBuilder.Append(CompatVersion.Chars(indexCharacter))

                End If

            Next

            Return UCase(StringBuilder.ToString().Normalize(NormalizationForm.FormC))

        Catch ex As Exception
            ' On null or failing input the error is logged and Nothing is returned.
            iLog.SaveErrLog("mPublicVariables.vb", "ConvertToScaleChars", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, vbNullString)
        Finally
        End Try

    End Function
    'Funkcia vrati cas do formatu, ktory je pre posielanie XML sprav
    Public Function GetISOTime(ByVal IsoDate As DateTime, ByVal IsoTime As DateTime) As String

        Try
            ' The date comes from IsoDate and the time from IsoTime. Milliseconds are always zero
            ' and the offset is always +01:00, whatever zone the values are in.
            Return IsoDate.Year.ToString("0000") & "-" & _
                   IsoDate.Month.ToString("00") & "-" & _
                   IsoDate.Day.ToString("00") & "T" & _
                   IsoTime.Hour.ToString("00") & ":" & _
                   IsoTime.Minute.ToString("00") & ":" & _
                   IsoTime.Second.ToString("00") & ".000+01:00"
        Catch ex As Exception

        End Try

    End Function
    'Funkcia vrati cas do formatu, ktory je pre posielanie Tweet sprav
    Public Function GetTimeStamp(ByVal Time As DateTime) As String

        Try
            ' Time parts are separated by dashes, giving yyyy-MM-ddTHH-mm-ss-fff.
            Return Time.Year.ToString("0000") & "-" & _
                   Time.Month.ToString("00") & "-" & _
                   Time.Day.ToString("00") & "T" & Time.Hour.ToString("00") & "-" & _
                   Time.Minute.ToString("00") & "-" & Time.Second.ToString("00") & "-" & _
                   Time.Millisecond.ToString("000")
        Catch ex As Exception

        End Try

    End Function
    'Funkcia vrati retazec bez dlznych znakov. Pouziva sa pri posielani spravy, resp vynechat interpunkcie a dlznosti
    Public Function RemoveNationalharacters_Dlzne(ByVal NationalCharactersString As String) As String
        Try
            Dim ConvertedString = NationalCharactersString
            ' ä and ô are also handled in RemoveNationalharacters_Makcene, so either call alone
            ' removes them.
            ConvertedString = ConvertedString.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
            ConvertedString = ConvertedString.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
            RemoveNationalharacters_Dlzne = ConvertedString
        Catch ex As Exception
            iLog.SaveErrLog("PublicVariables.vb", "RemoveNationalharacters_Dlzne", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
        End Try
    End Function
    'Funkcia vrati retazec bez makcenych znakov. Pouziva sa pri posielani spravy, resp vynechat interpunkcie a makcene slova
    Public Function RemoveNationalharacters_Makcene(ByVal NationalCharactersString As String) As String
        Try
            Dim ConvertedString = NationalCharactersString
            ' ř is handled here as well.
            ConvertedString = ConvertedString.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
            ConvertedString = ConvertedString.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
            RemoveNationalharacters_Makcene = ConvertedString
        Catch ex As Exception
            iLog.SaveErrLog("PublicVariables.vb", "RemoveNationalharacters_Makcene", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
        End Try
    End Function

    ''' <summary>
    ''' Reads ASCII digit codes from buffer positions 7 to 11, so buffer needs at least 12 entries
    ''' holding "0" to "9". Anything else throws, and nothing here catches it. The result is again
    ''' an ASCII code.
    ''' </summary>
    Public Function get_check7(ByVal buffer() As Integer) As Integer
        Dim Sum As Integer = 0
        Dim x As Integer
        For x = 0 To 4
            ' Each digit picks a row and EanTable picks the column for its position. For example,
            ' five "1" codes give 5 + 2 + 5 + 5 + 2 = 19.
            Sum = Sum + Fix(DigitTable(buffer(x + 7) - 48, EanTable(x)))
        Next x
        Sum = Sum Mod 10
        Sum = 10 - Sum
        ' The second Mod 10 turns a sum ending in 0 into 0 instead of 10, which keeps the Verify
        ' index in range. For 19: 10 - 9 = 1, Verify(1) = 9, returned as 57.
        Sum = Sum Mod 10
        get_check7 = Verify(Sum) + 48
    End Function

End Module
