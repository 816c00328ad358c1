' Writes the Slovak language file for the CAPP15 user interface as an indented UTF-8 XML document
' under the application's mui\CAPP15 folder. The single function streams everything through one
' XmlTextWriter: a version element taken from the running assembly, a language block describing
' sk-SK, then a texts element holding one text element per string id. An XmlDocument is used only
' to create each text element, which is then serialized straight into the writer at its current
' position, so elements appear in the file in exactly the order the code lists them. The function
' returns 0 once the file is closed, and -1 after any exception, which is also sent to the error
' log.
Imports System.Xml
Imports System.Text
Imports Pelbenix.Zalrerix.General

Partial Public Class Texts

#Region "CApp-v15"
    ''' <summary>
    ''' Rebuilds the whole file on every call rather than editing an existing one, and takes no
    ''' input, so the content is fixed by the code below. The Long result is the only return signal:
    ''' 0 means the writer was closed after the last element, and -1 means an exception was caught
    ''' and logged.
    ''' </summary>
    Public Function Create_CApp15_MUIFile_SK() As Long

        ' Declared before the Try so the Catch block can still reach it and close the file handle
        ' if any step after its creation throws.
        Dim writer As XmlTextWriter
        Dim thisFilePath As String

        ' Every step from building the path to closing the writer sits inside this Try, so a bad
        ' path, an I/O failure or a serialization error all end in the Catch below instead of
        ' reaching the caller.
        Try


            ' The path is plain string concatenation with a backslash separator: if
            ' ThisApplicationPath is C:\App, the file is C:\App\mui\CAPP15\sk-sk.lang. The
            ' mui\CAPP15 folder must already exist, because the XmlTextWriter constructor creates
            ' only the file and throws if the directory is absent.
            thisFilePath = ThisApplicationPath & "\mui\CAPP15\sk-sk.lang"

            ' Never saved and never given a root. It exists only because XmlElement instances must
            ' be created by an owning document, and since the elements are never appended to it,
            ' it stays empty.
            Dim doc As XmlDocument = New XmlDocument()
            ' Reused for every entry: each CreateElement call replaces the reference, and by then
            ' the previous element has already been written out.
            Dim xmlele As XmlElement


            Try
                If (Not IsNothing(writer)) Then
                    writer.Close()
                End If
            Catch ex As Exception

            End Try

            ' Opening the file this way creates it or truncates an existing one, so a previous
            ' sk-sk.lang is replaced from this point on. Encoding.UTF8 writes a byte order mark,
            ' and the XML declaration then states utf-8. Slovak letters such as š or ť are stored
            ' as multi-byte UTF-8 sequences rather than character references.
            writer = New XmlTextWriter(thisFilePath, System.Text.Encoding.UTF8)
            ' Together with Indentation = 4 and Indented formatting, each nesting level is
            ' indented by four tab characters, so a text element inside texts inside the root
            ' starts with eight tabs. IndentChar and Indentation have an effect only when
            ' Formatting is Indented.
            writer.IndentChar = System.Convert.ToChar(vbTab)
            writer.Indentation = 4
            writer.Formatting = Formatting.Indented

            ' Writes the XML declaration with standalone="yes". It has to come before the root
            ' element, because the writer rejects a declaration once content has started.
            writer.WriteStartDocument(True)

            ' Every other element in the file is nested under this root, which is closed at the
            ' end of the method.
            writer.WriteStartElement("capp15pmui") 'start of root

            writer.WriteElementString("version", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ".0")

            ' The language block tells which culture the texts belong to. 1051 is the Windows
            ' locale identifier paired with sk-SK, and description_en and description_ui hold the
            ' language name in English and in Slovak.
            writer.WriteStartElement("language")
            writer.WriteElementString("culture", "sk-SK")
            writer.WriteElementString("id", "1051")
            writer.WriteElementString("description_en", "Slovak")
            writer.WriteElementString("description_ui", "Slovensky")
            writer.WriteEndElement() 'end of language


            ' Opens the container for the string table. Each child is a text element whose id
            ' attribute is a four-digit decimal string and whose content is the displayed string.
            writer.WriteStartElement("texts")

            ' Each entry follows the same three steps: create a detached element, set its id
            ' attribute and text, then serialize it into the open texts element. To add an entry,
            ' repeat the block with a new id; nothing here checks ids for uniqueness, so only the
            ' code itself keeps them distinct.
            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1000")
            xmlele.InnerText = "NAVIGATOR"
            ' WriteTo emits the element, its attribute and its escaped text through the writer at
            ' the current position, which is why entries land inside texts in source order.
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1001")
            xmlele.InnerText = "NASTAVENIE"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1002")
            xmlele.InnerText = "AGENDA"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1003")
            xmlele.InnerText = "KONIEC"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1004")
            ' Non-ASCII letters need no special handling here: they pass through as ordinary
            ' characters, and only the encoding chosen when the writer was opened decides their
            ' bytes.
            xmlele.InnerText = "Záznamy"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1005")
            xmlele.InnerText = "Meranie"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1006")
            xmlele.InnerText = "Filter"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1007")
            xmlele.InnerText = "Spustiť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1008")
            ' InnerText is escaped when it is written, so this value appears in the file as
            ' "&gt;0&lt; NULA". The reader gets back the original ">0< NULA".
            xmlele.InnerText = ">0< NULA"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1009")
            xmlele.InnerText = "PRIDAŤ"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1010")
            xmlele.InnerText = "Skener"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1011")
            xmlele.InnerText = "Manuálne"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1012")
            xmlele.InnerText = "Váha"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1013")
            ' Same wording as id 1010, yet a separate id, so either can be changed without
            ' affecting the other.
            xmlele.InnerText = "Skener"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1014")
            xmlele.InnerText = "Databáza"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1015")
            xmlele.InnerText = "KONFIG."
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1016")
            xmlele.InnerText = "ULOŽIŤ MERANIE"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1017")
            xmlele.InnerText = "Celkom:"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1018")
            xmlele.InnerText = "Tlač"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1019")
            xmlele.InnerText = "Efektívnosť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1020")
            xmlele.InnerText = "Hmotnosť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1021")
            xmlele.InnerText = "Dátum"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1022")
            xmlele.InnerText = "Zrušiť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1023")
            xmlele.InnerText = "Uložiť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1024")
            xmlele.InnerText = "Uprav."
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1025")
            xmlele.InnerText = "Čistá platňa"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1026")
            xmlele.InnerText = "Natretá suchá platňa"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1027")
            xmlele.InnerText = "Umytá a vysušená platňa"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1028")
            xmlele.InnerText = "Čas"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1029")
            ' The slash needs no escaping in XML content, so N/A is written unchanged.
            xmlele.InnerText = "N/A"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1030")
            xmlele.InnerText = "Názov"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1031")
            ' Ids 1005, 1031, 1055 and 1093 all carry Meranie. Each remains its own entry, so a
            ' lookup by any one of these ids returns this word from this file regardless of the
            ' others.
            xmlele.InnerText = "Meranie"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1032")
            ' The space before the exclamation mark is part of the stored string and is written
            ' exactly as given.
            xmlele.InnerText = "Predošlé meranie je stále aktívne !"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1033")
            xmlele.InnerText = "Nenájdené"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1034")
            xmlele.InnerText = "Záznam neexistuje ! Vytvoriť ?"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1035")
            xmlele.InnerText = "Hmotnosť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1036")
            xmlele.InnerText = "Hmotnosť je nulová !"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1037")
            xmlele.InnerText = "Vzorka"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1038")
            xmlele.InnerText = "ID vzorky nie je zadané !"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1039")
            xmlele.InnerText = "Pokračovať ?"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1040")
            xmlele.InnerText = "Pravdepodobne nesprávna hmotnosť !"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1041")
            ' Ids 1041 to 1044 are sentence fragments with their spacing built in. Because of the
            ' trailing space here and the spaces around " a " in 1044, joining 1043, the value 10,
            ' 1044 and the value 20 gives "Hmotnosť by mala byť : medzi 10 a 20". Trimming these
            ' strings would run the words together.
            xmlele.InnerText = "Hmotnosť by mala byť : viac ako "
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1042")
            xmlele.InnerText = "Hmotnosť by mala byť : menej ako "
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1043")
            xmlele.InnerText = "Hmotnosť by mala byť : medzi "
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1044")
            xmlele.InnerText = " a "
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1045")
            xmlele.InnerText = "Dátum 1. váženia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1046")
            xmlele.InnerText = "Dátum 2. váženia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1047")
            xmlele.InnerText = "Dátum 3. váženia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1048")
            xmlele.InnerText = "Kód"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1049")
            xmlele.InnerText = "Nastav."
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1050")
            xmlele.InnerText = "Koniec"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1051")
            xmlele.InnerText = "Export"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1052")
            xmlele.InnerText = "Zobraziť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1053")
            xmlele.InnerText = "Výber stĺpcov"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1054")
            xmlele.InnerText = "Nastavenie"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1055")
            xmlele.InnerText = "Meranie"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1056")
            xmlele.InnerText = "Nastavenia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1057")
            xmlele.InnerText = "Pracovný mód"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1058")
            xmlele.InnerText = "Manuálne"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1059")
            xmlele.InnerText = "Automaticky"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1060")
            xmlele.InnerText = "Vyžadovať zadať vzorku"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1061")
            xmlele.InnerText = "Hlavné nastavenia SW"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1062")
            xmlele.InnerText = "Písmo"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1063")
            xmlele.InnerText = "Zrušiť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1064")
            xmlele.InnerText = "Uložiť"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1065")
            xmlele.InnerText = "Typ merania"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1066")
            xmlele.InnerText = "Koľaj"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1067")
            xmlele.InnerText = "Smer vlaku"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1068")
            xmlele.InnerText = "Autom. typ"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1069")
            xmlele.InnerText = "Po nápravách"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1070")
            xmlele.InnerText = "Po podvozkoch"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1071")
            xmlele.InnerText = "Autom. po podvozkoch"
            xmlele.WriteTo(writer)

            ' The ids step from 1071 straight to 1073; no element with id 1072 is written in this
            ' file.
            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1073")
            xmlele.InnerText = "Počet podvozkov"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1074")
            xmlele.InnerText = "Počet náprav / podv."
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1075")
            xmlele.InnerText = "Koľaj 1"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1076")
            xmlele.InnerText = "Koľaj 2"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1077")
            xmlele.InnerText = "POUŽIŤ"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1078")
            xmlele.InnerText = "ZRUŠIŤ"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1079")
            xmlele.InnerText = "Typ merania - konfigurácia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1080")
            xmlele.InnerText = "Názov"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1081")
            xmlele.InnerText = "ZATVORIŤ"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1082")
            xmlele.InnerText = "Displej - hodnoty"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1083")
            xmlele.InnerText = "Typy meraní"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1084")
            xmlele.InnerText = "Editor vážnych lístkov"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1085")
            xmlele.InnerText = "KANÁL"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1086")
            xmlele.InnerText = "Nápr. #"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1087")
            ' The unit is part of each column label's text, so the (kg) suffix appears wherever
            ' the string is shown and is not added separately by this method.
            xmlele.InnerText = "Kol. Ľ (kg)"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1088")
            xmlele.InnerText = "Kol. P (kg)"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1089")
            xmlele.InnerText = "Nápr. (kg)"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1090")
            xmlele.InnerText = "Podvoz. (kg)"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1091")
            xmlele.InnerText = "Meranie stále prebieha !"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1092")
            xmlele.InnerText = "Naozaj chcete ukončiť aplikáciu ?"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1093")
            xmlele.InnerText = "Meranie"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1094")
            xmlele.InnerText = "Naozaj chcete ukončiť meranie bez uloženia ?"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1095")
            xmlele.InnerText = "Kalibrácia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1096")
            xmlele.InnerText = "Tlač ústrižkov"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1097")
            xmlele.InnerText = "Meranie nie je ešte úplné !"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1098")
            xmlele.InnerText = "Naozaj chcete zmazať konfiguráciu"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1099")
            xmlele.InnerText = "Vozeň"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1100")
            xmlele.InnerText = "Obsluha"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1101")
            xmlele.InnerText = "Poznámka"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1102")
            xmlele.InnerText = "Viac ..."
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1103")
            xmlele.InnerText = "Ústrižok"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1104")
            xmlele.InnerText = "Autom. tlač"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1105")
            xmlele.InnerText = "KALIBRÁCIA VÁHY!"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1106")
            xmlele.InnerText = "Nastavenia aplikácie"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1107")
            xmlele.InnerText = "Globálne nastavenia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1108")
            ' Written exactly as given: the writer does not check wording, it only escapes markup
            ' characters such as < and &.
            xmlele.InnerText = "Zadaný adresár nexistuje alebo nie je prístupný"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1109")
            xmlele.InnerText = "Zadajte názov súboru"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1110")
            xmlele.InnerText = "Zadajte oddeľovač polí"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1111")
            xmlele.InnerText = "Nastavenia"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1112")
            xmlele.InnerText = "Ukladať priebežne merania"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1113")
            xmlele.InnerText = "Adresár pre ukladanie súboru"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1114")
            xmlele.InnerText = "Názov csv súboru"
            xmlele.WriteTo(writer)

            xmlele = doc.CreateElement("text")
            xmlele.SetAttribute("id", "1115")
            xmlele.InnerText = "Oddeľovač polí"
            xmlele.WriteTo(writer)

            ' Closes texts before the root. The writer tracks open elements as a stack, so end
            ' elements must come in the reverse order of their starts.
            writer.WriteEndElement() 'end of texts

            writer.WriteEndElement() 'end of root
            ' Closes any element still open and finishes the document.
            writer.WriteEndDocument() 'end of document

            ' Flush pushes buffered output into the file and Close releases the file handle, so
            ' the file is complete and can be read or rewritten by the time 0 is returned.
            writer.Flush()
            writer.Close()

            ' Reached only when every write and the close have succeeded.
            Return 0

        Catch ex As Exception
            ' Sets mOk, which is not a local of this method, to False alongside returning -1, so
            ' the failure shows through both.
            mOk = False
            ' The writer is closed in a nested Try whose exception is discarded, so a second
            ' failure while closing cannot stop the error from being logged. If the exception came
            ' before the writer was created, writer is still Nothing and the close is skipped.
            Try
                If Not IsNothing(writer) Then : writer.Close() : End If
            Catch exClose As Exception
            End Try
            ' Logs under the source label MUI.vb with this method's name, the machine and user
            ' names, and the exception's source and message; the two "0" arguments and Nothing are
            ' fixed for this call.
            iLog.SaveErrLog("MUI.vb", "Create_CApp15_MUIFile_SK", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

            ' Returned for any caught exception, whether it arose while opening the file, writing
            ' an entry or closing the writer.
            Return -1

        Finally

        End Try

    End Function

#End Region





End Class
