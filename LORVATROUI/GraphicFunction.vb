' Declares a class with no members, so it holds no state or behaviour.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math

Public Class GraphicFunction

End Class
