' Checks the product licence at startup and reads the licence option flags; during a trial it also
' decides whether the trial period has run out. CheckActivation reports progress on the splash
' screen and asks LInfo for the activation state. For some states it calls ExitProgram. It then
' turns LInfo.EnabledOptions into the mEo… flags. In trial mode it measures elapsed days from
' DataStore dates, and when the trial is exceeded it calls Activate and checks LInfo again.
' Activate is a thin wrapper around LInfo.Activate that logs failures.
#Region "Imports"
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports Pelbenix.Licensing
Imports Pelbenix.Zalrerix.MUI
#End Region

Partial Public Class cApplication

#Region "MEMBERS"

    'OPZIONI ABILITATE

#End Region

#Region "FUNCTIONS - LINFO RELATED"


    ''' <summary>
    ''' Returns 0 when it ends normally, because the function's default value is returned. It
    ''' returns -1 when a trial has run out and is still not activated, or when any exception is
    ''' caught.
    ''' </summary>
    Public Function CheckActivation() As Int64
        Try
            My.Forms.SplashScreen1.SerialNumber.Text = "Reading registration info ..."
            Delay(50)

            'CONTROLLI OBBLIGATORI DI ATTIVAZIONE
            Select Case LInfo.CheckActivation(1)
                ' Blocked licences, invalid keys and expired-ticks licences go to ExitProgram. A
                ' found activation, a SYMBIOTIK_EXPIRED result, and any value not listed here
                ' continue to the option parsing below.
                Case ActivationCheckRetValues.ACTIVATION_FOUND  'OK. VA BENE
                    My.Forms.SplashScreen1.SerialNumber.Text = LInfo.SerialNumber
                    Delay(2000)
                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_LICENCE_BLOCKED 'l'attivazione non c'è e la licenza è bloccata per mancato rinnovo
                    My.Forms.SplashScreen1.SerialNumber.Text = LInfo.SerialNumber
                    Delay(2000)
                    ExitProgram()
                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_INVALID_KEY 'l'attivazione c'è ma è malformata o non corrisponde
                    ExitProgram()
                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_SYMBIOTIK_EXPIRED 'licenza scaduta (solo per versioni symbiotik)
                    My.Forms.SplashScreen1.SerialNumber.Text = LInfo.SerialNumber
                    Delay(2000)
                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_TICKS_EXPIRED 'licenza scaduta 
                    My.Forms.SplashScreen1.SerialNumber.Text = "Licence error ..."
                    Delay(2000)
                    ExitProgram()
            End Select

            'MEMBRI ABILITATI
            Dim mOkSettled() As Integer
            ' The array has indexes 0 to 4 and only 1 to 4 are used, one for each character of
            ' EnabledOptions.
            ReDim mOkSettled(4)
            Try
                With LInfo
                    ' Each of the four characters is read as one hex digit. For example, "5030"
                    ' gives digit 1 = 5, which sets mEoDemo and mEoEuroscale, and digit 3 = 3,
                    ' which sets mEoTickets and mEoTicketsPda. Digits 2 and 4 are parsed but never
                    ' read.
                    If .EnabledOptions.Length = 4 Then
                        Try
                            ' All four parses run before any flag is assigned, so one non-hex
                            ' character leaves every flag unchanged. Any other length skips
                            ' parsing completely.
                            mOkSettled(1) = Integer.Parse(Strings.Mid(.EnabledOptions, 1, 1), System.Globalization.NumberStyles.HexNumber)
                            mOkSettled(2) = Integer.Parse(Strings.Mid(.EnabledOptions, 2, 1), System.Globalization.NumberStyles.HexNumber)
                            mOkSettled(3) = Integer.Parse(Strings.Mid(.EnabledOptions, 3, 1), System.Globalization.NumberStyles.HexNumber)
                            mOkSettled(4) = Integer.Parse(Strings.Mid(.EnabledOptions, 4, 1), System.Globalization.NumberStyles.HexNumber)
                            mEoDemo = (mOkSettled(1) And 1) <> 0
                            mEoPelravio = (mOkSettled(1) And 2) <> 0
                            mEoEuroscale = (mOkSettled(1) And 4) <> 0
                            mEoDallazaArgeo = (mOkSettled(1) And 8) <> 0
                            mEoTickets = (mOkSettled(3) And 1) <> 0
                            mEoTicketsPda = (mOkSettled(3) And 2) <> 0
                        Catch ex As Exception
                        End Try
                    End If
                End With
            Catch ex As Exception

            End Try


            ' vIsValid becomes True when either count of elapsed days is greater than DemoDays,
            ' meaning the trial has run out.
            If IsInTrialMode Then
                Dim vIsValid As Boolean = False
                Dim mDemoDaysFromDataStore As Int64 = 0
                Dim mDemoDaysFromDates As Int64 = 0
                Dim mDataHasFoundCreationDate As Boolean = False
                Dim mFinalExpirationDays As Integer = DemoExpirationDays

                'CONTROLLO USANDO LE DATE NEL DATABASE DATI
                If Not IsNothing(DataStore.CreationDate) Then
                    Debug.Print("DATA ENGINE CREATION DATE> " & DataStore.CreationDate.ToString)
                    mDataHasFoundCreationDate = True
                    mDemoDaysFromDataStore = (DateDiff(DateInterval.Day, DataStore.CreationDate, Now))
                    If mDemoDaysFromDataStore > DemoDays Then vIsValid = True
                End If

                'CONTROLLO USANDO LE DATE DELLE ULTIME OPERAZIONI
                If Not IsNothing(DataStore.MinWeighingDate) Then
                    Debug.Print("DATA ENGINE MIN WEIGHING DATE> " & DataStore.MinWeighingDate.ToString)
                    ' The date of the earliest weighing is a second measure of use, besides the
                    ' creation date of the data store.
                    mDemoDaysFromDates = (DateDiff(DateInterval.Day, DataStore.MinWeighingDate, Now))
                    Debug.Print("DATE DIFF > " & mDemoDaysFromDates.ToString & " | DEMO DAYS > " & DemoDays.ToString)
                    If mDemoDaysFromDates > DemoDays Then vIsValid = True
                End If

                'DEVE ESSERE LA MASSIMA DATA
                If mDataHasFoundCreationDate Then
                    ' The smaller remaining count wins. Example: DemoDays 30, 10 days since
                    ' creation, 20 days since the first weighing. That gives 20 and 10 remaining,
                    ' so the second line sets 10. If the two counts are equal, neither line fires
                    ' and DemoExpirationDays is kept.
                    If DemoDays - mDemoDaysFromDataStore < DemoDays - mDemoDaysFromDates Then mFinalExpirationDays = DemoDays - mDemoDaysFromDataStore
                    If DemoDays - mDemoDaysFromDates < DemoDays - mDemoDaysFromDataStore Then mFinalExpirationDays = DemoDays - mDemoDaysFromDates
                    Debug.Print("FinalExpirationDays > " & mFinalExpirationDays.ToString)
                End If
                If vIsValid Then
                    Dim mAskForActivate As Boolean = True
                    MsgBox(mMUI.LocalizedText(10066), MsgBoxStyle.Exclamation, "TRIAL VERSION")
                    LInfo.Expired = True
                    ' A result of -2 from Activate skips the new check, so mAskForActivate stays
                    ' True and the method returns -1.
                    Select Case CInt(Activate(False))
                        Case Is = -2
                        Case Else
                            Select Case LInfo.CheckActivation(1)

                                ' Only ACTIVATION_FOUND and SYMBIOTIK_EXPIRED clear
                                ' mAskForActivate. INVALID_KEY has an empty branch, because VB
                                ' Case blocks do not fall through, so it still leads to -1.
                                Case ActivationCheckRetValues.ACTIVATION_FOUND
                                    mAskForActivate = False

                                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_LICENCE_BLOCKED
                                    Delay(2000)

                                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_INVALID_KEY
                                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_SYMBIOTIK_EXPIRED
                                    mAskForActivate = False

                                Case ActivationCheckRetValues.ACTIVATION_NOT_FOUND_TICKS_EXPIRED
                            End Select
                    End Select

                    If mAskForActivate Then
                        Return -1
                    End If

                Else

                    ' The remaining-days warning is shown only while the trial still has time
                    ' left.
                    If mFinalExpirationDays > 0 Then
                        MsgBox(mMUI.LocalizedText(10057) & " " & mFinalExpirationDays _
                        & " " & mMUI.LocalizedText(10059), MsgBoxStyle.Exclamation, "TRIAL VERSION")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure clears mOk, is logged under AppUser.Name, and is returned as -1.
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "CheckActivation", My.Computer.Name, AppUser.Name,
                  "0", "0", ex.Source, ex.Message, Nothing)
            Return -1

        Finally
        End Try
    End Function


    ''' <summary>
    ''' Function that returns [0] if success or an error code in case the APP is not ACTIVATED or if we have ReACTIVATED the APP
    ''' </summary>
    Public Function Activate(ByVal ReActivation As Boolean) As Int64
        Try
            ' The result of LInfo.Activate is passed through unchanged, so callers such as
            ' CheckActivation see its codes directly.
            Return LInfo.Activate(ReActivation)
        Catch ex As Exception
            ' A thrown error is logged with My.User.Name and returned as -1, which is a different
            ' code from the -2 that CheckActivation tests.
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "Activate", My.Computer.Name, My.User.Name,
                  "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function

#End Region

End Class
