' Chooses a user-interface language from locale (.lang) XML files on disk, and turns numeric text
' IDs into strings from the loaded file. ReadCApp15LanguageFile decides the culture from the
' settings XML or the LocalMachine registry. It regenerates the bundled Slovak and English files
' when they are missing or outdated, selects one entry of the shared AvailableLanguages list into
' mSelectedLanguage and InitilaFileName, and loads that file through ReadLocaleFile_CApp15. The
' ReadLocaleFile variants replace the shared LanguageDocument that LocalizedText and
' LocalizedTooltip query. Most errors are caught: mOk is set to False, the error is logged through
' iLog and -1 is returned.
Option Explicit On
Option Strict On
Imports Pelbenix.Zalrerix
Imports Microsoft.Win32
Imports System.IO

Partial Public Class Texts

#Region "     Public Functions     "

#Region "     Initialisation Functions     "

    ''' <summary>
    ''' Returns 0 when it completes and -1 only when an exception escapes to the outer handler. The
    ''' steps run in order: decide the culture, refresh the SK and EN files, rescan the folder, pick
    ''' a file, then load it.
    ''' </summary>
    Public Function ReadCApp15LanguageFile() As Long
        Try
            Dim MuiKey As RegistryKey
            ' On a first run only the Slovak file is written and culture selection is skipped. The
            ' load at the end then depends on InitilaFileName already naming a file in the new
            ' folder.
            If Not Directory.Exists(ThisApplicationPath & "\mui\CAPP15") Then
                Directory.CreateDirectory(ThisApplicationPath & "\mui\CAPP15")
                Create_CApp15_MUIFile_SK()
            Else
                ' 0 means the culture has not been determined yet, so it is the sentinel tested
                ' below.
                Dim SelectedCulture As Integer = CInt("0")
                Dim RegPath As String = "PELBENIX\" & mAppName
                ' With an empty mAppName no settings are read and the culture falls through to the
                ' default below.
                If mAppName.Length > 0 Then
                    Dim langapplied As Boolean = False
                    Try
                        ' LanguageApplied is read from /imid/<app name without
                        ' spaces>/LanguageApplied. When IsReg is also set, the registry value read
                        ' next overwrites this result.
                        If IsXML Then
                            Try
                                Dim xpathLang As System.Xml.XmlNode = SettingsDocument.SelectSingleNode("/imid/" & mAppName.Replace(" ", "") & "/LanguageApplied")
                                If xpathLang IsNot Nothing Then langapplied = CBool(xpathLang.InnerText)
                            Catch ex As Exception
                            End Try
                        End If
                        If IsReg Then
                            ' The key is opened read-only. If it does not exist, OpenSubKey gives
                            ' Nothing and GetValue throws; the surrounding Try catches that and
                            ' SelectedCulture stays 0.
                            MuiKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & RegPath, False)
                            langapplied = CBool(MuiKey.GetValue("LanguageApplied"))
                        End If
                        ' Until a language has been applied, the culture installed by setup
                        ' (SetupLanguage) is used. After that, the culture ID comes from the
                        ' scanned file whose name matches InitilaFileName, ignoring case.
                        If langapplied = False Then
                            If IsNothing(MuiKey) Then MuiKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & RegPath, False)
                            SelectedCulture = CInt(MuiKey.GetValue("SetupLanguage"))
                        Else
                            ReadAvailableLocaleFiles_CApp15()
                            For Each currentLanguage As Language In AvailableLanguages
                                If UCase(currentLanguage.FileName) = UCase(InitilaFileName) Then
                                    SelectedCulture = CInt(currentLanguage.CultureID)
                                    Exit For
                                End If
                            Next
                        End If
                        MuiKey.Close()
                    Catch ex As Exception

                    End Try
                End If
                ' Every failure path above leaves 0, so 1051 serves as the fixed fallback culture
                ' ID.
                If SelectedCulture = 0 Then SelectedCulture = 1051
                ' Rescans now so the version checks below see what is currently on disk.
                ReadAvailableLocaleFiles_CApp15()

                ' test store MUI files are in correct version on HDD
                Dim SKFound, SKUpdateFound, ENFound, ENUpdateFound As Boolean
                SKFound = False : SKUpdateFound = False : ENFound = False : ENUpdateFound = False
                For Each currentLanguage As Language In AvailableLanguages
                    If UCase(currentLanguage.Culture) = UCase("sk-sk") Then
                        SKFound = True
                        If Pelbenix.Library.UpdateAvailable(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ".0", currentLanguage.FileVersion) = True Then SKUpdateFound = True
                        Exit For
                    End If
                Next
                ' The Slovak file is rewritten when it is absent or flagged by the version check.
                ' The English block below applies the same rule to culture "en".
                If SKFound = False Or SKUpdateFound = True Then Create_CApp15_MUIFile_SK()
                For Each currentLanguage As Language In AvailableLanguages
                    If UCase(currentLanguage.Culture) = UCase("en") Then
                        ENFound = True
                        If Pelbenix.Library.UpdateAvailable(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ".0", currentLanguage.FileVersion) = True Then ENUpdateFound = True
                        Exit For
                    End If
                Next
                If ENFound = False Or ENUpdateFound = True Then Create_CApp15_MUIFile_EN()
                ' A third scan is needed so the selection below includes any file that was just
                ' regenerated.
                ReadAvailableLocaleFiles_CApp15()

                Dim foundInitialLanguage As Boolean = False
                ' The numeric culture picks the file only when mCheckInstalledLanguage is True,
                ' and the first file with an equal CultureID wins.
                If mCheckInstalledLanguage = True Then
                    If SelectedCulture <> 0 Then
                        For Each currentLanguage As Language In AvailableLanguages
                            If currentLanguage.CultureID = SelectedCulture Then
                                InitilaFileName = currentLanguage.FileName
                                foundInitialLanguage = True
                                mSelectedLanguage = currentLanguage
                                Try
                                    Dim xpathLang As System.Xml.XmlNode = SettingsDocument.SelectSingleNode("/imid/" & mAppName.Replace(" ", "") & "/LanguageApplied")
                                    ' Writes "1", which CBool reads back as True at the next
                                    ' start. Later runs therefore select by file name instead of
                                    ' the setup language. Save errors are ignored.
                                    If xpathLang IsNot Nothing Then xpathLang.InnerText = CStr(1)
                                    SettingsDocument.Save(SettingsFilePath)
                                Catch ex As Exception
                                End Try
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' Fallback when no culture matched: use InitilaFileName, or "sk-sk.lang" if it is
                ' empty. If no scanned file has that name either, mSelectedLanguage keeps its
                ' previous value.
                If foundInitialLanguage = False Then
                    If InitilaFileName.Length = 0 Then InitilaFileName = "sk-sk.lang"
                    For Each currentLanguage As Language In AvailableLanguages
                        If UCase(InitilaFileName) = UCase(currentLanguage.FileName) Then
                            mSelectedLanguage = currentLanguage
                            foundInitialLanguage = True
                            Exit For
                        End If
                    Next
                End If
            End If
            ' The return value is ignored here, so a failed load shows up only as mOk being False.
            ReadLocaleFile_CApp15(InitilaFileName)
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("MUI.vb", "ReadCApp15LanguageFile", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Clearing the list first makes each call replace the previous scan rather than append to it.
    ''' A missing mui\CAPP14 folder makes GetFiles throw, which returns -1 and leaves the list
    ''' empty.
    ''' </summary>
    Public Function ReadAvailableLocaleFiles_CApp14() As Long
        Try
            AvailableLanguages.Clear()
            Dim xdoc As New Xml.XmlDocument
            Dim CurrentDirectory As New DirectoryInfo(ThisApplicationPath & "\mui\CAPP14\")
            LanguageDocuments = CurrentDirectory.GetFiles("*.lang")

            For Each currentFile In LanguageDocuments
                Try
                    ' One XmlDocument is reused for every file; each Load replaces its previous
                    ' content.
                    xdoc.Load(currentFile.FullName)
                    Dim CurrentLanguage As New Language

                    ' If the version, either description or the culture node is missing,
                    ' SelectSingleNode gives Nothing and InnerText throws. The file is then
                    ' silently left out of the list.
                    Try
                        CurrentLanguage.FileVersion = xdoc.SelectSingleNode("capp14pmui/version").InnerText
                        CurrentLanguage.DescriptionEN = xdoc.SelectSingleNode("capp14pmui/language/description_en").InnerText
                        CurrentLanguage.DescriptionUI = xdoc.SelectSingleNode("capp14pmui/language/description_ui").InnerText
                        CurrentLanguage.Culture = xdoc.SelectSingleNode("capp14pmui/language/culture").InnerText
                        ' The id node is optional: when it is missing or not numeric, CultureID
                        ' keeps its default and the file is still listed.
                        Try
                            CurrentLanguage.CultureID = CLng(xdoc.SelectSingleNode("capp14pmui/language/id").InnerText)
                        Catch ex As Exception
                        End Try
                        CurrentLanguage.FilePath = currentFile.FullName
                        CurrentLanguage.FileName = currentFile.Name

                        AvailableLanguages.Add(CurrentLanguage)
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                    ' Malformed XML fails in Load and lands here. The error is printed and the
                    ' loop continues with the next file.
                    Debug.Print("========  MUI.ERROR   " & ex.Message)
                End Try
            Next

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("MUI.vb", "ReadAvailableLocaleFiles_CApp14", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Same scan as the CAPP14 variant, but it reads mui\CAPP15 and expects the capp15pmui root
    ''' element. ReadCApp15LanguageFile calls it up to three times.
    ''' </summary>
    Public Function ReadAvailableLocaleFiles_CApp15() As Long
        Try
            AvailableLanguages.Clear()
            Dim xdoc As New Xml.XmlDocument
            Dim CurrentDirectory As New DirectoryInfo(ThisApplicationPath + "\mui\CAPP15\")
            LanguageDocuments = CurrentDirectory.GetFiles("*.lang")

            For Each currentFile In LanguageDocuments
                Try
                    xdoc.Load(currentFile.FullName)
                    Dim CurrentLanguage As New Language

                    Try
                        CurrentLanguage.FileVersion = xdoc.SelectSingleNode("capp15pmui/version").InnerText
                        CurrentLanguage.DescriptionEN = xdoc.SelectSingleNode("capp15pmui/language/description_en").InnerText
                        CurrentLanguage.DescriptionUI = xdoc.SelectSingleNode("capp15pmui/language/description_ui").InnerText
                        CurrentLanguage.Culture = xdoc.SelectSingleNode("capp15pmui/language/culture").InnerText
                        Try
                            CurrentLanguage.CultureID = CLng(xdoc.SelectSingleNode("capp15pmui/language/id").InnerText)
                        Catch ex As Exception
                        End Try
                        CurrentLanguage.FilePath = currentFile.FullName
                        CurrentLanguage.FileName = currentFile.Name

                        AvailableLanguages.Add(CurrentLanguage)
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                    Debug.Print("========  MUI.ERROR   " & ex.Message)
                End Try
            Next

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("MUI.vb", "ReadAvailableLocaleFiles_CApp15", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Scans the mui folder itself with the swdtspmui root. Unlike the public variants, it also
    ''' logs each unreadable file before moving on.
    ''' </summary>
    Private Function ReadAvailableLocaleFiles() As Long
        Try
            AvailableLanguages.Clear()
            Dim xdoc As New Xml.XmlDocument
            Dim CurrentDirectory As New DirectoryInfo(ThisApplicationPath + "\mui\")
            LanguageDocuments = CurrentDirectory.GetFiles("*.lang")

            For Each currentFile In LanguageDocuments
                Try
                    xdoc.Load(currentFile.FullName)
                    Dim CurrentLanguage As New Language

                    Try
                        CurrentLanguage.FileVersion = xdoc.SelectSingleNode("swdtspmui/version").InnerText
                        CurrentLanguage.DescriptionEN = xdoc.SelectSingleNode("swdtspmui/language/description_en").InnerText
                        CurrentLanguage.DescriptionUI = xdoc.SelectSingleNode("swdtspmui/language/description_ui").InnerText
                        CurrentLanguage.Culture = xdoc.SelectSingleNode("swdtspmui/language/culture").InnerText
                        Try
                            CurrentLanguage.CultureID = CLng(xdoc.SelectSingleNode("swdtspmui/language/id").InnerText)
                        Catch ex As Exception
                        End Try
                        CurrentLanguage.FilePath = currentFile.FullName
                        CurrentLanguage.FileName = currentFile.Name

                        AvailableLanguages.Add(CurrentLanguage)
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                    Debug.Print("========  MUI.ERROR   " & ex.Message)
                    iLog.SaveErrLog("cMUI.vb", "ReadAvailableLocaleFiles", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
                End Try
            Next

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cMUI.vb", "ReadAvailableLocaleFiles", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' LanguageDocument is replaced before Load. If loading fails it stays an empty document, and
    ''' every lookup then returns the numeric ID as text.
    ''' </summary>
    Public Function ReadLocaleFile_CApp15(ByVal FileName As String) As Long
        Try
            LanguageDocument = New System.Xml.XmlDocument
            LanguageDocument.Load(ThisApplicationPath & "\mui\CAPP15\" & FileName)
            mOk = True

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("MUI.vb", "ReadLocaleFile_CApp15", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Same as the CAPP15 loader but reads from mui\CAPP14; it raises no refresh event.
    ''' </summary>
    Public Function ReadLocaleFile_CApp14(ByVal FileName As String) As Long
        Try
            LanguageDocument = New System.Xml.XmlDocument
            LanguageDocument.Load(ThisApplicationPath & "\mui\CAPP14\" & FileName)
            mOk = True

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("MUI.vb", "ReadLocaleFile_CApp14", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Reads from the mui folder and raises LocaleFileRefreshed only after a successful load.
    ''' Failures set mOk to False but are not logged.
    ''' </summary>
    Public Function ReadLocaleFile(ByVal FileName As String) As Long
        Try
            LanguageDocument = New System.Xml.XmlDocument
            LanguageDocument.Load(ThisApplicationPath & "\mui\" & FileName)
            mOk = True
            ReadLocaleFile = 0
            RaiseEvent LocaleFileRefreshed()
        Catch ex As Exception
            mOk = False
            Return -1
        End Try
    End Function

#End Region

#Region "     Read Text and Tooltip strings Functions     "

    ''' <summary>
    ''' Takes the first &lt;text&gt; element anywhere in LanguageDocument whose id attribute equals
    ''' TextID. If mSkipMUItexts is set, the ID itself is returned. If mAllMUItexts is set, the ID
    ''' is prefixed except for ID 100, so ID 12 holding "Save" becomes "[12] Save". An entry that is
    ''' missing or fails to load yields the ID, for example "4711". An escaped error yields "-1".
    ''' </summary>
    Public Function LocalizedText(ByVal TextID As Long) As String
        Try
            Dim ConstructedText As String = ""
            If mSkipMUItexts = True Then
                ConstructedText = TextID.ToString
            Else
                Try
                    ' TextID is a Long, so the quoted XPath literal holds only digits and an
                    ' optional minus sign. The same query runs again to fetch the text.
                    If Not IsNothing(LanguageDocument.SelectNodes("//text[@id='" & TextID.ToString & "']").Item(0)) Then
                        If mAllMUItexts = True And TextID <> 100 Then
                            ConstructedText = "[" & TextID.ToString & "] " & LanguageDocument.SelectNodes("//text[@id='" & TextID.ToString & "']").Item(0).InnerText
                        Else
                            ConstructedText = LanguageDocument.SelectNodes("//text[@id='" & TextID.ToString & "']").Item(0).InnerText
                        End If
                    Else
                        ConstructedText = TextID.ToString
                    End If
                Catch ex As Exception
                    ConstructedText = TextID.ToString
                End Try

            End If
            Return ConstructedText
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("MUI.vb", "LocalizedText", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return CStr(-1)
        End Try
    End Function

    ''' <summary>
    ''' Queries the same &lt;text&gt; elements as LocalizedText, so tooltips and texts share one ID
    ''' space and the same ID gives the same result. The skip, prefix and fallback rules are
    ''' identical too.
    ''' </summary>
    Public Function LocalizedTooltip(ByVal TooltipID As Long) As String
        Try
            Dim ConstructedText As String = ""
            If mSkipMUItexts = True Then
                ConstructedText = TooltipID.ToString
            Else
                Try
                    If Not IsNothing(LanguageDocument.SelectNodes("//text[@id='" & TooltipID.ToString & "']").Item(0)) Then
                        If mAllMUItexts = True And TooltipID <> 100 Then
                            ConstructedText = "[" & TooltipID.ToString & "] " & LanguageDocument.SelectNodes("//text[@id='" & TooltipID.ToString & "']").Item(0).InnerText
                        Else
                            ConstructedText = LanguageDocument.SelectNodes("//text[@id='" & TooltipID.ToString & "']").Item(0).InnerText
                        End If
                    Else
                        ConstructedText = TooltipID.ToString
                    End If
                Catch ex As Exception
                    ConstructedText = TooltipID.ToString
                End Try
            End If
            Return ConstructedText
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("MUI.vb", "LocalizedTooltip", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return CStr(-1)
        End Try
    End Function

#End Region

#End Region

End Class
