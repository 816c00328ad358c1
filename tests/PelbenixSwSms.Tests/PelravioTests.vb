Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' Pelravio labellers over a serial line, driven by the program's cPelravio against the stand-in
''' device (SerialScaleDevice).
''' </summary>
<Collection("Program")>
Public Class PelravioTests

    Public Sub New()
        EpCom.EoPelravio = True
    End Sub

    <Fact>
    Public Sub HandshakeAndVersionAreAnsweredByTheScale()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio, 7)
            With EpCom.Pelravio
                .PortName = Scale.RS232PortName
                .ScaleNumber = "07"
                Assert.Equal(0L, .RequestScale())
                Assert.Equal(0L, .GetVersion())
                Assert.Equal("PELRAVIO01", .ScaleVersion)
                Assert.Equal(0L, .CloseScale())
            End With
            Assert.Contains("<STX>4407<NUL><ETX>", Device.Log)
        End Using
    End Sub

End Class
