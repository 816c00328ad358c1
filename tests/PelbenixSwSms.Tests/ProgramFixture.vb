Imports System.IO
Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' The program as mMain.Main builds it, once for all tests: a fresh program folder (the tests' own
''' bin folder) without Data, Language, mui and Tickets and with the shipped settings, then EpCom
''' (settings, language file, the database), the splash with the licence check, EpCom.Start (the
''' shop tree) and the main window (frmMain). The licence stand-in enables no option: a test sets
''' the EpCom.Eo... options it needs itself.
''' </summary>
Public Class ProgramFixture

    Public Shared ReadOnly Folder As String = Path.GetDirectoryName(GetType(ProgramFixture).Assembly.Location)

    Public Sub New()
        For Each SubFolder As String In {"Data", "Language", "mui", "Tickets", "EuroScale", "export"}
            If Directory.Exists(Path.Combine(Folder, SubFolder)) Then Directory.Delete(Path.Combine(Folder, SubFolder), True)
        Next
        File.Copy(Path.Combine(Folder, "Config", "settings.shipped.xml"), Path.Combine(Folder, "Config", "settings.xml"), True)
        ' Mono's file dialogs open on the user's Desktop folder and stop with a message where it is missing.
        Directory.CreateDirectory(Path.Combine(Environment.GetEnvironmentVariable("HOME"), "Desktop"))
        StartProgram()
    End Sub

    ''' <summary>
    ''' Apart from New: Mono builds the program's modules (EpCom...) as soon as it compiles a method
    ''' that reads them, and the folder must be fresh by then.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub StartProgram()
        ' The splash stays until the licence check closes it (5 s); the check's trial message is answered.
        Using New DialogAnswers(Sub(f As Form)
                                End Sub, DialogResult.OK)
            Pelbenix.Sw.Sms.My.MyProject.Forms.SplashScreen1.ShowDialog()
        End Using
        EpCom.Start()
        Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain.Show()
    End Sub

End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>
''' Answers the message boxes and dialogs that a job opens on this thread, in the order they open:
''' each answer is a DialogResult (the form is closed with it) or a Sub(f As Form) that fills
''' the form in and presses its own buttons. The last answer repeats. Each form's title and texts
''' are kept in Texts.
''' </summary>
Public Class DialogAnswers
    Implements IDisposable

    Private WithEvents Ticker As New Timer With {.Interval = 50}
    Private ReadOnly mAnswers As Queue(Of Object)
    Private mLast As Object = DialogResult.OK
    Private ReadOnly mKnown As New HashSet(Of Form)
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ParamArray Answers() As Object)
        mAnswers = New Queue(Of Object)(Answers)
        If Answers.Length > 0 Then mLast = Answers(Answers.Length - 1)
        For Each f As Form In System.Windows.Forms.Application.OpenForms
            mKnown.Add(f)
        Next
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If Not mKnown.Contains(f) AndAlso f.Visible AndAlso f.Modal Then
                mKnown.Add(f)
                ' Mono's message box draws its text, kept in the field msgbox_text, instead of a control.
                Dim message As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Texts.Add(f.Text & ": " & If(message IsNot Nothing, CStr(message.GetValue(f)) & " ", "") & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                Dim answer As Object = If(mAnswers.Count > 0, mAnswers.Dequeue(), mLast)
                If TypeOf answer Is DialogResult Then
                    f.DialogResult = CType(answer, DialogResult)
                    f.Close()
                Else
                    CType(answer, [Delegate]).DynamicInvoke(f)
                End If
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub

End Class
