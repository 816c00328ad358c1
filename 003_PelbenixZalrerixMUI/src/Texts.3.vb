' Two methods generate the CAPP14 language resource files, one Slovak and one English, by
' streaming XML straight to disk through an XmlTextWriter. Both write the same layout: a
' capp14pmui root, a version element taken from the running assembly, a language block, and a
' texts block of text elements keyed by an id attribute. Each method writes the same ids, 1000
' through 1064 in ascending order, so every id exists in both files. The two methods share no
' state except the class-level mOk flag and the error log, so they can run in any order; each
' returns 0 on success and -1 on failure.
Imports Pelbenix.Zalrerix.ilibEXTB
Imports Pelbenix.Zalrerix.ilibStringHash
Imports Pelbenix.Zalrerix.BPCL
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Imaging
Imports Pelbenix.Zalrerix.ILib
Imports System.Xml

Partial Public Class Texts

	''' <summary>
	''' Writes mui\CAPP14\sk-sk.lang under ThisApplicationPath and returns 0, or -1 if any step
	''' throws. The writer creates the file or overwrites an existing one, but it does not create
	''' folders, so a missing mui\CAPP14 directory fails at the writer constructor and returns -1.
	''' </summary>
	Public Function Create_CApp14_MUIFile_SK() As Long
		Dim FileName As String
		Dim xmlwrt As System.Xml.XmlTextWriter
		Dim xmldoc As XmlDocument
		Dim xmlel As XmlElement

		Try
			' The relative part starts with a backslash, so ThisApplicationPath is expected to
			' have no trailing separator; with one, the path gets a doubled separator.
			FileName = ThisApplicationPath & "\mui\CAPP14\sk-sk.lang"
			' The document is only an owner for CreateElement, which needs one to build elements;
			' nothing is ever appended to it or saved from it.
			xmldoc = New XmlDocument

			Try
				If Not IsNothing(xmlwrt) Then
					xmlwrt.Close()
				End If
			Catch ex As Exception

			End Try

			' Opening here takes the file handle, which stays held until one of the Close calls
			' below. Encoding.UTF8 writes a byte-order mark and puts encoding="utf-8" into the XML
			' declaration.
			xmlwrt = New System.Xml.XmlTextWriter(FileName, Encoding.UTF8)

			' Indentation counts IndentChar repeats, so each nesting level is four tab characters,
			' and both settings only take effect because Formatting is Indented.
			xmlwrt.IndentChar = Chr(9)
			xmlwrt.Indentation = 4
			xmlwrt.Formatting = Formatting.Indented
			' Passing True adds standalone="yes" to the declaration; this must come before any
			' element is written.
			xmlwrt.WriteStartDocument(True)
			' The root stays open until the second WriteEndElement after the texts, so every
			' element below is nested inside it.
			xmlwrt.WriteStartElement("capp14pmui")
			xmlwrt.WriteElementString("version", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ".0")
			' The language block holds four children: the culture name, a numeric id written as
			' text, and English and native descriptions of the language.
			xmlwrt.WriteStartElement("language")
			xmlwrt.WriteElementString("culture", "sk-SK")
			xmlwrt.WriteElementString("id", "1051")
			xmlwrt.WriteElementString("description_en", "Slovak")
			xmlwrt.WriteElementString("description_ui", "Slovensky")
			' Closes language only; texts must open after it so it is a sibling, not a child.
			xmlwrt.WriteEndElement()
			xmlwrt.WriteStartElement("texts")

			' Each entry follows the same pattern: make a detached text element, set its id, set
			' its content, then WriteTo serializes it into the writer's current position inside
			' texts. Reusing xmlel is harmless because each element is fully written before the
			' variable is reassigned.
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1000")
			' InnerText stores the value as text, so characters like & or < would be escaped on
			' output instead of forming markup.
			xmlel.InnerText = "NAVIGATOR"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1001")
			xmlel.InnerText = "NASTAVENIE"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1002")
			xmlel.InnerText = "AGENDA"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1003")
			xmlel.InnerText = "KONIEC"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1004")
			xmlel.InnerText = "Záznamy"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1005")
			xmlel.InnerText = "Meranie"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1006")
			xmlel.InnerText = "Filter"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1007")
			xmlel.InnerText = "Ukončené"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1008")
			xmlel.InnerText = "V procese"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1009")
			xmlel.InnerText = "Všetky"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1010")
			xmlel.InnerText = "Skener"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1011")
			xmlel.InnerText = "Manuálne"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1012")
			xmlel.InnerText = "Váha"
			xmlel.WriteTo(xmlwrt)

			' Same text as id 1010 under a different id; entries are told apart only by id, so
			' repeated wording is expected and must not be merged.
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1013")
			xmlel.InnerText = "Skener"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1014")
			xmlel.InnerText = "Databáza"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1015")
			xmlel.InnerText = "Meranie automaticky"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1016")
			xmlel.InnerText = "Kód manuálne"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1017")
			xmlel.InnerText = "Kód"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1018")
			xmlel.InnerText = "Vzorka"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1019")
			xmlel.InnerText = "Efektívnosť"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1020")
			xmlel.InnerText = "Hmotnosť"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1021")
			xmlel.InnerText = "Dátum"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1022")
			xmlel.InnerText = "Zrušiť"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1023")
			xmlel.InnerText = "Uložiť"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1024")
			xmlel.InnerText = "Uprav."
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1025")
			xmlel.InnerText = "Čistá platňa"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1026")
			xmlel.InnerText = "Natretá suchá platňa"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1027")
			xmlel.InnerText = "Umytá a vysušená platňa"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1028")
			xmlel.InnerText = "Čas"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1029")
			xmlel.InnerText = "N/A"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1030")
			xmlel.InnerText = "Názov"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1031")
			xmlel.InnerText = "Meranie"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1032")
			' The space before the exclamation and question marks in these messages is part of the
			' stored text and is written exactly as given.
			xmlel.InnerText = "Predošlé meranie je stále aktívne !"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1033")
			xmlel.InnerText = "Nenájdené"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1034")
			xmlel.InnerText = "Záznam neexistuje ! Vytvoriť ?"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1035")
			xmlel.InnerText = "Hmotnosť"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1036")
			xmlel.InnerText = "Hmotnosť je nulová !"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1037")
			xmlel.InnerText = "Vzorka"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1038")
			xmlel.InnerText = "ID vzorky nie je zadané !"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1039")
			xmlel.InnerText = "Pokračovať ?"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1040")
			xmlel.InnerText = "Pravdepodobne nesprávna hmotnosť !"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1041")
			' These phrase fragments (1041 to 1044) start or end with a space, and the writer
			' keeps that whitespace because it adds no indentation inside a text-only element.
			' Joined with values, 1043 + "10" + 1044 + "20" reads "Hmotnosť by mala byť : medzi 10
			' a 20".
			xmlel.InnerText = "Hmotnosť by mala byť : viac ako "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1042")
			xmlel.InnerText = "Hmotnosť by mala byť : menej ako "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1043")
			xmlel.InnerText = "Hmotnosť by mala byť : medzi "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1044")
			xmlel.InnerText = " a "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1045")
			xmlel.InnerText = "Dátum 1. váženia"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1046")
			xmlel.InnerText = "Dátum 2. váženia"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1047")
			xmlel.InnerText = "Dátum 3. váženia"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1048")
			xmlel.InnerText = "Kód"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1049")
			xmlel.InnerText = "Nastav."
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1050")
			xmlel.InnerText = "Koniec"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1051")
			xmlel.InnerText = "Export"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1052")
			xmlel.InnerText = "Zobraziť"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1053")
			xmlel.InnerText = "Výber stĺpcov"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1054")
			xmlel.InnerText = "Nastavenie"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1055")
			xmlel.InnerText = "Meranie"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1056")
			xmlel.InnerText = "Nastavenia"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1057")
			xmlel.InnerText = "Pracovný mód"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1058")
			xmlel.InnerText = "Manuálne"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1059")
			xmlel.InnerText = "Automaticky"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1060")
			xmlel.InnerText = "Vyžadovať zadať vzorku"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1061")
			xmlel.InnerText = "Hlavné nastavenia SW"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1062")
			xmlel.InnerText = "Písmo"
			xmlel.WriteTo(xmlwrt)

			' Ids 1063 and 1064 repeat the texts of 1022 and 1023; they are separate ids and both
			' must stay.
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1063")
			xmlel.InnerText = "Zrušiť"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1064")
			xmlel.InnerText = "Uložiť"
			xmlel.WriteTo(xmlwrt)

			' The first call closes texts and the second closes the root; WriteEndDocument would
			' also close any elements still open.
			xmlwrt.WriteEndElement()
			xmlwrt.WriteEndElement()
			xmlwrt.WriteEndDocument()
			' Flush pushes buffered output to the file, and Close then releases the handle so the
			' file can be read or rewritten right away.
			xmlwrt.Flush()
			xmlwrt.Close()

			' Assigning the function name sets the return value; execution then falls through to
			' the end of the Try.
			Create_CApp14_MUIFile_SK = 0

		Catch ex As Exception

			' Only failure changes this class-level flag; success does not set it back, so a False
			' stays after any failed call.
			mOk = False
			' The writer is closed here to free the file handle. The nested Try keeps an error
			' during Close from replacing the original exception, and the partly written file is
			' left on disk.
			Try
				If Not IsNothing(xmlwrt) Then : xmlwrt.Close() : End If
			Catch exClose As Exception
			End Try
			' The error is logged with a fixed "MUI.vb" label and the method name, plus the
			' machine name, the user name, the exception source and the message.
			iLog.SaveErrLog("MUI.vb", "Create_CApp14_MUIFile_SK", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

			' Return -1 is the only failure result; callers tell failure apart by comparing with
			' 0.
			Return -1
		Finally
		End Try
	End Function

	''' <summary>
	''' Writes mui\CAPP14\en.lang with the same structure and ids as the Slovak method and the same
	''' results: 0 on success, -1 on any exception. Only the file name, the language block values
	''' and the text contents differ.
	''' </summary>
	Public Function Create_CApp14_MUIFile_EN() As Long
		Dim FileName As String
		Dim xmlwrt As System.Xml.XmlTextWriter
		Dim xmldoc As XmlDocument
		Dim xmlel As XmlElement

		Try
			' The file name uses the bare culture en, while the Slovak file uses a
			' region-qualified name, and the culture element written below follows the same
			' pattern.
			FileName = ThisApplicationPath & "\mui\CAPP14\en.lang"
			xmldoc = New XmlDocument

			' This guarded Close is wrapped so an exception from it is swallowed and cannot stop
			' the file from being written.
			Try
				If Not IsNothing(xmlwrt) Then
					xmlwrt.Close()
				End If
			Catch ex As Exception

			End Try

			' Same writer setup as the Slovak file: UTF-8 with a byte-order mark, overwriting any
			' existing en.lang.
			xmlwrt = New System.Xml.XmlTextWriter(FileName, Encoding.UTF8)

			xmlwrt.IndentChar = Chr(9)
			xmlwrt.Indentation = 4
			xmlwrt.Formatting = Formatting.Indented
			xmlwrt.WriteStartDocument(True)
			xmlwrt.WriteStartElement("capp14pmui")
			' The version is built from the same assembly values, so both files written in one run
			' carry the same version string.
			xmlwrt.WriteElementString("version", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ".0")
			xmlwrt.WriteStartElement("language")
			' These four values identify the language to whatever reads the file; the id is stored
			' as a string, like every other value here.
			xmlwrt.WriteElementString("culture", "en")
			xmlwrt.WriteElementString("id", "2057")
			xmlwrt.WriteElementString("description_en", "English")
			xmlwrt.WriteElementString("description_ui", "English")
			xmlwrt.WriteEndElement()
			xmlwrt.WriteStartElement("texts")

			' Same detached element pattern as above; the ids must stay in step with the Slovak
			' method, so an id added, removed or renumbered here needs the same change there.
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1000")
			xmlel.InnerText = "NAVIGATOR"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1001")
			xmlel.InnerText = "SETTINGS"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1002")
			xmlel.InnerText = "AGENDA"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1003")
			xmlel.InnerText = "EXIT"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1004")
			xmlel.InnerText = "Records"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1005")
			xmlel.InnerText = "Measuring"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1006")
			xmlel.InnerText = "Filter"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1007")
			xmlel.InnerText = "Finished"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1008")
			xmlel.InnerText = "In process"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1009")
			xmlel.InnerText = "All"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1010")
			xmlel.InnerText = "Scanner"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1011")
			xmlel.InnerText = "Manually"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1012")
			xmlel.InnerText = "Scale"
			xmlel.WriteTo(xmlwrt)

			' Id 1013 repeats 1010's text, matching the Slovak file's duplicate at the same ids.
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1013")
			xmlel.InnerText = "Scanner"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1014")
			xmlel.InnerText = "Database"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1015")
			xmlel.InnerText = "Automatic mode"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1016")
			xmlel.InnerText = "Code manually"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1017")
			xmlel.InnerText = "Code"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1018")
			xmlel.InnerText = "Sample"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1019")
			xmlel.InnerText = "Efficiency"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1020")
			xmlel.InnerText = "Weight"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1021")
			xmlel.InnerText = "Date"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1022")
			xmlel.InnerText = "Cancel"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1023")
			xmlel.InnerText = "Save"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1024")
			xmlel.InnerText = "Edit"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1025")
			xmlel.InnerText = "Clean plate"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1026")
			xmlel.InnerText = "Coated dry plate"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1027")
			xmlel.InnerText = "Washed and dried plate"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1028")
			xmlel.InnerText = "Time"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1029")
			xmlel.InnerText = "N/A"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1030")
			xmlel.InnerText = "Name"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1031")
			xmlel.InnerText = "Measuring"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1032")
			xmlel.InnerText = "Previous measuring is still active !"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1033")
			xmlel.InnerText = "Not found"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1034")
			xmlel.InnerText = "Record not exists ! Create ?"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1035")
			xmlel.InnerText = "Weight"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1036")
			xmlel.InnerText = "Weight is zero !"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1037")
			xmlel.InnerText = "Sample"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1038")
			xmlel.InnerText = "Sample ID not entered !"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1039")
			xmlel.InnerText = "Continue ?"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1040")
			xmlel.InnerText = "Probably not good weight !"
			xmlel.WriteTo(xmlwrt)

			' The fragments 1041 to 1044 keep their leading and trailing spaces: 1043 + "10" +
			' 1044 + "20" reads "Weight should be : between 10 and 20".
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1041")
			xmlel.InnerText = "Weight should be : more than "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1042")
			xmlel.InnerText = "Weight should be : less than "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1043")
			xmlel.InnerText = "Weight should be : between "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1044")
			xmlel.InnerText = " and "
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1045")
			xmlel.InnerText = "1st weighing date"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1046")
			xmlel.InnerText = "2nd weighing date"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1047")
			xmlel.InnerText = "3rd weighing date"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1048")
			xmlel.InnerText = "Code"
			xmlel.WriteTo(xmlwrt)

			' A short abbreviated label, like the Slovak "Nastav." at the same id.
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1049")
			xmlel.InnerText = "Conf."
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1050")
			xmlel.InnerText = "Exit"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1051")
			xmlel.InnerText = "Export"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1052")
			xmlel.InnerText = "View"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1053")
			xmlel.InnerText = "Columns selection"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1054")
			xmlel.InnerText = "Settings"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1055")
			xmlel.InnerText = "Measuring"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1056")
			xmlel.InnerText = "Settings"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1057")
			xmlel.InnerText = "Work mode"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1058")
			xmlel.InnerText = "Manual"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1059")
			xmlel.InnerText = "Automatic"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1060")
			xmlel.InnerText = "Sample ID required"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1061")
			xmlel.InnerText = "Main SW settings"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1062")
			xmlel.InnerText = "Font"
			xmlel.WriteTo(xmlwrt)

			' Ids 1063 and 1064 repeat the texts of 1022 and 1023 under their own ids, as in the
			' Slovak file.
			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1063")
			xmlel.InnerText = "Cancel"
			xmlel.WriteTo(xmlwrt)

			xmlel = xmldoc.CreateElement("text")
			xmlel.SetAttribute("id", "1064")
			xmlel.InnerText = "Save"
			xmlel.WriteTo(xmlwrt)

			' Closes texts and then the root, in that order, before the document ends.
			xmlwrt.WriteEndElement()
			xmlwrt.WriteEndElement()
			xmlwrt.WriteEndDocument()
			' Flush and Close must both run before the method returns, so the file is complete and
			' not locked.
			xmlwrt.Flush()
			xmlwrt.Close()

			' Success value 0, set in the same way as in the Slovak method.
			Create_CApp14_MUIFile_EN = 0

		Catch ex As Exception

			' The same class-level flag the Slovak method clears, so after calling both, one
			' failure leaves mOk False even if the other call succeeds.
			mOk = False
			' Closing releases the file handle even when writing failed partway, and any error
			' from Close is swallowed so the original failure is still logged.
			Try
				If Not IsNothing(xmlwrt) Then : xmlwrt.Close() : End If
			Catch exClose As Exception
			End Try
			' The log entry differs from the Slovak method only in the method name, so log entries
			' show which file failed.
			iLog.SaveErrLog("MUI.vb", "Create_CApp14_MUIFile_EN", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

			' Failure result -1, the same as in the Slovak method.
			Return -1
		Finally
		End Try
	End Function

End Class
