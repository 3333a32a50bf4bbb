''' <summary>
''' Colour scheme shared by the LORVATRO.UI controls and forms. Written from its callers: one
''' scheme (eColorSchema.One), chosen at start by the program.
''' </summary>
Public Class EPOcolors

    Public Enum eColorSchema
        One
    End Enum

    ''' <summary>
    ''' Background of an input field: active while it has the focus, unactive otherwise.
    ''' </summary>
    Public Enum enm
        active
        unactive
    End Enum

    Public Shared Property ColorSchema As eColorSchema = eColorSchema.One

    Public Shared ReadOnly Property backColorControls As Color
        Get
            Return Color.FromArgb(203, 219, 234)
        End Get
    End Property

    Public Shared ReadOnly Property backColorControlsDark As Color
        Get
            Return Color.FromArgb(163, 193, 228)
        End Get
    End Property

    Public Shared ReadOnly Property backColorControlsDarkPlus As Color
        Get
            Return Color.FromArgb(120, 160, 210)
        End Get
    End Property

    Public Shared ReadOnly Property backColorDeactivated As Color
        Get
            Return Color.FromArgb(215, 215, 215)
        End Get
    End Property

    Public Shared ReadOnly Property foreColorControls As Color
        Get
            Return Color.FromArgb(70, 110, 160)
        End Get
    End Property

    ''' <summary>
    ''' Marks a required field left blank (frmUI.Check).
    ''' </summary>
    Public Shared ReadOnly Property colorERROR As Color
        Get
            Return Color.FromArgb(255, 190, 190)
        End Get
    End Property

    Public Shared Function background(ByVal e As enm) As Color
        If e = enm.active Then
            Return Color.FromArgb(255, 255, 210)
        End If
        Return Color.White
    End Function

End Class
