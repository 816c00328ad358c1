' Stand-in for the maker's Pelbenix.Licensing.Encryption (not in this repository): symmetric
' encryption of settings strings with Rijndael, the result written as hex.
Imports System.Security.Cryptography
Imports System.Text

Namespace Pelbenix.Licensing.Encryption

    ''' <summary>Bytes that are read and written as text (UTF-8) or as hex.</summary>
    Public Class Data

        Public Property Bytes As Byte() = New Byte() {}

        Public Sub New()
        End Sub

        Public Sub New(ByVal Text As String)
            Bytes = Encoding.UTF8.GetBytes(Text)
        End Sub

        Public Sub New(ByVal Value As Byte())
            Bytes = Value
        End Sub

        Public Property Hex As String
            Get
                Return ToHex()
            End Get
            Set(ByVal value As String)
                Dim b(value.Length \ 2 - 1) As Byte
                For i As Integer = 0 To b.Length - 1
                    b(i) = Convert.ToByte(value.Substring(i * 2, 2), 16)
                Next
                Bytes = b
            End Set
        End Property

        Public Function ToHex() As String
            Return BitConverter.ToString(Bytes).Replace("-", "")
        End Function

        Public Overrides Function ToString() As String
            Return Encoding.UTF8.GetString(Bytes)
        End Function

    End Class

    Public Class Symmetric

        Public Enum Provider
            Rijndael
        End Enum

        Private ReadOnly mUseDefaultIV As Boolean
        Private Shared ReadOnly DefaultIV As Byte() = Encoding.ASCII.GetBytes("EpComSettings-IV")

        Public Sub New(ByVal Algorithm As Provider, ByVal UseDefaultInitializationVector As Boolean)
            mUseDefaultIV = UseDefaultInitializationVector
        End Sub

        Private Function CreateAlgorithm(ByVal Key As Data) As SymmetricAlgorithm
            Dim alg As SymmetricAlgorithm = New RijndaelManaged()
            Using sha As SHA256 = SHA256.Create()
                alg.Key = sha.ComputeHash(Key.Bytes)
            End Using
            alg.IV = If(mUseDefaultIV, DefaultIV, New Byte(15) {})
            Return alg
        End Function

        Public Function Encrypt(ByVal Plain As Data, ByVal Key As Data) As Data
            Using alg As SymmetricAlgorithm = CreateAlgorithm(Key), enc As ICryptoTransform = alg.CreateEncryptor()
                Return New Data(enc.TransformFinalBlock(Plain.Bytes, 0, Plain.Bytes.Length))
            End Using
        End Function

        Public Function Decrypt(ByVal Encrypted As Data, ByVal Key As Data) As Data
            Using alg As SymmetricAlgorithm = CreateAlgorithm(Key), dec As ICryptoTransform = alg.CreateDecryptor()
                Return New Data(dec.TransformFinalBlock(Encrypted.Bytes, 0, Encrypted.Bytes.Length))
            End Using
        End Function

    End Class

End Namespace
