Imports System.Xml
Imports System.Text
Imports System.IO

''' <summary>
''' Holds the application settings as plain fields. New fills them from the settings XML file, Save
''' writes all persisted fields back as one Application element, and Update lets the user edit them
''' in frmSettings before saving. Element names in Save and the SelectSingleNode paths in New must
''' match exactly, because a mismatch silently leaves the initializer default on the next load.
''' </summary>
Public Class cSettings
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Declared Long but loaded from element text by implicit conversion, so non-numeric text fails
    ''' and the default 4 stays.
    ''' </summary>
    Private mDefaultFont As Long = 4
    Private mIpPrefix As String = "192.168.000."
    Private mLanguage As String = "English"
    Private mPriceDecimalPoints As Integer = 2
    Private mWeightDecimalPoint As Integer = 3
    ''' <summary>
    ''' This field initializer runs before the body of New, which creates the Config folder that
    ''' this path points into; Save cannot create the file without that folder.
    ''' </summary>
    Private mFilePath As String = [mMain].ThisApplicationPath & "\Config" & "\settings.xml"
    Private mSettingsDocument As XmlDocument
    ''' <summary>
    ''' A new writer is created on every Save, and the field only holds the latest one.
    ''' </summary>
    Private mSettingsDocumentWriter As XmlTextWriter
    Private mMUI As cMUI = New cMUI
    ''' <summary>
    ''' Read at load, but Save always writes 0 for it, so a True value read from the file lasts only
    ''' until the next Save.
    ''' </summary>
    Private mCreateDefaultLanguageFile As Boolean = False
    ''' <summary>
    ''' This and the other Boolean settings are stored as CLng of the value, so True is written as
    ''' -1 and False as 0; both convert back to Boolean on load.
    ''' </summary>
    Private mUseGlobalOrderNumber As Boolean = True
    Private mUseGlobalBatchNumber As Boolean = True
    ''' <summary>
    ''' The last order and batch numbers are kept as strings and written verbatim, so leading zeros
    ''' or letters survive a save and load.
    ''' </summary>
    Private mLastGlobalOrderNumber As String = ""
    Private mLastGlobalBatchNumber As String = ""
    Private mRememberLastOrderNumber As Boolean = True
    Private mRememberLastBatchNumber As Boolean = True
    Private mAutoStartTicketeReading As Boolean = False
    Private mWorkingMode As cApplication.WorkingModes = cApplication.WorkingModes.Agenda
    Private mAppStartMode As cApplication.StartModes = cApplication.StartModes.Window
    ''' <summary>
    ''' No property exposes this field. It is only loaded and written back. When no settings file
    ''' exists it keeps the Date default, Date.MinValue, and Save writes that value's short date.
    ''' </summary>
    Private mLastDate As Date
    Private mCommonText As String = ""
    Private mExpandShopTree As Boolean = False 'default : False
    Private mAutoRestartTime As Integer = 1000  'default : 1000 ms
    Private mApplyAutoRestart As Boolean = True 'default : True
    ''' <summary>
    ''' The three DefaultExport values are read-only and never written to the file. Only ExportPath,
    ''' ExportUser, ExportPassword and the file name are persisted, and nothing in this class copies
    ''' a default into them.
    ''' </summary>
    Private mDefaultExportPath As String = "ftp://192.168.0.254/scale/update"
    Private mDefaultExportFileName As String = ""
    Private mExportPath As String = ""
    Private mDefaultExportUser As String = "exportuser"
    Private mDefaultExportPassword As String = "<password>"
    Private mExportUser As String = ""
    Private mExportPassword As String = ""
    Private mDeletePluWithFamily As Boolean = False

    ''' <summary>
    ''' Holds the settings form only while Update runs; it is disposed in Update's Finally block.
    ''' </summary>
    Private Formular As frmSettings

    Public Property DeletePluWithFamily() As Boolean
        Get
            Return mDeletePluWithFamily
        End Get
        Set(ByVal value As Boolean)
            mDeletePluWithFamily = value
        End Set
    End Property

    Public Property ExportPath() As String
        Get
            Return mExportPath
        End Get
        Set(ByVal value As String)
            mExportPath = value
        End Set
    End Property

    Public Property ExportUser() As String
        Get
            Return mExportUser
        End Get
        Set(ByVal value As String)
            mExportUser = value
        End Set
    End Property

    Public Property ExportPassword() As String
        Get
            Return mExportPassword
        End Get
        Set(ByVal value As String)
            mExportPassword = value
        End Set
    End Property

    Public ReadOnly Property DefaultExportUser() As String
        Get
            Return mDefaultExportUser
        End Get
    End Property

    Public ReadOnly Property DefaultExportPassword() As String
        Get
            Return mDefaultExportPassword
        End Get
    End Property

    Public ReadOnly Property DefaultExportPath() As String
        Get
            Return mDefaultExportPath
        End Get
    End Property

    ''' <summary>
    ''' Persisted under the element name ExportFileName, not DefaultExportFileName.
    ''' </summary>
    Public Property DefaultExportFileName() As String
        Get
            Return mDefaultExportFileName
        End Get
        Set(ByVal value As String)
            mDefaultExportFileName = value
        End Set
    End Property

    Public Property ApplyAutoRestart() As Boolean
        Get
            Return mApplyAutoRestart
        End Get
        Set(ByVal value As Boolean)
            mApplyAutoRestart = value
        End Set
    End Property

    Public Property AutoRestartTime() As Integer
        Get
            Return mAutoRestartTime
        End Get
        Set(ByVal value As Integer)
            mAutoRestartTime = value
        End Set
    End Property

    Public Property ExpandShopTree() As Boolean
        Get
            Return mExpandShopTree
        End Get
        Set(ByVal value As Boolean)
            mExpandShopTree = value
        End Set
    End Property

    Public Property CommonText() As String
        Get
            Return mCommonText
        End Get
        Set(ByVal value As String)
            mCommonText = value
        End Set
    End Property

    Public Property RememberLastOrderNumber() As Boolean
        Get
            Return mRememberLastOrderNumber
        End Get
        Set(ByVal Value As Boolean)
            mRememberLastOrderNumber = Value
        End Set
    End Property

    Public Property RememberLastBatchNumber() As Boolean
        Get
            Return mRememberLastBatchNumber
        End Get
        Set(ByVal Value As Boolean)
            mRememberLastBatchNumber = Value
        End Set
    End Property

    Public Property WorkingMode() As cApplication.WorkingModes
        Get
            Return mWorkingMode
        End Get
        Set(ByVal Value As cApplication.WorkingModes)
            mWorkingMode = Value
        End Set
    End Property

    Public Property AppStartMode() As cApplication.StartModes
        Get
            Return mAppStartMode
        End Get
        Set(ByVal Value As cApplication.StartModes)
            mAppStartMode = Value
        End Set
    End Property

    Public Property LastGlobalBatchNumber() As String
        Get
            Return mLastGlobalBatchNumber
        End Get
        Set(ByVal Value As String)
            mLastGlobalBatchNumber = Value
        End Set
    End Property

    Public Property LastGlobalOrderNumber() As String
        Get
            Return mLastGlobalOrderNumber
        End Get
        Set(ByVal Value As String)
            mLastGlobalOrderNumber = Value
        End Set
    End Property

    Public Property AutoStartTicketeReading() As Boolean
        Get
            Return mAutoStartTicketeReading
        End Get
        Set(ByVal Value As Boolean)
            mAutoStartTicketeReading = Value
        End Set
    End Property

    Public Property UseGlobalBatchNumber() As Boolean
        Get
            Return mUseGlobalBatchNumber
        End Get
        Set(ByVal Value As Boolean)
            mUseGlobalBatchNumber = Value
        End Set
    End Property

    Public Property UseGlobalOrderNumber() As Boolean
        Get
            Return mUseGlobalOrderNumber
        End Get
        Set(ByVal Value As Boolean)
            mUseGlobalOrderNumber = Value
        End Set
    End Property


    Public Property MUI() As cMUI
        Get
            Return mMUI
        End Get
        Set(ByVal Value As cMUI)
            mMUI = Value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Return mId
        End Get

        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property

    Public Property CreateDefaultLanguageFile() As Boolean
        Get
            Return mCreateDefaultLanguageFile
        End Get
        Set(ByVal Value As Boolean)
            mCreateDefaultLanguageFile = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get

        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property DefaultFont() As Long
        Get
            Return mDefaultFont
        End Get

        Set(ByVal Value As Long)
            mDefaultFont = Value
        End Set
    End Property
    Public Property IpPrefix() As String
        Get
            Return mIpPrefix
        End Get

        Set(ByVal Value As String)
            mIpPrefix = Value
        End Set
    End Property

    Public Property Language() As String
        Get
            Return mLanguage
        End Get
        Set(ByVal Value As String)
            mLanguage = Value
        End Set
    End Property

    ''' <summary>
    ''' The property is Long but the backing field is Integer, so a value outside the Integer range
    ''' throws OverflowException in the setter. The same holds for WeightDecimalPoint.
    ''' </summary>
    Public Property PriceDecimalPoints() As Long
        Get
            Return mPriceDecimalPoints
        End Get
        Set(ByVal Value As Long)
            mPriceDecimalPoints = Value
        End Set
    End Property

    Public Property WeightDecimalPoint() As Long
        Get
            Return mWeightDecimalPoint
        End Get
        Set(ByVal Value As Long)
            mWeightDecimalPoint = Value
        End Set
    End Property

    ''' <summary>
    ''' Rewrites the whole file on every call. Returns -1 if anything throws. On success it falls
    ''' off the end, so the Long result is its default 0.
    ''' </summary>
    Public Function Save() As Long
        Try

            ' Creates the file or truncates an existing one, so any element not written below is
            ' lost from the file.
            mSettingsDocumentWriter = New XmlTextWriter(mFilePath, System.Text.Encoding.UTF8)
            mSettingsDocumentWriter.IndentChar = ControlChars.Tab
            ' With a tab as IndentChar, an Indentation of 4 means four tab characters per nesting
            ' level.
            mSettingsDocumentWriter.Indentation = 4
            mSettingsDocumentWriter.Formatting = Formatting.Indented
            ' Writes the XML declaration with standalone="yes".
            mSettingsDocumentWriter.WriteStartDocument(True)

            mSettingsDocumentWriter.WriteStartElement("Application")
            mSettingsDocumentWriter.WriteElementString("Version", mVersion)

            mSettingsDocumentWriter.WriteElementString("DefaultFont", mDefaultFont.ToString)
            mSettingsDocumentWriter.WriteElementString("IpPrefix", mIpPrefix)
            mSettingsDocumentWriter.WriteElementString("Language", mLanguage)

            mSettingsDocumentWriter.WriteElementString("PriceDecimalPoints", mPriceDecimalPoints.ToString)
            ' The element name differs from the property name; New reads this same name, so rename
            ' both together.
            mSettingsDocumentWriter.WriteElementString("DefaultWeightDecimalPoint", mWeightDecimalPoint.ToString)
            ' Always 0, whatever mCreateDefaultLanguageFile holds.
            mSettingsDocumentWriter.WriteElementString("CreateDefaultLanguageFile", CStr(0))
            ' CLng(True) is -1, so a True flag appears in the file as -1 rather than 1.
            mSettingsDocumentWriter.WriteElementString("UseGlobalOrderNumber", CLng(mUseGlobalOrderNumber).ToString)
            mSettingsDocumentWriter.WriteElementString("UseGlobalBatchNumber", CLng(mUseGlobalBatchNumber).ToString)
            mSettingsDocumentWriter.WriteElementString("AutoStartTicketeReading", CLng(mAutoStartTicketeReading).ToString)
            mSettingsDocumentWriter.WriteElementString("RememberLastOrderNumber", CLng(mRememberLastOrderNumber).ToString)
            mSettingsDocumentWriter.WriteElementString("RememberLastBatchNumber", CLng(mRememberLastBatchNumber).ToString)
            mSettingsDocumentWriter.WriteElementString("LastGlobalOrderNumber", mLastGlobalOrderNumber)
            mSettingsDocumentWriter.WriteElementString("LastGlobalBatchNumber", mLastGlobalBatchNumber)
            ' The enum is stored as its integer value. New accepts only 1 or 2 and falls back to
            ' Agenda otherwise.
            mSettingsDocumentWriter.WriteElementString("WorkingMode", CInt(mWorkingMode).ToString)
            ' ToShortDateString uses the current culture, and New parses with Date.Parse in the
            ' current culture. If the culture changes between save and load, the text may parse to
            ' another date or fail, and a failure falls back to today's date.
            mSettingsDocumentWriter.WriteElementString("LastDate", mLastDate.ToShortDateString)

            ' Persisted under the plural element name CommonTexts.
            mSettingsDocumentWriter.WriteElementString("CommonTexts", mCommonText)
            mSettingsDocumentWriter.WriteElementString("AppStartMode", CInt(mAppStartMode).ToString)
            mSettingsDocumentWriter.WriteElementString("ExpandShopTree", CLng(mExpandShopTree).ToString)
            ' The two auto restart settings are stored under names prefixed with Scale; New reads
            ' those same names.
            mSettingsDocumentWriter.WriteElementString("ApplyScaleAutoRestart", CLng(mApplyAutoRestart).ToString)
            mSettingsDocumentWriter.WriteElementString("ScaleAutoRestartTime", mAutoRestartTime.ToString)

            mSettingsDocumentWriter.WriteElementString("ExportPath", mExportPath)
            mSettingsDocumentWriter.WriteElementString("ExportFileName", mDefaultExportFileName)
            mSettingsDocumentWriter.WriteElementString("ExportUser", mExportUser)
            mSettingsDocumentWriter.WriteElementString("ExportPassword", mExportPassword)

            mSettingsDocumentWriter.WriteEndElement()
            mSettingsDocumentWriter.WriteEndDocument()
            ' Flush and then Close release the file, so the next Save or load can open it.
            mSettingsDocumentWriter.Flush()
            mSettingsDocumentWriter.Close()

        Catch ex As Exception
            Dim sep As Exception = ex
            With sep
                mOk = False
                Call iLog.SaveErrLog("cSettings.vb", "Save", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            End With
            sep = Nothing
            Return -1
        Finally
        End Try

    End Function


    ''' <summary>
    ''' Shows the settings form modally with this object as its Settings. It saves only if mOk is
    ''' True once the dialog closes, and returns Save's result in that case. Otherwise it falls
    ''' through and returns 0, and -1 on an exception.
    ''' </summary>
    Public Function Update() As Long
        Try
            Formular = New frmSettings
            Formular.Settings = Me
            ' ShowDialog blocks until the form closes, so the mOk check below sees whatever was
            ' set during the dialog.
            Formular.ShowDialog()
            ' Update does not reset mOk before showing the form, so a True left from an earlier
            ' call also causes a save after a later dialog.
            If mOk = True Then
                Return Save()
            Else

            End If
        Catch ex As Exception
            Dim sep As Exception = ex
            With sep
                mOk = False
                Call iLog.SaveErrLog("cSettings.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            End With
            sep = Nothing
            Return -1
        Finally
            ' Runs on every exit path, including the Return inside the Try, so the form is always
            ' disposed once it was created.
            If Formular IsNot Nothing Then Formular.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Creates the Config and Config\ImportProducts folders if missing, then loads each setting
    ''' from the file when the file exists. Without a file, every field keeps its initializer value.
    ''' </summary>
    Public Sub New()
        mSettingsDocument = New XmlDocument
        If Not Directory.Exists([mMain].ThisApplicationPath & "\Config") Then Call Directory.CreateDirectory([mMain].ThisApplicationPath & "\Config")
        If Not Directory.Exists([mMain].ThisApplicationPath & "\Config\ImportProducts") Then Call Directory.CreateDirectory([mMain].ThisApplicationPath & "\Config\ImportProducts")
        If File.Exists(mFilePath) Then
            ' Load is outside the per-key Try blocks, so a file that is not well-formed XML throws
            ' out of New.
            mSettingsDocument.Load(mFilePath)
            ' Each key has its own Try. A missing element makes SelectSingleNode return Nothing,
            ' so InnerText throws; text that will not convert also throws. Either way that one
            ' field keeps its default and loading continues. Only the UseGlobalBatchNumber block
            ' prints the message.
            Try
                mDefaultFont = mSettingsDocument.SelectSingleNode("Application/DefaultFont").InnerText
            Catch ex As Exception
            End Try
            Try
                mIpPrefix = mSettingsDocument.SelectSingleNode("Application/IpPrefix").InnerText
            Catch ex As Exception
            End Try
            Try
                mLanguage = mSettingsDocument.SelectSingleNode("Application/Language").InnerText
            Catch ex As Exception
            End Try
            Try
                ' CLng then narrows into an Integer field, so a value such as 5000000000 raises
                ' OverflowException, is caught, and the default 2 stays.
                mPriceDecimalPoints = CLng(mSettingsDocument.SelectSingleNode("Application/PriceDecimalPoints").InnerText)
            Catch ex As Exception
            End Try
            Try
                mWeightDecimalPoint = CLng(mSettingsDocument.SelectSingleNode("Application/DefaultWeightDecimalPoint").InnerText)
            Catch ex As Exception
            End Try
            Try
                ' Implicit String-to-Boolean conversion accepts "-1" as True, "0" as False, and
                ' also "True" or "False". Text such as "yes" throws and leaves the default.
                mCreateDefaultLanguageFile = mSettingsDocument.SelectSingleNode("Application/CreateDefaultLanguageFile").InnerText
            Catch ex As Exception
            End Try
            Try
                mUseGlobalOrderNumber = mSettingsDocument.SelectSingleNode("Application/UseGlobalOrderNumber").InnerText
            Catch ex As Exception
            End Try
            Try
                mUseGlobalBatchNumber = mSettingsDocument.SelectSingleNode("Application/UseGlobalBatchNumber").InnerText
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
            Try
                mRememberLastOrderNumber = mSettingsDocument.SelectSingleNode("Application/RememberLastOrderNumber").InnerText
            Catch ex As Exception
            End Try
            Try
                mRememberLastBatchNumber = mSettingsDocument.SelectSingleNode("Application/RememberLastBatchNumber").InnerText
            Catch ex As Exception
            End Try
            Try
                mAutoStartTicketeReading = mSettingsDocument.SelectSingleNode("Application/AutoStartTicketeReading").InnerText
            Catch ex As Exception
            End Try
            Try
                mLastGlobalOrderNumber = mSettingsDocument.SelectSingleNode("Application/LastGlobalOrderNumber").InnerText
            Catch ex As Exception
            End Try
            Try
                mLastGlobalBatchNumber = mSettingsDocument.SelectSingleNode("Application/LastGlobalBatchNumber").InnerText
            Catch ex As Exception
            End Try
            Try
                ' The text converts to the enum's integer. For example, "3" is outside 1 to 2 and
                ' becomes Agenda, and "x" throws and also becomes Agenda.
                mWorkingMode = mSettingsDocument.SelectSingleNode("Application/WorkingMode").InnerText
                If mWorkingMode < 1 Or mWorkingMode > 2 Then mWorkingMode = cApplication.WorkingModes.Agenda
            Catch ex As Exception
                mWorkingMode = cApplication.WorkingModes.Agenda
            End Try
            Try
                ' A missing or unparsable date becomes today's date rather than staying at the
                ' Date default.
                mLastDate = Date.Parse(mSettingsDocument.SelectSingleNode("Application/LastDate").InnerText)
            Catch ex As Exception
                mLastDate = Now.Date
            End Try

            Try
                mCommonText = mSettingsDocument.SelectSingleNode("Application/CommonTexts").InnerText
            Catch ex As Exception
            End Try

            Try
                ' Only TrayIcon and Window are kept. Any other stored number, or unreadable text,
                ' resets the mode to Window.
                mAppStartMode = CInt(mSettingsDocument.SelectSingleNode("Application/AppStartMode").InnerText)
                If mAppStartMode = cApplication.StartModes.TrayIcon Or mAppStartMode = cApplication.StartModes.Window Then
                Else
                    mAppStartMode = cApplication.StartModes.Window
                End If
            Catch ex As Exception
                mAppStartMode = cApplication.StartModes.Window
            End Try
            Try
                mExpandShopTree = mSettingsDocument.SelectSingleNode("Application/ExpandShopTree").InnerText
            Catch ex As Exception
            End Try

            Try
                mApplyAutoRestart = mSettingsDocument.SelectSingleNode("Application/ApplyScaleAutoRestart").InnerText
            Catch ex As Exception
            End Try

            Try
                ' Implicit conversion from the element text; non-numeric text throws and the
                ' initial value stays.
                mAutoRestartTime = mSettingsDocument.SelectSingleNode("Application/ScaleAutoRestartTime").InnerText
            Catch ex As Exception
            End Try

            Try
                ' The export values are plain strings, so an empty element loads as an empty
                ' string rather than keeping the default.
                mExportPath = mSettingsDocument.SelectSingleNode("Application/ExportPath").InnerText
            Catch ex As Exception
            End Try
            Try
                mDefaultExportFileName = mSettingsDocument.SelectSingleNode("Application/ExportFileName").InnerText
            Catch ex As Exception
            End Try
            Try
                mExportUser = mSettingsDocument.SelectSingleNode("Application/ExportUser").InnerText
            Catch ex As Exception
            End Try
            Try
                mExportPassword = mSettingsDocument.SelectSingleNode("Application/ExportPassword").InnerText
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
