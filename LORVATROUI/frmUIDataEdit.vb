''' <summary>
''' Declares frmUIDataEdit, a class whose body defines no members.
''' </summary>
Public Class frmUIDataEdit

End Class
