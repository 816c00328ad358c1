Imports System.Text
Imports System.Xml

Partial Public Class Texts

    ''' <summary>
    ''' Writes the default Slovak text table to mui\sk-sk.lang (root swdtspmui, read by
    ''' ReadAvailableLocaleFiles and ReadLocaleFile). Returns 0, or -1 after logging.
    ''' </summary>
    Private Function CreateDefaultMUIFile_SK() As Long
        ' Each row of the table is {id, text}. The culture name is "sk-SK" while the file name is
        ' lower case.
        Return WriteDefaultMUIFile("CreateDefaultMUIFile_SK", "sk-sk.lang", "sk-SK", "1051", "Slovak", "Slovensky", New String(,) {
            {"10057", "Skúšobná verzia. Zostáva"},
            {"10059", "dní do konca skúšobnej doby."},
            {"10066", "Skúšobná doba uplynula. Program je potrebné aktivovať."}})
    End Function

    ''' <summary>
    ''' Writes the default English text table to mui\en.lang, with the same ids as the Slovak one.
    ''' </summary>
    Private Function CreateDefaultMUIFile_EN() As Long
        Return WriteDefaultMUIFile("CreateDefaultMUIFile_EN", "en.lang", "en", "2057", "English", "English", New String(,) {
            {"10057", "Trial version. There are"},
            {"10059", "days left in the trial period."},
            {"10066", "The trial period has expired. The program must be activated."}})
    End Function

    ''' <summary>
    ''' The method builds the file mui\FileName under ThisApplicationPath and replaces any file
    ''' already there. If the mui folder does not exist, the writer's constructor throws, the error
    ''' is logged and the result is -1.
    ''' </summary>
    Private Function WriteDefaultMUIFile(ByVal Caller As String, ByVal FileName As String, ByVal Culture As String, ByVal CultureId As String, ByVal DescriptionEN As String, ByVal DescriptionUI As String, ByVal TextTable As String(,)) As Long
        Dim xmlwrt As XmlTextWriter = Nothing
        Try
            xmlwrt = New XmlTextWriter(ThisApplicationPath & "\mui\" & FileName, Encoding.UTF8)
            ' The output is indented by one tab for each nesting level.
            xmlwrt.IndentChar = Chr(9)
            xmlwrt.Indentation = 1
            xmlwrt.Formatting = Formatting.Indented
            ' True writes standalone="yes" into the XML declaration.
            xmlwrt.WriteStartDocument(True)
            xmlwrt.WriteStartElement("swdtspmui")
            xmlwrt.WriteElementString("version", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ".0")
            xmlwrt.WriteStartElement("language")
            xmlwrt.WriteElementString("culture", Culture)
            xmlwrt.WriteElementString("id", CultureId)
            xmlwrt.WriteElementString("description_en", DescriptionEN)
            xmlwrt.WriteElementString("description_ui", DescriptionUI)
            xmlwrt.WriteEndElement()
            xmlwrt.WriteStartElement("texts")
            ' Column 0 of each row becomes the id attribute and column 1 the element text, which
            ' the writer escapes. For example, the first Slovak row gives a text element with
            ' id="10057" holding "Skúšobná verzia. Zostáva".
            For i As Integer = 0 To TextTable.GetUpperBound(0)
                xmlwrt.WriteStartElement("text")
                xmlwrt.WriteAttributeString("id", TextTable(i, 0))
                xmlwrt.WriteString(TextTable(i, 1))
                xmlwrt.WriteEndElement()
            Next
            ' This closes texts and then the root swdtspmui; language was already closed above.
            xmlwrt.WriteEndElement()
            xmlwrt.WriteEndElement()
            xmlwrt.WriteEndDocument()
            Return 0
        Catch ex As Exception
            ' Clearing mOk marks the failure on the Texts instance as well as through the -1
            ' result.
            mOk = False
            iLog.SaveErrLog("MUI.vb", Caller, My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            ' Closing in Finally flushes and releases the file even after a failed write. A partly
            ' written file can stay on disk.
            If Not IsNothing(xmlwrt) Then xmlwrt.Close()
        End Try
    End Function

End Class
