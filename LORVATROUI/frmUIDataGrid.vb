''' <summary>
''' Declares a class with no members of its own, holding no state.
''' </summary>
Public Class frmUIDataGrid

End Class
