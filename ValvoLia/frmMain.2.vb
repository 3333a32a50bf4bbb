Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

End Class
