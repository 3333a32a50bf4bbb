' Holds the descriptive fields of one character entry: name, the character itself, Uni, standard,
' description and number. It only stores values, apart from trimming the character on assignment.
Option Strict On
Option Explicit On

Public Class cCharacter
	Protected pName As String
	Public Property Name() As String
		Get
			Name = pName
		End Get
		Set(ByVal Value As String)
			pName = Value
		End Set
	End Property

	Protected pCharacter As String
	Public Property Character() As String
		Get
			Character = pCharacter
		End Get
		Set(ByVal Value As String)
			' Surrounding spaces are removed on assignment, e.g. "  a " is stored as "a".
			pCharacter = Trim(Value)
		End Set
	End Property

	Protected pUni As String
	Public Property Uni() As String
		Get
			Uni = pUni
		End Get
		Set(ByVal Value As String)
			pUni = Value
		End Set
	End Property

	Protected pNUmber As Integer
	Protected pStandard As String
	Public Property Standard() As String
		Get
			Standard = pStandard
		End Get
		Set(ByVal Value As String)
			pStandard = Value
		End Set
	End Property

	Protected pDescription As String
	Public Property Description() As String
		Get
			Description = pDescription
		End Get
		Set(ByVal Value As String)
			pDescription = Value
		End Set
	End Property

	''' <summary>
	''' Backed by pNUmber, declared above among the protected fields.
	''' </summary>
	Public Property Number() As Integer
		Get
			Number = pNUmber
		End Get
		Set(ByVal Value As Integer)
			pNUmber = Value
		End Set
	End Property
End Class
