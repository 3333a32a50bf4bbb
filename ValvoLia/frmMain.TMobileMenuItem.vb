Imports System.Security.Permissions
Imports System.Xml.Serialization
Imports Microsoft.Win32
Imports LORVATRO.CustomPropertyClass.LORVATROProperty
Imports System.Environment

Partial Public Class frmMain


    Inherits LORVATRO.UI.frmUImain


    Friend WithEvents TMobileToolStripMenuItem1 As ToolStripMenuItem
End Class
