''' <summary>
''' Describes one scale database by name, type, index in the indicator and record count.
''' </summary>
Public Class DatabaseTemplate
    '#######################################################################
    'VARIABLES LOCALES
    '#######################################################################
    Private mId As Long
    ''' <summary>
    ''' Nothing in this class sets this to True; failures in the private helpers and Copy only set
    ''' it to False, so True comes only through the OK setter.
    ''' </summary>
    Private mOk As Boolean = False
    ''' <summary>
    ''' Fixed value with no setter.
    ''' </summary>
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    Private mDbType As DallazaScale.DatabaseTypes = DallazaScale.DatabaseTypes.None
    ''' <summary>
    ''' Stays -1 unless the four-argument constructor supplies an index.
    ''' </summary>
    Private mDbIndexInIndicator As Integer = -1
    Private mRecordsCount As Integer = 0
    '#######################################################################
    'PROPIEDADES
    '#######################################################################
    ''' <summary>
    ''' Identificador de la plantilla
    ''' </summary>
    ''' <value>Un valor de tipo Long</value>
    ''' <returns>Devuelve un valor de tipo Long</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es Lectura y Escritura.
    ''' </remarks>
    '''
    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
        End Set
    End Property
    ''' <summary>
    ''' Identifica si el objeto está listo para usarse por otras clases
    ''' </summary>
    ''' <value>Un valor de tipo Boolean, True o False</value>
    ''' <returns>Devuelve un valor de de tipo Boolean</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es lectura y escritura
    ''' </remarks>
    '''
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property
    ''' <summary>
    ''' Version de la plantilla
    ''' </summary>
    ''' <returns>Un valor de tipo String</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es Lectura
    ''' </remarks>
    '''
    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property
    ''' <summary>
    ''' Nombre de la plantilla
    ''' </summary>
    ''' <returns>Un valor de tipo String</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es Lectura y Escritura
    ''' </remarks>
    '''
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property
    ''' <summary>
    ''' Clave de acceso para abrir la base de datos
    ''' </summary>
    ''' <returns>Devuelve un valor de tipo String</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es Lectura y Escritura
    ''' </remarks>
    '''
    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(ByVal Value As String)
            mKey = Value
        End Set
    End Property
    ''' <summary>
    ''' Retorna la cantidad de registros existentes en esta base de datos
    ''' </summary>
    ''' <returns>Un valor de tipo Integer</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es Lectura.
    ''' </remarks>
    '''
    Public ReadOnly Property RecordsCount() As Integer
        Get
            Return mRecordsCount
        End Get
    End Property
    ''' <summary>
    ''' Identificador de la base de datos en el indicador
    ''' </summary>
    ''' <returns>Un valor de tipo Integer</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es Lectura
    ''' </remarks>
    '''
    Public ReadOnly Property DbIndexInIndicator() As Integer
        Get
            Return mDbIndexInIndicator
        End Get
    End Property
    ''' <summary>
    ''' Tipo de base de datos a la que hace referencia esta plantilla
    ''' </summary>
    ''' <returns>Un valor de tipo DatabaseTypes</returns>
    ''' <remarks>El tipo de acceso de esta propiedad es Lectura
    ''' </remarks>
    '''
    Public ReadOnly Property DbType() As DallazaScale.DatabaseTypes
        Get
            Return mDbType
        End Get

    End Property
    '#######################################################################
    'FUNCIONES PRIVADAS
    '#######################################################################
    '*******************************************************************************
    'NOMBRE     Initialize()
    '*******************************************************************************
    Private Function Initialize() As Long
        ' Returns 0 on success and -1 after logging a failure; both constructors ignore the
        ' result, so a failed start only shows as OK being False.
        Try
            PerformLocalization()
            Initialize = 0
        Catch Ex As Exception
            mOk = False : iLog.SaveErrLog("DatabaseTemplate31/03/2023.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing) : Return -1
        Finally
        End Try
    End Function
    '*******************************************************************************
    'NOMBRE     PerformLocalization()
    '*******************************************************************************
    Private Function PerformLocalization() As Long
        Try
            PerformLocalization = 0
        Catch Ex As Exception
            mOk = False : iLog.SaveErrLog("DatabaseTemplate31/03/2023.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing) : Return -1
        Finally
        End Try
    End Function
    '#######################################################################
    'FUNCIONES PUBLICAS
    '#######################################################################
    '*******************************************************************************
    'NOMBRE     ToString()
    '*******************************************************************************
    Public Overrides Function ToString() As String
        ' List controls display items through ToString, so a template shows its name and an
        ' unnamed one shows blank.
        Return mName
    End Function
    '*******************************************************************************
    'NOMBRE     Copy()
    '*******************************************************************************
    Public Function Copy() As DatabaseTemplate
        Try
            ' Shallow copy. The Long, Boolean, Integer and String fields cannot be shared mutably,
            ' since strings are immutable. On failure, Nothing is returned and the source's OK is
            ' cleared.
            Copy = CType(Me.MemberwiseClone(), DatabaseTemplate)
        Catch Ex As Exception
            mOk = False : iLog.SaveErrLog("DatabaseTemplate31/03/2023.vb", "Copy", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing) : Return Nothing
        Finally
        End Try
    End Function
    '#######################################################################
    'FUNCIONES DE DEBUGGER
    '#######################################################################
    '*******************************************************************************
    'NOMBRE     PerformDebugReport()
    '*******************************************************************************
    Private Function PerformDebugReport() As Long
        Try
            ' Debug.Print only emits in builds with DEBUG defined.
            Debug.Print("DatabaseTemplate31/03/2023.vb")
            PerformDebugReport = 0
        Catch Ex As Exception
            mOk = False : iLog.SaveErrLog("DatabaseTemplate31/03/2023.vb", "PerformDebugReport", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing) : Return -1
        Finally
        End Try
    End Function
    '#######################################################################
    'CONSTRUCTOR
    '#######################################################################
    ''' <summary>
    ''' Constructor de la clase
    ''' </summary>
    Public Sub New()
        ' Leaves the defaults: empty name and key, type None, index -1, zero records.
        Initialize()
    End Sub
    ''' <summary>
    ''' Constructor de la clase
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal DBType As DallazaScale.DatabaseTypes, ByVal DbIndex As Integer, ByVal RecordsCount As Integer)
        ' The only place DbType, DbIndexInIndicator and RecordsCount are set, since their
        ' properties are read-only; values are stored without range checks.
        mName = Name
        mDbType = DBType
        mDbIndexInIndicator = DbIndex
        mRecordsCount = RecordsCount
        Initialize()
    End Sub
End Class
