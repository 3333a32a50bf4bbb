''' <summary>
''' Holds one parameter found in a WSDL document: its name, its type, the operation and side (input
''' or output) it belongs to, a size limit that defaults to 0, and a table name derived from the
''' operation.
''' </summary>
Public Class cAtributes
    Protected pName As String
    Protected pType As String
    Protected pTableName As String
    Protected pSide As WSDLParser.eType
    Protected pOperation As String
    Protected pSize As Integer
    Public Property Size() As Integer
        Get
            Return pSize
        End Get
        Set(ByVal value As Integer)
            pSize = value
        End Set
    End Property
    Public Property TableName() As String
        Get
            Return pTableName
        End Get
        Set(ByVal value As String)
            pTableName = value
        End Set
    End Property
    Public Property Operation() As String
        Get
            Return pOperation
        End Get
        Set(ByVal value As String)
            pOperation = value
            ' Setting Operation always rewrites TableName as "WS_" plus the operation, so
            ' "GetPrice" gives "WS_GetPrice". This replaces any value set earlier through
            ' TableName.
            TableName = "WS_" & pOperation
        End Set
    End Property

    Public Property Name() As String
        Get
            Return pName
        End Get
        Set(ByVal value As String)
            pName = value
        End Set
    End Property
    Public Property Type() As String
        Get
            Return pType
        End Get
        Set(ByVal value As String)
            pType = value
        End Set
    End Property
    Public Property Side() As WSDLParser.eType
        Get
            Return pSide
        End Get
        Set(ByVal value As WSDLParser.eType)
            pSide = value
        End Set
    End Property


End Class
