' A tab page that takes the shared control background colour when constructed.
Imports LORVATRO.UI.EPOcolors

Public Class EPOtabPage

    Sub New()
        MyBase.New()
        InitializeComponent()
        Me.BackColor = backColorControls
    End Sub

End Class
