''' <summary>
''' Holds state and helpers shared across the application: the install folder, a log object writing
''' two files in it, and the machine-wide application data folder. Delay waits while keeping the UI
''' responsive. ZamenCiarku and ZamenBodku swap the first comma and period for each other.
''' ConvertCultureDecimal swaps a given character for the culture's decimal separator.
''' </summary>
Friend Module PublicVariables
    Public ThisApplicationPath As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' Module fields initialize in declaration order, so ThisApplicationPath is already set when
    ''' this runs; other classes record failures through its SaveErrLog.
    ''' </summary>
    Public iLog As New Pelbenix.Application.Log.Ilog(ThisApplicationPath & "\mui.apl", ThisApplicationPath & "\mui.erl")
    Public CommonSettingsPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

    ''' <summary>
    ''' Loops until at least ms milliseconds of clock time have passed, calling DoEvents on each
    ''' pass so event handlers can run during the wait; returns 0 when done, or -1 after logging an
    ''' exception.
    ''' </summary>
    Public Function Delay(ByVal ms As Long) As Long
        Dim d As TimeSpan
        Dim d1 As DateTime = Now()
        Try
            Do
                d = Now().Subtract(d1)
                If d.TotalMilliseconds >= ms Then Exit Do
                System.Windows.Forms.Application.DoEvents()
            Loop
            Return 0
        Catch Ex As Exception
            iLog.SaveErrLog("basMain.vb", "Delay", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
        End Try
    End Function

    Public Function ZamenCiarku(ByVal Retazec As String) As String
      On Error GoTo ZamenCiarku_Error
        Dim Pozicia As Long
        Dim MiestoNaVelke As String
        Dim MiestoNaMale As String
        Dim VystupnyString As String

        ' InStr is 1-based and finds only the first comma: "3,14,5" gives Pozicia 2, Left keeps
        ' "3", Right keeps the last 4 characters "14,5", and the result is "3.14,5"; with no comma
        ' the input comes back unchanged.
        Pozicia = InStr(Retazec, ",")
        If Pozicia > 0 Then
            MiestoNaVelke = Left(Retazec, Pozicia - 1)
            MiestoNaMale = Right(Retazec, Retazec.Length - Pozicia)
            VystupnyString = MiestoNaVelke & "." & MiestoNaMale
        Else
            VystupnyString = Retazec
        End If

        Return VystupnyString
ZamenCiarku_Error:

    End Function

    Public Function ZamenBodku(ByVal Retazec As String) As String
      On Error GoTo ZamenBodku_Error
        Dim Pozicia As Long
        Dim MiestoNaVelke As String
        Dim MiestoNaMale As String
        Dim VystupnyString As String

        ' Mirrors ZamenCiarku: "1.5" gives Pozicia 2 and becomes "1,5"; only the first period is
        ' replaced.
        Pozicia = InStr(Retazec, ".")
        If Pozicia > 0 Then
            MiestoNaVelke = Left(Retazec, Pozicia - 1)
            MiestoNaMale = Right(Retazec, Retazec.Length - Pozicia)
            VystupnyString = MiestoNaVelke & "," & MiestoNaMale
        Else
            VystupnyString = Retazec
        End If

        Return VystupnyString
ZamenBodku_Error:

    End Function

    ''' <summary>
    ''' Replaces the given decimal character with the current culture's decimal separator.
    ''' </summary>
    ''' <param name="NumericStringToConvert">The string you want to convert.</param>
    ''' <param name="DecimalCharacter">The decimal character you are working with.</param>
    ''' <returns>The converted string.</returns>
    Public Function ConvertCultureDecimal(ByVal NumericStringToConvert As String, ByVal DecimalCharacter As String) As String
        Try
            Dim BeforeDecimal As String = ""
            Dim AfterDecimal As String = ""
            Dim OutputString As String = ""
            Dim DecimalPosition As Int64 = 0

            ' InStr returns 0 when DecimalCharacter is absent, which sends the input through
            ' unchanged.
            DecimalPosition = InStr(NumericStringToConvert, DecimalCharacter)

            If DecimalPosition > 0 Then
                BeforeDecimal = Left(NumericStringToConvert, DecimalPosition - 1)
                AfterDecimal = Right(NumericStringToConvert, NumericStringToConvert.Length - DecimalPosition)
                ' Uses the application culture's number decimal separator, so "3.14" with "."
                ' becomes "3,14" under a culture whose separator is a comma. Only the first match
                ' is replaced.
                OutputString = BeforeDecimal & My.Application.Culture.NumberFormat.NumberDecimalSeparator & AfterDecimal
            Else
                OutputString = NumericStringToConvert
            End If

            Return OutputString
        Catch ex As Exception

        End Try
    End Function

End Module
