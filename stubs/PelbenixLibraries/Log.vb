' Stand-in for the maker's logging library Pelbenix.Application.Log (not in this repository).
' Ilog appends one line per call to the application log and to the error log files it is given.
Namespace Pelbenix.Application.Log

    Public Class Ilog

        Private ReadOnly mAppLogPath As String
        Private ReadOnly mErrLogPath As String
        Private ReadOnly mLock As New Object

        Public Sub New(ByVal AppLogPath As String, ByVal ErrLogPath As String)
            mAppLogPath = AppLogPath
            mErrLogPath = ErrLogPath
        End Sub

        Public Sub SaveAppLog(ByVal ModuleName As Object, ByVal Procedure As Object, Optional ByVal Data1 As Object = Nothing, Optional ByVal Data2 As Object = Nothing, Optional ByVal Data3 As Object = Nothing, Optional ByVal Extra As Object = Nothing)
            Write(mAppLogPath, ModuleName, Procedure, Data1, Data2, Data3, Extra)
        End Sub

        Public Sub SaveErrLog(ByVal ModuleName As Object, ByVal Procedure As Object, ByVal Computer As Object, ByVal User As Object, ByVal Erl As Object, ByVal Number As Object, ByVal Source As Object, ByVal Message As Object, Optional ByVal Extra As Object = Nothing)
            Write(mErrLogPath, ModuleName, Procedure, Computer, User, Erl, Number, Source, Message, Extra)
        End Sub

        Private Sub Write(ByVal Path As String, ByVal ParamArray Values() As Object)
            Dim line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & String.Join(vbTab, Values.Select(Function(v) If(v Is Nothing, "", v.ToString())))
            Try
                SyncLock mLock
                    System.IO.File.AppendAllText(Path, line & Environment.NewLine)
                End SyncLock
            Catch
                ' A log that cannot be written must not stop the program.
            End Try
        End Sub

    End Class

End Namespace
