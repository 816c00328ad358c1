Imports System.IO
Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' The stand-in serial scale (stubs/SerialDevice) on a pseudo-terminal pair from socat, for one
''' test: PortName is the scale's end, for the scale's serial settings. Held(key) is what the
''' device holds (see SerialDevice.vb), Log what it received. Dispose stops both programs.
''' </summary>
Public Class SerialScaleDevice
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "epcom-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Socat As Process
    Private ReadOnly Device As Process

    Public ReadOnly Property PortName As String
        Get
            Return Path.Combine(Folder, "scale")
        End Get
    End Property

    Private ReadOnly Property HeldFile As String
        Get
            Return Path.Combine(Folder, "held.txt")
        End Get
    End Property

    Private Shared Settled As Boolean

    Public Sub New(ParamArray Options() As String)
        SettleProgram()
        Directory.CreateDirectory(Folder)
        Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & PortName & " pty,raw,echo=0,link=" & Path.Combine(Folder, "device")) With {.UseShellExecute = False})
        WaitFor(Path.Combine(Folder, "device"))
        Device = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(ProgramFixture.Folder, "SerialDevice.exe") & """ """ & Path.Combine(Folder, "device") & """ """ & HeldFile & """ " & String.Join(" ", Options)) With {.UseShellExecute = False})
        WaitFor(HeldFile)
        WaitFor(PortName)
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>
    ''' The main window, shown as mMain.Main shows it after the start: the jobs report in its
    ''' progress list. The start checks the trial on the fifth tick of its activation timer, while
    ''' messages are pumped after it, and shows its trial message then: that is let happen and
    ''' answered once, before a job's wait loop pumps messages.
    ''' </summary>
    Private Shared Sub SettleProgram()
        If Settled Then Return
        Settled = True
        Using answers As New DialogAnswers(DialogResult.OK)
            If Not Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain.Visible Then Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain.Show()
            Dim Until As Date = Now.AddSeconds(7)
            Do Until answers.Texts.Count > 0 OrElse Now > Until
                System.Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Using
    End Sub

    Private Shared Sub WaitFor(ByVal FileName As String)
        Dim Until As Date = Now.AddSeconds(10)
        Do Until File.Exists(FileName) OrElse Now > Until
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' What the device holds under Key, or Nothing.
    ''' </summary>
    Public Function Held(ByVal Key As String) As String
        For Each Line As String In File.ReadAllLines(HeldFile)
            If Line.StartsWith(Key & "=") Then Return Line.Substring(Key.Length + 1)
        Next
        Return Nothing
    End Function

    Public Function HeldKeys() As List(Of String)
        Return File.ReadAllLines(HeldFile).Select(Function(l) l.Substring(0, l.IndexOf("="c))).ToList()
    End Function

    Public ReadOnly Property Log As String
        Get
            Return File.ReadAllText(HeldFile & ".log")
        End Get
    End Property

    ''' <summary>
    ''' A new scale of the given type in the first section of the first shop, made through the
    ''' scale dialog (EpCom.AddScale), its serial port set to this device, and selected.
    ''' </summary>
    Public Function NewScale(ByVal Type As cScale.ScaleType, Optional ByVal Number As Integer = 1) As cScale
        For Each Shop As cShop In EpCom.Shops
            EpCom.SelectedShop = Shop
            Exit For
        Next
        For Each Section As cSection In EpCom.SelectedShop.Sections
            EpCom.SelectedSection = Section
            Exit For
        Next
        Dim Name As String = "Serial " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using answers As New DialogAnswers(Sub(f As Form)
                                               If TypeOf f IsNot frmScale Then
                                                   f.DialogResult = DialogResult.OK
                                                   f.Close()
                                                   Return
                                               End If
                                               Dim Dialog As frmScale = CType(f, frmScale)
                                               For i As Integer = 0 To Dialog.cboDeviceType.Items.Count - 1
                                                   If CType(Dialog.cboDeviceType.Items(i), ScaleType).Value = Type Then Dialog.cboDeviceType.SelectedIndex = i
                                               Next
                                               Dialog.txtScaleName.Text = Name
                                               Dialog.txtScaleNumber.Text = Number.ToString
                                               Dialog.txtScaleIpAdress.Text = "127.0.0.1"
                                               Dialog.btnOk.PerformClick()
                                           End Sub)
            EpCom.AddScale()
        End Using
        Dim Scale As cScale = Nothing
        For Each Added As cScale In EpCom.SelectedSection.Scales
            If Added.Name = Name Then Scale = Added
        Next
        Scale.RS232PortName = PortName
        DataStore.UpdateScale(Scale)
        Return SelectScale(Scale)
    End Function

    ''' <summary>
    ''' Selects the scale as a click on its node in the main window's tree does: a new cScale loaded
    ''' from the database by its Id.
    ''' </summary>
    Public Shared Function SelectScale(ByVal Scale As cScale) As cScale
        EpCom.SelectedScale = New cScale
        EpCom.SelectedScale.Id = Scale.Id
        EpCom.SelectedFamily = New cFamily
        Return EpCom.SelectedScale
    End Function

    ''' <summary>
    ''' A PLU of the scale, stored as the program stores one it imports.
    ''' </summary>
    Public Shared Function AddArticle(ByVal Scale As cScale, ByVal Code As Long, ByVal Name As String, Optional ByVal LongText As String = "") As cArticle
        Dim Article As New cArticle With {.Code = Code, .PluNumber = Code, .Name = Name, .Price = 1234, .Weighed = True}
        Article.ShopID = Scale.ShopID
        Article.Section = Scale.Section
        Article.Scale = Scale
        Article.Texts(1) = Name & " text"
        If LongText <> "" Then
            Article.UseLongText = True
            Article.LongText = LongText
        End If
        DataStore.AddArticle(Article, True)
        Assert.True(Article.OK)
        Return Article
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Running As Process In {Device, Socat}
            Try
                If Not Running.HasExited Then Running.Kill()
                Running.WaitForExit(5000)
            Catch ex As InvalidOperationException
            End Try
        Next
        Directory.Delete(Folder, True)
    End Sub

End Class
