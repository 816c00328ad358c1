' Describes one indicator firmware by name and optional version, and on construction fills a list
' of database templates chosen by that firmware name. Both constructors end in Initialize, which
' clears the list and then adds a fixed set of DatabaseTemplate entries for the matching name. A
' name that matches no case, including the empty name left by the parameterless constructor,
' yields an empty list. Failures in Initialize, Copy and the helper routines are logged through
' PublicVariables.iLog and set OK to False; these methods then return -1 or Nothing instead of
' throwing. Copy makes a shallow clone that shares the database list with its source.
Option Strict Off
Option Explicit On

Public Class IndicatorTemplate
	
	''' <summary>
	''' Backing field for Id; no constructor sets it, so it stays 0 until a caller assigns it.
	''' </summary>
	Private mId As Long
	''' <summary>
	''' Starts False, and in this class it changes only through the OK setter or to False inside a
	''' Catch block, so any True value comes from callers.
	''' </summary>
	Private mOk As Boolean = False
	''' <summary>
	''' Fixed value exposed by the read-only Version property; nothing in the class changes it.
	''' </summary>
	Private mVersion As String = "1.0.0.0"
	Private mKey As String = ""
	Private mName As String = ""
	''' <summary>
	''' Created with the instance; Initialize clears and refills it, and clones made by Copy point
	''' at this same list object.
	''' </summary>
	Private mDatabases As New List(Of DatabaseTemplate)
	''' <summary>
	''' Set only by the two-argument constructor and read by Initialize's Select Case; there is no
	''' setter, so the database list cannot be rebuilt for another firmware name after construction.
	''' </summary>
	Private mFwName As String = ""
	Private mFwVersion As String = ""
	
	Public Property Id As System.Int64
		Get
			Id = mId
		End Get
		Set(Value As Long)
			mId = Value
		End Set
	End Property
	
	Public Property OK() As Boolean
		Get
			OK = mOk
		End Get
		Set(value As Boolean)
			mOk = value
		End Set
	End Property
	
	Public ReadOnly Property Version() As String
		Get
			Version = mVersion
		End Get
	End Property
	
	Public Property Name As System.String
		Get
			Name = mName
		End Get
		Set(value As String)
			mName = value
		End Set
	End Property
	
	Public Property Key As System.String
		Get
			Key = mKey
		End Get
		Set(value As String)
			mKey = value
		End Set
	End Property
	
	Public ReadOnly Property FwVersion() As String
		Get
			FwVersion = mFwVersion
		End Get
	End Property
	
	Public ReadOnly Property FwName() As String
		Get
			FwName = mFwName
		End Get
	End Property
	
	''' <summary>
	''' Returns the live list rather than a copy, so a caller that adds or removes entries changes
	''' this template and every clone made from it by Copy.
	''' </summary>
	Public ReadOnly Property DatabasesAvailable() As List(Of DatabaseTemplate)
		Get
			DatabasesAvailable = mDatabases
		End Get
	End Property
	
	''' <summary>
	''' Returns 0 once the list has been rebuilt and -1 if anything throws; the constructors ignore
	''' the result, so a failure shows only through OK and the error log.
	''' </summary>
	Private Function Initialize() As Int64
		
		Initialize = -1
		
		Try
			
			PerformLocalization()
			
			' Clearing first keeps a repeated call from appending a second set of entries.
			DatabasesAvailable.Clear()
			
			'Set available databases for this firmware version
			Select Case mFwName
				Case "E-AF01" 'Batch
					Dim tmpDbAF01 As DatabaseTemplate

					' Each case reuses one local variable for all its entries and adds the result
					' of its Copy, not the variable itself; each local is scoped to its own Case
					' block, which is why the same names can be declared again in the EGT- cases.
					tmpDbAF01 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF01.Copy)

					tmpDbAF01 = New DatabaseTemplate("TARE", DallazaScale.DatabaseTypes.TARE_DB, 1, 300)
					DatabasesAvailable.Add(tmpDbAF01.Copy)

					tmpDbAF01 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF01.Copy)
					tmpDbAF01 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 3, 200)
					DatabasesAvailable.Add(tmpDbAF01.Copy)
				Case "E-AF02" 'Dosing
					Dim tmpDbAF02 As DatabaseTemplate

					tmpDbAF02 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF02.Copy)

					tmpDbAF02 = New DatabaseTemplate("TARE", DallazaScale.DatabaseTypes.TARE_DB, 1, 300)
					DatabasesAvailable.Add(tmpDbAF02.Copy)

					tmpDbAF02 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF02.Copy)
					tmpDbAF02 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 3, 200)
					DatabasesAvailable.Add(tmpDbAF02.Copy)
				Case "E-AF03" 'Carico Bilico
					Dim tmpDbAF03 As DatabaseTemplate

					tmpDbAF03 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 0, 500)
					DatabasesAvailable.Add(tmpDbAF03.Copy)

					tmpDbAF03 = New DatabaseTemplate("MATERIAL", DallazaScale.DatabaseTypes.MATERIAL_DB, 1, 500)
					DatabasesAvailable.Add(tmpDbAF03.Copy)

					tmpDbAF03 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF03.Copy)

					tmpDbAF03 = New DatabaseTemplate("VEHICLE", DallazaScale.DatabaseTypes.VEHICLE_DB, 3, 500)
					DatabasesAvailable.Add(tmpDbAF03.Copy)
					' PROGRESSIVE is the only entry created with 0 as its fourth argument, here
					' and in every other case that includes it.
					tmpDbAF03 = New DatabaseTemplate("PROGRESSIVE", DallazaScale.DatabaseTypes.PROGRESSIVE_DB, 4, 0)
					DatabasesAvailable.Add(tmpDbAF03.Copy)
				Case "E-AF04" 'Pesa Animali
					Dim tmpDbAF04 As DatabaseTemplate

					tmpDbAF04 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF04.Copy)
					tmpDbAF04 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbAF04.Copy)
				Case "E-AF05" 'Dosaggio
					Dim tmpDbAF05 As DatabaseTemplate

					tmpDbAF05 = New DatabaseTemplate("PRODUCTS", DallazaScale.DatabaseTypes.PRODUCTS_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("INGREDIENTS", DallazaScale.DatabaseTypes.INGREDIENTS_DB, 1, 1000)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("TARE", DallazaScale.DatabaseTypes.TARE_DB, 3, 300)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 4, 200)
					DatabasesAvailable.Add(tmpDbAF05.Copy)
				Case "E-AF08" 'Postemarcatrice
					Dim tmpDbAF08 As DatabaseTemplate

					tmpDbAF08 = New DatabaseTemplate("DATAS", DallazaScale.DatabaseTypes.DATAS_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF08.Copy)

					tmpDbAF08 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbAF08.Copy)
				Case "E-AF09" 'Bilico Crocchio
					Dim tmpDbAF09 As DatabaseTemplate

					tmpDbAF09 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 0, 500)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

					tmpDbAF09 = New DatabaseTemplate("MATERIAL", DallazaScale.DatabaseTypes.MATERIAL_DB, 1, 500)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

					tmpDbAF09 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

					tmpDbAF09 = New DatabaseTemplate("VEHICLE", DallazaScale.DatabaseTypes.VEHICLE_DB, 3, 500)
					DatabasesAvailable.Add(tmpDbAF09.Copy)
					tmpDbAF09 = New DatabaseTemplate("PROGRESSIVE", DallazaScale.DatabaseTypes.PROGRESSIVE_DB, 4, 0)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

				Case "E-BATCH" 'Batch
					Dim tmpDbE06 As DatabaseTemplate

					tmpDbE06 = New DatabaseTemplate("ACTIVITY", DallazaScale.DatabaseTypes.ACTIVITY_DB, 0, 200)
					DatabasesAvailable.Add(tmpDbE06.Copy)

					tmpDbE06 = New DatabaseTemplate("FORMULA", DallazaScale.DatabaseTypes.FORMULA_DB, 1, 500)
					DatabasesAvailable.Add(tmpDbE06.Copy)

					tmpDbE06 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbE06.Copy)
				Case "E-BATCH1" 'E-BATCH senza attività
					Dim tmpDbE011 As DatabaseTemplate

					tmpDbE011 = New DatabaseTemplate("FORMULA", DallazaScale.DatabaseTypes.FORMULA_DB, 0, 500)
					DatabasesAvailable.Add(tmpDbE011.Copy)
					tmpDbE011 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbE011.Copy)
				Case "E-CHECK" 'Controllo
					Dim tmpDbE07 As DatabaseTemplate

					tmpDbE07 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbE07.Copy)
					tmpDbE07 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbE07.Copy)
				' The EGT- cases repeat their E- counterparts with some differences: EGT-AF03 and
				' EGT-AF09 also add CARDS and SUPPLIER, EGT-AF04 adds OPERATOR, and EGT-AF08 uses
				' VEHICLE where E-AF08 uses DATAS.
				Case "EGT-AF01" 'Batch
					Dim tmpDbAF01 As DatabaseTemplate

					tmpDbAF01 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF01.Copy)

					tmpDbAF01 = New DatabaseTemplate("TARE", DallazaScale.DatabaseTypes.TARE_DB, 1, 300)
					DatabasesAvailable.Add(tmpDbAF01.Copy)

					tmpDbAF01 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF01.Copy)
					tmpDbAF01 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 3, 200)
					DatabasesAvailable.Add(tmpDbAF01.Copy)
				Case "EGT-AF02" 'Dosing
					Dim tmpDbAF02 As DatabaseTemplate

					tmpDbAF02 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF02.Copy)

					tmpDbAF02 = New DatabaseTemplate("TARE", DallazaScale.DatabaseTypes.TARE_DB, 1, 300)
					DatabasesAvailable.Add(tmpDbAF02.Copy)

					tmpDbAF02 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF02.Copy)
					tmpDbAF02 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 3, 200)
					DatabasesAvailable.Add(tmpDbAF02.Copy)
				' Same four names and positions as the AF01 and AF02 cases, except that TARE gets
				' 500 instead of 300 as its fourth argument.
				Case "21176024" 'VR
					Dim tmpDbVR As DatabaseTemplate

					tmpDbVR = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbVR.Copy)

					tmpDbVR = New DatabaseTemplate("TARE", DallazaScale.DatabaseTypes.TARE_DB, 1, 500)
					DatabasesAvailable.Add(tmpDbVR.Copy)

					tmpDbVR = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbVR.Copy)
					tmpDbVR = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 3, 200)
					DatabasesAvailable.Add(tmpDbVR.Copy)
				Case "EGT-AF03" 'Carico Bilico
					Dim tmpDbAF03 As DatabaseTemplate

					tmpDbAF03 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 0, 500)
					DatabasesAvailable.Add(tmpDbAF03.Copy)

					tmpDbAF03 = New DatabaseTemplate("MATERIAL", DallazaScale.DatabaseTypes.MATERIAL_DB, 1, 500)
					DatabasesAvailable.Add(tmpDbAF03.Copy)

					tmpDbAF03 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF03.Copy)

					tmpDbAF03 = New DatabaseTemplate("VEHICLE", DallazaScale.DatabaseTypes.VEHICLE_DB, 3, 500)
					DatabasesAvailable.Add(tmpDbAF03.Copy)
					tmpDbAF03 = New DatabaseTemplate("PROGRESSIVE", DallazaScale.DatabaseTypes.PROGRESSIVE_DB, 4, 0)
					DatabasesAvailable.Add(tmpDbAF03.Copy)
					tmpDbAF03 = New DatabaseTemplate("CARDS", DallazaScale.DatabaseTypes.CARDS_DB, 5, 1000)
					DatabasesAvailable.Add(tmpDbAF03.Copy)
					tmpDbAF03 = New DatabaseTemplate("SUPPLIER", DallazaScale.DatabaseTypes.SUPPLIER_DB, 6, 250)
					DatabasesAvailable.Add(tmpDbAF03.Copy)
				Case "EGT-AF04" 'Pesa Animali
					Dim tmpDbAF04 As DatabaseTemplate

					tmpDbAF04 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF04.Copy)
					tmpDbAF04 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbAF04.Copy)
					tmpDbAF04 = New DatabaseTemplate("OPERATOR", DallazaScale.DatabaseTypes.OPERATOR_DB, 2, 100)
					DatabasesAvailable.Add(tmpDbAF04.Copy)
				Case "EGT-AF05" 'Dosaggio
					Dim tmpDbAF05 As DatabaseTemplate

					tmpDbAF05 = New DatabaseTemplate("PRODUCTS", DallazaScale.DatabaseTypes.PRODUCTS_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("INGREDIENTS", DallazaScale.DatabaseTypes.INGREDIENTS_DB, 1, 1000)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("TARE", DallazaScale.DatabaseTypes.TARE_DB, 3, 300)
					DatabasesAvailable.Add(tmpDbAF05.Copy)

					tmpDbAF05 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 4, 200)
					DatabasesAvailable.Add(tmpDbAF05.Copy)
				Case "EGT-AF08" 'Postemarcatrice
					Dim tmpDbAF08 As DatabaseTemplate

					tmpDbAF08 = New DatabaseTemplate("VEHICLE", DallazaScale.DatabaseTypes.VEHICLE_DB, 0, 500)
					DatabasesAvailable.Add(tmpDbAF08.Copy)
					tmpDbAF08 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbAF08.Copy)
				Case "EGT-AF09" 'Bilico Crocchio
					Dim tmpDbAF09 As DatabaseTemplate

					tmpDbAF09 = New DatabaseTemplate("CUSTOMER", DallazaScale.DatabaseTypes.CUSTOMER_DB, 0, 500)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

					tmpDbAF09 = New DatabaseTemplate("MATERIAL", DallazaScale.DatabaseTypes.MATERIAL_DB, 1, 500)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

					tmpDbAF09 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

					tmpDbAF09 = New DatabaseTemplate("VEHICLE", DallazaScale.DatabaseTypes.VEHICLE_DB, 3, 500)
					DatabasesAvailable.Add(tmpDbAF09.Copy)
					tmpDbAF09 = New DatabaseTemplate("PROGRESSIVE", DallazaScale.DatabaseTypes.PROGRESSIVE_DB, 4, 0)
					DatabasesAvailable.Add(tmpDbAF09.Copy)
					tmpDbAF09 = New DatabaseTemplate("CARDS", DallazaScale.DatabaseTypes.CARDS_DB, 5, 1000)
					DatabasesAvailable.Add(tmpDbAF09.Copy)
					tmpDbAF09 = New DatabaseTemplate("SUPPLIER", DallazaScale.DatabaseTypes.SUPPLIER_DB, 6, 250)
					DatabasesAvailable.Add(tmpDbAF09.Copy)

				Case "EGT-BATCH" 'Batch
					Dim tmpDbE06 As DatabaseTemplate

					tmpDbE06 = New DatabaseTemplate("ACTIVITY", DallazaScale.DatabaseTypes.ACTIVITY_DB, 0, 200)
					DatabasesAvailable.Add(tmpDbE06.Copy)

					tmpDbE06 = New DatabaseTemplate("FORMULA", DallazaScale.DatabaseTypes.FORMULA_DB, 1, 500)
					DatabasesAvailable.Add(tmpDbE06.Copy)

					tmpDbE06 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 2, 15)
					DatabasesAvailable.Add(tmpDbE06.Copy)
				Case "EGT-BATCH1" 'E-BATCH senza attività
					Dim tmpDbE011 As DatabaseTemplate

					tmpDbE011 = New DatabaseTemplate("FORMULA", DallazaScale.DatabaseTypes.FORMULA_DB, 0, 500)
					DatabasesAvailable.Add(tmpDbE011.Copy)
					tmpDbE011 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbE011.Copy)
				Case "EGT-CHECK" 'Controllo
					Dim tmpDbE07 As DatabaseTemplate

					tmpDbE07 = New DatabaseTemplate("ARTICLE", DallazaScale.DatabaseTypes.ARTICLE_DB, 0, 1000)
					DatabasesAvailable.Add(tmpDbE07.Copy)
					tmpDbE07 = New DatabaseTemplate("INPUT_TEXT", DallazaScale.DatabaseTypes.INPUT_TEXT_DB, 1, 15)
					DatabasesAvailable.Add(tmpDbE07.Copy)
			End Select

			' Reached only when clearing and every Add above ran without throwing.
			Initialize = 0

			Return Initialize

		Catch ex As Exception
			Dim Err = ex

			' Marks the template as not usable; entries added before the exception stay in the
			' list, so it can be partly filled.
			mOk = False

			' Logs this file and method name, the machine and user names, and the exception's
			' source and message.
			PublicVariables.iLog.SaveErrLog("IndicatorTemplate.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

			Initialize = -1

			Return Initialize
		Finally
		End Try
	End Function
	
	''' <summary>
	''' Returns 0 without doing any other work; Initialize calls it before building the list and
	''' does not look at the result.
	''' </summary>
	Private Function PerformLocalization() As Int64
		Try
			
			PerformLocalization = 0
			
			Return PerformLocalization
			
		Catch ex As Exception
			Dim Err = ex
			
			mOk = False
			
			PublicVariables.iLog.SaveErrLog("IndicatorTemplate.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
			
			PerformLocalization = -1
			
			Return PerformLocalization
		Finally
		End Try
	End Function
	
	''' <summary>
	''' Joins name and version with "; " only when a version was given. The parameterless
	''' constructor leaves both fields empty, so its instances return an empty string.
	''' </summary>
	Public Overrides Function ToString() As String
		If mFwVersion.Length > 0 Then
			Return (Me.mFwName & "; " & Me.mFwVersion)
		Else
			Return Me.mFwName
		End If
	End Function
	
	Public Function Copy() As IndicatorTemplate
		Try
			' MemberwiseClone copies the fields one by one, so the clone gets the same Id, OK,
			' Key, Name and firmware fields but refers to the same mDatabases list; no constructor
			' or Initialize runs for it. Option Strict Off lets the Object it returns be assigned
			' to the typed result without a cast.
			Copy = MemberwiseClone()
			Exit Function
		Catch ex As Exception
			Dim Err = ex

			mOk = False

			PublicVariables.iLog.SaveErrLog("IndicatorTemplate.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

			' On failure the caller receives Nothing, and OK on this source instance becomes
			' False.
			Copy = Nothing

			Exit Function
		Finally
		End Try
	End Function
	
	''' <summary>
	''' Writes the file name to the debug listeners and returns 0; Debug.Print calls are compiled
	''' only when DEBUG is defined, so release builds print nothing.
	''' </summary>
	Private Function PerformDebugReport() As Int64
		Try
			System.Diagnostics.Debug.Print("IndicatorTemplate.vb")

			PerformDebugReport = 0

			Return PerformDebugReport

		Catch ex As Exception
			Dim Err = ex

			mOk = False

			PublicVariables.iLog.SaveErrLog("IndicatorTemplate.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

			PerformDebugReport = -1

			Return PerformDebugReport
		Finally
		End Try
	End Function
	
	''' <summary>
	''' Leaves both firmware fields empty, so Initialize matches no case and DatabasesAvailable
	''' stays empty.
	''' </summary>
	Public Sub New()
		Initialize()
	End Sub
	
	''' <summary>
	''' Both fields are assigned before Initialize runs because Initialize reads mFwName to choose
	''' the databases; FirmwareVersion affects only ToString.
	''' </summary>
	Public Sub New(ByVal FirmwareName As String, Optional ByVal FirmwareVersion As String = "")
		mFwName = FirmwareName
		mFwVersion = FirmwareVersion
		Initialize()
	End Sub
End Class
