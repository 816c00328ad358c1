' Chooses and loads the application's user-interface language file and keeps a small XML settings
' file that records whether a language has been applied. Initialize makes sure the settings folder
' and file exist and loads the file into SettingsDocument. It then calls a loader picked by
' CustomLanguageId and raises LocaleFileRefreshed. Each loader keeps current sk-sk and en files in
' its mui folder, gets a culture id from the settings file or the registry, matches it to a
' scanned language file, records the match and reads that file. Errors reaching a method's outer
' handler are logged, clear OK and return -1; many inner steps swallow errors silently.
Imports System.Xml
Imports System.IO
Imports Pelbenix.Library.Library
Imports System.Windows.Forms

Partial Public Class Texts
#Region " Variables "
    Private mId As Long
#End Region
#Region " Properties "
    ''' <summary>
    ''' Picks the loader Initialize runs: 0 selects the default mui folder, and 14 and 15 select
    ''' their own loaders. Any other value loads no language file, though LocaleFileRefreshed is
    ''' still raised. Set it before Initialize runs.
    ''' </summary>
    Public Property CustomLanguageId As Integer
        Get
            Return mCustomLanguageId
        End Get
        Set(ByVal value As Integer)
            mCustomLanguageId = value
        End Set
    End Property

    Public Property AllMUItexts As Boolean
        Get
            Return mAllMUItexts
        End Get
        Set(ByVal value As Boolean)
            mAllMUItexts = value
        End Set
    End Property
    Public Property SkipMUItexts As Boolean
        Get
            Return mSkipMUItexts
        End Get
        Set(ByVal value As Boolean)
            mSkipMUItexts = value
        End Set
    End Property
    ''' <summary>
    ''' When True, the loaders select the language whose CultureID equals the culture id found in
    ''' settings or the registry. When False, they select by InitilaFileName alone.
    ''' </summary>
    Public Property CheckInstalledLanguage As Boolean
        Get
            Return mCheckInstalledLanguage
        End Get
        Set(ByVal value As Boolean)
            mCheckInstalledLanguage = value
        End Set
    End Property
    ''' <summary>
    ''' Set by the loaders to the Language matched by culture id or by file name. It stays unchanged
    ''' if neither matches.
    ''' </summary>
    Public Property SelectedLanguage As Language
        Get
            Return mSelectedLanguage
        End Get
        Set(ByVal value As Language)
            mSelectedLanguage = value
        End Set
    End Property
    Public ReadOnly Property AvailableLanguages As Languages
        Get
            Return mAvailableLanguages
        End Get
    End Property
    Public Property Id As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property
    ''' <summary>
    ''' Cleared by every failure logged in this file; no code here sets it back to True.
    ''' </summary>
    Public Property OK As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property
    Public ReadOnly Property Version As String
        Get
            Return mVersion
        End Get
    End Property

#End Region
#Region " Events "
    ''' <summary>
    ''' Raised at the end of Initialize after the chosen loader returns, whether or not that loader
    ''' succeeded, because its return value is not checked.
    ''' </summary>
    Public Event LocaleFileRefreshed As LocaleFileRefreshedEventHandler
#End Region
#Region " Declaration "
    Private LanguageDocument As XmlDocument
    Private LanguageDocuments() As IO.FileInfo
    ''' <summary>
    ''' Loaded by Initialize from SettingsFilePath. The loaders read LanguageApplied from it and
    ''' write 1 back once a language is matched by culture id.
    ''' </summary>
    Private SettingsDocument As XmlDocument
    Private SettingsDocumentWriter As XmlTextWriter
#End Region
#Region " Constructor Region "
    ''' <summary>
    ''' Writes a fresh settings file: root imid, then a child named after mAppName with spaces
    ''' removed, holding empty ActivationCode, SerialNumber and LanguageApplied elements. The
    ''' loaders find LanguageApplied by that same path, so "My App" must give
    ''' "/imid/MyApp/LanguageApplied" in both places. Returns 0, or -1 after logging, clearing OK
    ''' and closing the writer.
    ''' </summary>
    Private Function CreateXmlFile() As Long
        Try
            SettingsDocumentWriter = New Xml.XmlTextWriter(SettingsFilePath, System.Text.Encoding.UTF8)
            SettingsDocumentWriter.IndentChar = vbTab
            SettingsDocumentWriter.Indentation = 4
            SettingsDocumentWriter.Formatting = Xml.Formatting.Indented
            SettingsDocumentWriter.WriteStartDocument(True)
            SettingsDocumentWriter.WriteStartElement("imid")
            SettingsDocumentWriter.WriteStartElement(mAppName.Replace(" ", ""))
            SettingsDocumentWriter.WriteElementString("ActivationCode", "")
            SettingsDocumentWriter.WriteElementString("SerialNumber", "")
            SettingsDocumentWriter.WriteElementString("LanguageApplied", "")
            SettingsDocumentWriter.WriteEndElement()
            SettingsDocumentWriter.WriteEndElement()
            SettingsDocumentWriter.WriteEndDocument()
            SettingsDocumentWriter.Flush()
            ' Closing releases the file so Initialize can load it immediately afterwards.
            SettingsDocumentWriter.Close()
            Return 0
        Catch ex As Exception
            Dim unex As Exception = ex
            mOk = False
            iLog.SaveErrLog("cMui.vb", "CreateXmlFile", My.Computer.Name, My.User.Name, "0", "0", _
                                        ex.Source, ex.Message)
            Try
                If Not SettingsDocumentWriter Is Nothing Then SettingsDocumentWriter.Close()
            Catch
            End Try
            unex = Nothing
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Must run before any loader, because it sets SettingsFilePath, IsXML, IsReg and
    ''' SettingsDocument, which the loaders depend on. It returns 0 even when the loader fails,
    ''' because it ignores the loader's result.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            If Not System.IO.Directory.Exists(CommonSettingsPath & "\Quavabex\" & mAppName & "\" & "Config") Then
                System.IO.Directory.CreateDirectory(CommonSettingsPath & "\Quavabex\" & mAppName & "\" & "Config")

            End If
            Try
                SettingsDocument = New Xml.XmlDocument
                SettingsFilePath = CommonSettingsPath & "\Quavabex\" & mAppName & "\" & "Config" & "\" & mAppName & ".xml"
                ' A missing file sets IsReg, so the loaders take LanguageApplied from the registry
                ' this time. Once the file exists, later runs read it through IsXML instead.
                If Not IO.File.Exists(SettingsFilePath) Then
                    IsXML = False
                    IsReg = True
                    CreateXmlFile()
                Else
                    IsXML = True
                    IsReg = False
                End If
            Catch ex As Exception
            End Try
            Try
                ' Errors are swallowed, so a missing or unreadable file leaves the document empty
                ' and later XPath lookups find no node.
                SettingsDocument.Load(SettingsFilePath)
            Catch ex As Exception

            End Try


            If mCustomLanguageId = 0 Then

                ReadDefaultAppLanguageFile()

            Else
                ' Ids other than 14 and 15 fall through without loading any language file.
                Select Case mCustomLanguageId
                    Case 14
                        ReadCApp14LanguageFile()
                    Case 15
                        ReadCApp15LanguageFile()
                End Select
            End If

            RaiseEvent LocaleFileRefreshed()
            Return 0
        Catch ex As Exception
            Dim unex As Exception = ex
            mOk = False
            iLog.SaveErrLog("cMUI.vb.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", _
                                        ex.Source, ex.Message)
            unex = Nothing
            Return -1

        Finally

        End Try
    End Function

#End Region
#Region " Functions Region "

    ''' <summary>
    ''' Makes the mui folder under ThisApplicationPath hold up-to-date sk-sk and en files, chooses a
    ''' language and reads it with ReadLocaleFile. The choice is stored in mSelectedLanguage and
    ''' InitilaFileName. Returns 0, or -1 after logging if an error escapes the inner handlers.
    ''' </summary>
    Public Function ReadDefaultAppLanguageFile() As Long
        Try


            ' On a fresh folder only the sk-sk file is generated, and the current InitilaFileName
            ' is read with no version checks or language matching.
            If Not System.IO.Directory.Exists(ThisApplicationPath & "\mui") Then
                System.IO.Directory.CreateDirectory(ThisApplicationPath & "\mui")
                CreateDefaultMUIFile_SK()

            Else
                ' Starts at 0 so that a failed lookup below leaves the fallback id to take over.
                Dim ApplicationId As Integer = "0"

                Dim regPath As String = "PELBENIX\" & mAppName
                Dim ps50_SK_file_exists As Boolean
                Dim ps50_SK_is_newer As Boolean
                Dim ps50_EN_file_exists As Boolean
                Dim ps50_EN_is_newer As Boolean
                ' With an empty mAppName, the settings path and registry key have no application
                ' name, so the lookup is skipped and the fallback id applies.
                If mAppName.Length > 0 Then
                    Dim LanguageAppliedReg As Boolean = False
                    Dim regkey As Microsoft.Win32.RegistryKey

                    Try
                        If IsXML = True Then
                            Try
                                ' Text that does not convert to Boolean raises an error that this
                                ' Catch swallows, leaving the flag False. The "1" written further
                                ' down converts to True.
                                Dim node As XmlNode = SettingsDocument.SelectSingleNode("/imid/" & mAppName.Replace(" ", "") & "/LanguageApplied")
                                If Not node Is Nothing Then

                                    LanguageAppliedReg = node.InnerText
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                        ' IsReg is True only right after Initialize created the settings file, so
                        ' on that run the registry value decides LanguageApplied.
                        If IsReg = True Then
                            ' The key is opened read-only; any failure here or in reading
                            ' the value is caught below and leaves ApplicationId at 0.
                            regkey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & regPath, False)
                            LanguageAppliedReg = regkey.GetValue("LanguageApplied")
                        End If


                        ' Until a language has been applied, the culture id comes from the
                        ' registry value SetupLanguage. Afterwards it comes from the file named by
                        ' InitilaFileName, so a file chosen earlier keeps its language. regkey is
                        ' opened here if the XML branch left it unopened.
                        If LanguageAppliedReg = False Then
                            If IsNothing(regkey) Then regkey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & regPath, False)
                            ApplicationId = regkey.GetValue("SetupLanguage")
                        Else
                            ReadAvailableLocaleFiles()
                            For Each _lang As Language In AvailableLanguages
                                If UCase(_lang.FileName) = UCase(InitilaFileName) Then
                                    ApplicationId = _lang.CultureID
                                    Exit For
                                End If
                            Next

                        End If
                        ' Any error above, such as a missing key leaving regkey Nothing, jumps to
                        ' the empty Catch and leaves ApplicationId as it was.
                        If Not IsNothing(regkey) Then regkey.Close()
                    Catch ex As Exception

                    End Try


                End If

                ' Fallback id used when no lookup produced a nonzero one.
                If ApplicationId = 0 Then ApplicationId = 1051


                ' Rescans the folder so the version checks see the files now on disk.
                ReadAvailableLocaleFiles()
                For Each _lang As Language In AvailableLanguages
                    If UCase(_lang.Culture) = UCase("sk-sk") Then
                        ps50_SK_file_exists = True
                        If UpdateAvailable(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & "0", _lang.FileVersion) Then
                            ps50_SK_is_newer = True
                        End If
                        Exit For
                    End If
                Next
                ' A missing sk-sk file, or a True result above, triggers regeneration.
                If Not ps50_SK_file_exists Or ps50_SK_is_newer Then
                    CreateDefaultMUIFile_SK()
                End If

                ' Uses the list scanned before any sk-sk regeneration, which changed only the
                ' sk-sk entry.
                For Each _lang As Language In AvailableLanguages
                    If UCase(_lang.Culture) = UCase("en") Then
                        ps50_EN_file_exists = True
                        If UpdateAvailable(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & "0", _lang.FileVersion) Then
                            ps50_EN_is_newer = True
                        End If
                        Exit For
                    End If
                Next
                If Not ps50_EN_file_exists Or ps50_EN_is_newer Then
                    CreateDefaultMUIFile_EN()
                End If


                ' Rescans so that regenerated files and their new versions appear in
                ' AvailableLanguages before matching.
                ReadAvailableLocaleFiles()


                Dim languageFound As Boolean = False

                If mCheckInstalledLanguage Then
                    ' The fallback above keeps ApplicationId nonzero, so this guard always passes.
                    If Not ApplicationId = 0 Then
                        For Each _language As Language In AvailableLanguages
                            If _language.CultureID = ApplicationId Then
                                InitilaFileName = _language.FileName
                                languageFound = True
                                mSelectedLanguage = _language
                                Try

                                    ' Setting LanguageApplied to 1 makes the next run take the id
                                    ' from the file name instead of SetupLanguage. Errors while
                                    ' saving are swallowed.
                                    Dim node As XmlNode = SettingsDocument.SelectSingleNode("/imid/" & mAppName.Replace(" ", "") & "/LanguageApplied")
                                    If Not node Is Nothing Then

                                        node.InnerText = 1
                                    End If
                                    SettingsDocument.Save(SettingsFilePath)
                                Catch ex As Exception

                                End Try

                                Exit For
                            End If
                        Next
                    End If
                End If


                ' Without a culture-id match, the current InitilaFileName is kept, defaulting to
                ' sk-sk.lang when empty. mSelectedLanguage is set only if a scanned file has that
                ' name.
                If Not languageFound Then


                    If InitilaFileName.Length = 0 Then
                        InitilaFileName = "sk-sk.lang"
                    End If
                    For Each _language As Language In AvailableLanguages
                        If UCase(InitilaFileName) = UCase(_language.FileName) Then
                            mSelectedLanguage = _language
                            languageFound = True
                            Exit For
                        End If
                    Next

                End If

            End If
            ' Reads the chosen file even when no scanned language matched it.
            ReadLocaleFile(InitilaFileName)
            Return 0
        Catch ex As Exception
            Dim unex As Exception = ex
            mOk = False
            iLog.SaveErrLog("MUI.vb", "ReadDefaultAppLanguageFile", My.Computer.Name, My.User.Name, "0", "0", _
                                        ex.Source, ex.Message)
            unex = Nothing
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Follows the same steps as ReadDefaultAppLanguageFile, but on the mui\CAPP14 folder with the
    ''' CApp14 scan, generators and reader. On a fresh folder only the sk-sk file is generated. It
    ''' shares InitilaFileName, mSelectedLanguage and the LanguageApplied node with the default
    ''' loader.
    ''' </summary>
    Public Function ReadCApp14LanguageFile() As Long
        Try


            If Not System.IO.Directory.Exists(ThisApplicationPath & "\mui" & "\" & "CAPP14") Then
                System.IO.Directory.CreateDirectory(ThisApplicationPath & "\mui" & "\" & "CAPP14")

                Create_CApp14_MUIFile_SK()

            Else
                Dim ApplicationId As Integer = "0"

                Dim regPath As String = "PELBENIX\" & mAppName

                Dim ps50_SK_file_exists As Boolean

                Dim ps50_SK_is_newer As Boolean

                Dim ps50_EN_file_exists As Boolean

                Dim ps50_EN_is_newer As Boolean

                If mAppName.Length > 0 Then
                    Dim LanguageAppliedReg As Boolean = False
                    Dim regkey As Microsoft.Win32.RegistryKey

                    Try

                        If IsXML = True Then
                            Try
                                Dim node As XmlNode = SettingsDocument.SelectSingleNode("/imid/" & mAppName.Replace(" ", "") & "/LanguageApplied")
                                If Not node Is Nothing Then

                                    LanguageAppliedReg = node.InnerText
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                        If IsReg = True Then
                            regkey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & regPath, False)
                            LanguageAppliedReg = regkey.GetValue("LanguageApplied")
                        End If


                        ' Same rule as the default loader: SetupLanguage before a language is
                        ' applied, and the culture of InitilaFileName's file afterwards.
                        If LanguageAppliedReg = False Then
                            If IsNothing(regkey) Then regkey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & regPath, False)
                            ApplicationId = regkey.GetValue("SetupLanguage")
                        Else
                            ReadAvailableLocaleFiles_CApp14()
                            For Each _lang As Language In AvailableLanguages
                                If UCase(_lang.FileName) = UCase(InitilaFileName) Then
                                    ApplicationId = _lang.CultureID
                                    Exit For
                                End If
                            Next

                        End If
                        If Not IsNothing(regkey) Then regkey.Close()
                    Catch ex As Exception

                    End Try


                End If


                ' Fallback id used when no lookup produced a nonzero one.
                If ApplicationId = 0 Then ApplicationId = 1051


                ' Scans the CAPP14 folder, so the checks below see its files and not the default
                ' mui folder's.
                ReadAvailableLocaleFiles_CApp14()
                For Each _lang As Language In AvailableLanguages
                    If UCase(_lang.Culture) = UCase("sk-sk") Then
                        ps50_SK_file_exists = True
                        If UpdateAvailable(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & "0", _lang.FileVersion) Then
                            ps50_SK_is_newer = True
                        End If
                        Exit For
                    End If
                Next

                If Not ps50_SK_file_exists Or ps50_SK_is_newer Then
                    Create_CApp14_MUIFile_SK()
                End If

                For Each _lang As Language In AvailableLanguages
                    If UCase(_lang.Culture) = UCase("en") Then
                        ps50_EN_file_exists = True
                        If UpdateAvailable(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & "0", _lang.FileVersion) Then
                            ps50_EN_is_newer = True
                        End If
                        Exit For
                    End If
                Next

                If Not ps50_EN_file_exists Or ps50_EN_is_newer Then
                    Create_CApp14_MUIFile_EN()
                End If


                ' Rescans so that regenerated CAPP14 files are listed before matching.
                ReadAvailableLocaleFiles_CApp14()


                Dim languageFound As Boolean = False

                If mCheckInstalledLanguage Then
                    If Not ApplicationId = 0 Then
                        For Each _language As Language In AvailableLanguages
                            If _language.CultureID = ApplicationId Then
                                InitilaFileName = _language.FileName
                                languageFound = True
                                mSelectedLanguage = _language
                                Try

                                    Dim node As XmlNode = SettingsDocument.SelectSingleNode("/imid/" & mAppName.Replace(" ", "") & "/LanguageApplied")
                                    If Not node Is Nothing Then

                                        ' Marks a language as applied, so later runs match by file
                                        ' name.
                                        node.InnerText = 1
                                    End If
                                    SettingsDocument.Save(SettingsFilePath)
                                Catch ex As Exception

                                End Try

                                Exit For
                            End If
                        Next
                    End If
                End If

                ' Falls back to InitilaFileName, or sk-sk.lang when it is empty, as in the default
                ' loader.
                If Not languageFound Then

                    If InitilaFileName.Length = 0 Then
                        InitilaFileName = "sk-sk.lang"
                    End If
                    For Each _language As Language In AvailableLanguages
                        If UCase(InitilaFileName) = UCase(_language.FileName) Then
                            mSelectedLanguage = _language
                            languageFound = True
                            Exit For
                        End If
                    Next

                End If


            End If
            ' Reads the chosen file from the CAPP14 folder even when no scanned language matched
            ' it.
            ReadLocaleFile_CApp14(InitilaFileName)
            Return 0
        Catch ex As Exception
            Dim unex As Exception = ex
            mOk = False
            iLog.SaveErrLog("MUI.vb", "ReadCApp14LanguageFile", My.Computer.Name, My.User.Name, "0", "0", _
                                        ex.Source, ex.Message)
            unex = Nothing
            Return -1
        Finally
        End Try
    End Function
#End Region


End Class
