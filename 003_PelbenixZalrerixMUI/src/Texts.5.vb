' Writes language files as XML under the application's mui folder and holds the language state of
' the Texts class. Create_CApp15_MUIFile_EN writes a fixed table of English UI strings, keyed by
' numeric ids, to CAPP15\en.lang. Create_FormEditor_Tooltips_MUIFile_SK writes a tooltip file
' through the WriteTooltip helper. Both generators return 0 on success; on failure they return -1,
' set mOk to False and log the error. The constructors store the file name, the app name and the
' flags before they call Initialize, so Initialize sees the caller's values.
Imports System.IO

Partial Public Class Texts

    ''' <summary>
    ''' Both file generators set this to False when they fail; neither sets it to True on success.
    ''' </summary>
    Private mOk As Boolean = False
#Region " Properties "
    ''' <summary>
    ''' Fixed version string held by the instance; the generated files do not use it and take their
    ''' version from the running assembly instead.
    ''' </summary>
    Private mVersion As String = "26.33.0.0"
#End Region
#Region " Variables "
    ''' <summary>
    ''' Field initializers run before any constructor body, so both objects already exist by the
    ''' time a constructor calls Initialize.
    ''' </summary>
    Private mAvailableLanguages As New Languages
    Private mSelectedLanguage As New Language
    ''' <summary>
    ''' Defaults to True, but every constructor below overwrites it with its
    ''' DoCheckInstalledLanguage argument before Initialize runs.
    ''' </summary>
    Dim mCheckInstalledLanguage As Boolean = True
    ''' <summary>
    ''' No constructor takes a value for these two flags, so they start as False.
    ''' </summary>
    Dim mSkipMUItexts As Boolean = False
    Dim mAllMUItexts As Boolean = False
    ''' <summary>
    ''' Stays 0 unless the four-argument constructor supplies CustomAppID.
    ''' </summary>
    Dim mCustomLanguageId As Integer = 0
#End Region


    ''' <summary>
    ''' Writes the English text table for CAPP15 to a fixed file and replaces any file that is
    ''' already there. The output has a capp15pmui root that holds a version element, a language
    ''' block and a texts list of id-keyed strings. The method returns 0 when the file is written
    ''' and closed, and -1 after any exception, which it logs rather than rethrows.
    ''' </summary>
    Public Function Create_CApp15_MUIFile_EN() As Long
        ' Declared outside the inner blocks so the Catch can still reach the writer and close it.
        Dim writer As Xml.XmlTextWriter

        Try
            ' The mui\CAPP15 folder must already exist; XmlTextWriter does not create folders, so
            ' a missing folder throws here and the method returns -1.
            Dim tFileName As String = PublicVariables.ThisApplicationPath & "\mui\CAPP15\en.lang"

            ' Used only as a factory for XmlElement objects; the elements are never appended to
            ' it, so it stays empty and each element goes straight to the writer.
            Dim LanguageDocument As New System.Xml.XmlDocument

            Dim element As Xml.XmlElement

            Try
                If Not IsNothing(writer) Then : writer.Close() : End If
            Catch ex As Exception
                Dim ex2 As Exception = ex
            End Try

            writer = New Xml.XmlTextWriter(tFileName, System.Text.Encoding.UTF8)
            ' Together with the next two lines, this indents each nesting level by four tab
            ' characters; text elements sit two levels below the root, so each one starts with 8
            ' tabs.
            writer.IndentChar = ControlChars.Tab
            writer.Indentation = 4
            writer.Formatting = Xml.Formatting.Indented

            ' Passing True adds standalone="yes" to the XML declaration.
            writer.WriteStartDocument(True)

            writer.WriteStartElement("capp15pmui")

            writer.WriteElementString("version", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ".0")

            ' Describes the language of this file; the culture and id are fixed strings, and
            ' description_en and description_ui carry the same English name.
            writer.WriteStartElement("language")
            writer.WriteElementString("culture", "en")
            writer.WriteElementString("id", "2057")
            writer.WriteElementString("description_en", "English")
            writer.WriteElementString("description_ui", "English")
            writer.WriteEndElement()

            ' Every child of this container is a text element with an id attribute and the UI
            ' string as its content.
            writer.WriteStartElement("texts")

            ' Each entry follows the same four steps: create, set id, set text, write. WriteTo
            ' serializes the element at once, so reusing the same variable for the next entry does
            ' not affect what was already written.
            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1000")
            element.InnerText = "NAVIGATOR"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1001")
            element.InnerText = "SETTINGS"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1002")
            element.InnerText = "AGENDA"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1003")
            element.InnerText = "EXIT"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1004")
            element.InnerText = "Records"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1005")
            element.InnerText = "Measuring"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1006")
            element.InnerText = "Filter"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1007")
            element.InnerText = "Start"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1008")
            ' The angle brackets are escaped when written and come back as ">0< ZERO" when the
            ' file is read with an XML parser.
            element.InnerText = ">0< ZERO"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1009")
            element.InnerText = "ADD"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1010")
            element.InnerText = "Scanner"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1011")
            element.InnerText = "Manually"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1012")
            element.InnerText = "Scale"
            element.WriteTo(writer)

            ' The same English text appears under more than one id (compare 1010); each id is its
            ' own key, so editing one entry leaves the others unchanged.
            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1013")
            element.InnerText = "Scanner"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1014")
            element.InnerText = "Database"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1015")
            element.InnerText = "CONFIG"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1016")
            element.InnerText = "SAVE MEASUREMENT"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1017")
            ' The trailing colon is part of the stored value.
            element.InnerText = "Total:"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1018")
            element.InnerText = "Print"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1019")
            element.InnerText = "Efficiency"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1020")
            element.InnerText = "Weight"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1021")
            element.InnerText = "Date"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1022")
            element.InnerText = "Cancel"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1023")
            element.InnerText = "Save"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1024")
            element.InnerText = "Edit"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1025")
            element.InnerText = "Clean plate"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1026")
            element.InnerText = "Coated dry plate"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1027")
            element.InnerText = "Washed and dried plate"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1028")
            element.InnerText = "Time"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1029")
            element.InnerText = "N/A"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1030")
            element.InnerText = "Name"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1031")
            element.InnerText = "Measuring"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1032")
            element.InnerText = "Previous measuring is still active !"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1033")
            element.InnerText = "Not found"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1034")
            element.InnerText = "Record not exists ! Create ?"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1035")
            element.InnerText = "Weight"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1036")
            element.InnerText = "Weight is zero !"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1037")
            element.InnerText = "Sample"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1038")
            element.InnerText = "Sample ID not entered !"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1039")
            element.InnerText = "Continue ?"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1040")
            element.InnerText = "Probably not good weight !"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1041")
            ' The trailing space is part of the value. InnerText keeps it, and Indented formatting
            ' does not change text content, so the space survives in the file.
            element.InnerText = "Weight should be : more than "
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1042")
            element.InnerText = "Weight should be : less than "
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1043")
            ' Like 1041 and 1042, this value ends with a space that is stored exactly as typed.
            element.InnerText = "Weight should be : between "
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1044")
            ' The leading and trailing spaces are both stored; a trimmed value would lose them.
            element.InnerText = " and "
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1045")
            element.InnerText = "1st weighing date"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1046")
            element.InnerText = "2nd weighing date"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1047")
            element.InnerText = "3rd weighing date"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1048")
            element.InnerText = "Code"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1049")
            element.InnerText = "Conf."
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1050")
            element.InnerText = "Exit"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1051")
            element.InnerText = "Export"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1052")
            element.InnerText = "View"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1053")
            element.InnerText = "Columns selection"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1054")
            element.InnerText = "Settings"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1055")
            element.InnerText = "Measuring"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1056")
            element.InnerText = "Settings"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1057")
            element.InnerText = "Work mode"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1058")
            element.InnerText = "Manual"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1059")
            element.InnerText = "Automatic"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1060")
            element.InnerText = "Sample ID required"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1061")
            element.InnerText = "Main SW settings"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1062")
            element.InnerText = "Font"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1063")
            element.InnerText = "Cancel"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1064")
            element.InnerText = "Save"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1065")
            element.InnerText = "Measurement type"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1066")
            element.InnerText = "Rail"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1067")
            element.InnerText = "Train direction"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1068")
            element.InnerText = "Auto. type"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1069")
            element.InnerText = "Axles"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1070")
            element.InnerText = "Bogeys"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1071")
            element.InnerText = "Auto bogeys"
            element.WriteTo(writer)

            ' The ids go from 1071 straight to 1073, so this file has no entry for 1072.
            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1073")
            element.InnerText = "Bogeys count"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1074")
            element.InnerText = "Axles count / bogey"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1075")
            element.InnerText = "Rail 1"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1076")
            element.InnerText = "Rail 2"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1077")
            element.InnerText = "APPLY"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1078")
            element.InnerText = "CANCEL"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1079")
            element.InnerText = "Measurement type - configuration"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1080")
            element.InnerText = "Name"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1081")
            element.InnerText = "CLOSE"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1082")
            element.InnerText = "Display - preview"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1083")
            element.InnerText = "Measurements types"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1084")
            element.InnerText = "Formular editor"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1085")
            element.InnerText = "CHANNEL"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1086")
            element.InnerText = "Axle #"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1087")
            element.InnerText = "Wheel L (kg)"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1088")
            element.InnerText = "Wheel R (kg)"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1089")
            element.InnerText = "Axle (kg)"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1090")
            element.InnerText = "Bogey (kg)"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1091")
            element.InnerText = "Measuring is still running !"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1092")
            element.InnerText = "Really exit app ?"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1093")
            element.InnerText = "Measuring"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1094")
            element.InnerText = "Really stop the measurement without saving ?"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1095")
            element.InnerText = "Calibration"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1096")
            element.InnerText = "Slip printer"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1097")
            element.InnerText = "Measuring is not completed yet !"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1098")
            element.InnerText = "Really delete the configuration"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1099")
            element.InnerText = "Car"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1100")
            element.InnerText = "Operator"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1101")
            element.InnerText = "Note"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1102")
            element.InnerText = "More ..."
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1103")
            element.InnerText = "Ticket"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1104")
            element.InnerText = "Auto. print"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1105")
            element.InnerText = "SCALE CALIBRATION!"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1106")
            element.InnerText = "Application settings"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1107")
            element.InnerText = "Global settings"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1108")
            element.InnerText = "Entered folder doesn't exist or is not available"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1109")
            element.InnerText = "Enter file name"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1110")
            element.InnerText = "Enter field separator"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1111")
            element.InnerText = "Settings"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1112")
            element.InnerText = "Save measurements continuously"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1113")
            element.InnerText = "Folder for saving the file"
            element.WriteTo(writer)

            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1114")
            element.InnerText = "CSV file name"
            element.WriteTo(writer)

            ' This is the last entry written; the highest id in the file is 1115.
            element = LanguageDocument.CreateElement("text")
            element.SetAttribute("id", "1115")
            element.InnerText = "Filed separator"
            element.WriteTo(writer)

            ' The first call closes texts and the second closes capp15pmui; the calls must mirror
            ' the order in which the elements were started.
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndDocument()
            ' The file on disk is complete only after Close releases the stream; until then some
            ' content may still be buffered.
            writer.Flush()
            writer.Close()

            ' 0 means the whole file was written and closed.
            Return 0

        Catch ex As Exception
            Dim ex2 As Exception = ex

            ' A failed write clears the shared success flag so other members of the instance can
            ' see it.
            mOk = False

            Try
                ' Closing here releases the file handle so a later call can overwrite the file.
                ' The file may hold only the entries written before the failure. A second
                ' exception from Close is swallowed so that logging still happens.
                If Not IsNothing(writer) Then : writer.Close() : End If
            Catch exClose As Exception
            End Try

            ' The location is given by the fixed strings "MUI.vb" and the method name; only the
            ' exception's Source and Message are recorded.
            PublicVariables.iLog.SaveErrLog("MUI.vb",
                                            "Create_CApp15_MUIFile_EN",
                                            My.Computer.Name,
                                            My.User.Name,
                                            "0",
                                            "0",
                                            ex.Source,
                                            ex.Message)

            ex2 = Nothing

            ' -1 is the only failure value; the caller gets no exception.
            Return -1

        Finally

        End Try
    End Function
    ''' <summary>
    ''' Writes the FormEditor tooltip file to sk-sk.lang and replaces any existing file. The file
    ''' has an EditorFormTooltips root with one text entry written through WriteTooltip. The method
    ''' returns 0 on success, or -1 after clearing mOk and logging the exception.
    ''' </summary>
    Public Function Create_FormEditor_Tooltips_MUIFile_SK() As Long
        ' Declared outside the Try so the Catch can close the writer if it was created.
        Dim writer As Xml.XmlWriter
        Dim tFileName As String
        Dim LanguageDocument As System.Xml.XmlDocument

        Try
            ' The mui\FormEditor folder must already exist; otherwise XmlWriter.Create throws and
            ' the method returns -1.
            tFileName = PublicVariables.ThisApplicationPath & "\mui\FormEditor\sk-sk.lang"

            LanguageDocument = New System.Xml.XmlDocument

            Try
                If Not IsNothing(writer) Then : writer.Close() : End If
            Catch ex As Exception
                Dim ex2 As Exception = ex
            End Try

            ' With Encoding.UTF8 the file starts with a UTF-8 byte order mark. Indentation here is
            ' one tab per level, unlike the four tabs per level in the CAPP15 file.
            Dim settings = New Xml.XmlWriterSettings()
            settings.Encoding = System.Text.Encoding.UTF8
            settings.Indent = True
            settings.IndentChars = vbTab

            ' Create opens the file for writing and truncates any existing content.
            writer = Xml.XmlWriter.Create(tFileName, settings)

            ' Passing True writes standalone="yes" into the declaration.
            writer.WriteStartDocument(True)


            writer.WriteStartElement("EditorFormTooltips")

            ' Produces a text element with id "1000", caption "NAVIGATOR", the given content and
            ' an empty icon element, because no icon is passed.
            WriteTooltip(writer, "1000", "NAVIGATOR", "Main navigation panel of the application.")

            ' Closes the root element, after which no further tooltips can be written into this
            ' document.
            writer.WriteEndElement()
            'End Element EditorFormTooltips


            writer.WriteEndDocument()
            ' Flush, then Close, so the buffered tooltip reaches the disk and the handle is
            ' released.
            writer.Flush()
            writer.Close()

            Return 0

        Catch ex As Exception
            Dim ex2 As Exception = ex

            ' A failed write clears the shared success flag, as in the CAPP15 generator.
            mOk = False

            Try
                ' Releases the handle so the file can be rewritten later; an error from Close is
                ' ignored so that logging still runs.
                If Not IsNothing(writer) Then : writer.Close() : End If
            Catch exClose As Exception
            End Try

            ' Logs with the same fixed "MUI.vb" tag and this method's name, recording only the
            ' exception's Source and Message.
            PublicVariables.iLog.SaveErrLog("MUI.vb",
                                            "Create_FormEditor_Tooltips_MUIFile_SK",
                                            My.Computer.Name,
                                            My.User.Name,
                                            "0",
                                            "0",
                                            ex.Source,
                                            ex.Message)

            ex2 = Nothing

            ' -1 signals failure; the exception is not rethrown.
            Return -1

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Serializes one tooltip entry at the writer's current position, so it must be called between
    ''' the start and the end of the enclosing element. For example, ("1000", "NAVIGATOR", "Main…")
    ''' gives &lt;text
    ''' id="1000"&gt;&lt;caption&gt;NAVIGATOR&lt;/caption&gt;&lt;content&gt;Main…&lt;/content&gt;&lt;icon
    ''' /&gt;&lt;/text&gt;.
    ''' </summary>
    Private Sub WriteTooltip(ByRef LanguageDocumentWriter As Xml.XmlWriter, id As String, caption As String, content As String, Optional icon As String = Nothing)

        ' An icon of Nothing still produces an icon element, an empty one, so every entry has the
        ' same three children.
        Dim xElement = New XElement("text", New XAttribute("id", id), New XElement("caption", caption), New XElement("content", content), New XElement("icon", icon))

        ' XElement.WriteTo writes through the caller's writer, so the indentation and encoding
        ' come from that writer's settings.
        xElement.WriteTo(LanguageDocumentWriter)

    End Sub

    ''' <summary>
    ''' Holds the FileName argument; all three constructors set it before Initialize.
    ''' </summary>
    Private InitilaFileName As String = ""

    ''' <summary>
    ''' Stays empty unless a constructor that takes AppName is used.
    ''' </summary>
    Private mAppName As String = ""
    ''' <summary>
    ''' None of the constructors sets this field or the two flags after it, so they start empty or
    ''' False.
    ''' </summary>
    Private SettingsFilePath As String = ""
    Private IsXML As Boolean = False
    Private IsReg As Boolean = False

#Region " Constructors "
    ''' <summary>
    ''' Stores the file name and the installed-language flag, then runs Initialize; the app name
    ''' stays empty and the custom language id stays 0.
    ''' </summary>
    Public Sub New(FileName As String, DoCheckInstalledLanguage As Boolean)
        InitilaFileName = FileName
        mCheckInstalledLanguage = DoCheckInstalledLanguage
        ' Runs last, so every field it reads already holds the caller's values and the field
        ' defaults.
        Initialize()
    End Sub
    ''' <summary>
    ''' Same as the two-argument form, but also stores AppName before Initialize.
    ''' </summary>
    Public Sub New(FileName As String, AppName As String, DoCheckInstalledLanguage As Boolean)
        InitilaFileName = FileName
        mAppName = AppName
        mCheckInstalledLanguage = DoCheckInstalledLanguage
        Initialize()
    End Sub

    ''' <summary>
    ''' Also stores CustomAppID as the custom language id; this is the only constructor that changes
    ''' that field from 0.
    ''' </summary>
    Public Sub New(FileName As String, AppName As String, DoCheckInstalledLanguage As Boolean, CustomAppID As Integer)
        InitilaFileName = FileName
        mAppName = AppName

        mCheckInstalledLanguage = DoCheckInstalledLanguage
        mCustomLanguageId = CustomAppID

        ' Called only after every argument has been stored, in the same order as in the other
        ' constructors.
        Initialize()
    End Sub
#End Region

    ''' <summary>
    ''' Takes no parameters, so its handlers receive no details about the refreshed file.
    ''' </summary>
    Public Delegate Sub LocaleFileRefreshedEventHandler()

End Class
