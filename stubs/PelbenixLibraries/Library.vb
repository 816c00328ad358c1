' Stand-in for the maker's helper library Pelbenix.Library (not in this repository).
Namespace Pelbenix.Library

    Public Module Library

        ''' <summary>True when AppVersion is newer than FileVersion ("Major.Minor.Build.Revision"); a file with no readable version counts as older.</summary>
        Public Function UpdateAvailable(ByVal AppVersion As String, ByVal FileVersion As String) As Boolean
            Dim app As Version = Nothing, file As Version = Nothing
            If Not Version.TryParse(AppVersion, app) Then Return False
            If Not Version.TryParse(FileVersion, file) Then Return True
            Return app > file
        End Function

    End Module

End Namespace
