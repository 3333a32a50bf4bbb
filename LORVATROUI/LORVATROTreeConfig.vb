''' <summary>
''' Recibe el Path y la configuracion adicional que se desee
''' para armar el arbol de una forma más comprensible
''' </summary>
Public Class LORVATROTreeConfig

    ''' <summary>
    ''' Fields are Protected, so a derived class can set them directly and skip the setters; none is
    ''' initialized, so Name and Path start as Nothing, Level as 0 and each flag as False.
    ''' </summary>
    Protected pName As String
    Protected pPath As String
    Protected pLevel As Integer
    Protected pExpand As Boolean
    Protected pChecked As Boolean
    Protected pSelected As Boolean

    ''' <summary>
    ''' Each property stores and returns its value unchanged, with no checks; the getters return by
    ''' assigning to the property name.
    ''' </summary>
    Public Property Name() As String
        Get
            Name = pName
        End Get
        Set(ByVal Value As String)
            pName = Value
        End Set
    End Property

    Public Property Path() As String
        Get
            Path = pPath
        End Get
        Set(ByVal Value As String)
            pPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Level accepts any Integer, negative values included.
    ''' </summary>
    Public Property Level() As Integer
        Get
            Level = pLevel
        End Get
        Set(ByVal Value As Integer)
            pLevel = Value
        End Set
    End Property

    Public Property Expand() As Boolean
        Get
            Expand = pExpand
        End Get
        Set(ByVal Value As Boolean)
            pExpand = Value
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            Checked = pChecked
        End Get
        Set(ByVal Value As Boolean)
            pChecked = Value
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Selected = pSelected
        End Get
        Set(ByVal Value As Boolean)
            pSelected = Value
        End Set
    End Property
End Class
