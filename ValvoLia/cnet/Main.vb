' Three plain data holders with no behaviour beyond property access. The first carries a date
' string, text and integer rank, the second details of a remote host exchange and files, and the
' third a local file transfer with its state and timestamps. The classes don't reference each
' other or share state. Each property reads and writes one protected field, so subclasses can
' change fields directly without going through the properties, and no value is validated on the
' way in.
Namespace cnet
    ''' <summary>
    ''' Until set, the rank reads as 0 and the date and text read as Nothing.
    ''' </summary>
    Public Class LORVATROInfo
        Protected pDate As String
        Protected pText As String
        Protected pRank As Integer

        Public Property LORVATRO_DATE() As String
            Get
                Return pDate
            End Get
            Set(ByVal value As String)
                pDate = value
            End Set
        End Property
        Public Property LORVATRO_RANK() As Integer
            Get
                Return pRank
            End Get
            Set(ByVal value As Integer)
                pRank = value
            End Set
        End Property
        Public Property LORVATRO_INFO() As String
            Get
                Return pText
            End Get
            Set(ByVal value As String)
                pText = value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' The port, load difference and remote size are Double rather than integer types, so
    ''' fractional or negative values pass through unchecked.
    ''' </summary>
    Public Class LORVATROWeb
        Protected pDate As String
        Protected pHost As String
        Protected pPort As Double
        Protected pResponse As String
        Protected pDiff As Double
        Protected pSize As String
        Protected pFileR As String
        Protected pFile As Double


        Public Property pBeginDate() As String
            Get
                Return pDate
            End Get
            Set(ByVal value As String)
                pDate = value
            End Set
        End Property
        Public Property pComunicationResponse() As String
            Get
                Return pResponse
            End Get
            Set(ByVal value As String)
                pResponse = value
            End Set
        End Property
        Public Property pLoadDifference() As Double
            Get
                Return pDiff
            End Get
            Set(ByVal value As Double)
                pDiff = value
            End Set
        End Property
        ''' <summary>
        ''' This property reads and writes the field pSize; no property exposes a field named after
        ''' a local file.
        ''' </summary>
        Public Property pLocalFile() As String
            Get
                Return pSize
            End Get
            Set(ByVal value As String)
                pSize = value
            End Set
        End Property

        Public Property pRemoteHost() As String
            Get
                Return pHost
            End Get
            Set(ByVal value As String)
                pHost = value
            End Set
        End Property
        Public Property pRemotePort() As Double
            Get
                Return pPort
            End Get
            Set(ByVal value As Double)
                pPort = value
            End Set
        End Property
        ''' <summary>
        ''' Backed by pFile, while the name held in pFileR goes through pFileRemote, so the two
        ''' fields must be kept in step by the caller.
        ''' </summary>
        Public Property pFileRemoteSize() As Double
            Get
                Return pFile
            End Get
            Set(ByVal value As Double)
                pFile = value
            End Set
        End Property
        Public Property pFileRemote() As String
            Get
                Return pFileR
            End Get
            Set(ByVal value As String)
                pFileR = value
            End Set
        End Property
    End Class

    Public Class SendFiles

        Protected pLocalFile As String
        Protected pLocalState As String
        ''' <summary>
        ''' Date fields start at Date's default value, so an unset time is not distinguishable from
        ''' a real one by a Nothing check.
        ''' </summary>
        Protected pRequestTime As Date
        Protected pResponseTime As Date

        Public Property LocalFile() As String
            Get
                Return pLocalFile
            End Get
            Set(ByVal value As String)
                pLocalFile = value
            End Set
        End Property

        Public Property Localstate() As String
            Get
                Return pLocalState
            End Get
            Set(ByVal value As String)
                pLocalState = value
            End Set
        End Property
        Public Property RequestTime() As Date
            Get
                Return pRequestTime
            End Get
            Set(ByVal value As Date)
                pRequestTime = value
            End Set
        End Property
        ''' <summary>
        ''' Stored internally as a Date but exposed as a String, unlike RequestTime; both
        ''' conversions follow the current culture, so text produced on one machine may parse
        ''' differently or fail on another.
        ''' </summary>
        Public Property ResponseTime() As String
            Get
                Return CStr(pResponseTime)
            End Get
            Set(ByVal value As String)
                ' CDate throws InvalidCastException when the text isn't a recognisable date, and
                ' the previous time then stays in place.
                pResponseTime = CDate(value)
            End Set
        End Property
    End Class
End Namespace
