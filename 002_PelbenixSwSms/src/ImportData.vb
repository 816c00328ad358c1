Imports System.IO
Imports System.Text

''' <summary>
''' One CSV import of tares: the mapping of every CSV column (ActualCsvData, in column order), the
''' fields a column can be mapped to (TareFields) and the values read from the current line.
''' </summary>
Public Class ImportData

#Region "Declaration"

    Private mActualCsvData As New List(Of ImportItem)
    Private mTareFields As New List(Of ImportColumn)
    Private mProductFields As New List(Of ImportColumn)
    Private mColisionName As String = ""
    Private mTare_Name As String = ""
    Private mTare_Number As String = ""
    Private mTare_Value As String = ""

    Public Property ActualCsvData() As List(Of ImportItem)
        Get
            Return mActualCsvData
        End Get
        Set(ByVal value As List(Of ImportItem))
            mActualCsvData = value
        End Set
    End Property

    ''' <summary>
    ''' The first entry (Id -1) leaves a column out; it is the one a new column starts with.
    ''' </summary>
    Public Property TareFields() As List(Of ImportColumn)
        Get
            Return mTareFields
        End Get
        Set(ByVal value As List(Of ImportColumn))
            mTareFields = value
        End Set
    End Property

    ''' <summary>
    ''' The PLU fields a column of ImportFormProduct can be mapped to; the first entry (Id -1) leaves
    ''' a column out.
    ''' </summary>
    Public Property ProductFields() As List(Of ImportColumn)
        Get
            Return mProductFields
        End Get
        Set(ByVal value As List(Of ImportColumn))
            mProductFields = value
        End Set
    End Property

    ''' <summary>
    ''' The field being read when a line fails, for the log of collisions.
    ''' </summary>
    Public Property ColisionName() As String
        Get
            Return mColisionName
        End Get
        Set(ByVal value As String)
            mColisionName = value
        End Set
    End Property

    Public Property Tare_Name() As String
        Get
            Return mTare_Name
        End Get
        Set(ByVal value As String)
            mTare_Name = value
        End Set
    End Property

    Public Property Tare_Number() As String
        Get
            Return mTare_Number
        End Get
        Set(ByVal value As String)
            mTare_Number = value
        End Set
    End Property

    Public Property Tare_Value() As String
        Get
            Return mTare_Value
        End Get
        Set(ByVal value As String)
            mTare_Value = value
        End Set
    End Property

#End Region

#Region "Initialization"

    Sub New()
        ' The ids are the ones frmTares.ImportFromCsv reads: 0 name, 1 number, 2 value.
        mTareFields.Add(New ImportColumn(-1, "-- neimportovať --"))
        mTareFields.Add(New ImportColumn(0, "Názov"))
        mTareFields.Add(New ImportColumn(1, "Číslo"))
        mTareFields.Add(New ImportColumn(2, "Hodnota"))
        ' The ids are the ones ImportFormProduct.SetArticleField writes.
        Dim ProductFieldNames() As String = {"PLU", "Kód", "Názov", "Jednotková cena", "EAN13", "Číslo skupiny", "Vážený", "Spotrebujte do", "Minimálna trvanlivosť", "Tara", "Číslo tary", "DPH", "Dlhý text"}
        mProductFields.Add(New ImportColumn(-1, "-- neimportovať --"))
        For i As Integer = 0 To ProductFieldNames.Length - 1
            mProductFields.Add(New ImportColumn(i, ProductFieldNames(i)))
        Next
        For i As Integer = 1 To 40
            mProductFields.Add(New ImportColumn(12 + i, "Text " & i.ToString))
        Next
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Empties the values of the previous line, so a column left empty in this line is not taken
    ''' from the one before.
    ''' </summary>
    Public Sub ClearTareData()
        mTare_Name = ""
        mTare_Number = ""
        mTare_Value = ""
    End Sub

    ''' <summary>
    ''' The encoding of a CSV file: the one its byte order mark names; without a mark UTF-8 when the
    ''' bytes are valid UTF-8, else the system's ANSI code page. UTF-8 when the file can't be read.
    ''' </summary>
    Public Shared Function GetEncoding(ByVal FilePath As String) As Encoding
        Try
            Dim Bytes() As Byte = File.ReadAllBytes(FilePath)

            If Bytes.Length >= 3 AndAlso Bytes(0) = &HEF AndAlso Bytes(1) = &HBB AndAlso Bytes(2) = &HBF Then Return Encoding.UTF8
            If Bytes.Length >= 2 AndAlso Bytes(0) = &HFF AndAlso Bytes(1) = &HFE Then Return Encoding.Unicode
            If Bytes.Length >= 2 AndAlso Bytes(0) = &HFE AndAlso Bytes(1) = &HFF Then Return Encoding.BigEndianUnicode

            Try
                Dim Utf8Strict As New UTF8Encoding(False, True)
                Utf8Strict.GetString(Bytes)
                Return Encoding.UTF8
            Catch exDecoder As DecoderFallbackException
                Return Encoding.Default
            End Try

        Catch ex As Exception
            iLog.SaveErrLog("ImportData.vb", "GetEncoding", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, vbNullString)
            Return Encoding.UTF8
        End Try
    End Function

#End Region

End Class
