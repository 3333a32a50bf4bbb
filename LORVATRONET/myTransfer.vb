Imports System.Net.Sockets
Public Class myTransfer
End Class
