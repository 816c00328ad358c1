' Stand-in for the maker's licence library Pelbenix.Licensing (not in this repository).
' It holds no key and finds no activation: CheckActivation answers ACTIVATION_NOT_FOUND, the program
' runs in its own trial mode (IsInTrialMode, DemoDays), EnabledOptions is empty, and Activate,
' IsSerialNumberOk and IsActivationCodeOk always refuse.
Namespace Pelbenix.Licensing

    Public Enum ActivationCheckRetValues
        ACTIVATION_FOUND
        ACTIVATION_NOT_FOUND
        ACTIVATION_NOT_FOUND_LICENCE_BLOCKED
        ACTIVATION_NOT_FOUND_INVALID_KEY
        ACTIVATION_NOT_FOUND_SYMBIOTIK_EXPIRED
        ACTIVATION_NOT_FOUND_TICKS_EXPIRED
    End Enum

    ''' <summary>The computer the licence is bound to.</summary>
    Public Class Computer
        Public ReadOnly Property Name As String = Environment.MachineName
    End Class

    Public Class Info

        Public Const TrialDays As Integer = 30

        Public Sub New(ByVal AppName As String)
            Me.AppName = AppName
        End Sub

        Public Property AppName As String
        Public Property AppFullName As String
        Public Property ApplicationNumber As Long
        Public Property SerialNumber As String = ""
        Public Property ActivationCode As String = ""
        Public Property Expired As Boolean
        Public Property MUI As Object

        Public ReadOnly Property ActualID As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property DemoDays As Integer
            Get
                Return TrialDays
            End Get
        End Property

        ''' <summary>The library keeps no trial dates of its own: the whole trial is left.</summary>
        Public ReadOnly Property DemoExpirationDays As Long
            Get
                Return TrialDays
            End Get
        End Property

        Public ReadOnly Property IsInTrialMode As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property EnabledOptions As String
            Get
                Return ""
            End Get
        End Property

        Public Function CheckActivation(ByVal Mode As Integer) As ActivationCheckRetValues
            Return ActivationCheckRetValues.ACTIVATION_NOT_FOUND
        End Function

        ''' <summary>No activation can be made: always -1.</summary>
        Public Function Activate(ByVal ReActivation As Boolean) As Long
            Return -1
        End Function

        Public Function IsSerialNumberOk(ByVal SerialNumber As String, ByVal ApplicationNumber As Long) As Boolean
            Return False
        End Function

        Public Function IsActivationCodeOk(ByVal ActivationCode As String, ByVal ReActivation As Boolean) As Boolean
            Return False
        End Function

        Public Function IsTrialPeriodExpired(ByRef ActivationError As Boolean) As Boolean
            ActivationError = False
            Return Expired
        End Function

    End Class

End Namespace
