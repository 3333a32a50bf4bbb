Imports System.Data

''' <summary>
''' The program's option file routines: config\options.xml, one row with a column per saved value.
''' Reading and the defaults written for a missing file are Var.SharedVariables.GetTable/returnValue.
''' file is either a folder ending in "\" (config\options.xml is added) or the full path of an .xml
''' file, e.g. ...\config\options.xml or ...\config\registration.xml, which is used as it is.
''' </summary>
Public Class options

    Private Shared Function OptionsFile(ByVal file As String) As String
        If file.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Then Return file
        Return file & "config\options.xml"
    End Function

    Private Shared Function IsOptionsFile(ByVal file As String) As Boolean
        Return OptionsFile(file).EndsWith("options.xml", StringComparison.OrdinalIgnoreCase)
    End Function

    'Return all values
    Public Shared Function GetTable(ByVal file As String) As DataSet
        If IsOptionsFile(file) Then Return Var.SharedVariables.GetTable(OptionsFile(file))
        Dim ds As New DataSet
        Try
            ds.ReadXml(OptionsFile(file))
        Catch
        End Try
        Return ds
    End Function

    'Return the options table (row 0 holds the values)
    Public Shared Function GetTable1(ByVal file As String) As DataTable
        Return GetTable(file).Tables(0)
    End Function

    'Return the specific value; "" when it cannot be read. Another xml file (registration.xml)
    'is searched for the first table holding the named column.
    Public Shared Function returnValue(ByVal nSave As String, ByVal file As String) As String
        If IsOptionsFile(file) Then Return Var.SharedVariables.returnValue(nSave, OptionsFile(file))
        For Each tb As DataTable In GetTable(file).Tables
            If tb.Columns.Contains(nSave) AndAlso tb.Rows.Count > 0 Then Return tb.Rows(0).Item(nSave).ToString
        Next
        Return ""
    End Function

    'Store one value in row 0, adding its column when missing
    Public Shared Sub saveValue(ByVal nSave As String, ByVal value As String, ByVal file As String)
        Dim ds As DataSet = GetTable(file)
        Dim tb As DataTable = ds.Tables(0)
        If Not tb.Columns.Contains(nSave) Then tb.Columns.Add(nSave)
        tb.Rows(0).Item(nSave) = value
        ds.WriteXml(OptionsFile(file))
    End Sub

    'At start: the option file of the working folder exists (defaults written when missing)
    Public Shared Sub Check()
        GetTable(Var.SharedVariables.WorkingDirectory)
    End Sub

End Class
